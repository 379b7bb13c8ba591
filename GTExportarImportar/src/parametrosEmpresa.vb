''' <summary>
''' Bits de EmpresaEntity.ParametrizacionEmpresa que dicen si la empresa lleva logs de cada área;
''' los mismos bits que AlroVio.EmpresaSeleccionada lee como ParametroLogsDe*. EmpresaImportar los
''' prueba con And para escribir, o no, los logs de los elementos importados.
''' </summary>
<System.Flags()> _
Public Enum parametrosEmpresa
    UsaApunte = 256
    ''' <summary>
    ''' Clientes y proveedores comparten el mismo bit.
    ''' </summary>
    UsaCliente = 2048
    UsaPlanificacion = 512
    ''' <summary>
    ''' Campos de usuario de clientes, proveedores, bancos y cajas.
    ''' </summary>
    UsaClienteCampos = 4096
    UsaDiaNoLaborable = 1024
End Enum

''' <summary>
''' Bits de EmpresaEntity.ParametrizacionEmpresa que dicen si la empresa lleva logs de cada área;
''' los mismos bits que AlroVio.EmpresaSeleccionada lee como ParametroLogsDe*. EmpresaImportar los
''' prueba con And para escribir, o no, los logs de los elementos importados.
''' </summary>
<System.Flags()> _
Public Enum parametrosEmpresa
    UsaApunte = 4096
    ''' <summary>
    ''' Clientes y proveedores comparten el mismo bit.
    ''' </summary>
    UsaCliente = 8192
    UsaPlanificacion = 16384
    ''' <summary>
    ''' Campos de usuario de clientes, proveedores, bancos y cajas.
    ''' </summary>
    UsaClienteCampos = 32768
    UsaDiaNoLaborable = 65536
End Enum

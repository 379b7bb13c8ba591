Imports System.Windows.Forms
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' Los plug-ins de Mi Tesoreria (clientes) como los carga el programa, sobre un catalogo nuevo.
''' </summary>
<Collection("DALNENIA")>
Public Class MiTesoreriaPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    Private Shared Sub ClienteAgregar(ByVal intIDEmpresa As Integer, ByVal strCodigo As String, ByVal strNombre As String)
        Dim objCliente As New ClienteEntity()

        objCliente.CodigoCliente = strCodigo
        objCliente.NombreCliente = strNombre
        objCliente.Nifcliente = strCodigo & "X"
        objCliente.CuentaCliente = "430" & strCodigo
        objCliente.NotasCliente = String.Empty
        SoporteClientes.AgregarCliente(intIDEmpresa, objCliente, Nothing)
    End Sub

    ''' <summary>
    ''' Trabajo M16: el usuario entra con una empresa seleccionada y pulsa Clientes; la lista muestra
    ''' los clientes de esa empresa (y no los de otra), con su nombre y codigo.
    ''' </summary>
    <Fact>
    Public Sub Clientes_ListaLosClientesDeLaEmpresaSeleccionada()
        Dim objAdm As New UsuarioEntity(1)
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", objAdm.Idusuario)
        Dim objBeta As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Beta", objAdm.Idusuario)
        ClienteAgregar(objAlfa.Idempresa, "C1", "Ana Perez")
        ClienteAgregar(objAlfa.Idempresa, "C2", "Juan Gomez")
        ClienteAgregar(objBeta.Idempresa, "C3", "Cliente de Beta")
        PlugInsVentana.Sesion(objAdm, objAlfa)

        Using frm As New PlugInsVentana()
            frm.Show()
            ' Tras el login el programa avisa a todos los plug-ins del usuario conectado.
            frm.Administrador._CDS(Nothing, enCDS.ActUsuarioConectado, Nothing, False)
            frm.Pulsar("mnuMiTesoreriaClientes")

            Assert.IsType(Of GTPlugIn.ctrlPlugInMiTesoreriaClientes)(frm.Panel.Controls(0))
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdClientes")
            Dim filas As List(Of UltraGridRow) = grid.Rows.Cast(Of UltraGridRow).ToList()

            Assert.Equal({"Ana Perez", "Juan Gomez"}, filas.Select(Function(r) CType(r.Tag, ClienteEntity).NombreCliente).OrderBy(Function(s) s))
            Assert.Equal({"Ana Perez", "Juan Gomez"}, filas.Select(Function(r) CStr(r.Cells("colNombre").Value)).OrderBy(Function(s) s))
            Assert.Equal("C2", CStr(filas.Single(Function(r) CStr(r.Cells("colNombre").Value) = "Juan Gomez").Cells("ColCodigo").Value))
        End Using
    End Sub

End Class

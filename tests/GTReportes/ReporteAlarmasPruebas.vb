Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MitaVo
Imports GTReportes
Imports Xunit

''' <summary>
''' The alarms report (GTReportes) on a company with its bank and cash and their entries: one row per
''' alarm of the company, with the accounts it watches and when their balance falls below its level.
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteAlarmasPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteAlarmas_LlevaCadaAlarmaConSuVencimiento()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim intCaja As Integer = objEmpresa.Entidad(1).Identidad
        ' A cash payment of 50 due in two days: the cash (190 today) falls to 140.
        SoporteApunte.AgregarApunte(New ApunteEntity With {.IdapunteTipo = enDBApunteTipo.Pago, .IdapunteEstatus = enDBApunteEstatus.Pendiente, .IdentidadDestino = intCaja, .SaldoApunte = 50,
                                                           .FechaApunte = Today.AddDays(2), .ConceptoApunte = "Pago", .FacturaApunte = "", .NotasApunte = ""}, objEmpresa.Idempresa, Nothing)
        ' The alarms as frmAlarmaAgregarEditarVisualizar adds them: the banks below 2000 (today), the
        ' cash boxes below 150 (in two days) and the chosen cash box below 100 (never).
        For Each objAlarma As AlarmaEntity In {New AlarmaEntity With {.NombreAlarma = "Bancos", .IdalarmaTipo = enDBAlarmaTipo.TodasLosBancos, .IdalarmaGrupo = 1, .NivelAlarma = 2000},
                                               New AlarmaEntity With {.NombreAlarma = "Cajas", .IdalarmaTipo = enDBAlarmaTipo.TodasLasCajas, .IdalarmaGrupo = 1, .NivelAlarma = 150},
                                               New AlarmaEntity With {.NombreAlarma = "Caja elegida", .IdalarmaTipo = enDBAlarmaTipo.DefinidoManualmente, .IdalarmaGrupo = 2, .NivelAlarma = 100}}
            objAlarma.IdalarmaIcon = 1
            objAlarma.NotasAlarma = String.Empty
            If objAlarma.IdalarmaTipo = enDBAlarmaTipo.DefinidoManualmente Then objAlarma.GetMultiAlarmaEntidad(False).AddNew().Identidad = intCaja
            SoporteAlarmas.AgregarAlarma(objEmpresa.Idempresa, objAlarma)
        Next
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot
        Using frmDueno As New System.Windows.Forms.Form()
            rsSlot = ReporteAlarmas.CrearReporteAlarmas(frmDueno, strNombre, dtFecha)
        End Using

        ' Group, name, the accounts watched, when it expires, and the level.
        Dim lsFilas As List(Of String) = FilasExportadas(rsSlot).Select(Function(f) String.Join("|", f)).ToList()
        Dim M As Func(Of Double, String) = AddressOf PresentacionNumeros.GetDoubleAsMoneyString
        Assert.Contains(String.Join("|", "1", "Bancos", SoporteDeIdiomas.TomarTexto(1402), SoporteDeIdiomas.TomarTexto(6300), M(2000)), lsFilas)
        Assert.Contains(String.Join("|", "1", "Cajas", SoporteDeIdiomas.TomarTexto(1403), SoporteDeIdiomas.TomarTextoConArgs(5504, "2"), M(150)), lsFilas)
        Assert.Contains(String.Join("|", "2", "Caja elegida", "Caja 1", SoporteDeIdiomas.TomarTexto(5502), M(100)), lsFilas)
    End Sub

End Class

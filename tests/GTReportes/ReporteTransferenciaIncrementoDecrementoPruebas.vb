Imports CysaTo.EntityClasses
Imports AlroVio
Imports RalvoNia
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports GTReportes
Imports Xunit

''' <summary>
''' The transfers, increases and decreases report (GTReportes) on a company with its bank, cash and
''' entries: one row per such entry and a per-account summary that adds them up, and its export writes them.
''' </summary>
<Collection("DALNENIA")>
Public Class ReporteTransferenciaIncrementoDecrementoPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    <Fact>
    Public Sub ReporteTransferenciaIncrementoDecremento_ListaLosApuntesYLosSumaPorEntidad()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim intBanco As Integer = objEmpresa.Entidad(0).Identidad
        Dim intCaja As Integer = objEmpresa.Entidad(1).Identidad
        Traspaso(objEmpresa.Idempresa, intBanco, intCaja, 100)
        Traspaso(objEmpresa.Idempresa, intCaja, intBanco, 25)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.DecrementoCajaOBanco, intCaja, 10)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.IncrementoCajaOBanco, intCaja, 15)
        ' All entity types and entities ("all" chosen: Nothing) and the checked entry types 3 to 5, as frmReporteTesoreria hands them.
        Dim lsApunteTipo As List(Of SimpleItemCheckList) = SoporteApunte.ObtenerApunteTipos().Cast(Of ApunteTipoEntity).Where(Function(t) t.IdapunteTipo >= 3) _
            .Select(Function(t) New SimpleItemCheckList(t.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(t.IdidiomaApunteTipo), t.IdapunteTipo, True)).ToList()
        Dim Fila = Function(strConcepto As String, strEntidades As String, dblSaldo As Double) {CalendarioInfo.ObtenerFechaCorto(Today), strConcepto, strEntidades, PresentacionNumeros.GetDoubleAsMoneyString(dblSaldo)}
        Dim Dinero = Function(d() As Double) d.Select(Function(x) PresentacionNumeros.GetDoubleAsMoneyString(x))
        Dim strNombre As String = String.Empty
        Dim dtFecha As DateTime

        Dim rsSlot As PerpetuumSoft.Reporting.Components.ReportSlot = ReporteTransferenciaIncrementoDecremento.CrearReporteTransferenciaIncrementoDecremento(SistemaPreferencias.EmpresaSeleccionada.FechaPrimerDiaPeriodoEnCurso, SistemaPreferencias.EmpresaSeleccionada.FechaUltimoDiaPeriodoEnCurso, Nothing, Nothing, lsApunteTipo, strNombre, dtFecha, True, False, False)
        Dim lsFilas As List(Of String()) = FilasExportadas(rsSlot)

        ' Entry rows (after the heading): date, concept, accounts, signed amount; receipts and payments are left out.
        Dim strIncremento As String = "Varios: " & enDBApunteTipo.IncrementoCajaOBanco.ToString
        Assert.Equal({Fila(strIncremento, "Caja 1", 30), Fila("Traspaso 100", "Banco 1->Caja 1", 100), Fila("Traspaso 25", "Caja 1->Banco 1", 25),
                      Fila("Varios: " & enDBApunteTipo.DecrementoCajaOBanco.ToString, "Caja 1", -10), Fila(strIncremento, "Caja 1", 15)},
                     lsFilas.Where(Function(f) f.Length = 6).Skip(1).Select(Function(f) {f(0), f(2), f(4), f(5)}).ToArray())
        ' Entity type column: a transfer reads its direction, an increment or decrement its account's type.
        Assert.Equal({"Caja", "Banco a caja", "Caja a banco", "Caja", "Caja"}, lsFilas.Where(Function(f) f.Length = 6).Skip(1).Select(Function(f) f(3)).ToArray())
        ' Per account: number, name, transfers, adjustments, total.
        Assert.Equal({{"1", "Banco 1"}.Concat(Dinero({-75.0, 0, -75.0})).ToArray(), {"1", "Caja 1"}.Concat(Dinero({75.0, 35.0, 110.0})).ToArray()},
                     lsFilas.Where(Function(f) f.Length = 5).Skip(1).ToArray())
    End Sub

    ''' <summary>
    ''' A pending transfer dated today between two accounts, added as the entry form adds it.
    ''' </summary>
    Private Sub Traspaso(ByVal intIDEmpresa As Integer, ByVal intIDOrigen As Integer, ByVal intIDDestino As Integer, ByVal dblSaldo As Double)
        Dim objApunte As New ApunteEntity()

        objApunte.IdapunteTipo = enDBApunteTipo.Transferencia
        objApunte.IdapunteEstatus = enDBApunteEstatus.Pendiente
        objApunte.IdentidadDestino = intIDDestino
        objApunte.IdentidadOrigen = intIDOrigen
        objApunte.ConceptoApunte = "Traspaso " & dblSaldo
        objApunte.SaldoApunte = dblSaldo
        objApunte.FacturaApunte = String.Empty
        objApunte.FechaApunte = Today
        objApunte.NotasApunte = String.Empty
        SoporteApunte.AgregarApunte(objApunte, intIDEmpresa, Nothing)
    End Sub

End Class

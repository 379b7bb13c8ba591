' Checks the date helpers against fixed dates: day bounds, week start, month end, and the
' accounting period worked out from the company's start date. Period start and end depend on the
' date's position relative to the start month.
Imports RalvoNia
Imports Xunit

''' <summary>
''' Los ayudantes de dia y de periodo que usan el escritorio y los informes.
''' </summary>
Public Class CalendarioYPeriodoPruebas

    <Fact>
    Public Sub PrimerYUltimoDelDia()
        Dim dtFecha As New Date(2026, 3, 15, 13, 45, 10)

        Assert.Equal(New Date(2026, 3, 15), CalendarioInfo.ObtenerPrimerDelDia(dtFecha))
        Assert.Equal(New Date(2026, 3, 15, 23, 59, 59, 999), CalendarioInfo.ObtenerUltimoDelDia(dtFecha))
        ' 2026-03-15 is a Sunday and the expected start is Monday 9 March, so weeks begin on
        ' Monday and a Sunday belongs to the week before.
        Assert.Equal(New Date(2026, 3, 9), CalendarioInfo.ObtenerPrimerDiaDelSemana(dtFecha))
        Assert.Equal(New Date(2026, 2, 28), CalendarioInfo.ObtenerUltimoDiaDelMes(New Date(2026, 2, 10)))
    End Sub

    <Fact>
    Public Sub PeriodoQueEmpiezaEnAbril()
        Dim dtInicioEmpresa As New Date(2010, 4, 1)
        Dim dtFecha As New Date(2020, 2, 15, 10, 0, 0)

        ' With periods opening on 1 April, 15 February 2020 falls before April, so its period runs
        ' from 1 April 2019 to 31 March 2020.
        Assert.Equal(New Date(2019, 4, 1), PeriodoInfo.ObtenerPeriodoPrimerDia(dtFecha, dtInicioEmpresa))
        Assert.Equal(New Date(2020, 3, 31), PeriodoInfo.ObtenerPeriodoUltimoDia(dtFecha, dtInicioEmpresa))
        Assert.Equal(New Date(2020, 4, 1), PeriodoInfo.ObtenerPeriodoPrimerDia(New Date(2020, 4, 1), dtInicioEmpresa))
        ' Un periodo en estudio mas alla del que contiene la fecha.
        Assert.Equal(New Date(2021, 3, 31), PeriodoInfo.ObtenerPeriodoUltimoUltimoDia(dtInicioEmpresa, 1, dtFecha))
        ' An April start spans two years and shows as "2019-2020". A 1 January start shows a
        ' single year.
        Assert.Equal("2019-2020", PeriodoInfo.ObtenerPeriodoPresentacionCorto(New Date(2019, 4, 1), False))
        Assert.Equal("2020", PeriodoInfo.ObtenerPeriodoPresentacionCorto(New Date(2020, 1, 1), False))
    End Sub

End Class

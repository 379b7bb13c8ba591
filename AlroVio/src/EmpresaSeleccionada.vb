#Region " Imports "

Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses

Imports GTAccesoCapaDatosSoporte

Imports RalvoNia

#End Region



#Region " Clase EmpresaSeleccionada "

''' <summary>
''' Clase para la representación de los datos de la empresa seleccionada: la empresa, sus fechas de
''' periodo, su saldo inicial, sus días no laborables y sus parámetros.
''' </summary>
Public Class EmpresaSeleccionada

#Region " Variables "

    ''' <summary>
    ''' Bits de EmpresaEntity.ParametrizacionEmpresa, los de la pantalla de la empresa (textos 32603 a
    ''' 32618). Los de logs son los que esa pantalla y el paso 1.0.6 a 1.0.7 de ManejarBBDD borran por
    ''' área (256 apuntes, 512 planes, 1024 días no laborables, 2048 clientes y proveedores, 4096 sus
    ''' campos de usuario, 8192 elementos eliminados); las otras tres opciones van en los que quedan.
    ''' </summary>
    Private Enum enParametro
        SabadoEsDiaNoLaboral = 1
        RecibirMensajeEnDiasNoLaborables = 2
        EntidadesInactivasFuturo = 4
        EntidadesInactivasConSaldo = 8
        ConceptoPermiteLibreTexto = 16
        ClienteYProveedorObligatorioParaApuntes = 32
        FacturaObligatoriaParaApuntes = 64
        FacturaUnicoParaApuntes = 16384
        CodigoObligatorioParaClientesYProveedores = 32768
        NIFObligatorioParaClientesYProveedores = 65536
        LogsMantenerLogParaItemEliminados = 8192
        LogsDeApuntes = 256
        LogsDeClientesYProveedores = 2048
        LogsDePlanificacion = 512
        LogsDeCamposDeUsuario = 4096
        LogsDeDiasNoLaborables = 1024
    End Enum

    Private _empresa As EmpresaEntity = Nothing
    Private _imgEmpresaLogo As Drawing.Image = Nothing

    Private _dtFechaSaldoInicial As Date = Nothing

    Private _lsDiaNoLaborableMaster As List(Of DiaNoLaborableMasterEntity) = Nothing
    Private _lsDiaNoLaborableDia As List(Of Date) = Nothing

#End Region


#Region " Métodos "

    ''' <summary>
    ''' Para llevar los datos de la empresa seleccionada
    ''' </summary>
    Public Sub LlevarEmpresa(ByVal empresa As EmpresaEntity)

        Dim dnlm As DiaNoLaborableMasterEntity = Nothing

        _empresa = empresa

        _imgEmpresaLogo = Nothing
        If empresa.LogoEmpresa IsNot Nothing AndAlso empresa.LogoEmpresa.Length > 0 Then
            _imgEmpresaLogo = TelsaTra.DALNENIAAyudaImagen.ObtenerImagenComoBytes(empresa.LogoEmpresa)
        End If

        _lsDiaNoLaborableMaster = New List(Of DiaNoLaborableMasterEntity)
        _lsDiaNoLaborableDia = New List(Of Date)
        For Each dnlm In SoporteDiaNoLaborable.ObtenerDiasNoLaborables(empresa.Idempresa)
            AgregarDiaNoLaborable(dnlm)
        Next

        LlevarFechaSaldoInicial()

    End Sub

    ''' <summary>
    ''' Lee de nuevo la fecha de saldo inicial (la primera fecha inicial de las entidades). Sin
    ''' entidades es el primer día del primer periodo posible.
    ''' </summary>
    Public Sub LlevarFechaSaldoInicial()

        If Not PeriodoInfo.ObtenerFechaSaldoInicial(_empresa.Idempresa, _dtFechaSaldoInicial) Then
            _dtFechaSaldoInicial = Me.FechaPrimerPeriodoPosiblePrimerDia
        End If
        _dtFechaSaldoInicial = CalendarioInfo.ObtenerPrimerDelDia(_dtFechaSaldoInicial)

    End Sub

#Region " Días no laborables "

    ''' <summary>
    ''' Domingo siempre, sábado según el parámetro, y los días de los días no laborables de la
    ''' empresa.
    ''' </summary>
    Public Function EsDiaNoLaborable(ByVal dtFecha As Date) As Boolean

        If dtFecha.DayOfWeek = DayOfWeek.Sunday Then Return True
        If dtFecha.DayOfWeek = DayOfWeek.Saturday And Me.ParametroSabadoEsDiaNoLaboral Then Return True

        Return _lsDiaNoLaborableDia.Contains(CalendarioInfo.ObtenerPrimerDelDia(dtFecha))

    End Function

    ''' <summary>
    ''' Cuántos días no laborables de la empresa cubren la fecha.
    ''' </summary>
    Public Function NroDiaNoLaborable(ByVal dtFecha As Date) As Integer

        Dim dnlm As DiaNoLaborableMasterEntity = Nothing
        Dim iNro As Integer = 0

        dtFecha = CalendarioInfo.ObtenerPrimerDelDia(dtFecha)
        For Each dnlm In _lsDiaNoLaborableMaster
            If CalendarioInfo.ObtenerPrimerDelDia(dnlm.FechaInicioDiaNoLaborableMaster) <= dtFecha And _
               CalendarioInfo.ObtenerPrimerDelDia(dnlm.FechaUltimoDiaNoLaborableMaster) >= dtFecha Then
                iNro += 1
            End If
        Next

        Return iNro

    End Function

    ''' <summary>
    ''' True cuando ninguno de los días de lstDiaNoLaborable es ya un día no laborable de la empresa,
    ''' sin contar los días de lstDiaLaborable (los que se están editando). Si alguno lo es, deja ese
    ''' día en dtFecha y devuelve False.
    ''' </summary>
    Public Function EsDiaNoLaborablesUnico(ByVal lstDiaNoLaborable As List(Of Date), ByVal lstDiaLaborable As List(Of Date), ByRef dtFecha As Date) As Boolean

        Dim dtDia As Date = Nothing
        Dim lsDias As New List(Of Date)(_lsDiaNoLaborableDia)

        For Each dtDia In lstDiaLaborable
            lsDias.Remove(CalendarioInfo.ObtenerPrimerDelDia(dtDia))
        Next

        For Each dtDia In lstDiaNoLaborable
            If lsDias.Contains(CalendarioInfo.ObtenerPrimerDelDia(dtDia)) Then
                dtFecha = dtDia
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Lleva a la sesión un día no laborable ya guardado.
    ''' </summary>
    Public Sub AgregarDiaNoLaborable(ByVal diaNoLaborable As DiaNoLaborableMasterEntity)

        _lsDiaNoLaborableMaster.Add(diaNoLaborable)
        AgregarDias(diaNoLaborable.FechaInicioDiaNoLaborableMaster, diaNoLaborable.FechaUltimoDiaNoLaborableMaster)

    End Sub

    ''' <summary>
    ''' Cambia en la sesión los días de un día no laborable: quita los de su rango anterior y pone
    ''' los del actual.
    ''' </summary>
    Public Sub EditarDiaNoLaborable(ByVal diaNoLaborable As DiaNoLaborableMasterEntity, ByVal dtFechaInicioAnterior As Date, ByVal dtFechaUltimoAnterior As Date)

        QuitarDias(dtFechaInicioAnterior, dtFechaUltimoAnterior)
        AgregarDias(diaNoLaborable.FechaInicioDiaNoLaborableMaster, diaNoLaborable.FechaUltimoDiaNoLaborableMaster)

    End Sub

    ''' <summary>
    ''' Quita de la sesión un día no laborable y sus días.
    ''' </summary>
    Public Sub EliminarDiaNoLaborable(ByVal diaNoLaborable As DiaNoLaborableMasterEntity)

        Dim i As Integer = -1

        For i = _lsDiaNoLaborableMaster.Count - 1 To 0 Step -1
            If _lsDiaNoLaborableMaster(i).IddiaNoLaborableMaster = diaNoLaborable.IddiaNoLaborableMaster Then
                QuitarDias(_lsDiaNoLaborableMaster(i).FechaInicioDiaNoLaborableMaster, _lsDiaNoLaborableMaster(i).FechaUltimoDiaNoLaborableMaster)
                _lsDiaNoLaborableMaster.RemoveAt(i)
            End If
        Next

    End Sub

    Private Sub AgregarDias(ByVal dtInicio As Date, ByVal dtUltimo As Date)
        Dim dtDia As Date = CalendarioInfo.ObtenerPrimerDelDia(dtInicio)

        ' Una lista nueva: el calendario compara la que tiene con la que se le da para borrar los dias que ya no estan.
        _lsDiaNoLaborableDia = New List(Of Date)(_lsDiaNoLaborableDia)

        While dtDia <= CalendarioInfo.ObtenerPrimerDelDia(dtUltimo)
            _lsDiaNoLaborableDia.Add(dtDia)
            dtDia = dtDia.AddDays(1)
        End While
    End Sub

    Private Sub QuitarDias(ByVal dtInicio As Date, ByVal dtUltimo As Date)
        Dim dtDia As Date = CalendarioInfo.ObtenerPrimerDelDia(dtInicio)

        ' Una lista nueva: el calendario compara la que tiene con la que se le da para borrar los dias que ya no estan.
        _lsDiaNoLaborableDia = New List(Of Date)(_lsDiaNoLaborableDia)

        While dtDia <= CalendarioInfo.ObtenerPrimerDelDia(dtUltimo)
            _lsDiaNoLaborableDia.Remove(dtDia)
            dtDia = dtDia.AddDays(1)
        End While
    End Sub

#End Region

    Private Function TieneParametro(ByVal parametro As enParametro) As Boolean
        Return (_empresa.ParametrizacionEmpresa And parametro) <> 0
    End Function

#End Region

#Region " Properties "

    ReadOnly Property Empresa() As EmpresaEntity
        Get
            Return _empresa
        End Get
    End Property

    ''' <summary>
    ''' El logo de la empresa, o Nothing cuando no tiene.
    ''' </summary>
    ReadOnly Property EmpresaLogo() As Drawing.Image
        Get
            Return _imgEmpresaLogo
        End Get
    End Property

    ReadOnly Property FechaSaldoInicial() As Date
        Get
            Return _dtFechaSaldoInicial
        End Get
    End Property

#Region " Periodos "

    ''' <summary>
    ''' Primer día del periodo que contiene hoy.
    ''' </summary>
    ReadOnly Property FechaPrimerDiaPeriodoEnCurso() As Date
        Get
            Return PeriodoInfo.ObtenerPeriodoPrimerDia(Date.Today, _empresa.FechaPeriodoInicialEmpresa)
        End Get
    End Property

    ReadOnly Property FechaUltimoDiaPeriodoEnCurso() As Date
        Get
            Return PeriodoInfo.ObtenerPeriodoUltimoDia(Date.Today, _empresa.FechaPeriodoInicialEmpresa)
        End Get
    End Property

    ''' <summary>
    ''' Primer día del periodo histórico más antiguo.
    ''' </summary>
    ReadOnly Property FechaPrimerPeriodoPosiblePrimerDia() As Date
        Get
            Return PeriodoInfo.ObtenerPeriodoPrimerPrimerDia(_empresa)
        End Get
    End Property

    ''' <summary>
    ''' Último día del último periodo en estudio.
    ''' </summary>
    ReadOnly Property FechaUltimoPeriodoPosibleUltimoDia() As Date
        Get
            Return PeriodoInfo.ObtenerPeriodoUltimoUltimoDia(_empresa)
        End Get
    End Property

    ''' <summary>
    ''' Primer día del último periodo en estudio.
    ''' </summary>
    ReadOnly Property FechaUltimoPeriodoPosiblePrimerDia() As Date
        Get
            Return PeriodoInfo.ObtenerPeriodoPrimerDia(Me.FechaUltimoPeriodoPosibleUltimoDia, _empresa.FechaPeriodoInicialEmpresa)
        End Get
    End Property

#End Region

#Region " Días no laborables "

    ''' <summary>
    ''' Los días no laborables de la empresa, ordenados por fecha de inicio.
    ''' </summary>
    ReadOnly Property DiaNoLaborableMaster() As List(Of DiaNoLaborableMasterEntity)
        Get
            Return _lsDiaNoLaborableMaster
        End Get
    End Property

    ''' <summary>
    ''' Cada día (a medianoche) que cubren los días no laborables de la empresa.
    ''' </summary>
    ReadOnly Property DiaNoLaborableDia() As List(Of Date)
        Get
            Return _lsDiaNoLaborableDia
        End Get
    End Property

#End Region

#Region " Parámetros "

    ReadOnly Property ParametroSabadoEsDiaNoLaboral() As Boolean
        Get
            Return TieneParametro(enParametro.SabadoEsDiaNoLaboral)
        End Get
    End Property

    ReadOnly Property ParametroRecibirMensajeEnDiasNoLaborables() As Boolean
        Get
            Return TieneParametro(enParametro.RecibirMensajeEnDiasNoLaborables)
        End Get
    End Property

    ReadOnly Property ParametroEntidadesInactivasFuturo() As Boolean
        Get
            Return TieneParametro(enParametro.EntidadesInactivasFuturo)
        End Get
    End Property

    ReadOnly Property ParametroEntidadesInactivasConSaldo() As Boolean
        Get
            Return TieneParametro(enParametro.EntidadesInactivasConSaldo)
        End Get
    End Property

    ReadOnly Property ParametroConceptoPermiteLibreTexto() As Boolean
        Get
            Return TieneParametro(enParametro.ConceptoPermiteLibreTexto)
        End Get
    End Property

    ReadOnly Property ParametroClienteYProveedorObligatorioParaApuntes() As Boolean
        Get
            Return TieneParametro(enParametro.ClienteYProveedorObligatorioParaApuntes)
        End Get
    End Property

    ReadOnly Property ParametroFacturaObligatoriaParaApuntes() As Boolean
        Get
            Return TieneParametro(enParametro.FacturaObligatoriaParaApuntes)
        End Get
    End Property

    ReadOnly Property ParametroFacturaUnicoParaApuntes() As Boolean
        Get
            Return TieneParametro(enParametro.FacturaUnicoParaApuntes)
        End Get
    End Property

    ReadOnly Property ParametroCodigoObligatorioParaClientesYProveedores() As Boolean
        Get
            Return TieneParametro(enParametro.CodigoObligatorioParaClientesYProveedores)
        End Get
    End Property

    ReadOnly Property ParametroNIFObligatorioParaClientesYProveedores() As Boolean
        Get
            Return TieneParametro(enParametro.NIFObligatorioParaClientesYProveedores)
        End Get
    End Property

    ReadOnly Property ParametroLogsMantenerLogParaItemEliminados() As Boolean
        Get
            Return TieneParametro(enParametro.LogsMantenerLogParaItemEliminados)
        End Get
    End Property

    ReadOnly Property ParametroLogsDeApuntes() As Boolean
        Get
            Return TieneParametro(enParametro.LogsDeApuntes)
        End Get
    End Property

    ReadOnly Property ParametroLogsDeClientesYProveedores() As Boolean
        Get
            Return TieneParametro(enParametro.LogsDeClientesYProveedores)
        End Get
    End Property

    ReadOnly Property ParametroLogsDePlanificacion() As Boolean
        Get
            Return TieneParametro(enParametro.LogsDePlanificacion)
        End Get
    End Property

    ReadOnly Property ParametroLogsDeCamposDeUsuario() As Boolean
        Get
            Return TieneParametro(enParametro.LogsDeCamposDeUsuario)
        End Get
    End Property

    ReadOnly Property ParametroLogsDeDiasNoLaborables() As Boolean
        Get
            Return TieneParametro(enParametro.LogsDeDiasNoLaborables)
        End Get
    End Property

#End Region

#End Region

End Class

#End Region

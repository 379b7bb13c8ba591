' Runs a dialog that turns one ApunteEntity into the inputs for a payment plan: a number of
' entries, a frequency in days and an amount per entry. On construction it fills the count and
' frequency from the last values stored on the entry's client or provider, or defaults of 3 and
' 30, and fills the total from the entry's balance. While the user edits, it keeps the per-entry
' amount and the total in step through two calculation methods. The EstaCargando flag stops each
' recalculation from setting off the other one. On accept it stores the count and frequency back
' on the client or provider, opens the planning screen, and exposes the plan that screen returns
' through Plan.
Imports MimeNix
Imports CysaTo
Imports GTAccesoCapaDatosSoporte
Imports CysaTo.EntityClasses
Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports AlroVio.PresentacionNumeros
Imports QuameDor
Imports MitaVo
Imports MitaVo.SoporteDeIdiomas
Imports RalvoNia.CalendarioInfo


Public Class frmApunteCrearPlan


#Region "Atributos"

    ''' <summary>
    ''' The entry being planned, set once in the constructor; its type, client/provider ids, balance
    ''' and date drive the initial values, validation and Aceptar.
    ''' </summary>
    Private _apunte As ApunteEntity = Nothing

    ''' <summary>
    ''' Stays Nothing unless the planning screen opened by Aceptar closes with OK.
    ''' </summary>
    Private _plan As CysaTo.EntityClasses.PlanEntity = Nothing

#End Region

#Region "Constructores"

    ''' <summary>
    ''' The order matters: _apunte must be set before InicializarControles reads it, and the
    ''' handlers are attached before the initial values are written but stay inert until
    ''' EsInitializado is set at the end.
    ''' </summary>
    Public Sub New(ByVal apunte As ApunteEntity)

        MyBase.New()

        Me.InitializeComponent()

        ' The mode is set before positioning and validation setup, because both read ModoPantalla
        ' to decide enabling and which rules apply.
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Modificar

        _apunte = apunte

        Me.InicializarPantalla()

        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarCamposTitulos()
        Me.InicializarValidacion()

        ' Only from here on do the Leave and text-changed handlers act, so the values written
        ' during construction do not set off recalculations.
        Me.EsInitializado = True

    End Sub


    Private Sub InicializarPantalla()

        ' Propiedades generales de la pantalla
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True

        ' El Background de la pantalla.
        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard

        ' El Texto propio de la Pantalla
        Me.Header = SoporteDeIdiomas.TomarTexto(36206)

        Me.HeaderImage = Global.ElviLin.My.Resources.ApunteCrearPlan_48x48

    End Sub

#End Region

#Region "Metodos Generales"


#Region "Metodos Inicializacion"

    Private Sub InicializarControlesPresentacionVisual()

        ' Todos estos atributos se setean a nivel de program para evitar tener que llamar muchas veces 
        ' a las clases de schema.

        Dim campoContenidoFont As System.Drawing.Font = Nothing
        Dim campoContenidoAlto As Integer = -1
        Dim campoContenidoTextoTamano As Integer = -1
        Dim campoContenidoItemAlto As Integer = -1

        campoContenidoFont = DorraVik.SchemaFuente.FuenteCamposContenido
        campoContenidoAlto = DorraVik.SchemaFuente.CampoTamano
        campoContenidoTextoTamano = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        campoContenidoItemAlto = DorraVik.SchemaFuente.CampoTamanoItem

        Me.txtNroApuntes.Font = campoContenidoFont
        Me.txtFrecuencia.Font = campoContenidoFont
        Me.txtSaldoApuntes.Font = campoContenidoFont
        Me.txtSaldoTotal.Font = campoContenidoFont

        Me.txtNroApuntes.Height = campoContenidoAlto
        Me.txtFrecuencia.Height = campoContenidoAlto
        Me.txtSaldoApuntes.Height = campoContenidoAlto
        Me.txtSaldoTotal.Height = campoContenidoAlto

    End Sub

    Private Sub InicializarControlesPosicion()

        Dim lineaTope As Integer = -1
        Dim pantallaBorde As Integer = -1
        Dim incrementoHorizontal As Integer = -1
        Dim incrementoVertical As Integer = -1
        Dim botonAlto As Integer = -1
        Dim habilitado As Boolean = False

        Dim anchoControles As Integer = 300

        ' First row sits below the header line, one screen border, and room for the field titles
        ' drawn above each box.
        lineaTope = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano

        pantallaBorde = DorraVik.SchemaFuente.PantallaBorde
        incrementoHorizontal = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        incrementoVertical = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        botonAlto = DorraVik.SchemaFuente.BotoneHeight

        ' As constructed the mode is always Modificar, so all four boxes start enabled.
        habilitado = (Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Modificar)

        Me.txtNroApuntes.Top = lineaTope
        Me.txtNroApuntes.Left = pantallaBorde * 2
        ' Two half-width boxes plus the horizontal gap fill the 300 width; e.g. a gap of 10 gives
        ' (300-10)/2 = 145 each. Convert.ToInt32 rounds a .5 result to the nearest even integer.
        Me.txtNroApuntes.Width = Convert.ToInt32((anchoControles - incrementoHorizontal) / 2)
        Me.txtNroApuntes.Enabled = habilitado

        Me.txtFrecuencia.Top = lineaTope
        ' Frequency starts after the count box plus the gap, so its right edge lines up with the
        ' full-width boxes below: 2*border + 145 + 10 + 145 = 2*border + 300.
        Me.txtFrecuencia.Left = Me.txtNroApuntes.Width + Me.txtNroApuntes.Left + incrementoHorizontal
        Me.txtFrecuencia.Width = Convert.ToInt32((anchoControles - incrementoHorizontal) / 2)
        Me.txtFrecuencia.Enabled = habilitado

        Me.txtSaldoApuntes.Top = lineaTope + (incrementoVertical * 1)
        Me.txtSaldoApuntes.Left = pantallaBorde * 2
        Me.txtSaldoApuntes.Width = anchoControles
        Me.txtSaldoApuntes.Enabled = habilitado

        Me.txtSaldoTotal.Top = lineaTope + (incrementoVertical * 2)
        Me.txtSaldoTotal.Left = pantallaBorde * 2
        Me.txtSaldoTotal.Width = anchoControles
        Me.txtSaldoTotal.Enabled = habilitado

        ' Se setea el alto y el ancho de la pantalla
        Me.Width = (pantallaBorde * 4) + anchoControles
        ' Height reaches the bottom of the last box, then leaves room for the button row and three
        ' borders.
        Me.Height = Me.txtSaldoTotal.Top + Me.txtSaldoTotal.Height + botonAlto + (pantallaBorde * 3)

    End Sub

    Private Sub InicializarCamposTitulos()

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNroApuntes, SoporteDeIdiomas.TomarTexto(12012), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFrecuencia, SoporteDeIdiomas.TomarTexto(12032), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSaldoApuntes, SoporteDeIdiomas.TomarTexto(12003), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSaldoTotal, SoporteDeIdiomas.TomarTexto(12040), True)

    End Sub

    ''' <summary>
    ''' Count and frequency must be non-empty; both amounts must be non-empty positive numbers with
    ''' decimals. Range checks beyond these are done in Validar.
    ''' </summary>
    Private Sub InicializarValidacion()

        ' El unico Modo excluido es el MODO VISUALIZACION.
        If Not (Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar) Then

            CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.TextoNoNulo, Me.txtNroApuntes, 12012, True, 3), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.TextoNoNulo, Me.txtFrecuencia, 12032, True, 3), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.TextoNumeroPositivoConDecimales, Me.txtSaldoApuntes, 12003, True, 30), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.TextoNumeroPositivoConDecimales, Me.txtSaldoTotal, 12040, True, 30), True)

        End If

    End Sub

    Private Sub InicializarEventosDePantalla()

        ' Only count and frequency get the Leave clean-up; a count change recalculates the
        ' per-entry amount, and each amount box recalculates the other.
        AddHandler txtNroApuntes.Leave, AddressOf _txtLeave
        AddHandler txtNroApuntes.OnTextChanged, AddressOf _txtNroApuntesOnTextChanged
        AddHandler txtFrecuencia.Leave, AddressOf _txtLeave
        AddHandler txtSaldoApuntes.OnTextChanged, AddressOf _txtSaldoApunteOnTextChanged
        AddHandler txtSaldoTotal.OnTextChanged, AddressOf _txtTotalSaldoOnTextChanged

    End Sub

    Private Sub InicializarControles()

        Me.InicializarVarias()

    End Sub

    Private Sub InicializarVarias()

        Dim nroApuntes As Integer = 0
        Dim frequencia As Integer = 0
        Dim saldoTotal As Double = 0

        ' Type 2 with a client id reads the client's last-used values, and type 1 with a provider
        ' id reads the provider's; any other combination falls back to the defaults.
        If _apunte.IdapunteTipo = 2 And _apunte.Idcliente.HasValue Then
            nroApuntes = _apunte.Cliente.UltimoUsadoNroApuntesCliente
            frequencia = _apunte.Cliente.UltimoUsadoFrequenciaCliente
        ElseIf _apunte.IdapunteTipo = 1 And _apunte.Idproveedor.HasValue Then
            nroApuntes = _apunte.Proveedor.UltimoUsadoNroApuntesProveedor
            frequencia = _apunte.Proveedor.UltimoUsadoFrequenciaProveedor
        Else
            nroApuntes = 3
            frequencia = 30
        End If

        ' The full balance of the entry becomes the starting total to be split.
        saldoTotal = _apunte.SaldoApunte

        Me.txtNroApuntes.Text = nroApuntes.ToString
        Me.txtFrecuencia.Text = frequencia.ToString
        Me.txtSaldoTotal.Text = PresentacionNumeros.GetDoubleAsString(saldoTotal, True)

        ' Called directly because EsInitializado is still False here, so the text-changed handlers
        ' will not compute the per-entry amount.
        ManejarCalcularSaldoApunte()

    End Sub

#End Region

    ''' <summary>
    ''' On leaving count or frequency, empty text, zero, or text that Convert.ToInt32 rejects is
    ''' replaced with "1". Negative numbers are left as they are, for Validar to reject.
    ''' </summary>
    Private Sub _txtLeave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim txt As MimeNix.GTTextBox = Nothing

        If Me.EsInitializado Then

            Try

                txt = CType(sender, GTTextBox)

                If txt.Text.Trim.Length = 0 Then
                    txt.Text = "1"
                Else
                    If Convert.ToInt32(txt.Text.Trim) = 0 Then
                        txt.Text = "1"
                    End If
                End If

            Catch ex As Exception
                txt.Text = "1"
            End Try

        End If

    End Sub

    Private Sub _txtNroApuntesOnTextChanged(ByVal sender As MimeNix.GTTextBox)

        If Me.EsInitializado Then

            ' Text that is not a whole number is ignored, and a count of zero never reaches
            ' the division.
            Dim nroApuntes As Integer = 0
            If Integer.TryParse(Me.txtNroApuntes.Text.Trim, nroApuntes) AndAlso nroApuntes > 0 Then

                ' A new count keeps the total fixed and splits it again; e.g. total 900 with count
                ' 4 gives 225 per entry.
                Me.ManejarCalcularSaldoApunte()

            End If

        End If

    End Sub

    Private Sub _txtSaldoApunteOnTextChanged(ByVal sender As MimeNix.GTTextBox)

        ' EstaCargando is True while a calculation method writes into this box, so its own write
        ' does not recalculate the total back.
        If Me.EsInitializado And Not Me.EstaCargando Then

            If Me.txtSaldoApuntes.Text.Trim.Length > 0 Then
                Me.ManejarCalcularSaldoTotal()
            Else
                ' Clearing the per-entry amount clears the total too, rather than computing from
                ' an empty value.
                Me.txtSaldoTotal.Text = String.Empty
            End If

        End If

    End Sub

    Private Sub _txtTotalSaldoOnTextChanged(ByVal sender As MimeNix.GTTextBox)

        If Me.EsInitializado And Not Me.EstaCargando Then

            If Me.txtSaldoTotal.Text.Trim.Length > 0 Then

                Me.ManejarCalcularSaldoApunte()

            Else
                ' Clearing the total clears the per-entry amount in the same way.
                Me.txtSaldoApuntes.Text = String.Empty
            End If

        End If

    End Sub

    ''' <summary>
    ''' Splits the total evenly over the count; it expects the count box to hold an integer, as
    ''' Convert.ToInt32 is applied without a check.
    ''' </summary>
    Private Sub ManejarCalcularSaldoApunte()

        Dim nroApuntes As Integer = 0
        Dim saldoTotal As Double = 0
        Dim saldoApunte As Double = 0

        ' Set before writing txtSaldoApuntes so that box's handler skips recalculating the total
        ' from the rounded result.
        Me.EstaCargando = True

        nroApuntes = Convert.ToInt32(Me.txtNroApuntes.Text.Trim)
        saldoTotal = PresentacionNumeros.GetStringAsDouble(Me.txtSaldoTotal.Text.Trim)

        ' E.g. total 1000 over 3 entries gives 333.33...; the displayed text is whatever
        ' GetDoubleAsString produces from that value.
        saldoApunte = saldoTotal / nroApuntes

        Me.txtSaldoApuntes.Text = PresentacionNumeros.GetDoubleAsString(saldoApunte, True)

        Me.EstaCargando = False

    End Sub

    Private Sub ManejarCalcularSaldoTotal()

        Dim nroApuntes As Integer = 0
        Dim saldoApunte As Double = 0
        Dim saldoTotal As Double = 0

        Me.EstaCargando = True

        nroApuntes = Convert.ToInt32(Me.txtNroApuntes.Text.Trim)
        saldoApunte = PresentacionNumeros.GetStringAsDouble(Me.txtSaldoApuntes.Text.Trim)

        ' The inverse of the split: e.g. 250 per entry with count 4 gives a total of 1000.
        saldoTotal = saldoApunte * nroApuntes

        Me.txtSaldoTotal.Text = PresentacionNumeros.GetDoubleAsString(saldoTotal, True)

        Me.EstaCargando = False

    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Read by the caller after the dialog closes; it is Nothing if planning was cancelled or never
    ''' reached.
    ''' </summary>
    Public ReadOnly Property Plan() As CysaTo.EntityClasses.PlanEntity
        Get
            Return Me._plan
        End Get
    End Property

#End Region

#Region "Metodos Base Heredados"

    Protected Overrides Function Validar() As Boolean

        Dim valido As Boolean = True
        Dim valorDoble As Double = 0
        Dim valorFecha As Date = Nothing
        Dim valorEntero As Integer = 0

        ' Si el Modo es el de Visualizacion no se ejecuta la validacion.
        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar Then
            Return True
        End If

        ' First-level rules run first; each extra check below runs only for fields that passed
        ' them, so an empty field gets a single error.
        valido = Me.CampoValidacionValidarPrimerNivel

        If Me.CampoValidacionPassedValidacion(Me.txtNroApuntes) Then

            Try

                valorEntero = Convert.ToInt32(Me.txtNroApuntes.Text.Trim)

            Catch ex As Exception
                valorEntero = 0
            End Try

            If valorEntero <= 0 Then
                Me.CampoValidacionSetError(Me.txtNroApuntes, SoporteDeIdiomas.TomarTexto(59600))
                valido = False
            End If

        End If
        If Me.CampoValidacionPassedValidacion(Me.txtFrecuencia) Then

            Try

                valorEntero = Convert.ToInt32(Me.txtFrecuencia.Text.Trim)

            Catch ex As Exception
                valorEntero = 0
            End Try

            If valorEntero <= 0 Then
                Me.CampoValidacionSetError(Me.txtFrecuencia, SoporteDeIdiomas.TomarTexto(59601))
                valido = False
            End If
        End If


        'Validacion de avanzar mas que el ultimo periodo 
        If Me.CampoValidacionPassedValidacion(Me.txtNroApuntes) And Me.CampoValidacionPassedValidacion(Me.txtFrecuencia) Then

            ' The last planned date is the entry date plus count times frequency days; e.g. 3
            ' entries every 30 days end 90 days after FechaApunte.
            valorFecha = _apunte.FechaApunte.AddDays(Convert.ToInt32(Me.txtNroApuntes.Text.Trim) * Convert.ToInt32(Me.txtFrecuencia.Text.Trim))

            ' A plan that would run past the company's last possible period is rejected, and the
            ' error is shown on the count box with both dates.
            If valorFecha > SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia Then

                Me.CampoValidacionSetError(Me.txtNroApuntes, SoporteDeIdiomas.TomarTextoConArgs(59607, ObtenerFechaCorto(valorFecha), ObtenerFechaCorto(SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)))
                valido = False

            End If

        End If


        If Me.CampoValidacionPassedValidacion(Me.txtSaldoApuntes) Then

            Try

                valorDoble = PresentacionNumeros.GetStringAsDouble(Me.txtSaldoApuntes.Text.Trim)

            Catch ex As Exception

                valorDoble = 0

            End Try

            ' Text that fails to parse is treated as 0 and reported in the same way as an actual
            ' zero amount.
            If valorDoble = 0 Then
                Me.CampoValidacionSetError(Me.txtSaldoApuntes, SoporteDeIdiomas.TomarTexto(59602))
                valido = False
            End If

        End If

        Return valido

    End Function

    ''' <summary>
    ''' Returns True only when the planning screen ends with OK; otherwise this screen is closed and
    ''' False is returned.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean

        Dim valido As Boolean = True
        Dim pantallaPlanificarAgregaEditar As frmPlanificacionAgregarEditarVisualizar = Nothing

        '*************************************
        'Actualizaciones de campos en el post-it

        Try

            'Actualizaciones en las estadísticas de aparición de los apuntes
            If _apunte.IdapunteTipo = 2 And _apunte.Idcliente.HasValue Then

                'Actualización de la frecuencia de apunte del cliente
                _apunte.Cliente.UltimoUsadoNroApuntesCliente = CType(Me.txtNroApuntes.Text, Integer)
                _apunte.Cliente.UltimoUsadoFrequenciaCliente = CType(Me.txtFrecuencia.Text, Integer)
                ' Saves the updated client so the next plan for this client starts from these
                ' values; any error in this block is swallowed and planning still goes ahead.
                Call SoporteClientes.EditarCliente(_apunte.Cliente, True, Nothing)

            ElseIf _apunte.IdapunteTipo = 1 And _apunte.Idproveedor.HasValue Then

                'Actualización de apariciones del proveedor
                _apunte.Proveedor.UltimoUsadoNroApuntesProveedor = CType(Me.txtNroApuntes.Text, Integer)
                _apunte.Proveedor.UltimoUsadoFrequenciaProveedor = CType(Me.txtFrecuencia.Text, Integer)
                Call SoporteProveedores.EditarProveedor(_apunte.Proveedor, True, Nothing)

            End If

        Catch

            ' No se hace nada 

        End Try

        ' The planning screen gets the entry, the count, the frequency and the per-entry amount;
        ' the total is not passed.
        pantallaPlanificarAgregaEditar = New frmPlanificacionAgregarEditarVisualizar(_apunte, _
                                            Convert.ToInt32(Me.txtNroApuntes.Text), _
                                            Convert.ToInt32(Me.txtFrecuencia.Text), _
                                            PresentacionNumeros.GetStringAsDouble(Me.txtSaldoApuntes.Text.Trim))

        ' Modal, so the result and Plan are read only after the user closes it.
        pantallaPlanificarAgregaEditar.ShowDialog(Me)

        If pantallaPlanificarAgregaEditar.ResultadoDePantalla = enResultadoDePantalla.OK Then
            ' The log flag and the plan are copied only on OK, so Plan stays Nothing in every
            ' other case.
            Me.EstaActualizadoLog = pantallaPlanificarAgregaEditar.EstaActualizadoLog
            Me._plan = pantallaPlanificarAgregaEditar.Plan
        Else
            valido = False
            Me.CerrarPantalla(True, False)
        End If

        Return valido

    End Function

#End Region

End Class

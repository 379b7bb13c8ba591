''' <summary>
''' A dialog that lists the holidays attached to one calendar day in a drop-down and, on acceptance,
''' hands the chosen holiday back through the Holiday property. The constructor stores the mode and
''' the day, then runs setup in a fixed order: the header for the mode, then fonts, then layout,
''' then filling the combo from the day's holidays, then the field title, and finally the validation
''' rule. Validar runs the registered combo validation. Aceptar then reads the Holiday object stored
''' in the selected item's tag. The mode only picks the header text and image; the constructor
''' always sets the screen mode to Modificar.
''' </summary>
Public Class frmDiasNoLaborablesSelecionado

#Region " Variables de la clase "
    ''' <summary>
    ''' The day whose Holidays collection fills the combo; it must be set before InicializarPeriodo
    ''' enumerates it.
    ''' </summary>
    Private _dia As Infragistics.Win.UltraWinSchedule.Day = Nothing

    ''' <summary>
    ''' Stays Nothing until Aceptar copies the selected holiday into it.
    ''' </summary>
    Private _holiday As Infragistics.Win.UltraWinSchedule.Holiday = Nothing

    Public Enum enModoSelecionado
        Editar = 1
        Eliminar = 2
        Visualizar = 3
    End Enum
    ''' <summary>
    ''' Read only by InicializarPantalla to choose the header; it affects neither the screen mode
    ''' nor validation.
    ''' </summary>
    Private _modoSelecionado As enModoSelecionado = enModoSelecionado.Editar
#End Region

#Region " Constructores Generales "

    Public Sub New(ByVal modoSelecionado As enModoSelecionado, ByVal dia As Infragistics.Win.UltraWinSchedule.Day)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Modificar

        'Asignar las variables de la clase
        _modoSelecionado = modoSelecionado
        ' _dia is assigned before InicializarControles so the combo can be filled from it.
        _dia = dia

        'Inicializar la pantalla
        InicializarPantalla()
        ' Order matters here: the visual step sets HeightFixed, and the position step then reads
        ' the combo's Height to size the form.
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()

        'Fin Incializar Pantalla
        InicializarCamposTitulos()

        'Inicializar la validacion de los datos
        InicializarValidacion()

        'Inicializar pantalla
        Me.EsInitializado = True
    End Sub
#End Region

#Region " Pantalla base "

    Private Sub InicializarPantalla()
        'Determinar si permites cambiar tamaño, cerrar
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        'Crear fondo
        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard

        ' A value outside the three enum members matches no case, leaving Header and HeaderImage
        ' unchanged.
        Select Case _modoSelecionado
            Case enModoSelecionado.Editar
                'Cabecera
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(30201)
                Me.HeaderImage = My.Resources.DiasNoLaborablesEditar_48x48

            Case enModoSelecionado.Eliminar
                'Cabecera
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(30202)
                Me.HeaderImage = My.Resources.DiasNoLaborablesEliminar_48x48

            Case enModoSelecionado.Visualizar
                'Cabecera
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(30203)
                Me.HeaderImage = My.Resources.DiasNoLaborablesVisualizar_48x48

        End Select
    End Sub
#End Region

#Region " Inicializar Controles "

    Private Sub InicializarControlesPresentacionVisual()
        Dim fuenteCampos As Font = Nothing
        Dim alturaCampos As Integer = -1
        Dim alturaCamposContenido As Integer = -1
        Dim alturaItem As Integer = -1

        'Obtener la letra
        fuenteCampos = DorraVik.SchemaFuente.FuenteCamposContenido
        alturaCampos = DorraVik.SchemaFuente.CampoTamano
        alturaCamposContenido = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        alturaItem = DorraVik.SchemaFuente.CampoTamanoItem

        Me.cboDiaNoLaborableSelecionado.Font = fuenteCampos

        'Ajustar los tamanos de los controles
        Me.cboDiaNoLaborableSelecionado.HeightFixed = alturaCampos

        'Ajustar la altura del item
        Me.cboDiaNoLaborableSelecionado.ItemHeight = alturaItem
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim posicionTop As Integer = -1
        Dim posicionAnchuraBorde As Integer = -1
        Dim posicionEspacioHorizontal As Integer = -1
        Dim posicionEspacioVerticalConCabecera As Integer = -1

        Dim posicionAlturaBotones As Integer = -1

        ' Fixed combo width in pixels, which also drives the form width.
        Dim posicionCampoAnchura As Integer = 275


        'Obtener medidas estandar de la pantalla
        posicionTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        posicionAnchuraBorde = DorraVik.SchemaFuente.PantallaBorde
        posicionEspacioHorizontal = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        posicionEspacioVerticalConCabecera = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        posicionAlturaBotones = DorraVik.SchemaFuente.BotoneHeight

        'Indicar las posiciones y tamaños del control
        Me.cboDiaNoLaborableSelecionado.Top = posicionTop
        Me.cboDiaNoLaborableSelecionado.Left = posicionAnchuraBorde * 2
        Me.cboDiaNoLaborableSelecionado.Width = posicionCampoAnchura
        Me.cboDiaNoLaborableSelecionado.Enabled = True

        ' With a border of 10 and the 275 field width, the width is 40 + 275 = 315; the horizontal
        ' spacing is multiplied by zero and adds nothing.
        Me.Width = posicionAnchuraBorde * 4 _
                    + posicionCampoAnchura * 1 _
                    + posicionEspacioHorizontal * 0

        ' The combo's bottom edge plus the button row plus three borders; for example, top 60,
        ' height 24, buttons 30 and border 10 give 144.
        Me.Height = (Me.cboDiaNoLaborableSelecionado.Top + Me.cboDiaNoLaborableSelecionado.Height) _
                       + posicionAlturaBotones _
                       + posicionAnchuraBorde * 3

    End Sub

    Private Sub InicializarCamposTitulos()
        'Inicializar los titulos
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboDiaNoLaborableSelecionado, _
                                    MitaVo.SoporteDeIdiomas.TomarTexto(30400), True)

    End Sub

    Private Sub InicializarValidacion()
        ' The rule is registered only outside Consulta; since the constructor sets Modificar, it
        ' is added here.
        If Me.ModoPantalla <> DorraVik.IBackgroundSkinBase.enModoPantalla.Consulta Then
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, Me.cboDiaNoLaborableSelecionado, 30400, True), True)
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()

    End Sub

    Private Sub InicializarControles()
        'Inicializar las varaibles generales
        Me.InicializarVarias()

        'Inicializar periodo
        Me.InicializarPeriodo()
    End Sub
#End Region

#Region "Varias "
    Private Sub InicializarVarias()

    End Sub
#End Region

#Region "Periodo "
    Private Sub InicializarPeriodo()
        Dim dayItem As Infragistics.Win.UltraWinSchedule.Holiday = Nothing

        ' BeginUpdate and EndUpdate bracket the clear and refill so the list is redrawn once, not
        ' once per item.
        Me.cboDiaNoLaborableSelecionado.BeginUpdate()
        Me.cboDiaNoLaborableSelecionado.Clear()

        For Each dayItem In _dia.Holidays
            ' The date range is inclusive: the end date is StartDate plus NumberOfDays minus 1, so
            ' a 3-day holiday starting on the 10th shows 10 to 12. The Holiday object is kept as
            ' the item tag for Aceptar to read back.
            Me.cboDiaNoLaborableSelecionado.AgregarItem(New RalvoNia.SimpleItem(-1, dayItem.Name & " [" & RalvoNia.CalendarioInfo.ObtenerFechaCorto(dayItem.StartDate) & " - " & RalvoNia.CalendarioInfo.ObtenerFechaCorto(dayItem.StartDate.AddDays(dayItem.NumberOfDays - 1)) & "]", -1, dayItem))
        Next
        Me.cboDiaNoLaborableSelecionado.EndUpdate()

    End Sub
#End Region

#Region " Propiedades "

    ''' <summary>
    ''' Nothing until the dialog has been accepted; afterwards, the holiday chosen in the combo.
    ''' </summary>
    Public ReadOnly Property Holiday() As Infragistics.Win.UltraWinSchedule.Holiday
        Get
            Return _holiday
        End Get
    End Property

#End Region

#Region " Funciones de la pantalla "

    ''' <summary>
    ''' In Consulta mode this returns True without checking; otherwise it returns the outcome of the
    ''' first-level validation of the registered fields.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim flagResultado As Boolean = True

        'Sino estamos en modo visualizacion, validar los datos de entrada
        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Consulta Then Return True

        'Validar los datos
        flagResultado = Me.CampoValidacionValidarPrimerNivel()

        Return flagResultado

    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim flagResultado As Boolean = True

        ' The cast back to Holiday relies on every item having been added by InicializarPeriodo
        ' with a Holiday as its tag.
        _holiday = DirectCast(Me.cboDiaNoLaborableSelecionado.SelectedItem.ItemTag, Infragistics.Win.UltraWinSchedule.Holiday)
        flagResultado = True

        Return flagResultado

    End Function

#End Region

End Class

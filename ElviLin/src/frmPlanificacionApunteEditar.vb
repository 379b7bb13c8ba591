' Edits a single ApunteEntity in a form that shows its plan number (read-only), date, balance and
' status. The constructor stores the entity and the date bounds, then runs the setup steps in a
' fixed order: screen properties, fonts, layout, field values, field titles and validation.
' Validar checks the registered fields, except in Vista mode. Aceptar then calls Editar, which
' writes the control values back onto _apunte, the object the Apunte property returns.
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports MitaVo
Imports DorraVik
Imports QuameDor
Imports AlroVio
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Public Class frmPlanificacionApunteEditar
    Inherits ElviLin.frmBase

#Region "Declaraciones"

    Private _apunte As ApunteEntity = Nothing
    Private _dtFechaMin As Date = Nothing
    Private _dtFechaMax As Date = Nothing

#End Region

#Region "Construcción"
    Sub New(ByVal apunte As ApunteEntity, _
            ByVal dtFechaMin As Date, _
            ByVal dtFechaMax As Date)
        ' Llamado necesario para el Diseñador de Windows Forms.
        InitializeComponent()

        ' The mode must be set before InicializarControlesPosicion runs, because Expandido makes
        ' hayTituloCampo True and so enables the date, balance and status controls.
        ModoPantalla = IBackgroundSkinBase.enModoPantalla.Expandido

        ' The entity and bounds are stored before any Inicializar call, since InicializarControles
        ' reads all three.
        _apunte = apunte
        _dtFechaMin = dtFechaMin
        _dtFechaMax = dtFechaMax

        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()

        Me.InicializarEventosDePantalla()

        Me.InicializarControles()
        Me.InicializarCamposTitulos()

        ' Validation is registered only after the controls have been filled from the entity.
        Me.InicializarValidacion()

        ' Set last, once every setup step has finished.
        EsInitializado = True
    End Sub
    Private Sub InicializarPantalla()
        ' Propiedades
        PermiteCambiarTamano = False
        PermiteCerrar = True
        ' Background
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()
        ' Pantalla
        Header = SoporteDeIdiomas.TomarTexto(11002)
        HeaderImage = My.Resources.ApunteEditar_48x48

    End Sub
    Private Sub InicializarControlesPresentacionVisual()
        Dim fnt As Font = Nothing
        Dim alto As Integer = -1
        Dim altoItem As Integer = -1
        Dim altoTextoEditable As Integer = -1

        fnt = SchemaFuente.FuenteCamposContenido
        alto = SchemaFuente.CampoTamano
        altoTextoEditable = SchemaFuente.CamposContenidoTextoTamano
        altoItem = SchemaFuente.CampoTamanoItem

        Me.txtNroPlan.Font = fnt
        Me.dtpFecha.Font = fnt
        Me.txtSaldo.Font = fnt
        Me.cboEstatus.Font = fnt

        Me.txtNroPlan.Height = alto
        Me.dtpFecha.HeightFixed = alto
        Me.txtSaldo.Height = alto
        Me.cboEstatus.HeightFixed = alto
        Me.cboEstatus.ItemHeight = altoItem
    End Sub
    Private Sub InicializarControlesPosicion()
        Dim anchoPantalla As Integer = -1
        Dim altoPantalla As Integer = -1
        Dim desplazamientoVertical As Integer = -1
        Dim desplazamientoHorizontalControl As Integer = -1
        Dim desplazamientoHorizontalBorde As Integer = -1
        Dim incrementoCampoVertical As Integer = -1
        Dim altoBotones As Integer = -1
        Dim hayTituloCampo As Boolean = False
        Dim anchoCampoGrande As Integer = -1

        anchoCampoGrande = 200

        ' The first row starts below the header line, one border width and the height of a title
        ' font, which leaves room for the field titles drawn above each control.
        desplazamientoVertical = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        desplazamientoHorizontalBorde = SchemaFuente.PantallaBorde
        desplazamientoHorizontalControl = SchemaFuente.PantallaControlesIncrHorz
        incrementoCampoVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        altoBotones = SchemaFuente.BotoneHeight

        ' Uses a non-short-circuit Or, but both sides are simple comparisons. The constructor
        ' always sets Expandido before this runs, so the value is True here.
        hayTituloCampo = (ModoPantalla = IBackgroundSkinBase.enModoPantalla.Modal Or ModoPantalla = IBackgroundSkinBase.enModoPantalla.Expandido)

        Me.txtNroPlan.Top = desplazamientoVertical
        Me.txtNroPlan.Left = desplazamientoHorizontalBorde * 2
        Me.txtNroPlan.Width = 65
        Me.txtNroPlan.Enabled = False

        Me.dtpFecha.Top = desplazamientoVertical
        ' The date sits to the right of the plan number, separated by the horizontal control gap.
        Me.dtpFecha.Left = Me.txtNroPlan.Left + Me.txtNroPlan.Width + desplazamientoHorizontalControl
        Me.dtpFecha.Width = anchoCampoGrande
        Me.dtpFecha.Enabled = hayTituloCampo


        Me.txtSaldo.Top = desplazamientoVertical + incrementoCampoVertical
        Me.txtSaldo.Left = desplazamientoHorizontalBorde * 2
        ' Spans both first-row controls so the rows line up. With a gap of 5 this gives 65 + 5 +
        ' 200 = 270.
        Me.txtSaldo.Width = Me.txtNroPlan.Width + desplazamientoHorizontalControl + anchoCampoGrande
        Me.txtSaldo.Enabled = hayTituloCampo

        Me.cboEstatus.Top = desplazamientoVertical + incrementoCampoVertical * 2
        Me.cboEstatus.Left = desplazamientoHorizontalBorde * 2
        Me.cboEstatus.Width = Me.txtNroPlan.Width + desplazamientoHorizontalControl + anchoCampoGrande
        Me.cboEstatus.Enabled = hayTituloCampo

        ' The controls start two border widths from the left, and two more border widths are left
        ' on the right. With a border of 10 and a field width of 270, the form is 40 + 270 = 310
        ' wide.
        Me.Width = desplazamientoHorizontalBorde * 4 + Me.cboEstatus.Width
        ' Height leaves room for the button row and three border widths below the last field.
        Me.Height = Me.cboEstatus.Top + Me.cboEstatus.Height + altoBotones + desplazamientoHorizontalBorde * 3

    End Sub
    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNroPlan, SoporteDeIdiomas.TomarTexto(12037), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.dtpFecha, SoporteDeIdiomas.TomarTexto(12016), False)

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSaldo, SoporteDeIdiomas.TomarTexto(12026), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEstatus, SoporteDeIdiomas.TomarTexto(12025), True)
    End Sub
    Private Sub InicializarValidacion()
        Me.CampoValidacionAgregar(New CampoValidacionComboBoxCalendario(Me, Me.errProveedor, Me.dtpFecha, 12016), True)
        ' The balance is validated as a currency value. Each validator uses the same text id as
        ' its field's title.
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.moneda, Me.txtSaldo, 12026, True, 30), True)
        Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEstatus, 12025, False, True), True)
    End Sub
    ' Eventos
    Private Sub InicializarEventosDePantalla()
    End Sub
    ' Metodos Privados
    Private Sub InicializarControles()
        Me.InicializarVarias()
        Me.InicializarApunteFecha()
        Me.InicializarApunteEstatus()
    End Sub
    Private Sub InicializarVarias()
        ' Formatted with PresentacionNumeros. Editar parses the text back with GetStringAsDouble
        ' from the same class.
        Me.txtSaldo.Text = PresentacionNumeros.GetDoubleAsString(_apunte.SaldoApunte, True)
        Me.txtNroPlan.Text = _apunte.NroVezPlanApunte.ToString
    End Sub
    Private Sub InicializarApunteFecha()
        ' The calendar opens on the entity's date and is limited to the bounds passed to the
        ' constructor.
        Me.dtpFecha.Initialize(_apunte.FechaApunte, _dtFechaMin, _dtFechaMax)
    End Sub
    Private Sub InicializarApunteEstatus()
        Dim Estatus As ApunteEstatusEntity = Nothing
        Dim Estatuses As ApunteEstatusCollection = Nothing
        Dim itemIndexSeleccionado As Integer = -1

        ' Redrawing is suspended while the list is cleared and refilled, and EndUpdate below
        ' resumes it.
        Me.cboEstatus.BeginUpdate()
        Me.cboEstatus.Clear()

        Estatuses = SoporteApunte.ObtenerApunteEstatuses()
        For Each Estatus In Estatuses
            ' Only the status whose id equals the entity's current status records its index. Every
            ' status is still added to the list.
            If Estatus.IdapunteEstatus = _apunte.IdapunteEstatus Then
                itemIndexSeleccionado = Me.cboEstatus.AgregarItem(New SimpleItem(Estatus.IdidiomaApunteEstatus, SoporteDeIdiomas.TomarTexto(Estatus.IdidiomaApunteEstatus), Estatus.IdapunteEstatus))
            Else
                Me.cboEstatus.AgregarItem(New SimpleItem(Estatus.IdidiomaApunteEstatus, SoporteDeIdiomas.TomarTexto(Estatus.IdidiomaApunteEstatus), Estatus.IdapunteEstatus))
            End If
        Next
        Me.cboEstatus.EndUpdate()
        ' If no status matched, the index stays -1 and no item is selected.
        If itemIndexSeleccionado >= 0 Then
            Me.cboEstatus.SelectedIndex = itemIndexSeleccionado
        End If
    End Sub
    ' Propiedades
    Public ReadOnly Property Apunte() As ApunteEntity
        Get
            Return _apunte
        End Get
    End Property

    ' Funciones Pantalla
    Protected Overrides Function Validar() As Boolean
        Dim debeGuardar As Boolean = True

        ' Vista mode accepts without checking any field.
        If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Vista Then
            Return True
        End If

        debeGuardar = Me.CampoValidacionValidarPrimerNivel()

        Return debeGuardar
    End Function
    Protected Overrides Function Aceptar() As Boolean
        Dim debeGuardar As Boolean = True
        Dim strRazon As String = String.Empty

        ' Aceptar returns Editar's result. Editar always returns True and does not assign
        ' strRazon.
        debeGuardar = Editar(strRazon)

        Return debeGuardar
    End Function
    Private Function Editar(ByRef strRazon As String) As Boolean
        Dim debeGuardar As Boolean = True

        ' The chosen day is stored as the first moment of that day, as
        ' CalendarioInfo.ObtenerPrimerDelDia returns it.
        _apunte.FechaApunte = CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFecha.DiaSelecionado)
        _apunte.SaldoApunte = PresentacionNumeros.GetStringAsDouble(Me.txtSaldo.Text.Trim())
        ' Reads SelectedItem directly, so this line depends on the status combo having a
        ' selection.
        _apunte.IdapunteEstatus = Me.cboEstatus.SelectedItem.ItemID
        ' The flag is combined with Or, so once it is True an edit never sets it back to False.
        _apunte.EsCambiarSaldoApunte = _apunte.EsCambiarSaldoApunte Or Me(txtSaldo)

        Return debeGuardar
    End Function

#End Region

End Class

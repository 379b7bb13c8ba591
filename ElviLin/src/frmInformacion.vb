' Shows a caller-supplied block of text in a resizable, read-only box under a given title and
' header image. The constructor stores its three arguments, then runs the Inicializar steps in a
' fixed order. Screen settings and the skin come first, because the positioning step reads the
' skin's CabeceraLineaTope; then come font, position and size, and then the Resize handler and the
' text fill. _resize reverses the margin arithmetic of the initial layout, so the text box keeps
' the same borders as the form is resized. With the Informacion mode the constructor sets,
' validation and acceptance both report success without checking anything.
Option Explicit On


Public Class frmInformacion
    Inherits ElviLin.frmBase

    'enumeradores
    'constantes
    'estructuras
    'variables privadas
    Private _sbInformacion As System.Text.StringBuilder = Nothing
    ''' <summary>
    ''' Together with _sbInformacion above, these hold the constructor arguments until
    ''' InicializarPantalla copies them into Header and HeaderImage and InicializarVarias copies the
    ''' text into txtInformacion.
    ''' </summary>
    Private _strTitulo As String = String.Empty
    Private _imgHeader As System.Drawing.Image = Nothing
    'eventos publicos
    'propiedades publicas
    'variables protegidas
    'metodos publicos
    Public Sub New(ByVal sbInformacion As System.Text.StringBuilder, ByVal strTitulo As String, ByVal imgHeader As System.Drawing.Image)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Set before the Inicializar calls because InicializarValidacion and Validar both test for
        ' Informacion mode to skip validation.
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Informacion
        ' The fields must be assigned before InicializarPantalla and InicializarVarias read them;
        ' a Nothing sbInformacion makes InicializarVarias throw when it calls ToString.
        _sbInformacion = sbInformacion
        _strTitulo = strTitulo
        _imgHeader = imgHeader

        'despues de InitializeComponent
        'inicializaciones
        InicializarPantalla()
        ' InicializarPantalla has to run before this point, since the positioning step reads
        ' PantallaBackgroundPaint, which InicializarPantalla creates.
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        ' The Resize handler is attached only after InicializarControlesPosicion has already set
        ' Width and Height, so that initial sizing does not run _resize.
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()

        'añadido por mi, yo decido
        Me.EsInitializado = True
    End Sub

    'propiedades
    'metodos protegidos
    'metodos privados
    Private Sub InicializarPantalla()
        ' Resizing is allowed, which is what the _resize handler supports; IgnorarIsDirty is set
        ' because the only control is disabled and holds nothing to save.
        Me.PermiteCambiarTamano = True
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True

        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard


        Me.Header = _strTitulo
        Me.HeaderImage = _imgHeader
        ' Lower bound on the form size that _resize subtracts its fixed margins from.
        Me.MinimumSize = New System.Drawing.Size(400, 300)
    End Sub
    Private Sub InicializarControlesPresentacionVisual()
        Dim strNombreFuente As Font = Nothing
        Dim intTamanoFuente As Integer = -1
        Dim intAlturaTextBox As Integer = -1
        Dim intPosicionTop As Integer = -1

        intPosicionTop = -1

        strNombreFuente = DorraVik.SchemaFuente.FuenteCamposContenido
        intTamanoFuente = DorraVik.SchemaFuente.CampoTamano
        intAlturaTextBox = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        intPosicionTop = DorraVik.SchemaFuente.CampoTamanoItem

        ' Only the schema font is applied to txtInformacion.
        Me.txtInformacion.Font = strNombreFuente
    End Sub
    Private Sub InicializarControlesPosicion()
        Dim intIncrementoFilaVertical As Integer = -1
        Dim intAnchoTextBox As Integer = -1
        Dim intAnchoLabels As Integer = -1
        Dim intIncrementoLeft As Integer = -1
        Dim intPosicionLeft As Integer = -1
        Dim intPosicionTop As Integer = -1

        intPosicionTop = -1
        intPosicionLeft = -1
        intIncrementoLeft = -1
        intIncrementoFilaVertical = -1
        intAnchoLabels = -1
        intAnchoTextBox = 700

        'situo el titulo a mi gusto
        intPosicionTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        intPosicionLeft = DorraVik.SchemaFuente.PantallaBorde
        intIncrementoLeft = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        intIncrementoFilaVertical = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        intAnchoLabels = DorraVik.SchemaFuente.BotoneHeight


        'posiciones
        txtInformacion.Top = Me.PantallaBackgroundPaint.CabeceraLineaTope + intPosicionLeft
        txtInformacion.Left = intPosicionLeft * 2
        txtInformacion.Width = intAnchoTextBox
        ' Initial size is a fixed 700 by 500; after that, _resize derives the size from the form.
        txtInformacion.Height = 500
        ' Disabled so the shown text cannot be edited.
        txtInformacion.Enabled = False


        ' Leaves two borders on each side of the text box; for example, with PantallaBorde 10 the
        ' width is 40 + 700 = 740.
        Me.Width = (intPosicionLeft * 4) + (intAnchoTextBox * 1) + (intIncrementoLeft * 0)
        ' Below the text box the form keeps a band one BotoneHeight tall plus three borders.
        Me.Height = txtInformacion.Top + txtInformacion.Height + intAnchoLabels + (intPosicionLeft * 3)
    End Sub
   
    Private Sub InicializarCamposTitulos()
    End Sub
    Private Sub InicializarValidacion()

        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Informacion Then
            Exit Sub
        End If
    End Sub
    Private Sub InicializarEventosDePantalla()

    End Sub

    Private Sub InicializarControles()
        AddHandler Me.Resize, AddressOf _resize

        InicializarVarias()
    End Sub
    Private Sub InicializarVarias()
        ' The StringBuilder is read once here, so later changes to it do not reach the text box.
        Me.txtInformacion.Text = Me._sbInformacion.ToString()
    End Sub

    Private Sub _resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intIncrementoFilaVertical As Integer = -1
        Dim intAnchoTextBox As Integer = -1
        Dim intAnchoLabels As Integer = -1
        Dim intIncrementoLeft As Integer = -1
        Dim intPosicionLeft As Integer = -1
        Dim intPosicionTop As Integer = -1


        intPosicionTop = -1
        intPosicionLeft = -1
        intIncrementoLeft = -1
        intIncrementoFilaVertical = -1
        intAnchoLabels = -1
        intAnchoTextBox = 700


        'situo el titulo a mi gusto
        intPosicionTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        intPosicionLeft = DorraVik.SchemaFuente.PantallaBorde
        intIncrementoLeft = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        intIncrementoFilaVertical = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        intAnchoLabels = DorraVik.SchemaFuente.BotoneHeight


        'posiciones
        txtInformacion.Width = Me.Width - (intPosicionLeft * 4)
        ' Likewise, the height takes all the space below Top except the BotoneHeight band and
        ' three borders, which gives back 500 at the initial form height.
        txtInformacion.Height = Me.Height - (txtInformacion.Top + intAnchoLabels + (intPosicionLeft * 3))
    End Sub

    Protected Overrides Function Validar() As Boolean
        Dim blnValido As Boolean = True

        ' With the mode set in the constructor, this returns True before first-level validation is
        ' reached.
        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Informacion Then
            Return True
        End If

        blnValido = Me.CampoValidacionValidarPrimerNivel
        Return blnValido
    End Function
    Protected Overrides Function Aceptar() As Boolean
        Dim blnOK As Boolean = True

        ' This screen stores nothing, so acceptance reports success unconditionally.
        Return blnOK
    End Function
    'metodos friend
    'metodos estaticos
End Class

' Builds a vertical scroll strip of four buttons (step up, page up, page down, step down) for a
' grid. It turns their clicks, and the arrow, page and Ctrl+Home/End keys, into six parameterless
' events for the host. The constructor applies colours, wires every button to shared click and key
' handlers, then lays the buttons out. The layout runs again whenever the control resizes or the
' row height, header height or row spacing changes, placing the page buttons from those heights or
' stacking them at the edges. Two overflow flags only swap the page buttons' tooltip texts.
Imports RalvoNia
Imports DorraVik
Imports Infragistics.Win.UltraWinToolbars
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

Public Class GTGridScrollBar

#Region "Base"

    ''' <summary>
    ''' Order matters here: colours go onto the designer-created buttons, handlers are attached, and
    ''' then the first layout runs. At that point the row and header heights still hold -1, so the
    ''' layout always takes the edge-stacked branch. Tooltips are not set here; they appear only
    ''' after LlevarTexto is called, either directly or through a change of an overflow flag.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' ResizeRedraw repaints the whole control on every size change, and double buffering draws
        ' off-screen, so moving the buttons does not flicker.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        ' Llevar los colores
        LlevarColores()
        ' Cargar los eventos de controles
        InicializarEventosDeControles()

        ' Dockeamos los controles
        ManejarControlPositions()
    End Sub

    ''' <summary>
    ''' All four buttons share one click handler and one key handler, which tell the buttons apart
    ''' by comparing the sender by reference. A new button needs both hooks here and a branch in
    ''' each handler.
    ''' </summary>
    Private Sub InicializarEventosDeControles()

        ' Resizing re-runs the layout so the buttons follow the control's height.
        AddHandler Me.Resize, AddressOf Me._Resize

        AddHandler btnGridArriba.OnButtonClicked, AddressOf Me._OnButtonClicked
        AddHandler btnGridArriba.PreviewKeyDown, AddressOf Me._BotonesPreviewKeyDown

        AddHandler btnGridPaginaArriba.OnButtonClicked, AddressOf Me._OnButtonClicked
        AddHandler btnGridPaginaArriba.PreviewKeyDown, AddressOf Me._BotonesPreviewKeyDown

        AddHandler btnGridPaginaAbajo.OnButtonClicked, AddressOf Me._OnButtonClicked
        AddHandler btnGridPaginaAbajo.PreviewKeyDown, AddressOf Me._BotonesPreviewKeyDown

        AddHandler btnGridAbajo.OnButtonClicked, AddressOf Me._OnButtonClicked
        AddHandler btnGridAbajo.PreviewKeyDown, AddressOf Me._BotonesPreviewKeyDown

    End Sub

    ''' <summary>
    ''' Sets the four tooltips from the text lookup. The step buttons always get fixed entries,
    ''' while each page button picks one of two entries by its overflow flag. This must therefore
    ''' run again whenever a flag changes, which the flag setters do.
    ''' </summary>
    Public Sub LlevarTexto()

        ' Llevar los textos
        ttMain.SetToolTip(btnGridArriba, MitaVo.SoporteDeIdiomas.TomarTexto(13000))
        ttMain.SetToolTip(btnGridAbajo, MitaVo.SoporteDeIdiomas.TomarTexto(13002))

        If Not _bArribaEsOverflow Then
            ttMain.SetToolTip(btnGridPaginaArriba, MitaVo.SoporteDeIdiomas.TomarTexto(13001))
        Else
            ttMain.SetToolTip(btnGridPaginaArriba, MitaVo.SoporteDeIdiomas.TomarTexto(13004))
        End If

        If Not _bAbajoEsOverflow Then
            ttMain.SetToolTip(btnGridPaginaAbajo, MitaVo.SoporteDeIdiomas.TomarTexto(13003))
        Else
            ttMain.SetToolTip(btnGridPaginaAbajo, MitaVo.SoporteDeIdiomas.TomarTexto(13005))
        End If

    End Sub

    ''' <summary>
    ''' Copies the same border, gradient, hover, pressed, selected and focus colours from the shared
    ''' colour scheme onto each of the four buttons; pressed and selected use the same pair. The
    ''' scheme is read at call time, so calling this public method again picks up scheme values
    ''' changed later.
    ''' </summary>
    Public Sub LlevarColores()

        ' Llevar colores
        With btnGridArriba
            .BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
            .FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
            .FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
            .FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
            .FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
            .FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
            .FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        End With
        With btnGridAbajo
            .BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
            .FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
            .FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
            .FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
            .FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
            .FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
            .FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        End With
        With btnGridPaginaArriba
            .BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
            .FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
            .FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
            .FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
            .FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
            .FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
            .FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        End With
        With btnGridPaginaAbajo
            .BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
            .FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
            .FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
            .FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
            .FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
            .FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
            .FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
            .FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
            .FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        End With

    End Sub

#End Region

#Region "Variables"
    ''' <summary>
    ''' Both flags start False, so the page buttons use their first tooltip entries until a caller
    ''' sets a flag.
    ''' </summary>
    Private _bArribaEsOverflow As Boolean = False
    Private _bAbajoEsOverflow As Boolean = False
#End Region

#Region "Properties"

    ''' <summary>
    ''' Setting the same value again is ignored. A real change rebuilds all four tooltips, not only
    ''' the page-up one.
    ''' </summary>
    Public Property ArribaEsOverflow() As Boolean
        Get
            Return _bArribaEsOverflow
        End Get
        Set(ByVal value As Boolean)
            If value <> _bArribaEsOverflow Then
                _bArribaEsOverflow = value
                LlevarTexto()
            End If
        End Set
    End Property

    Public Property AbajoEsOverflow() As Boolean
        Get
            Return _bAbajoEsOverflow
        End Get
        Set(ByVal value As Boolean)
            If value <> _bAbajoEsOverflow Then
                _bAbajoEsOverflow = value
                LlevarTexto()
            End If
        End Set
    End Property

#End Region

#Region "Movimiento"
    ''' <summary>
    ''' -1 marks an unset height. While either height is not larger than a button's height, the
    ''' layout falls back to stacking the buttons at the edges.
    ''' </summary>
    Private _iRowAltura As Integer = -1
    Private _iCabeceraAltura As Integer = -1

    ''' <summary>
    ''' Like the other layout inputs, a change re-runs ManejarControlPositions at once. Setting row
    ''' height, header height and spacing one after another therefore lays the buttons out up to
    ''' three times, using intermediate values.
    ''' </summary>
    Public Property RowAltura() As Integer
        Get
            Return _iRowAltura
        End Get
        Set(ByVal value As Integer)
            If value <> _iRowAltura Then
                _iRowAltura = value
                ManejarControlPositions()
            End If
        End Set
    End Property
    Public Property CabeceraAltura() As Integer
        Get
            Return _iCabeceraAltura
        End Get
        Set(ByVal value As Integer)
            If value <> _iCabeceraAltura Then
                _iCabeceraAltura = value
                ManejarControlPositions()
            End If
        End Set
    End Property

    ''' <summary>
    ''' In the layout, the full spacing is added to the row height for the bottom band, and half of
    ''' it is added to the header height for the top band.
    ''' </summary>
    Private _iRowSpacingBefore As Integer = 0
    Public Property RowSpacingBefore() As Integer
        Get
            Return _iRowSpacingBefore
        End Get
        Set(ByVal value As Integer)
            If value <> _iRowSpacingBefore Then
                _iRowSpacingBefore = value
                ManejarControlPositions()
            End If
        End Set
    End Property

#End Region

#Region "Control Propiedades"

    ''' <summary>
    ''' These wrappers expose each inner button's Enabled, Visible and images directly. Enabled also
    ''' gates the keyboard handler, which ignores a key whose matching button is disabled. A Visible
    ''' value set on a page button lasts only until the next layout, which sets page button
    ''' visibility itself.
    ''' </summary>
    Public Property ArribaEnabled() As Boolean
        Get
            Return btnGridArriba.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnGridArriba.Enabled = value
        End Set
    End Property
    Public Property ArribaVisible() As Boolean
        Get
            Return btnGridArriba.Visible
        End Get
        Set(ByVal value As Boolean)
            btnGridArriba.Visible = value
        End Set
    End Property
    Public Property ArribaImage() As Image
        Get
            Return btnGridArriba.ButtonImage
        End Get
        Set(ByVal value As Image)
            btnGridArriba.ButtonImage = value
        End Set
    End Property
    Public Property ArribaImageDisabled() As Drawing.Image
        Get
            Return btnGridArriba.ButtonImageDisabled
        End Get
        Set(ByVal value As Drawing.Image)
            btnGridArriba.ButtonImageDisabled = value
        End Set
    End Property
    Public Property PaginaArribaEnabled() As Boolean
        Get
            Return btnGridPaginaArriba.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnGridPaginaArriba.Enabled = value
        End Set
    End Property
    Public Property PaginaArribaVisible() As Boolean
        Get
            Return btnGridPaginaArriba.Visible
        End Get
        Set(ByVal value As Boolean)
            btnGridPaginaArriba.Visible = value
        End Set
    End Property
    Public Property PaginaArribaImage() As Image
        Get
            Return btnGridPaginaArriba.ButtonImage
        End Get
        Set(ByVal value As Image)
            btnGridPaginaArriba.ButtonImage = value
        End Set
    End Property
    Public Property PaginaArribaImageDisabled() As Drawing.Image
        Get
            Return btnGridPaginaArriba.ButtonImageDisabled
        End Get
        Set(ByVal value As Drawing.Image)
            btnGridPaginaArriba.ButtonImageDisabled = value
        End Set
    End Property
    Public Property PaginaAbajoEnabled() As Boolean
        Get
            Return btnGridPaginaAbajo.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnGridPaginaAbajo.Enabled = value
        End Set
    End Property
    Public Property PaginaAbajoVisible() As Boolean
        Get
            Return btnGridPaginaAbajo.Visible
        End Get
        Set(ByVal value As Boolean)
            btnGridPaginaAbajo.Visible = value
        End Set
    End Property
    Public Property PaginaAbajoImage() As Image
        Get
            Return btnGridPaginaAbajo.ButtonImage
        End Get
        Set(ByVal value As Image)
            btnGridPaginaAbajo.ButtonImage = value
        End Set
    End Property
    Public Property PaginaAbajoImageDisabled() As Drawing.Image
        Get
            Return btnGridPaginaAbajo.ButtonImageDisabled
        End Get
        Set(ByVal value As Drawing.Image)
            btnGridPaginaAbajo.ButtonImageDisabled = value
        End Set
    End Property
    Public Property AbajoEnabled() As Boolean
        Get
            Return btnGridAbajo.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnGridAbajo.Enabled = value
        End Set
    End Property
    Public Property AbajoVisible() As Boolean
        Get
            Return btnGridAbajo.Visible
        End Get
        Set(ByVal value As Boolean)
            btnGridAbajo.Visible = value
        End Set
    End Property
    Public Property AbajoImage() As Image
        Get
            Return btnGridAbajo.ButtonImage
        End Get
        Set(ByVal value As Image)
            btnGridAbajo.ButtonImage = value
        End Set
    End Property
    Public Property AbajoImageDisabled() As Drawing.Image
        Get
            Return btnGridAbajo.ButtonImageDisabled
        End Get
        Set(ByVal value As Drawing.Image)
            btnGridAbajo.ButtonImageDisabled = value
        End Set
    End Property

    ''' <summary>
    ''' Lets the host put keyboard focus into the strip, after which the shared key handler receives
    ''' arrow and page keys.
    ''' </summary>
    Public Sub FocusPaginaArriba()
        btnGridPaginaArriba.Focus()
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Arriba, PaginaArriba, PaginaAbajo and Abajo are raised by both clicks and keys. Inicio and
    ''' Fin are raised only by Ctrl+Home and Ctrl+End, since no button raises them.
    ''' </summary>
    Public Event Arriba()
    Public Event PaginaArriba()
    Public Event PaginaAbajo()
    Public Event Abajo()
    Public Event Inicio()
    Public Event Fin()

    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ManejarControlPositions()
    End Sub

    ''' <summary>
    ''' Maps the clicked button to its event by reference identity; a sender that is none of the
    ''' four raises nothing.
    ''' </summary>
    Private Sub _OnButtonClicked(ByVal sender As GTBoton)

        If sender Is btnGridArriba Then
            RaiseEvent Arriba()
        ElseIf sender Is btnGridPaginaArriba Then
            RaiseEvent PaginaArriba()
        ElseIf sender Is btnGridPaginaAbajo Then
            RaiseEvent PaginaAbajo()
        ElseIf sender Is btnGridAbajo Then
            RaiseEvent Abajo()
        End If

    End Sub

    ''' <summary>
    ''' Runs for whichever button has focus. Left/Up and Right/Down act like the step buttons, and
    ''' PageUp/PageDown act like the page buttons, each only when the matching button is enabled.
    ''' After raising the event, focus moves to that button if it is visible, so the next key still
    ''' reaches this handler.
    ''' </summary>
    Private Sub _BotonesPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)

        ' Accepts no modifier, Ctrl or Shift, so Shift+Down still steps down; Alt or Ctrl+Shift
        ' combinations match neither block.
        If e.Modifiers = Keys.None Or e.Modifiers = Keys.Control Or e.Modifiers = Keys.ControlKey Or e.Modifiers = Keys.Shift Or e.Modifiers = Keys.ShiftKey Then
            Select Case e.KeyCode
                Case Keys.Left, Keys.Up
                    If btnGridArriba.Enabled Then
                        RaiseEvent Arriba()
                        If btnGridArriba.Visible Then
                            btnGridArriba.Focus()
                        End If
                    End If
                    ' Marks the key as an input key so the form does not use it for focus
                    ' navigation. This is set even when the button is disabled, so the key is
                    ' still consumed here.
                    e.IsInputKey = True
                    Exit Sub
                Case Keys.Right, Keys.Down
                    If btnGridAbajo.Enabled Then
                        RaiseEvent Abajo()
                        If btnGridAbajo.Visible Then
                            btnGridAbajo.Focus()
                        End If
                    End If
                    e.IsInputKey = True
                    Exit Sub
                Case Keys.PageUp
                    If btnGridPaginaArriba.Enabled Then
                        RaiseEvent PaginaArriba()
                        If btnGridPaginaArriba.Visible Then
                            btnGridPaginaArriba.Focus()
                        End If
                    End If
                    e.IsInputKey = True
                    Exit Sub
                Case Keys.PageDown
                    If btnGridPaginaAbajo.Enabled Then
                        RaiseEvent PaginaAbajo()
                        If btnGridPaginaAbajo.Visible Then
                            btnGridPaginaAbajo.Focus()
                        End If
                    End If
                    e.IsInputKey = True
                    Exit Sub
            End Select
        End If


        ' Home and End match no case in the first Select, so with Ctrl held they fall through to
        ' here. For example, Ctrl+Home with page-up enabled raises Inicio and focuses the page-up
        ' button; this block leaves IsInputKey unchanged.
        If e.Modifiers = Keys.Control Or e.Modifiers = Keys.ControlKey Then
            Select Case e.KeyCode
                Case Keys.Home
                    If btnGridPaginaArriba.Enabled Then
                        RaiseEvent Inicio()
                        If btnGridPaginaArriba.Visible Then
                            btnGridPaginaArriba.Focus()
                        End If
                    End If
                Case Keys.End
                    If btnGridPaginaAbajo.Enabled Then
                        RaiseEvent Fin()
                        If btnGridPaginaAbajo.Visible Then
                            btnGridPaginaAbajo.Focus()
                        End If
                    End If
            End Select
        End If

    End Sub

#End Region

#Region "DockControlesMiembro"

    ''' <summary>
    ''' Places the four buttons vertically. When both row height and header height exceed the
    ''' step-up button's height, page-up is centred in the header band and page-down in the bottom
    ''' band, and the step buttons go just inside those bands if there is room. Otherwise the page
    ''' buttons sit at the very top and bottom, and the step buttons are set a quarter button inward
    ''' when space allows.
    ''' </summary>
    Private Sub ManejarControlPositions()

        Dim iArribaHasta As Integer = -1
        Dim iAbajoDesde As Integer = -1

        '' Desde arriba
        Me.Width = btnGridAbajo.Width
        ' The control's width follows the step-down button's width. Changing Width can raise
        ' Resize, which re-enters this method; once the width matches, no further resize follows.
        ' Every button is then pinned to Left 0.
        btnGridPaginaArriba.Left = 0
        btnGridArriba.Left = 0
        btnGridPaginaAbajo.Left = 0
        btnGridAbajo.Left = 0

        ' Height of the bottom band: one row plus its spacing.
        iAbajoDesde = _iRowAltura + _iRowSpacingBefore

        ' Example: row 20, header 24, spacing 4, buttons 16 high, control 200 high. The bottom
        ' band iAbajoDesde is 24 and the top band iArribaHasta is 26. Page-up Top is 13 - 8 - 1 =
        ' 4, and page-down Top is 176 + 4 + 2 = 182. Since 20 < 182 - 48, step-up goes to 29 and
        ' step-down to 158.
        If _iRowAltura > btnGridArriba.Height And _iCabeceraAltura > btnGridArriba.Height Then

            ' Convert.ToInt32 on a Double rounds half to even, so an odd spacing of 5 gives 24 +
            ' 2.5 = 26.5, which becomes 26.
            iArribaHasta = Convert.ToInt32(_iCabeceraAltura + (_iRowSpacingBefore / 2))

            btnGridPaginaArriba.Top = Convert.ToInt32(iArribaHasta / 2 - btnGridArriba.Height / 2 - 1)
            btnGridPaginaAbajo.Top = Convert.ToInt32(( _
                (Me.Height - iAbajoDesde) + (iAbajoDesde / 2 - btnGridAbajo.Height / 2)) + Convert.ToInt32(_iRowSpacingBefore / 2))

            ' The step buttons get their own places only if the gap between the page buttons
            ' exceeds two bottom bands. Otherwise each takes exactly its page button's Top, so the
            ' visibility check below hides both page buttons.
            If btnGridPaginaArriba.Top + btnGridPaginaArriba.Height < btnGridPaginaAbajo.Top - (iAbajoDesde * 2) Then

                btnGridArriba.Top = Convert.ToInt32(iArribaHasta + ((iAbajoDesde / 2 - btnGridPaginaArriba.Height / 2) - 1))
                btnGridAbajo.Top = Convert.ToInt32(((Me.Height - iAbajoDesde * 2) + (iAbajoDesde / 2 - btnGridPaginaAbajo.Height / 2) + Convert.ToInt32(_iRowSpacingBefore / 2)))

            Else

                btnGridArriba.Top = Convert.ToInt32(iArribaHasta / 2 - btnGridArriba.Height / 2 - 1)
                btnGridAbajo.Top = Convert.ToInt32(((Me.Height - iAbajoDesde) + (iAbajoDesde / 2 - btnGridAbajo.Height / 2) + Convert.ToInt32(_iRowSpacingBefore / 2)))

            End If

        Else

            ' Pongo los botones de Scroll a pagina arriba y pagina abajo arriba y abajo 
            btnGridPaginaArriba.Top = 0
            ' Page-down sits flush with the bottom edge; with a control 100 high and buttons 16
            ' high it is at 84.
            btnGridPaginaAbajo.Top = Me.Height - btnGridPaginaAbajo.Height

            ' Veo si el espacio es suficiente para poner los botones de Scroll 
            If btnGridPaginaArriba.Top + Convert.ToInt32(btnGridArriba.Height * 1.5) + btnGridPaginaArriba.Height <= Me.Height - (btnGridAbajo.Height + Convert.ToInt32(btnGridPaginaAbajo.Height * 1.25)) Then

                ' The fit test reserves 1.5 buttons above but places at 1.25. With buttons 16 high
                ' and a control 100 high, the test is 0 + 24 + 16 = 40 <= 100 - 36 = 64, so
                ' step-up goes to 20 and step-down to 64. At a height of 60 the test is 40 <= 24,
                ' which is false, so the else branch runs.
                btnGridArriba.Top = btnGridPaginaArriba.Top + Convert.ToInt32(btnGridArriba.Height * 1.25)
                btnGridAbajo.Top = Me.Height - (btnGridAbajo.Height + Convert.ToInt32(btnGridPaginaAbajo.Height * 1.25))

            Else

                ' Each step button takes its page button's Top, which makes the check below hide
                ' the page buttons and leaves only the step buttons showing.
                btnGridArriba.Top = btnGridPaginaArriba.Top
                btnGridAbajo.Top = btnGridPaginaAbajo.Top

            End If

        End If

        ' Ponemos las visibilidades
        If btnGridPaginaArriba.Top = btnGridArriba.Top Then
            ' A page button sharing its step button's Top is hidden, and otherwise it is shown.
            ' This overrides whatever PaginaArribaVisible or PaginaAbajoVisible set before this
            ' layout.
            btnGridPaginaArriba.Visible = False
        Else
            btnGridPaginaArriba.Visible = True
        End If
        If btnGridPaginaAbajo.Top = btnGridAbajo.Top Then
            btnGridPaginaAbajo.Visible = False
        Else
            btnGridPaginaAbajo.Visible = True
        End If

    End Sub

#End Region

End Class

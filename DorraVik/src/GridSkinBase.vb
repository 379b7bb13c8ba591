' Holds the program-wide look for forms and grids, and applies a standard style to Infragistics
' UltraGrid controls. ColorYFuenteSchemaAntes keeps colours, border widths, corner diameters,
' gradient directions, fonts and brushes in shared fields behind shared properties. The colours,
' sizes and gradient modes can be overwritten at run time, while the font name, fonts and brushes
' are read-only. GridSkinBase changes only band 0's Override settings and the layout border of a
' grid. AddStandardsToGrid wires shared event handlers that clear selections and, if asked,
' recolour the border on focus changes, reading the focused colour from the schema each time.
' InicializarGridAltura and LlevarGridAltura are independent, and the latter chooses spacing and
' heights from the connected user's row-height preference.
Option Strict On
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports RalvoNia
Imports AlroVio
Imports System
Imports System.Windows.Forms

''' <summary>
''' Every member is Shared, so the program has one set of these values and instances carry no state
''' of their own.
''' </summary>
Public Class ColorYFuenteSchemaAntes
    ''' <summary>
    ''' The Pantallas and Login inner colours below also start as Beige, but they are separate
    ''' fields, so changing one leaves the others alone.
    ''' </summary>
    Private Shared _colorFondoBasicoCapaInternal As Color = Color.Beige

    ''' <summary>
    ''' Four-argument FromArgb takes alpha, red, green, blue, so alpha 75 of 255 makes this roughly
    ''' 29% opaque. Both Degradado values start identical, and the border keeps the same alpha with
    ''' each channel 20 lower (88→68, 110→90, 150→130).
    ''' </summary>
    Private Shared _colorFondoBasicoCapaExternaDegradado1 As Color = Color.FromArgb(75, 88, 110, 150)
    Private Shared _colorFondoBasicoCapaExternaDegradado2 As Color = Color.FromArgb(75, 88, 110, 150)
    Private Shared _colorFondoBasicoCapaExternaBorde As Color = Color.FromArgb(75, 68, 90, 130)

    Private Shared _colorFondoPantallasBasicoCapaInternal As Color = Color.Beige
    Private Shared _colorFondoPantallasBasicoCapaInternalBorde As Color = Color.Gray
    ''' <summary>
    ''' Two-argument FromArgb keeps the RGB of the named colour and replaces only its alpha, so this
    ''' is Gray at alpha 60; the three outer values here run from alpha 50 to 100.
    ''' </summary>
    Private Shared _colorFondoPantallasBasicoCapaExternaDegradado1 As Color = Color.FromArgb(60, Color.Gray)
    Private Shared _colorFondoPantallasBasicoCapaExternaDegradado2 As Color = Color.FromArgb(50, Color.LightGray)
    Private Shared _colorFondoPantallasBasicoCapaExternaBorde As Color = Color.FromArgb(100, Color.CornflowerBlue)

    Private Shared _colorFondoLoginBasicoCapaInternal As Color = Color.Beige
    Private Shared _colorFondoLoginBasicoCapaInternalBorde As Color = Color.Gray
    ''' <summary>
    ''' The login outer layer is CornflowerBlue throughout with rising alpha, 50 then 125, and the
    ''' border at 160 is the most opaque of the three.
    ''' </summary>
    Private Shared _colorFondoLoginBasicoCapaExternaDegradado1 As Color = Color.FromArgb(50, Color.CornflowerBlue)
    Private Shared _colorFondoLoginBasicoCapaExternaDegradado2 As Color = Color.FromArgb(125, Color.CornflowerBlue)
    Private Shared _colorFondoLoginBasicoCapaExternaBorde As Color = Color.FromArgb(160, Color.CornflowerBlue)

    ''' <summary>
    ''' Fully opaque, because three-argument FromArgb sets no alpha and so uses 255.
    ''' </summary>
    Private Shared _colorFondoPanel As Color = Color.FromArgb(235, 235, 220)
    Private Shared _colorFondoPanelDegradado1 As Color = Color.WhiteSmoke
    Private Shared _colorFondoPanelDegradado2 As Color = Color.Gainsboro
    ''' <summary>
    ''' Each panel state (hover, focused, mouse down, selected) has a pair of colours. The focused
    ''' pair both default to the same orange, and the grid's GotFocus handler also reads the second
    ''' one for its border.
    ''' </summary>
    Private Shared _colorFondoPanelHooverDegradado1 As Color = Color.FromArgb(255, 255, 255)
    Private Shared _colorFondoPanelHooverDegradado2 As Color = Color.FromArgb(253, 163, 83)
    Private Shared _colorFondoPanelFocusedDegradado1 As Color = Color.FromArgb(255, 128, 0)
    Private Shared _colorFondoPanelFocusedDegradado2 As Color = Color.FromArgb(255, 128, 0)
    Private Shared _colorFondoPanelMouseDownDegradado1 As Color = Color.FromArgb(240, 240, 192)
    Private Shared _colorFondoPanelMouseDownDegradado2 As Color = Color.FromArgb(235, 105, 0)
    Private Shared _colorFondoPanelSelectedDegradado1 As Color = Color.FromArgb(255, 255, 192)
    Private Shared _colorFondoPanelSelectedDegradado2 As Color = Color.FromArgb(255, 128, 0)

    ''' <summary>
    ''' The second Degrado value shares RGB 100,149,237 with the named CornflowerBlue that the
    ''' grid's LostFocus handler uses.
    ''' </summary>
    Private Shared _colorBordeBasico As Color = Color.FromArgb(146, 195, 247)
    Private Shared _colorBordeBasicoDegrado1 As Color = Color.FromArgb(191, 219, 255)
    Private Shared _colorBordeBasicoDegrado2 As Color = Color.FromArgb(100, 149, 237)

    ''' <summary>
    ''' Integer sizes pass through their setters with no range check, so zero or negative values are
    ''' stored as given.
    ''' </summary>
    Private Shared _iAnchoFondoPantallasBasicoCapaInterna As Integer = 15
    Private Shared _iAnchoFondoPantallasBasicoCerrar As Integer = 7
    Private Shared _iDiametroFondoPantallasBasicoExterna As Integer = 5
    Private Shared _iAnchoFondoPantallasBasicoCapaExternaBorde As Integer = 2
    Private Shared _tipoDeDegradadoFondoPantallasBasicoCapaExterna As System.Drawing.Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal

    Private Shared _iDiametroFondoLoginBasicoExterna As Integer = 5
    Private Shared _iAnchoFondoLoginBasicoCapaExternaBorde As Integer = 2
    Private Shared _tipoDeDegradadoFondoLoginBasicoCapaExterna As System.Drawing.Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal

    ''' <summary>
    ''' Left and right outer diameters are kept apart; the right one defaults to 0 while the left
    ''' defaults to 10.
    ''' </summary>
    Private Shared _iDiametroFondoBasicoExternaIzquierda As Integer = 10
    Private Shared _iDiametroFondoBasicoExternaDericha As Integer = 0
    Private Shared _iAnchoFondoBasicoCapaExternaBorde As Integer = 2
    ''' <summary>
    ''' Directions use the System.Drawing LinearGradientMode enum; the panel defaults to Vertical
    ''' while the three outer layers default to Horizontal.
    ''' </summary>
    Private Shared _tipoDeDegradadoFondoBasicoCapaExternaBorde As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
    Private Shared _tipoDeDegradadoFondoPanel As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical

    ''' <summary>
    ''' Must stay above the Font fields. Shared field initializers run in textual order, so moving
    ''' this below them would make each New Font see Nothing instead of the font name.
    ''' </summary>
    Private Shared _strFuenteNombre As String = "Arial"

    ''' <summary>
    ''' Each Font is built once, when the class is first initialized, with its size in points
    ''' because GraphicsUnit.Point is passed. The properties only hand out this same instance
    ''' afterwards.
    ''' </summary>
    Private Shared _fuenteCamposTitulos As New Font(_strFuenteNombre, 9.75, FontStyle.Regular, GraphicsUnit.Point)
    ''' <summary>
    ''' Brushes.Black returns a system brush shared by the whole program, so no caller should
    ''' dispose it.
    ''' </summary>
    Private Shared _fuenteCamposTitulosPincel As Brush = Brushes.Black

    Private Shared _fuentePantallasCabecera As New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
    Private Shared _fuentePantallasCabeceraPincel As Brush = Brushes.Black

    Private Shared _fuentePantallasCabeceraMedio As New Font(_strFuenteNombre, 15.75, FontStyle.Bold, GraphicsUnit.Point)
    Private Shared _fuentePantallasCabeceraMedioPincel As Brush = Brushes.Black

    Private Shared _fuentePantallasCabeceraGrande As New Font(_strFuenteNombre, 18, FontStyle.Bold, GraphicsUnit.Point)
    Private Shared _fuentePantallasCabeceraGrandePincel As Brush = Brushes.Black

    Private Shared _fuentePantallasCerrar As New Font(_strFuenteNombre, 12, FontStyle.Bold, GraphicsUnit.Point)
    ''' <summary>
    ''' The close font is the only one paired with a coloured brush; the tooltip font below has no
    ''' brush field of its own.
    ''' </summary>
    Private Shared _fuentePantallasCerrarPincel As Brush = Brushes.CornflowerBlue
    Private Shared _fuenteToolTipCerrar As New Font(_strFuenteNombre, 9.75, FontStyle.Bold, GraphicsUnit.Point)

    ''' <summary>
    ''' Style flags are combined with Or, giving a face that is both italic and bold.
    ''' </summary>
    Private Shared _fuenteLoginCabecera As New Font(_strFuenteNombre, 14.25, FontStyle.Italic Or FontStyle.Bold, GraphicsUnit.Point)
    Private Shared _fuenteLoginCabeceraPincel As Brush = Brushes.Black


#Region "Propiedades"


    ''' <summary>
    ''' Color is a structure, so readers get a copy. A write here affects only reads made after it,
    ''' and nothing notifies code that already holds the old value.
    ''' </summary>
    Public Shared Property ColorFondoBasicoCapaInternal() As Color
        Get
            Return _colorFondoBasicoCapaInternal
        End Get
        Set(ByVal value As Color)
            _colorFondoBasicoCapaInternal = value
        End Set
    End Property

    Public Shared Property ColorFondoBasicoCapaExternaDegradado1() As Color
        Get
            Return _colorFondoBasicoCapaExternaDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoBasicoCapaExternaDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoBasicoCapaExternaDegradado2() As Color
        Get
            Return _colorFondoBasicoCapaExternaDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoBasicoCapaExternaDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorFondoBasicoCapaExternaBorde() As Color
        Get
            Return _colorFondoBasicoCapaExternaBorde
        End Get
        Set(ByVal value As Color)
            _colorFondoBasicoCapaExternaBorde = value
        End Set
    End Property

    Public Shared Property ColorFondoLoginBasicoCapaInternal() As Color
        Get
            Return _colorFondoLoginBasicoCapaInternal
        End Get
        Set(ByVal value As Color)
            _colorFondoLoginBasicoCapaInternal = value
        End Set
    End Property

    Public Shared Property ColorFondoLoginBasicoCapaInternalBorde() As Color
        Get
            Return _colorFondoLoginBasicoCapaInternalBorde
        End Get
        Set(ByVal value As Color)
            _colorFondoLoginBasicoCapaInternalBorde = value
        End Set
    End Property

    Public Shared Property ColorFondoLoginBasicoCapaExternaDegradado1() As Color
        Get
            Return _colorFondoLoginBasicoCapaExternaDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoLoginBasicoCapaExternaDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoLoginBasicoCapaExternaDegradado2() As Color
        Get
            Return _colorFondoLoginBasicoCapaExternaDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoLoginBasicoCapaExternaDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorFondoLoginBasicoCapaExternaBorde() As Color
        Get
            Return _colorFondoLoginBasicoCapaExternaBorde
        End Get
        Set(ByVal value As Color)
            _colorFondoLoginBasicoCapaExternaBorde = value
        End Set
    End Property

    Public Shared Property ColorFondoPantallasBasicoCapaInternal() As Color
        Get
            ' Qualifying the field with the class name reaches the same shared field as the bare
            ' names used by the other properties.
            Return ColorYFuenteSchemaAntes._colorFondoPantallasBasicoCapaInternal
        End Get
        Set(ByVal value As Color)
            ColorYFuenteSchemaAntes._colorFondoPantallasBasicoCapaInternal = value
        End Set
    End Property


    Public Shared Property ColorFondoPantallasBasicoCapaInternalBorde() As Color
        Get
            Return ColorYFuenteSchemaAntes._colorFondoPantallasBasicoCapaInternalBorde
        End Get
        Set(ByVal value As Color)
            ColorYFuenteSchemaAntes._colorFondoPantallasBasicoCapaInternalBorde = value
        End Set
    End Property

    Public Shared Property ColorFondoPanel() As Color
        Get
            Return _colorFondoPanel
        End Get
        Set(ByVal value As Color)
            _colorFondoPanel = value
        End Set
    End Property

    Public Shared Property ColorFondoPantallasBasicoCapaExternaDegradado1() As Color
        Get
            Return _colorFondoPantallasBasicoCapaExternaDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoPantallasBasicoCapaExternaDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoPantallasBasicoCapaExternaDegradado2() As Color
        Get
            Return _colorFondoPantallasBasicoCapaExternaDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoPantallasBasicoCapaExternaDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorFondoPantallasBasicoCapaExternaBorde() As Color
        Get
            Return _colorFondoPantallasBasicoCapaExternaBorde
        End Get
        Set(ByVal value As Color)
            _colorFondoPantallasBasicoCapaExternaBorde = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelDegradado1() As Color
        Get
            Return _colorFondoPanelDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelDegradado2() As Color
        Get
            Return _colorFondoPanelDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelHooverDegradado1() As Color
        Get
            Return _colorFondoPanelHooverDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelHooverDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelHooverDegradado2() As Color
        Get
            Return _colorFondoPanelHooverDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelHooverDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelFocusedDegradado1() As Color
        Get
            Return _colorFondoPanelFocusedDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelFocusedDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelFocusedDegradado2() As Color
        Get
            Return _colorFondoPanelFocusedDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelFocusedDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelMouseDownDegradado1() As Color
        Get
            Return _colorFondoPanelMouseDownDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelMouseDownDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelMouseDownDegradado2() As Color
        Get
            Return _colorFondoPanelMouseDownDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelMouseDownDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelSelectedDegradado1() As Color
        Get
            Return _colorFondoPanelSelectedDegradado1
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelSelectedDegradado1 = value
        End Set
    End Property

    Public Shared Property ColorFondoPanelSelectedDegradado2() As Color
        Get
            Return _colorFondoPanelSelectedDegradado2
        End Get
        Set(ByVal value As Color)
            _colorFondoPanelSelectedDegradado2 = value
        End Set
    End Property

    Public Shared Property ColorBordeBasico() As Color
        Get
            Return ColorYFuenteSchemaAntes._colorBordeBasico
        End Get
        Set(ByVal value As Color)
            ColorYFuenteSchemaAntes._colorBordeBasico = value
        End Set
    End Property

    Public Shared Property ColorBordeBasicoDegrado1() As Color
        Get
            Return _colorBordeBasicoDegrado1
        End Get
        Set(ByVal value As Color)
            _colorBordeBasicoDegrado1 = value
        End Set
    End Property

    Public Shared Property ColorBordeBasicoDegrado2() As Color
        Get
            Return _colorBordeBasicoDegrado2
        End Get
        Set(ByVal value As Color)
            _colorBordeBasicoDegrado2 = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored unchecked, so a zero or negative width is kept as given.
    ''' </summary>
    Public Shared Property AnchoFondoPantallasBasicoCapaInterna() As Integer
        Get
            Return _iAnchoFondoPantallasBasicoCapaInterna
        End Get
        Set(ByVal value As Integer)
            _iAnchoFondoPantallasBasicoCapaInterna = value
        End Set
    End Property

    Public Shared Property AnchoFondoPantallasBasicoCerrar() As Integer
        Get
            Return _iAnchoFondoPantallasBasicoCerrar
        End Get
        Set(ByVal value As Integer)
            _iAnchoFondoPantallasBasicoCerrar = value
        End Set
    End Property


    Public Shared Property DiametroFondoPantallasBasicoExterna() As Integer
        Get
            Return _iDiametroFondoPantallasBasicoExterna
        End Get
        Set(ByVal value As Integer)
            _iDiametroFondoPantallasBasicoExterna = value
        End Set
    End Property

    Public Shared Property AnchoFondoPantallasBasicoCapaExternaBorde() As Integer
        Get
            Return _iAnchoFondoPantallasBasicoCapaExternaBorde
        End Get
        Set(ByVal value As Integer)
            _iAnchoFondoPantallasBasicoCapaExternaBorde = value
        End Set
    End Property

    Public Shared Property TipoDeDegradadoFondoPantallasBasicoCapaExterna() As Drawing2D.LinearGradientMode
        Get
            Return _tipoDeDegradadoFondoPantallasBasicoCapaExterna
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            _tipoDeDegradadoFondoPantallasBasicoCapaExterna = value
        End Set
    End Property


    Public Shared Property DiametroFondoLoginBasicoExterna() As Integer
        Get
            Return _iDiametroFondoLoginBasicoExterna
        End Get
        Set(ByVal value As Integer)
            _iDiametroFondoLoginBasicoExterna = value
        End Set
    End Property

    Public Shared Property AnchoFondoLoginBasicoCapaExternaBorde() As Integer
        Get
            Return _iAnchoFondoLoginBasicoCapaExternaBorde
        End Get
        Set(ByVal value As Integer)
            _iAnchoFondoLoginBasicoCapaExternaBorde = value
        End Set
    End Property

    Public Shared Property TipoDeDegradadoFondoLoginBasicoCapaExterna() As Drawing2D.LinearGradientMode
        Get
            Return _tipoDeDegradadoFondoLoginBasicoCapaExterna
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            _tipoDeDegradadoFondoLoginBasicoCapaExterna = value
        End Set
    End Property


    Public Shared Property DiametroFondoBasicoExternaIzquierda() As Integer
        Get
            Return _iDiametroFondoBasicoExternaIzquierda
        End Get
        Set(ByVal value As Integer)
            _iDiametroFondoBasicoExternaIzquierda = value
        End Set
    End Property

    Public Shared Property DiametroFondoBasicoExternaDericha() As Integer
        Get
            Return _iDiametroFondoBasicoExternaDericha
        End Get
        Set(ByVal value As Integer)
            _iDiametroFondoBasicoExternaDericha = value
        End Set
    End Property

    Public Shared Property AnchoFondoBasicoCapaExternaBorde() As Integer
        Get
            Return _iAnchoFondoBasicoCapaExternaBorde
        End Get
        Set(ByVal value As Integer)
            _iAnchoFondoBasicoCapaExternaBorde = value
        End Set
    End Property


    Public Shared Property TipoDeDegradadoFondoBasicoCapaExternaBorde() As Drawing2D.LinearGradientMode
        Get
            Return _tipoDeDegradadoFondoBasicoCapaExternaBorde
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            _tipoDeDegradadoFondoBasicoCapaExternaBorde = value
        End Set
    End Property

    Public Shared Property TipoDeDegradadoFondoPanel() As Drawing2D.LinearGradientMode
        Get
            Return _tipoDeDegradadoFondoPanel
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            _tipoDeDegradadoFondoPanel = value
        End Set
    End Property


    ''' <summary>
    ''' The Font fields read this name once, at initialization; LlevarGridAltura reads it again on
    ''' each call.
    ''' </summary>
    Public Shared ReadOnly Property FuenteNombre() As String
        Get
            Return _strFuenteNombre
        End Get
    End Property


    ''' <summary>
    ''' Returns the single shared Font rather than a copy, so disposing it through any caller would
    ''' affect every other user of this property.
    ''' </summary>
    Public Shared ReadOnly Property FuenteCamposTitulos() As Font
        Get
            Return _fuenteCamposTitulos
        End Get
    End Property

    Public Shared ReadOnly Property FuenteCamposTitulosPincel() As Brush
        Get
            Return _fuenteCamposTitulosPincel
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCabecera() As Font
        Get
            Return _fuentePantallasCabecera
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCabeceraPincel() As Brush
        Get
            Return _fuentePantallasCabeceraPincel
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCabeceraMedio() As Font
        Get
            Return _fuentePantallasCabeceraMedio
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCabeceraMedioPincel() As Brush
        Get
            Return _fuentePantallasCabeceraMedioPincel
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCabeceraGrande() As Font
        Get
            Return _fuentePantallasCabeceraGrande
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCabeceraGrandePincel() As Brush
        Get
            Return _fuentePantallasCabeceraGrandePincel
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCerrar() As Font
        Get
            Return _fuentePantallasCerrar
        End Get
    End Property

    Public Shared ReadOnly Property FuenteToolTipCerrar() As Font
        Get
            Return ColorYFuenteSchemaAntes._fuenteToolTipCerrar
        End Get
    End Property

    Public Shared ReadOnly Property FuentePantallasCerrarPincel() As Brush
        Get
            Return _fuentePantallasCerrarPincel
        End Get
    End Property

    Public Shared ReadOnly Property FuenteLoginCabecera() As Font
        Get
            Return _fuenteLoginCabecera
        End Get
    End Property

    Public Shared ReadOnly Property FuenteLoginCabeceraPincel() As Brush
        Get
            Return _fuenteLoginCabeceraPincel
        End Get
    End Property

#End Region

End Class

''' <summary>
''' MustInherit, yet every member is Shared. The public methods are called through the class name,
''' and AddStandardsToGrid, being Protected, is reachable only from derived classes.
''' </summary>
Public MustInherit Class GridSkinBase

    ''' <summary>
    ''' Applies the settings meant for every grid: single-line cells on band 0, a new draw filter
    ''' and selection clearing, plus focus handlers only when bVisualizarBordeOnLostFocus is True.
    ''' AddHandler runs on each call and nothing here removes the handlers, so calling this twice on
    ''' one grid attaches each handler twice.
    ''' </summary>
    Protected Shared Sub AddStandardsToGrid(ByVal grdTarget As UltraGrid, Optional ByVal bVisualizarBordeOnLostFocus As Boolean = False)
        grdTarget.DisplayLayout.Bands(0).Override.CellMultiLine = Infragistics.Win.DefaultableBoolean.False
        ' A fresh NoFocusRectangle replaces any DrawFilter the grid already had, and each grid
        ' gets its own instance.
        grdTarget.DrawFilter = New NoFocusRectangle()
        ' The handlers are Shared, so one method serves every grid and finds its grid through
        ' sender.
        AddHandler grdTarget.AfterSelectChange, AddressOf _AfterSelectChange
        If bVisualizarBordeOnLostFocus Then
            ' These two are attached together so the border switches between the focused colour
            ' and CornflowerBlue. Until the first focus change, the border keeps whatever colour
            ' the grid already had.
            AddHandler grdTarget.GotFocus, AddressOf _GotFocus
            AddHandler grdTarget.LostFocus, AddressOf _LostFocus
        End If
    End Sub

    ''' <summary>
    ''' Makes band 0's row and cell borders transparent (both BorderColor and BorderColor2) and
    ''' limits column headers to one text line. LlevarGridAltura doesn't touch these colours, so the
    ''' two methods can run in either order.
    ''' </summary>
    Public Shared Sub InicializarGridAltura(ByVal grdTarget As UltraGrid)
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.BorderColor = Color.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.BorderColor2 = Color.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.CellAppearance.BorderColor = Color.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.CellAppearance.BorderColor2 = Color.Transparent
        grdTarget.DisplayLayout.Bands(0).ColHeaderLines = 1
    End Sub

    ''' <summary>
    ''' Styles band 0 from the connected user's row-height preference. It sets fonts first, then one
    ''' of three size presets, then the font size of each existing column header.
    ''' </summary>
    Public Shared Sub LlevarGridAltura(ByVal grdTarget As UltraGrid)
        ' Defaults to Mediana when nobody is connected, so the grid still gets a full preset.
        Dim eAltura As enAlturaDeLaFila = enAlturaDeLaFila.Mediana
        Dim oColumna As UltraGridColumn = Nothing

        ' Only UsuarioConectado is checked for Nothing; its AlturaDeLaFila is used as returned.
        If SistemaPreferencias.UsuarioConectado IsNot Nothing Then
            eAltura = SistemaPreferencias.UsuarioConectado.AlturaDeLaFila
        End If

        ' Cell font name and size come from the shared schema and SchemaFuente before the presets
        ' run, so the Select Case below changes only the header size.
        grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.Name = ColorYFuenteSchemaAntes.FuenteNombre
        grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        grdTarget.DisplayLayout.Bands(0).Override.CellAppearance.FontData.Name = ColorYFuenteSchemaAntes.FuenteNombre
        grdTarget.DisplayLayout.Bands(0).Override.CellAppearance.FontData.SizeInPoints = SchemaFuente.GridFuenteTamanoCampo
        ' Bold on ActiveRowAppearance still marks the active row even though _AfterSelectChange
        ' empties the Selected collections, because UltraGrid keeps activation separate from
        ' selection.
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        ' The three presets differ only in CellPadding, MinRowHeight and header font size, each
        ' step adding 1, 5 and 3: Pequena is 1/21/11.25pt, Mediana 2/26/14.25pt and Grande
        ' 3/31/17.25pt. Any other value matches no case and leaves these settings and the border
        ' styles as they were.
        Select Case eAltura
            Case enAlturaDeLaFila.Pequena
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.WindowsVista
                ' Beige with a transparent BorderColor2; all three presets repeat the same pair.
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderColor = Color.Beige
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderColor2 = Color.Transparent
                grdTarget.DisplayLayout.Bands(0).Override.RowSpacingBefore = 0
                grdTarget.DisplayLayout.Bands(0).Override.CellSpacing = 0
                grdTarget.DisplayLayout.Bands(0).Override.CellPadding = 1
                grdTarget.DisplayLayout.Bands(0).Override.MinRowHeight = 21
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = 11.25F
            Case enAlturaDeLaFila.Mediana
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.WindowsVista
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderColor = Color.Beige
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderColor2 = Color.Transparent
                grdTarget.DisplayLayout.Bands(0).Override.RowSpacingBefore = 0
                grdTarget.DisplayLayout.Bands(0).Override.CellSpacing = 0
                grdTarget.DisplayLayout.Bands(0).Override.CellPadding = 2
                grdTarget.DisplayLayout.Bands(0).Override.MinRowHeight = 26
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = 14.25F
            Case enAlturaDeLaFila.Grande
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
                grdTarget.DisplayLayout.Bands(0).Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.WindowsVista
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderColor = Color.Beige
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderColor2 = Color.Transparent
                grdTarget.DisplayLayout.Bands(0).Override.RowSpacingBefore = 0
                grdTarget.DisplayLayout.Bands(0).Override.CellSpacing = 0
                grdTarget.DisplayLayout.Bands(0).Override.CellPadding = 3
                grdTarget.DisplayLayout.Bands(0).Override.MinRowHeight = 31
                grdTarget.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = 17.25F
        End Select

        ' Runs after the presets and writes each existing column's own header appearance with the
        ' SchemaFuente size. Columns added to band 0 later are not reached by this loop and keep
        ' only the band-level preset size.
        For Each oColumna In grdTarget.DisplayLayout.Bands(0).Columns
            oColumna.Header.Appearance.FontData.SizeInPoints = SchemaFuente.GridFuenteTamanoCabecera
        Next
    End Sub

    ''' <summary>
    ''' Empties the Selected rows, cells and columns after every selection change, whatever the user
    ''' picked. The casts assume sender is an UltraGrid, and AddStandardsToGrid only wires this
    ''' handler to UltraGrid events.
    ''' </summary>
    Private Shared Sub _AfterSelectChange(ByVal sender As Object, ByVal e As AfterSelectChangeEventArgs)
        CType(sender, UltraGrid).Selected.Rows.Clear()
        CType(sender, UltraGrid).Selected.Cells.Clear()
        CType(sender, UltraGrid).Selected.Columns.Clear()
    End Sub

    Private Shared Sub _GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' Reads ColorFondoPanelFocusedDegradado2 on each focus, so a change to that shared colour
        ' shows on the next focus. With the default 255,128,0, this gives alpha 175 with RGB
        ' 255,128,0, since two-argument FromArgb keeps the RGB and replaces the alpha.
        CType(sender, UltraGrid).DisplayLayout.Appearance.BorderColor = Color.FromArgb(175, ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado2)
    End Sub

    Private Shared Sub _LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' This colour is fixed rather than taken from the schema, so changing schema colours never
        ' changes the unfocused border.
        CType(sender, UltraGrid).DisplayLayout.Appearance.BorderColor = Color.CornflowerBlue
    End Sub

End Class

' A fixed-style variant of GTBoton: its appearance properties are overridden with getters that
' pass through, empty setters and Browsable(False). Assignments through them from outside or in
' the designer are therefore ignored, and the values are set only through MyBase in this class's
' own methods. LlevarColors copies the colors, gradient mode and font from
' ColorYFuenteSchemaAntes, and LlevarBotonVarias sets the border, radius and selection.
' OverrideRadius and OverrideButtonImage are the exposed ways to change the radius and images.
' FixedSize pins the control's size by resetting it on every resize.
Imports DorraVik


Public Class GTBotonPantalla
    Inherits GTBoton

    Private _fixedSize As Size
    ''' <summary>
    ''' Setting it resizes the control at once; a non-empty value then locks the size through
    ''' OnResize.
    ''' </summary>
    Public Property FixedSize() As Size
        Get
            Return _fixedSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            _fixedSize = value
            Me.Size = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the base setters, since this class's overrides discard assignments; the radius of 8 on
    ''' both corner pairs selects the rounded drawing path.
    ''' </summary>
    Private Sub LlevarBotonVarias()

        MyBase.ShowRightBorder = True
        MyBase.RadiusUpperCorners = 8
        MyBase.RadiusLowerCorners = 8
        MyBase.BorderWidth = 1
        MyBase.IsSelected = False
        MyBase.ButtonImage = Nothing

    End Sub
    ''' <summary>
    ''' Applies the theme from ColorYFuenteSchemaAntes through the base setters; each base setter
    ''' stores its value and calls Invalidate.
    ''' </summary>
    Public Sub LlevarColors()

        MyBase.FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        MyBase.FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        MyBase.FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        MyBase.FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        MyBase.FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
        MyBase.FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        MyBase.FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        MyBase.FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        MyBase.FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        MyBase.BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2
        MyBase.ButtonFont = ColorYFuenteSchemaAntes.FuenteCamposTitulos
        MyBase.FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado2
    End Sub

    ''' <summary>
    ''' Applies the same radius to all four corners; zero switches the base class to its square
    ''' drawing path.
    ''' </summary>
    Public Sub OverrideRadius(ByVal iNuevoRadius As Integer)
        MyBase.RadiusLowerCorners = iNuevoRadius
        MyBase.RadiusUpperCorners = iNuevoRadius
        Invalidate()
    End Sub
    ''' <summary>
    ''' Sets both images together; the base OnPaint uses the disabled image only while the control
    ''' is disabled.
    ''' </summary>
    Public Sub OverrideButtonImage(ByVal imgButtonImage As System.Drawing.Image, ByVal imgButtonImageDisabled As System.Drawing.Image)
        MyBase.ButtonImage = imgButtonImage
        MyBase.ButtonImageDisabled = imgButtonImageDisabled
        Invalidate()
    End Sub

#Region "HIDDEN BUTTONS (SHADOWS)"

    ''' <summary>
    ''' In this and each override below with an empty setter, the getter returns the base value and
    ''' the setter discards the assignment, so the property is effectively read-only from outside.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
Public Overrides Property ShowRightBorder() As Boolean
        Get

            Return MyBase.ShowRightBorder

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property RadiusUpperCorners() As Double
        Get
            Return MyBase.RadiusUpperCorners
        End Get
        Set(ByVal value As Double)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property RadiusLowerCorners() As Double
        Get
            Return MyBase.RadiusLowerCorners
        End Get
        Set(ByVal value As Double)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColor1() As Color
        Get
            Return MyBase.FillColor1
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColor2() As Color
        Get
            Return MyBase.FillColor2
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColorSelected1() As Color
        Get
            Return MyBase.FillColorSelected1
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColorSelected2() As Color
        Get
            Return MyBase.FillColorSelected2
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColorMouseDown1() As Color
        Get
            Return MyBase.FillColorMouseDown1
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColorMouseDown2() As Color
        Get
            Return MyBase.FillColorMouseDown2
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColorHoover1() As Color
        Get
            Return MyBase.FillColorHoover1
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillColorHoover2() As Color
        Get
            Return MyBase.FillColorHoover2
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FillGradientMode() As Drawing2D.LinearGradientMode
        Get
            Return MyBase.FillGradientMode
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property BorderColor() As Color
        Get
            Return MyBase.BorderColor
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property BorderWidth() As Integer
        Get
            Return MyBase.BorderWidth
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Because the setter discards the assignment, the base selected state stays as
    ''' LlevarBotonVarias left it (False) unless the base class changes it.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
Public Overrides Property IsSelected() As Boolean
        Get
            Return MyBase.IsSelected
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
Public Overrides Property ButtonImage() As System.Drawing.Image
        Get
            Return MyBase.ButtonImage
        End Get
        Set(ByVal value As System.Drawing.Image)

        End Set
    End Property

    ''' <summary>
    ''' Unlike the other hidden properties, this setter forwards to the base, so the font can still
    ''' be changed from code.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
Public Overrides Property ButtonFont() As Font
        Get
            Return MyBase.ButtonFont
        End Get
        Set(ByVal value As Font)
            MyBase.ButtonFont = value
        End Set
    End Property


    <System.ComponentModel.Browsable(False)> _
Public Overrides Property FocusedRectangleColor() As Color
        Get
            Return MyBase.FocusedRectangleColor
        End Get
        Set(ByVal value As Color)

        End Set
    End Property


#End Region

    ''' <summary>
    ''' When FixedSize is non-empty, any resize is undone before the base handling runs; for
    ''' example, with FixedSize 80x30, an anchor stretch to 120 wide snaps back to 80x30.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        If Not _fixedSize.IsEmpty Then Me.Size = _fixedSize

        MyBase.OnResize(e)

    End Sub
End Class

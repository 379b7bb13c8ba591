' Stands in for Infragistics Windows Forms (Infragistics.Win, Infragistics.Shared): appearances,
' shared enums, UI elements and the draw/creation filter interfaces the parts use.
Namespace Infragistics.Shared

    ''' <summary>Base of the sub-objects (rows, columns, tools...): a Tag and a Key-less identity.</summary>
    Public MustInherit Class SubObjectBase
        Public Property Tag As Object
    End Class

End Namespace

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum VAlign
        [Default]
        Top
        Middle
        Bottom
    End Enum

    Public Enum GradientStyle
        [Default]
        None
        Vertical
        Horizontal
        ForwardDiagonal
        BackwardDiagonal
    End Enum

    Public Enum Alpha
        [Default]
        Opaque
        Transparent
        UseAlphaLevel
        OpaqueWhenChecked
    End Enum

    Public Enum AlphaBlendMode
        [Default]
        Disabled
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        Solid
        Dotted
        InsetSoft
        WindowsVista
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
        VisualStudio2005ButtonEmbossed
        VisualStudio2005ScrollbarButton
        Flat
    End Enum

    Public Enum HeaderStyle
        [Default]
        Standard
    End Enum

    Public Enum ButtonAlignment
        Left
        Right
    End Enum

    Public Enum TextPlacement
        [Default]
        LeftOfImage
    End Enum

    <Flags>
    Public Enum DrawPhase
        None = 0
        BeforeDrawFocus = 1
    End Enum

    ''' <summary>Font settings of an appearance; turned into a Font by ToFont.</summary>
    Public Class FontData
        Public Property Name As String
        Public Property SizeInPoints As Single
        Public Property Bold As DefaultableBoolean
        Public Property Italic As DefaultableBoolean
        Public Property Underline As DefaultableBoolean
        Public Property Strikeout As DefaultableBoolean

        Public Property BoldAsString As String
            Get
                Return Bold.ToString()
            End Get
            Set(value As String)
                Bold = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        Public Property ItalicAsString As String
            Get
                Return Italic.ToString()
            End Get
            Set(value As String)
                Italic = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        Public Property UnderlineAsString As String
            Get
                Return Underline.ToString()
            End Get
            Set(value As String)
                Underline = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        Public Property StrikeoutAsString As String
            Get
                Return Strikeout.ToString()
            End Get
            Set(value As String)
                Strikeout = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        ''' <summary>The given font changed by the settings made here.</summary>
        Public Function ToFont(baseFont As Font) As Font
            Dim estilo As FontStyle = baseFont.Style
            If Bold = DefaultableBoolean.True Then estilo = estilo Or FontStyle.Bold
            If Bold = DefaultableBoolean.False Then estilo = estilo And Not FontStyle.Bold
            If Italic = DefaultableBoolean.True Then estilo = estilo Or FontStyle.Italic
            If Underline = DefaultableBoolean.True Then estilo = estilo Or FontStyle.Underline
            If Strikeout = DefaultableBoolean.True Then estilo = estilo Or FontStyle.Strikeout
            Dim nombre As String = If(String.IsNullOrEmpty(Name), baseFont.Name, Name)
            Dim tam As Single = If(SizeInPoints > 0, SizeInPoints, baseFont.SizeInPoints)
            If nombre = baseFont.Name AndAlso tam = baseFont.SizeInPoints AndAlso estilo = baseFont.Style Then Return baseFont
            Return New Font(nombre, tam, estilo)
        End Function
    End Class

    ''' <summary>Colours, alignment, image and font of an element; the stand-in paints BackColor, ForeColor, Image and FontData.</summary>
    Public Class Appearance
        Public Sub New()
        End Sub

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorDisabled As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property ForeColorDisabled As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderColor2 As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign
        Public Property ImageHAlign As HAlign
        Public Property ImageVAlign As VAlign
        Public Property Image As Object
        Public Property ImageBackground As Image
        Public Property ImageAlpha As Alpha
        Public Property ImageBackgroundAlpha As Alpha
        Public Property BorderAlpha As Alpha
        Public Property BackColorAlpha As Alpha
        Public Property ForegroundAlpha As Alpha
        Public Property AlphaLevel As Short
        Public Property Cursor As Cursor
        Public ReadOnly Property FontData As New FontData()

        ''' <summary>The image as an Image (the code also stores images this way).</summary>
        Public Function GetImage() As Image
            Return TryCast(Image, Image)
        End Function
    End Class

    ''' <summary>A piece of a control's surface: its rectangle, the objects it shows (context) and its children.</summary>
    Public Class UIElement
        Private ReadOnly _contextos As New List(Of Object)

        Public Sub New(parent As UIElement, rect As Rectangle, ParamArray contextos As Object())
            Me.Parent = parent
            Me.Rect = rect
            If contextos IsNot Nothing Then _contextos.AddRange(contextos)
        End Sub

        Public ReadOnly Property Parent As UIElement
        Public Property Rect As Rectangle
        Public ReadOnly Property ChildElements As New List(Of UIElement)
        ''' <summary>The item the user can select through this element (a holiday, a day...).</summary>
        Public Property SelectableItem As Object
        ''' <summary>Set by the control when its pointer last entered a child element.</summary>
        Public Property LastElementEntered As UIElement

        ''' <summary>The first object of the given type this element or one of its parents shows.</summary>
        Public Function GetContext(tipo As Type) As Object
            Dim elem As UIElement = Me
            While elem IsNot Nothing
                For Each c As Object In elem._contextos
                    If c IsNot Nothing AndAlso tipo.IsInstanceOfType(c) Then Return c
                Next
                elem = elem.Parent
            End While
            Return Nothing
        End Function

        Public Function GetDescendant(tipo As Type) As UIElement
            For Each hijo As UIElement In ChildElements
                If tipo.IsInstanceOfType(hijo) Then Return hijo
                Dim d As UIElement = hijo.GetDescendant(tipo)
                If d IsNot Nothing Then Return d
            Next
            Return Nothing
        End Function

        ''' <summary>The deepest element whose rectangle holds the point.</summary>
        Public Overridable Function ElementFromPoint(pt As Point) As UIElement
            If Not Rect.Contains(pt) Then Return Nothing
            For Each hijo As UIElement In ChildElements
                Dim d As UIElement = hijo.ElementFromPoint(pt)
                If d IsNot Nothing Then Return d
            Next
            Return Me
        End Function
    End Class

    ''' <summary>An element that shows a text.</summary>
    Public Class TextUIElement
        Inherits UIElement

        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, Rectangle.Empty)
            Me.Text = text
        End Sub

        Public Property Text As String
    End Class

    Public Class UIElementEventArgs
        Inherits EventArgs

        Public Sub New(element As UIElement)
            Me.Element = element
        End Sub

        Public ReadOnly Property Element As UIElement
    End Class

    Public Class UIElementDrawParams
        ''' <summary>The check box glyph look (kept as a name only).</summary>
        Public Shared ReadOnly Property Office2007CheckBoxGlyphInfo As Object = "Office2007CheckBoxGlyphInfo"
        Public Property Graphics As Graphics
        Public Property Element As UIElement
    End Class

    ''' <summary>Kept by the controls; the stand-in never calls it back.</summary>
    Public Interface IUIElementDrawFilter
        Function GetPhasesToFilter(ByRef drawParams As UIElementDrawParams) As DrawPhase
        Function DrawElement(drawPhase As DrawPhase, ByRef drawParams As UIElementDrawParams) As Boolean
    End Interface

    ''' <summary>Kept by the controls; the stand-in never calls it back.</summary>
    Public Interface IUIElementCreationFilter
        Sub AfterCreateChildElements(parent As UIElement)
        Function BeforeCreateChildElements(parent As UIElement) As Boolean
    End Interface

End Namespace

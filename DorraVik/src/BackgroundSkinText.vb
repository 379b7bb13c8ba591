' Describes one piece of text for a skin to draw: its key, kind, string, alignment, font, brush
' and multiline flag, plus where it goes, either a fixed rectangle or a control to place it by. It
' only stores these values; nothing here draws, validates or measures.
Imports System.Drawing

Public Class BackgroundSkinText
    Private _strKey As String
    Private _strTexto As String
    Private _baseRectangle As RectangleF
    Private _control As System.Windows.Forms.Control
    Private _textoTipo As enTextoTipo
    Private _textoAlinear As StringAlignment
    ''' <summary>
    ''' The Font and Brush are held by reference as given; this class neither copies nor disposes
    ''' them, so disposing them elsewhere affects this text.
    ''' </summary>
    Private _textoFuente As Font
    Private _textoPencil As Brush
    Private _bMultiline As Boolean

    ''' <summary>
    ''' The members start at 1, so a default-valued enTextoTipo (0) matches neither Titulo nor
    ''' Libre.
    ''' </summary>
    Public Enum enTextoTipo
        [Titulo] = 1
        Libre = 2
    End Enum

#Region " Constructores "
    ''' <summary>
    ''' Texto situado en un Rectangle fijo (texto libre). El Control queda en Nothing.
    ''' </summary>
    Public Sub New(ByVal strKey As String, ByVal textoTipo As enTextoTipo, ByVal strTexto As String, ByVal baseRectangle As RectangleF, _
                   ByVal textoAlinear As StringAlignment, ByVal textoFuente As Font, ByVal textoPencil As Brush, ByVal bMultiline As Boolean)
        ' No argument is checked, so a Nothing text, font or brush is accepted here and only
        ' matters to whatever paints it.
        Me._strKey = strKey
        Me._textoTipo = textoTipo
        Me._strTexto = strTexto
        Me._baseRectangle = baseRectangle
        Me._textoAlinear = textoAlinear
        Me._textoFuente = textoFuente
        Me._textoPencil = textoPencil
        Me._bMultiline = bMultiline
    End Sub

    ''' <summary>
    ''' Texto situado según su Control (título de un campo). El BaseRectangle queda vacío; quien
    ''' pinta lo calcula desde el Control.
    ''' </summary>
    Public Sub New(ByVal strKey As String, ByVal textoTipo As enTextoTipo, ByVal strTexto As String, ByVal control As System.Windows.Forms.Control, _
                   ByVal textoAlinear As StringAlignment, ByVal textoFuente As Font, ByVal textoPencil As Brush, ByVal bMultiline As Boolean)
        ' Both constructors set the same six shared values and differ only in the placement
        ' argument, so any new shared field must be set in both.
        Me._strKey = strKey
        Me._textoTipo = textoTipo
        Me._strTexto = strTexto
        Me._control = control
        Me._textoAlinear = textoAlinear
        Me._textoFuente = textoFuente
        Me._textoPencil = textoPencil
        Me._bMultiline = bMultiline
    End Sub
#End Region

    Public Property Key() As String
        Get
            Return Me._strKey
        End Get
        Set(ByVal Value As String)
            Me._strKey = Value
        End Set
    End Property
    Public Property TextoTipo() As enTextoTipo
        Get
            Return Me._textoTipo
        End Get
        Set(ByVal Value As enTextoTipo)
            Me._textoTipo = Value
        End Set
    End Property

    Public Property Texto() As String
        Get
            Return Me._strTexto
        End Get
        Set(ByVal Value As String)
            Me._strTexto = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting BaseRectangle on a control-based text, or Control on a free one, leaves the other
    ''' placement value as it was, so a text can end up with both.
    ''' </summary>
    Public Property BaseRectangle() As RectangleF
        Get
            Return Me._baseRectangle
        End Get
        Set(ByVal Value As RectangleF)
            Me._baseRectangle = Value
        End Set
    End Property

    Public Property Control() As System.Windows.Forms.Control
        Get
            Return Me._control
        End Get
        Set(ByVal Value As System.Windows.Forms.Control)
            Me._control = Value
        End Set
    End Property

    Public Property TextoAlinear() As StringAlignment
        Get
            Return Me._textoAlinear
        End Get
        Set(ByVal Value As StringAlignment)
            Me._textoAlinear = Value
        End Set
    End Property

    Public Property TextoFuente() As Font
        Get
            Return Me._textoFuente
        End Get
        Set(ByVal Value As Font)
            Me._textoFuente = Value
        End Set
    End Property

    Public Property TextoPencil() As Brush
        Get
            Return Me._textoPencil
        End Get
        Set(ByVal Value As Brush)
            Me._textoPencil = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stored as a flag; how multiline text is laid out is left to the painter.
    ''' </summary>
    Public Property Multiline() As Boolean
        Get
            Return Me._bMultiline
        End Get
        Set(ByVal Value As Boolean)
            Me._bMultiline = Value
        End Set
    End Property
End Class

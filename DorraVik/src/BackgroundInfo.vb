''' <summary>
''' Holds an array of corner points and four integer settings as plain read/write properties, with
''' no validation or link between them.
''' </summary>
Public Class BackgroundInfo
    ''' <summary>
    ''' Starts as Nothing, and the setter stores the array reference it receives, so later edits to
    ''' that array's elements show through Corners.
    ''' </summary>
    Dim _pCorners As PointF() = Nothing
    ''' <summary>
    ''' Each integer setting starts at -1 until its setter runs, which keeps an unassigned value
    ''' apart from 0.
    ''' </summary>
    Dim _iFixedHeight As Integer = -1
    Dim _iTopMargin As Integer = -1
    Dim _iTopFromBottomMargin As Integer = -1
    Dim _iFixedBottom As Integer = -1
    Public Property Corners() As PointF()
        Get
            Return _pCorners
        End Get
        Set(ByVal value As PointF())
            _pCorners = value
        End Set
    End Property
    Public Property FixedHeight() As Integer
        Get
            Return _iFixedHeight
        End Get
        Set(ByVal value As Integer)
            _iFixedHeight = value
        End Set
    End Property
    Public Property TopMargin() As Integer
        Get
            Return _iTopMargin
        End Get
        Set(ByVal value As Integer)
            _iTopMargin = value
        End Set
    End Property
    Public Property TopFromBottomMargin() As Integer
        Get
            Return _iTopFromBottomMargin
        End Get
        Set(ByVal value As Integer)
            _iTopFromBottomMargin = value
        End Set
    End Property
    Public Property FixedBottom() As Integer
        Get
            Return _iFixedBottom
        End Get
        Set(ByVal value As Integer)
            _iFixedBottom = value
        End Set
    End Property
End Class

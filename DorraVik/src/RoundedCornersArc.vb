Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D

''' <summary>
''' One rounded corner of the outline. X, Y, Width and Height are the box of the circle the arc
''' lies on, StartAngle and SweepAngle are in degrees, as AddWithArc in RoundedCornersDrawing
''' sets them.
''' </summary>
Friend Class RoundedCornersArc
    Inherits RoundedCornersItem

    Public Sub New()
    End Sub ' New 


    Private _x As Double
    Private _y As Double
    Private _width As Double
    Private _height As Double
    Private _startAngle As Double
    Private _sweepAngle As Double

    Public Property X() As Double
        Get
            Return _x
        End Get
        Set(ByVal value As Double)
            _x = value
        End Set
    End Property

    Public Property Y() As Double
        Get
            Return _y
        End Get
        Set(ByVal value As Double)
            _y = value
        End Set
    End Property

    Public Property Width() As Double
        Get
            Return _width
        End Get
        Set(ByVal value As Double)
            _width = value
        End Set
    End Property

    Public Property Height() As Double
        Get
            Return _height
        End Get
        Set(ByVal value As Double)
            _height = value
        End Set
    End Property

    Public Property StartAngle() As Double
        Get
            Return _startAngle
        End Get
        Set(ByVal value As Double)
            _startAngle = value
        End Set
    End Property

    Public Property SweepAngle() As Double
        Get
            Return _sweepAngle
        End Get
        Set(ByVal value As Double)
            _sweepAngle = value
        End Set
    End Property


    Public Overrides Sub AddToPath(ByVal path As GraphicsPath)
        ' A corner with radius 0 is skipped by CalculateSquare and its arc keeps a zero box, so
        ' it adds nothing and the two lines meet at the sharp corner.
        If (Width > 0 And Height > 0) Then
            path.AddArc(CSng(X), CSng(Y), CSng(Width), CSng(Height), CSng(StartAngle), CSng(SweepAngle))
        End If
    End Sub
End Class

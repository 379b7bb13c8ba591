' Abstract shape that each subclass appends onto a caller's GraphicsPath.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D

Friend MustInherit Class RoundedCornersItem
    Public MustOverride Sub AddToPath(ByVal path As GraphicsPath)
End Class

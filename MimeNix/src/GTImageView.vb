Imports DorraVik

''' <summary>
''' Shows one image, scaled to fit and centred, inside a rounded border. A mouse press raises
''' OnImageClick (the owner then picks a new image); setting another Image raises OnImageChanged.
''' </summary>
Public Class GTImageView
    Inherits System.Windows.Forms.UserControl

#Region "  Atributos  "

    Private _imgImage As Image = Nothing
    Private _itemDato As RalvoNia.SimpleItem = Nothing

#End Region

#Region "  Eventos  "

    Public Event OnImageClick(ByVal sender As GTImageView)
    Public Event OnImageChanged(ByVal sender As GTImageView, ByVal image As Image)

#End Region

#Region "  Constructors  "

    Public Sub New()
        ' ResizeRedraw repaints on resize because the scale of the image depends on the size.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True

        AddHandler Me.MouseDown, AddressOf Me._MouseDown
    End Sub

#End Region

#Region "  Metodos  "

    ''' <summary>
    ''' Draws the border, then the image scaled by the smaller of the two ratios so it keeps its
    ''' aspect. A 159x106 image in a 78x54 control gives a ratio of 76/159, drawn 76x51.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim dRatio As Double = 0
        Dim iLargo As Integer = 0
        Dim iAlto As Integer = 0
        Dim roundCorners As New RoundedCornersDrawing

        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        roundCorners.DrawRectangle(e.Graphics, New Rectangle(0, 0, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1), Color.Transparent, ColorYFuenteSchemaAntes.ColorBordeBasico, 1, 1.0)

        If _imgImage IsNot Nothing AndAlso _imgImage.Width > 0 AndAlso _imgImage.Height > 0 Then
            ' One pixel of border on each side.
            dRatio = Math.Min((Me.ClientRectangle.Width - 2) / _imgImage.Width, (Me.ClientRectangle.Height - 2) / _imgImage.Height)
            iLargo = CInt(Math.Floor(_imgImage.Width * dRatio))
            iAlto = CInt(Math.Floor(_imgImage.Height * dRatio))

            If iLargo > 0 And iAlto > 0 Then
                e.Graphics.DrawImage(_imgImage, CInt((Me.ClientRectangle.Width - iLargo) / 2), CInt((Me.ClientRectangle.Height - iAlto) / 2), iLargo, iAlto)
            End If
        End If
    End Sub

    Private Sub _MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Focus is taken first, so handlers already see the focused control.
        Me.Focus()
        RaiseEvent OnImageClick(Me)
    End Sub

#End Region

#Region "  Propiedades  "

    ''' <summary>
    ''' The image is kept by reference and never disposed here. Only another instance raises
    ''' OnImageChanged; every assignment repaints.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property Image() As Image
        Get
            Return _imgImage
        End Get
        Set(ByVal Value As Image)
            Dim bCambiar As Boolean = Not Value Is _imgImage

            _imgImage = Value
            Me.Invalidate()

            If bCambiar Then
                RaiseEvent OnImageChanged(Me, _imgImage)
            End If
        End Set
    End Property

    Public Property ItemDato() As RalvoNia.SimpleItem
        Get
            Return _itemDato
        End Get
        Set(ByVal Value As RalvoNia.SimpleItem)
            _itemDato = Value
        End Set
    End Property

#End Region

End Class

Imports DorraVik

Public Class GTPanelSplitter
    Inherits DALNENIAPanelDoubleBuffered
    Private _iPanelWidth As Integer = 5

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True
    End Sub

    Property PanelWidth() As Integer
        Get
            Return _iPanelWidth


        End Get
        Set(ByVal Value As Integer)
            _iPanelWidth = Value

        End Set
    End Property

#Region "Painting Helpers"
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        'Does nothing, to override the default behavior of repainting the
        'background and causing flicker
        Return
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        'Fill in the background

        Dim lgb As Drawing2D.LinearGradientBrush = Nothing

        lgb = New Drawing2D.LinearGradientBrush(New RectangleF(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height),
        ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado1, ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2, Drawing2D.LinearGradientMode.Vertical)

        e.Graphics.FillRectangle(lgb, lgb.Rectangle)
        lgb.Dispose()

    End Sub
#End Region

    Private Sub PanelSplitter_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.Width <> _iPanelWidth Then
            Me.Width = _iPanelWidth
        End If
    End Sub
End Class

' Double-buffered panel whose painting is handed to a BackgroundSkinControl it creates itself and
' exposes through PanelBackgroundPaint, so the skin can be configured from outside.
Imports DorraVik

Public Class DALNENIAPanelDoubleBuffered


#Region "  Constructors  "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        DoubleBuffered = True

        _controlBackgroundPaint = New BackgroundSkinControl()
    End Sub


#End Region

#Region "  Atributos  "

    Private _controlBackgroundPaint As BackgroundSkinControl = Nothing
    Private _bEsInicializado As Boolean = False

#End Region

#Region "  Metodos  "


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = Nothing

        MyBase.OnPaint(e)
        g = e.Graphics

        ' The skin draws after MyBase.OnPaint has raised the Paint event, so its drawing lands on
        ' top of anything Paint handlers drew; it receives the whole control size, not the clip
        ' area.
        CType(_controlBackgroundPaint, IControlBackgroundPaint).OnControlBackgroundPaint(e.Graphics, Me.Size)

    End Sub

#End Region

#Region "  Propiedades  "

    Public ReadOnly Property PanelBackgroundPaint() As BackgroundSkinControl
        Get
            Return _controlBackgroundPaint
        End Get
    End Property

    Public Property EsInicializado() As Boolean
        Get
            Return _bEsInicializado
        End Get
        Set(ByVal value As Boolean)
            _bEsInicializado = value
        End Set
    End Property


#End Region

End Class

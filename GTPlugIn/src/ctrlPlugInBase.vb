' A WinForms user-control base for plug-in screens that share a host-owned header and Infragistics
' toolbar. The host assigns Header and ToolBar, calls SetFocus when the screen becomes active and
' RemoveFocus when it leaves; SetFocus copies the stored header name and images and shows the
' screen's registered tools before the overridable refresh of tool state runs. Messages go through
' a table of handlers keyed by enCDS: _CDSEnviar can run the local handler and always raises OnCDS
' for the host. Painting happens only while the screen is visible and has a background painter,
' and search mode is cancelled by clicking the notice it paints. Field validators are kept both by
' control name and in registration order, so a whole-screen pass can record the first failing
' field and focus it later.
Option Explicit On 
Option Strict On

Imports AlroVio.enCDS
Imports DorraVik
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars

''' <summary>
''' Partial UserControl that derived plug-in screens inherit from; it also implements
''' ICampoValidacion so validators can call back into the screen.
''' </summary>
Public Class ctrlPlugInBase
    Implements QuameDor.ICampoValidacion

#Region " Declaraciones "

#Region " Delegates "
    'eventos
    Public Event OnCDS(ByVal sender As ctrlPlugInBase, ByVal cds As AlroVio.enCDS, ByVal data As Object, ByVal bEnviarASistema As Boolean)

    ''' <summary>
    ''' Handler type stored in the CDS table; it receives the payload passed to _CDSEnviar, or
    ''' Nothing when none is given.
    ''' </summary>
    Public Delegate Sub CDSEscribo(ByVal data As Object)
#End Region

    'herramientas
    Private Const HER_HiddenTop As String = "btnHiddenTop"

    'control background
    Private _controlBackgroundPaint As DorraVik.IControlBackgroundPaint = Nothing

    'header
    Private _header As MimeNix.GTPlugInHeader = Nothing

    'toolbar
    Private _toolBar As UltraToolbarsManager = Nothing

    ''' <summary>
    ''' Only read and written through EsInicializar; nothing else in this class consults it.
    ''' </summary>
    Private _bEsInicializar As Boolean = False
    Private _bIsLoading As Boolean = False

    Private _strHeaderName As String = String.Empty
    Private _imgHeaderLarge As System.Drawing.Image = Nothing
    Private _imgHeaderSmall As System.Drawing.Image = Nothing

    ''' <summary>
    ''' Keys of the toolbar tools this screen owns; SetFocus shows them and RemoveFocus hides them.
    ''' The HER_HiddenTop key is skipped by both.
    ''' </summary>
    Protected _lsToolbarElementKey As List(Of String) = Nothing

    'listas
    Protected _lsCDS As Dictionary(Of AlroVio.enCDS, CDSEscribo) = Nothing

    ''' <summary>
    ''' Grids that get an empty-grid notice painted over them. The list is Nothing until the first
    ''' AgregarGridWatch and after ClearGridWatch.
    ''' </summary>
    Private _lsGridWatch As System.Collections.Generic.List(Of UltraGrid) = Nothing

    'banderas
    Private _bControlImplemented As Boolean = True
    ''' <summary>
    ''' True between SetFocus and RemoveFocus. OnPaint and the HeaderName setter both depend on it.
    ''' </summary>
    Private _bEsVisible As Boolean = False
    Private _bEsEnModoBuscar As Boolean = False

    ''' <summary>
    ''' Hit area of the painted search-mode notice, in client coordinates. It is recomputed on each
    ''' paint and is empty outside search mode.
    ''' </summary>
    Private _rectModoBuscarTexto As RectangleF = New RectangleF()

    'permisos
    Private _bPlugInPantallaAbierta As Boolean = False
    ''' <summary>
    ''' Permission flags. Apart from this one, which defaults to True, they all start False, and
    ''' nothing in this class reads any of them.
    ''' </summary>
    Private _bTienePermisos As Boolean = True
    Private _bPermiteCambiar As Boolean = False
    Private _bPermiteAgregar As Boolean = False
    Private _bPermiteAgregarAlternativas As Boolean = False
    Private _bPermiteEditar As Boolean = False
    Private _bPermiteEliminar As Boolean = False
    Private _bPermiteVisualizar As Boolean = False
    Private _bPermiteMostrarOcultar As Boolean = False
    Private _bPermiteBuscar As Boolean = False
    Private _bPermiteImportar As Boolean = False
    Private _bPermiteVisualizarLogs As Boolean = False
    Private _bPermiteReporte As Boolean = False

    'validacion
    Private _iPrimoValidacionError As Integer = -1
    ''' <summary>
    ''' Holds control names in the order they were registered; the dictionary alone gives no usable
    ''' order for "first failing field".
    ''' </summary>
    Private _lsCampoValidacion As List(Of String) = Nothing
    Private _dicCampoValidacion As Dictionary(Of String, QuameDor.CampoValidacionBase) = Nothing

#End Region

#Region " Constructor "
    ''' <summary>
    ''' InitializeComponent must run first, because the designer-created children have to exist
    ''' before the rest of setup. ResizeRedraw repaints the whole surface on resize, which the
    ''' right-anchored logo and centered notices need. Double buffering avoids flicker when these
    ''' layers are drawn.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        _lsToolbarElementKey = New List(Of String)
        _lsCDS = New Dictionary(Of AlroVio.enCDS, CDSEscribo)
        _dicCampoValidacion = New Dictionary(Of String, QuameDor.CampoValidacionBase)

        SetStyle(ControlStyles.ResizeRedraw, True)
        DoubleBuffered = True
    End Sub
#End Region

#Region " Implementations "

#Region " IPlugIn "
    Public Property TienePermisos() As Boolean
        Get
            Return _bTienePermisos
        End Get
        Set(ByVal value As Boolean)
            _bTienePermisos = value
        End Set
    End Property

    Public Property ControlImplemented() As Boolean
        Get
            Return _bControlImplemented
        End Get
        Set(ByVal value As Boolean)
            _bControlImplemented = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the live dictionary rather than a copy, so callers can inspect or change this
    ''' screen's handler table directly.
    ''' </summary>
    Public ReadOnly Property CDS() As Dictionary(Of AlroVio.enCDS, CDSEscribo)
        Get
            Return _lsCDS
        End Get
    End Property

    Property Header() As MimeNix.GTPlugInHeader
        Get
            Return _header
        End Get
        Set(ByVal value As MimeNix.GTPlugInHeader)
            _header = value
        End Set
    End Property

    Property ToolBar() As UltraToolbarsManager
        Get
            Return _toolBar
        End Get
        Set(ByVal value As UltraToolbarsManager)
            _toolBar = value
        End Set
    End Property

    ''' <summary>
    ''' Header and ToolBar must be assigned first, since both are dereferenced without checks. Tools
    ''' are made visible before the overridable refresh runs, so that refresh can set enablement,
    ''' shortcuts and tooltips on tools that are already shown.
    ''' </summary>
    Public Sub SetFocus()
        _bEsVisible = True

        'actualiar header
        _header.HeaderName = _strHeaderName
        _header.HeaderImageLarge = _imgHeaderLarge
        _header.HeaderImageSmall = HeaderImageSmall

        'actualizar toolbar
        MakeToolbarElementVisible(_lsToolbarElementKey, _toolBar)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Hiding also clears each tool's shortcut, so keys for this screen stop firing once another
    ''' screen has focus.
    ''' </summary>
    Public Sub RemoveFocus()
        _bEsVisible = False

        MakeToolbarElementInvisible(_lsToolbarElementKey, _toolBar)
    End Sub

    Protected Overridable Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
    End Sub

    Protected Overridable Sub CancelarModoBuscar()
    End Sub

    Protected Overridable Sub ManejarOnEnter()
    End Sub

    ''' <summary>
    ''' Public entry point for the host when a tool is clicked; it forwards the tool name to the
    ''' overridable HerramientaActivada.
    ''' </summary>
    Public Sub ManejarHerramientaActivada(ByVal strNombreDeHerramienta As String)
        HerramientaActivada(strNombreDeHerramienta)
    End Sub

    ''' <summary>
    ''' Registers the handler for a message type. Dictionary.Add throws ArgumentException if the
    ''' same enCDS is registered twice.
    ''' </summary>
    Protected Sub AgregarCDS(ByVal cds As AlroVio.enCDS, ByVal cdsMethod As CDSEscribo)
        If _lsCDS IsNot Nothing Then
            _lsCDS.Add(cds, cdsMethod)
        End If
    End Sub

    Protected Property PermiteAgregarAlternativas() As Boolean
        Get
            Return _bPermiteAgregarAlternativas
        End Get
        Set(ByVal value As Boolean)
            _bPermiteAgregarAlternativas = value
        End Set
    End Property

    Protected Property PermiteAgregar() As Boolean
        Get
            Return _bPermiteAgregar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteAgregar = value
        End Set
    End Property

    Protected Property PermiteCambiar() As Boolean
        Get
            Return _bPermiteCambiar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteCambiar = value
        End Set
    End Property

    Protected Property PermiteEditar() As Boolean
        Get
            Return _bPermiteEditar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteEditar = value
        End Set
    End Property

    Protected Property PermiteEliminar() As Boolean
        Get
            Return _bPermiteEliminar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteEliminar = value
        End Set
    End Property

    Protected Property PermiteVisualizar() As Boolean
        Get
            Return _bPermiteVisualizar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteVisualizar = value
        End Set
    End Property

    Protected Property PermiteReporte() As Boolean
        Get
            Return _bPermiteReporte
        End Get
        Set(ByVal value As Boolean)
            _bPermiteReporte = value
        End Set
    End Property

    Protected Property PermiteVisualizarLogs() As Boolean
        Get
            Return _bPermiteVisualizarLogs
        End Get
        Set(ByVal value As Boolean)
            _bPermiteVisualizarLogs = value
        End Set
    End Property

    Protected Property PermiteMostrarOcultar() As Boolean
        Get
            Return _bPermiteMostrarOcultar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteMostrarOcultar = value
        End Set
    End Property

    Protected Property PermiteBuscar() As Boolean
        Get
            Return _bPermiteBuscar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteBuscar = value
        End Set
    End Property

    Protected Property PermiteImportar() As Boolean
        Get
            Return _bPermiteImportar
        End Get
        Set(ByVal value As Boolean)
            _bPermiteImportar = value
        End Set
    End Property

    Protected Property PlugInPantallaAbierta() As Boolean
        Get
            Return _bPlugInPantallaAbierta
        End Get
        Set(ByVal value As Boolean)
            _bPlugInPantallaAbierta = value
        End Set
    End Property

    Protected Property ControlBackgroundPaint() As DorraVik.IControlBackgroundPaint
        Get
            Return _controlBackgroundPaint
        End Get
        Set(ByVal value As DorraVik.IControlBackgroundPaint)
            _controlBackgroundPaint = value
        End Set
    End Property

    ''' <summary>
    ''' A new name is pushed to the header immediately only while the screen is visible; otherwise
    ''' the next SetFocus applies it.
    ''' </summary>
    Protected Property HeaderName() As String
        Get
            Return _strHeaderName
        End Get
        Set(ByVal value As String)
            _strHeaderName = value

            If _header IsNot Nothing And EsVisible Then
                _header.HeaderName = _strHeaderName
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored only; unlike HeaderName, the header image changes at the next SetFocus, not at once.
    ''' </summary>
    Protected Property HeaderImageLarge() As System.Drawing.Image
        Get
            Return _imgHeaderLarge
        End Get
        Set(ByVal value As System.Drawing.Image)
            _imgHeaderLarge = value
        End Set
    End Property

    Protected Property HeaderImageSmall() As System.Drawing.Image
        Get
            Return _imgHeaderSmall
        End Get
        Set(ByVal value As System.Drawing.Image)
            _imgHeaderSmall = value
        End Set
    End Property

    Protected Property EsInicializar() As Boolean
        Get
            Return _bEsInicializar
        End Get
        Set(ByVal value As Boolean)
            _bEsInicializar = value
        End Set
    End Property

    Protected Property IsLoading() As Boolean
        Get
            Return _bIsLoading
        End Get
        Set(ByVal value As Boolean)
            _bIsLoading = value
        End Set
    End Property

    Protected ReadOnly Property EsVisible() As Boolean
        Get
            Return _bEsVisible
        End Get
    End Property

    ''' <summary>
    ''' Entering search mode enables the HER_HiddenTop tool and binds it to F8; leaving disables it
    ''' and removes the key. ToolBar must be assigned and contain that key. Invalidate repaints so
    ''' the notice appears or disappears.
    ''' </summary>
    Protected Property EsEnModoBuscar() As Boolean
        Get
            Return _bEsEnModoBuscar
        End Get
        Set(ByVal value As Boolean)
            _bEsEnModoBuscar = value

            If _bEsEnModoBuscar Then
                _toolBar.Tools.Item(HER_HiddenTop).SharedProps.Enabled = True
                _toolBar.Tools.Item(HER_HiddenTop).SharedProps.Shortcut = System.Windows.Forms.Shortcut.F8
            Else
                _toolBar.Tools.Item(HER_HiddenTop).SharedProps.Enabled = False
                _toolBar.Tools.Item(HER_HiddenTop).SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
            End If

            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' When bEnviarAMismo is True and a handler is registered for cds, that handler runs first with
    ''' data. OnCDS is raised in every case, always with bEnviarASistema True.
    ''' </summary>
    Protected Sub _CDSEnviar(ByVal cds As AlroVio.enCDS, Optional ByVal data As Object = Nothing, Optional ByVal bEnviarAMismo As Boolean = True)

        If bEnviarAMismo Then
            If _lsCDS.ContainsKey(cds) Then
                _lsCDS(cds).Invoke(data)
            End If
        End If

        RaiseEvent OnCDS(Me, cds, data, True)

    End Sub

    ''' <summary>
    ''' Sets one tool's visibility, enablement, shortcut and tooltips together, so the tooltip text
    ''' matches the tool's state.
    ''' </summary>
    Protected Sub ActualizarHabilitacionYTooltipsParaHerramientas(ByVal strNombreHerramientas As String, ByVal bEsVisible As Boolean, ByVal bEstaHabilitado As Boolean, ByVal strToolTipTitulo As String, ByVal strToolTipDetalle As String, ByVal shortCut As System.Windows.Forms.Shortcut)
        _toolBar.Tools.Item(strNombreHerramientas).SharedProps.Visible = bEsVisible
        _toolBar.Tools.Item(strNombreHerramientas).SharedProps.Enabled = bEstaHabilitado

        ' Only a visible and enabled tool gets a shortcut, and its title names the key. For
        ' example, title "Guardar." with Shortcut.F5 becomes "Guardar (F5)": the trailing period
        ' is dropped before the key is added.
        If bEsVisible And bEstaHabilitado Then
            _toolBar.Tools.Item(strNombreHerramientas).SharedProps.Shortcut = shortCut

            If strToolTipTitulo.Trim().EndsWith(".") Then
                _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipTitle = strToolTipTitulo.Trim.Substring(0, strToolTipTitulo.Trim.Length - 1) + " (" + shortCut.ToString + ")"
            Else
                _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipTitle = strToolTipTitulo.Trim() + " (" + shortCut.ToString + ")"
            End If

            ' The detail text always ends with a period, which is appended when it is missing.
            If strToolTipDetalle.Length > 0 Then
                If strToolTipDetalle.Trim().EndsWith(".") Then
                    _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipText = strToolTipDetalle
                Else
                    _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipText = strToolTipDetalle + "."
                End If
            Else
                _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipText = String.Empty
            End If
        Else
            ' A hidden or disabled tool loses its shortcut, and its title shows no key. The title
            ' is given a trailing period if it lacks one.
            _toolBar.Tools.Item(strNombreHerramientas).SharedProps.Shortcut = System.Windows.Forms.Shortcut.None

            If strToolTipTitulo.Trim().EndsWith(".") Then
                _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipTitle = strToolTipTitulo
            Else
                _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipTitle = strToolTipTitulo + "."
            End If

            If strToolTipDetalle.Length > 0 Then
                If strToolTipDetalle.Trim().EndsWith(".") Then
                    _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipText = strToolTipDetalle
                Else
                    _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipText = strToolTipDetalle + "."
                End If
            Else
                _toolBar.Tools.Item(strNombreHerramientas).SharedProps.ToolTipText = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overridable hook, run at the end of SetFocus, where a derived screen sets each of its tools
    ''' through the overload above.
    ''' </summary>
    Protected Overridable Sub ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Creates the list lazily, so it works again after ClearGridWatch has reset the list to
    ''' Nothing. A Nothing grid is ignored.
    ''' </summary>
    Protected Sub AgregarGridWatch(ByVal grdTarget As UltraGrid)
        If _lsGridWatch Is Nothing Then
            _lsGridWatch = New System.Collections.Generic.List(Of UltraGrid)
        End If

        If grdTarget IsNot Nothing Then
            _lsGridWatch.Add(grdTarget)
        End If
    End Sub

    Protected Sub ClearGridWatch()
        If _lsGridWatch IsNot Nothing Then
            _lsGridWatch.Clear()
            _lsGridWatch = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Looks up a named object in the assembly's GTPlugIn.Resources. A missing name yields Nothing;
    ''' a resource that is not an Image makes CType throw InvalidCastException.
    ''' </summary>
    Protected Function GetImageResourceByName(ByVal strName As String) As System.Drawing.Image
        Dim imgToolBar As System.Drawing.Image

        Dim manager As New System.Resources.ResourceManager("GTPlugIn.Resources", System.Reflection.Assembly.GetExecutingAssembly())

        imgToolBar = CType(manager.GetObject(strName), System.Drawing.Image)

        Return imgToolBar
    End Function
#End Region

#Region " Metodos - Overrides GTPlugInBase "
    ''' <summary>
    ''' Overridable check whose base version always passes.
    ''' </summary>
    Protected Overridable Function Validar() As Boolean
        Return True
    End Function
#End Region

#Region " Metodos - Overrides UserControl "
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Forces the scheme's background color. Assigning only when the color differs keeps each
        ' paint from setting BackColor again.
        If BackColor <> DorraVik.ColorYFuenteSchemaAntes.ColorFondoBasicoCapaInternal Then
            BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoBasicoCapaInternal
        End If

        MyBase.OnPaintBackground(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim rect As System.Drawing.Rectangle
        With rect
            rect = e.ClipRectangle
        End With

        ' Nothing is drawn unless the screen has focus and a background painter is set. Layers are
        ' drawn in order, so each later notice appears on top of the earlier ones.
        If rect.Width > 0 Or e.ClipRectangle.Height > 0 Then
            If _bEsVisible And _controlBackgroundPaint IsNot Nothing Then
                Using imgLogo As System.Drawing.Image = My.Resources.DalneniaLogoTransparent
                    ' The 473x383 logo sits 10 pixels from the top and, because 483 minus 473 is
                    ' 10, also 10 pixels from the right edge.
                    e.Graphics.DrawImage(imgLogo, Me.Width - 483, 10, 473, 383)
                End Using

                _controlBackgroundPaint.OnControlBackgroundPaint(e.Graphics, Size)

                ManejarControlImplemented(e.Graphics)

                ManejarGridWatch(e.Graphics)

                ManejarModoBuscar(e.Graphics)
            End If
        End If
    End Sub

    Private Sub ManejarControlImplemented(ByVal graphics As System.Drawing.Graphics)
        If Not _bControlImplemented Then
            Dim str As String = String.Empty
            Dim fuente As System.Drawing.Font = Nothing
            Dim tamaño As New System.Drawing.SizeF()

            ' The unimplemented-screen notice is language text 10007, centered in the client area.
            ' For example, width 800 and text width 200 give x = 400 - 100 = 300.
            str = MitaVo.SoporteDeIdiomas.TomarTexto(10007)
            fuente = New Font(DorraVik.ColorYFuenteSchemaAntes.FuenteNombre, 12, FontStyle.Bold Or FontStyle.Italic, System.Drawing.GraphicsUnit.Point)
            tamaño = graphics.MeasureString(str, fuente)

            graphics.DrawString(str, fuente, System.Drawing.Brushes.Black, CInt(Me.ClientRectangle.Width / 2 - tamaño.Width / 2), CInt((Me.ClientRectangle.Height / 2 - tamaño.Height / 2)))
            fuente.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' In search mode, writes the search-mode notice (text 10009) in the band above the grids, at
    ''' the right, and keeps its rectangle: a click inside it cancels search mode (see MouseDown).
    ''' Out of search mode the rectangle is emptied, so no click can hit it.
    ''' </summary>
    Private Sub ManejarModoBuscar(ByVal graphics As System.Drawing.Graphics)
        If _bEsEnModoBuscar Then
            Dim str As String = MitaVo.SoporteDeIdiomas.TomarTexto(10009)
            Dim fuente As New Font(DorraVik.ColorYFuenteSchemaAntes.FuenteNombre, 10, FontStyle.Bold Or FontStyle.Underline, System.Drawing.GraphicsUnit.Point)
            Dim tamaño As System.Drawing.SizeF = graphics.MeasureString(str, fuente)

            ' Right-aligned with a 10-pixel margin. For example, client width 800 and text width
            ' 150 give x = 800 - 150 - 10 = 640, y = 10.
            _rectModoBuscarTexto = New RectangleF(Me.ClientRectangle.Width - tamaño.Width - 10, 10, tamaño.Width, tamaño.Height)
            graphics.DrawString(str, fuente, System.Drawing.Brushes.DarkRed, _rectModoBuscarTexto.Location)
            fuente.Dispose()
        Else
            _rectModoBuscarTexto = RectangleF.Empty
        End If
    End Sub

    Private Sub ManejarGridWatch(ByVal graphics As System.Drawing.Graphics)
        If _lsGridWatch IsNot Nothing Then
            Dim grdTarget As UltraGrid = Nothing
            For Each grdTarget In _lsGridWatch
                With grdTarget
                    ' Only visible grids with no rows get language text 16009.
                    If .Rows.Count = 0 And .Visible Then
                        Dim fuente As System.Drawing.Font = Nothing
                        Dim tamaño As New System.Drawing.SizeF()
                        Dim str As String = String.Empty

                        str = MitaVo.SoporteDeIdiomas.TomarTexto(16009)
                        fuente = New Font(DorraVik.ColorYFuenteSchemaAntes.FuenteNombre, 12, FontStyle.Bold Or FontStyle.Italic, System.Drawing.GraphicsUnit.Point)
                        tamaño = graphics.MeasureString(str, fuente)

                        ' Horizontally centered on the grid, and vertically centered in the part
                        ' below the header band. For example, Top 100, Height 300, header 20 and
                        ' text height 16 give y = 100 + 20 + (280 / 2 - 8) = 252.
                        graphics.DrawString(str, fuente, System.Drawing.Brushes.Black, CInt(.Left + (.Width / 2 - tamaño.Width / 2)), CInt(.Top + DorraVik.SchemaFuente.GridAlturaCabecera + ((.Height - DorraVik.SchemaFuente.GridAlturaCabecera) / 2 - tamaño.Height / 2)))
                        fuente.Dispose()
                    End If
                End With
            Next
        End If
    End Sub

    Private Sub ctrlPlugInBase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If _bEsEnModoBuscar Then
            ' The rectangle comes from the last paint, so a click counts only where the notice was
            ' actually drawn.
            If _rectModoBuscarTexto.Contains(e.X, e.Y) Then
                CancelarModoBuscar()
            End If
        End If
    End Sub


#End Region

#Region " MakeToolbarElementInvisible, MakeToolbarElementVisible "
    ''' <summary>
    ''' Takes the host toolbar explicitly and skips keys that it does not contain. HER_HiddenTop is
    ''' never touched here because EsEnModoBuscar controls it.
    ''' </summary>
    Private Sub MakeToolbarElementInvisible(ByVal lsToolbarElementKey As List(Of String), ByVal uwtTarget As UltraToolbarsManager)
        Dim strToolbar As String = String.Empty

        For Each strToolbar In lsToolbarElementKey
            If strToolbar <> HER_HiddenTop And uwtTarget.Tools.Item(strToolbar) IsNot Nothing Then
                uwtTarget.Tools.Item(strToolbar).SharedProps.Visible = False
                uwtTarget.Tools.Item(strToolbar).SharedProps.Shortcut = Shortcut.None
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only restores visibility; shortcuts cleared on hiding come back through
    ''' ActualizarHabilitacionYTooltipsParaHerramientas, which SetFocus calls next.
    ''' </summary>
    Private Sub MakeToolbarElementVisible(ByVal lsToolbarElementKey As List(Of String), ByVal uwtTarget As UltraToolbarsManager)
        Dim strToolbar As String = String.Empty

        For Each strToolbar In lsToolbarElementKey
            If strToolbar <> HER_HiddenTop And uwtTarget.Tools.Item(strToolbar) IsNot Nothing Then
                uwtTarget.Tools.Item(strToolbar).SharedProps.Visible = True
            End If
        Next
    End Sub


#End Region

#End Region

#Region " Metodos - validacion "

    ''' <summary>
    ''' Validators are keyed by their target control's name. Registering the same name again
    ''' replaces the object, clears its error and keeps its original position in the order list.
    ''' </summary>
    Protected Sub CampoValidacionAgregar(ByVal campoValidacion As QuameDor.CampoValidacionBase)
        If campoValidacion Is Nothing Then Return

        If _dicCampoValidacion Is Nothing Then
            _dicCampoValidacion = New Dictionary(Of String, QuameDor.CampoValidacionBase)
        End If

        If _lsCampoValidacion Is Nothing Then
            _lsCampoValidacion = New List(Of String)
        End If

        If _dicCampoValidacion.ContainsKey(campoValidacion.TargetControl.Name) Then
            _dicCampoValidacion.Item(campoValidacion.TargetControl.Name) = campoValidacion
            campoValidacion.SetError(String.Empty)
        Else
            _dicCampoValidacion.Add(campoValidacion.TargetControl.Name, campoValidacion)
            _lsCampoValidacion.Add(campoValidacion.TargetControl.Name)
        End If
    End Sub

    ''' <summary>
    ''' This and the following setters change a registered validator by control name and silently
    ''' ignore unknown names.
    ''' </summary>
    Protected Sub CampoValidacionEsRequeridoLlevar(ByVal strKey As String, ByVal bEsRequiredo As Boolean)
        If _dicCampoValidacion.ContainsKey(strKey) Then
            _dicCampoValidacion.Item(strKey).IsRequired = bEsRequiredo
        End If
    End Sub

    Protected Sub CampoValidacionMinLengthLlevar(ByVal strKey As String, ByVal iMinLenght As Integer)
        If _dicCampoValidacion.ContainsKey(strKey) Then
            _dicCampoValidacion.Item(strKey).MinLength = iMinLenght
        End If
    End Sub

    Protected Sub CampoValidacionMaxLengthLlevar(ByVal strKey As String, ByVal iMaxLenght As Integer)
        If _dicCampoValidacion.ContainsKey(strKey) Then
            _dicCampoValidacion.Item(strKey).MaxLength = iMaxLenght
        End If
    End Sub

    Protected Sub CampoValidacionValidacionTipoLlevar(ByVal strKey As String, ByVal validacionTipo As QuameDor.CampoValidacionBase.enValidacionTipo)
        If _dicCampoValidacion.ContainsKey(strKey) Then
            _dicCampoValidacion.Item(strKey).ValidacionTipo = validacionTipo
        End If
    End Sub

    ''' <summary>
    ''' A negative id or a non-empty explicit name makes the given string the display name;
    ''' otherwise the name is looked up by id. For example, (key, 120) gives TomarTexto(120), and
    ''' (key, -1) gives an empty name.
    ''' </summary>
    Protected Sub CampoValidacionNombreLlevar(ByVal strKey As String, ByVal iIDIdiomaCampoNombre As Integer, Optional ByVal strCampoNombre As String = "")
        If _dicCampoValidacion.ContainsKey(strKey) Then
            _dicCampoValidacion.Item(strKey).IdiomaCampoNombre = iIDIdiomaCampoNombre

            If iIDIdiomaCampoNombre < 0 Or strCampoNombre.Length > 0 Then
                _dicCampoValidacion.Item(strKey).CampoNombre = strCampoNombre
            Else
                _dicCampoValidacion.Item(strKey).CampoNombre = MitaVo.SoporteDeIdiomas.TomarTexto(iIDIdiomaCampoNombre)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focuses the field recorded as the first failure. Any exception from a stale index or from
    ''' the focus call is swallowed, so the call then does nothing.
    ''' </summary>
    Protected Sub CampoValidacionSetErrorOnFirstItem()
        If _iPrimoValidacionError >= 0 Then
            Try
                _dicCampoValidacion(_lsCampoValidacion(_iPrimoValidacionError)).SetFocus()
            Catch
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sets the error on every validator whose control name matches, and keeps the smallest
    ''' matching index as the first failure. For example, if the recorded index is 3 and the match
    ''' is at 1, it becomes 1.
    ''' </summary>
    Protected Sub CampoValidacionSetError(ByVal strKey As String, ByVal strError As String)
        Dim iCount As Integer = -1
        Dim strLastKey As String = String.Empty
        Dim campoValidacion As QuameDor.CampoValidacionBase = Nothing

        ' If no validator was ever registered the order list is Nothing; the resulting exception
        ' is caught, so the call has no effect.
        Try
            For iCount = 0 To _lsCampoValidacion.Count - 1
                campoValidacion = _dicCampoValidacion.Item(_lsCampoValidacion(iCount))

                If campoValidacion.TargetControl.Name = strKey Then
                    campoValidacion.SetError(strError)

                    If iCount < _iPrimoValidacionError Or _iPrimoValidacionError < 0 Then
                        _iPrimoValidacionError = iCount
                    End If
                End If
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' An unregistered key counts as passed: the KeyNotFoundException is caught and True is
    ''' returned.
    ''' </summary>
    Protected Function CampoValidacionPassedValidacion(ByVal strKey As String) As Boolean
        Dim bPasoValidacion As Boolean

        Try
            bPasoValidacion = _dicCampoValidacion.Item(strKey).PassedValidacion
        Catch
            bPasoValidacion = True
        End Try

        Return bPasoValidacion
    End Function

    ''' <summary>
    ''' Validates every registered field in registration order and returns whether all of them
    ''' passed.
    ''' </summary>
    Protected Function CampoValidacionValidarPrimerNivel() As Boolean
        Dim campo As QuameDor.CampoValidacionBase = Nothing
        Dim bResultado As Boolean = True
        Dim strKey As String = String.Empty

        _iPrimoValidacionError = 0

        If Not _dicCampoValidacion Is Nothing And Not _lsCampoValidacion Is Nothing Then
            For Each strKey In _lsCampoValidacion
                campo = _dicCampoValidacion.Item(strKey)

                ' The non-short-circuit And calls Validate on every field, even after a failure,
                ' so each field can show its own error; switching to AndAlso would skip the later
                ' fields.
                bResultado = bResultado And campo.Validate

                ' The counter grows only while every field so far has passed, so it stops at the
                ' first failure. With fields A, B and C where B fails, the result is 1, which is
                ' B's index.
                If bResultado Then
                    _iPrimoValidacionError += 1
                End If
            Next
        End If

        ' When everything passes, including the case where nothing is registered, -1 records that
        ' there is no failure.
        If bResultado Then
            _iPrimoValidacionError = -1
        End If

        Return bResultado
    End Function

    ''' <summary>
    ''' Default indexer: Me("name") says whether that field's value changed. Unknown names return
    ''' False.
    ''' </summary>
    Protected Default ReadOnly Property CampoValidacionEsCambiar(ByVal strKey As String) As Boolean
        Get
            If _dicCampoValidacion.ContainsKey(strKey) Then
                Return _dicCampoValidacion.Item(strKey).EsCampoCambiar
            Else
                Return False
            End If
        End Get
    End Property

    Protected ReadOnly Property CampoValidacionValorOriginal(ByVal strKey As String) As Object
        Get
            If _dicCampoValidacion.ContainsKey(strKey) Then
                Return _dicCampoValidacion.Item(strKey).ValorOriginal
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' True as soon as any registered field reports a change; the loop stops at the first one it
    ''' finds.
    ''' </summary>
    Protected Function CampoValidacionTieneCambiar() As Boolean
        Dim bTieneCambiar As Boolean = False
        Dim campo As QuameDor.CampoValidacionBase = Nothing

        If _dicCampoValidacion IsNot Nothing Then
            For Each campo In _dicCampoValidacion.Values
                If campo.EsCampoCambiar Then
                    bTieneCambiar = True

                    Exit For
                End If
            Next
        End If

        Return bTieneCambiar
    End Function

    Protected Sub _OnFunctionKeyDown(ByVal key As System.Windows.Forms.Keys) Implements QuameDor.ICampoValidacion._OnFunctionKeyDown
    End Sub

    Protected Sub _OnDirty() Implements QuameDor.ICampoValidacion._OnDirty
    End Sub

    ''' <summary>
    ''' Forwards the validator's Enter notification to the overridable ManejarOnEnter; the other
    ''' callbacks here do nothing.
    ''' </summary>
    Protected Sub _OnEnter() Implements QuameDor.ICampoValidacion._OnEnter
        ManejarOnEnter()
    End Sub

    Protected Sub _OnEscape() Implements QuameDor.ICampoValidacion._OnEscape
    End Sub

#End Region

End Class

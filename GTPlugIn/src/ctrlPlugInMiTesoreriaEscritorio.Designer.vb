Option Strict Off

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits GTPlugIn.ctrlPlugInBase

    Private Sub InitializeComponent()
        Me.btnNotebookViewTesoreriaDiaria = New MimeNix.GTBoton()
        Me.ctrlTopBar = New MimeNix.GTAreaHorizontalMinimizeMaximize()
        Me.btnGridDiaSiguiente = New MimeNix.GTBoton()
        Me.btnGridDiaPrevio = New MimeNix.GTBoton()
        Me.btnNotebookViewSemanal = New MimeNix.GTBoton()
        Me.btnNotebookViewDiario = New MimeNix.GTBoton()
        Me.btnNotebookViewMensual = New MimeNix.GTBoton()
        Me.ctrlCalendario = New MimeNix.GTCalendarioBox()
        Me.ctrlToolTipEntidadDetalladoPorDia = New MimeNix.GTToolTipEntidadDetalladoPorDia()
        Me.SuspendLayout()
        '
        'btnNotebookViewTesoreriaDiaria
        '
        Me.btnNotebookViewTesoreriaDiaria.BackColor = System.Drawing.Color.Beige
        Me.btnNotebookViewTesoreriaDiaria.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnNotebookViewTesoreriaDiaria.BorderWidth = 1
        Me.btnNotebookViewTesoreriaDiaria.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotebookViewTesoreriaDiaria.ButtonImage = My.Resources.VistaTesoreriaDiaria_24x24
        Me.btnNotebookViewTesoreriaDiaria.ButtonImageDisabled = Nothing
        Me.btnNotebookViewTesoreriaDiaria.ButtonText = ""
        Me.btnNotebookViewTesoreriaDiaria.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnNotebookViewTesoreriaDiaria.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnNotebookViewTesoreriaDiaria.FillColorHoover1 = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.btnNotebookViewTesoreriaDiaria.FillColorHoover2 = System.Drawing.Color.FromArgb(253, 163, 83)
        Me.btnNotebookViewTesoreriaDiaria.FillColorMouseDown1 = System.Drawing.Color.FromArgb(240, 240, 192)
        Me.btnNotebookViewTesoreriaDiaria.FillColorMouseDown2 = System.Drawing.Color.FromArgb(235, 105, 0)
        Me.btnNotebookViewTesoreriaDiaria.FillColorSelected1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnNotebookViewTesoreriaDiaria.FillColorSelected2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewTesoreriaDiaria.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnNotebookViewTesoreriaDiaria.FocusedRectangleColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewTesoreriaDiaria.IsSelected = True
        Me.btnNotebookViewTesoreriaDiaria.Location = New System.Drawing.Point(629, 0)
        Me.btnNotebookViewTesoreriaDiaria.Name = "btnNotebookViewTesoreriaDiaria"
        Me.btnNotebookViewTesoreriaDiaria.RadiusLowerCorners = 0R
        Me.btnNotebookViewTesoreriaDiaria.RadiusUpperCorners = 0R
        Me.btnNotebookViewTesoreriaDiaria.ShortKey = System.Windows.Forms.Keys.None
        Me.btnNotebookViewTesoreriaDiaria.ShowFocusedRectangle = True
        Me.btnNotebookViewTesoreriaDiaria.ShowRightBorder = True
        Me.btnNotebookViewTesoreriaDiaria.Size = New System.Drawing.Size(50, 32)
        Me.btnNotebookViewTesoreriaDiaria.TabIndex = 7
        '
        'ctrlTopBar
        '
        Me.ctrlTopBar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ctrlTopBar.DrawBottomLine = True
        Me.ctrlTopBar.HooverCursor = System.Windows.Forms.Cursors.Hand
        Me.ctrlTopBar.IsOrientatedLeft = False
        Me.ctrlTopBar.Location = New System.Drawing.Point(1017, 0)
        Me.ctrlTopBar.Name = "ctrlTopBar"
        Me.ctrlTopBar.Size = New System.Drawing.Size(343, 31)
        Me.ctrlTopBar.TabIndex = 11
        '
        'btnGridDiaSiguiente
        '
        Me.btnGridDiaSiguiente.BackColor = System.Drawing.Color.Transparent
        Me.btnGridDiaSiguiente.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridDiaSiguiente.BorderWidth = 1
        Me.btnGridDiaSiguiente.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridDiaSiguiente.ButtonImage = My.Resources.NavegacionSiguienteII_20x20
        Me.btnGridDiaSiguiente.ButtonImageDisabled = My.Resources.NavegacionSiguienteIIDes_20x20
        Me.btnGridDiaSiguiente.ButtonText = ""
        Me.btnGridDiaSiguiente.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridDiaSiguiente.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridDiaSiguiente.FillColorHoover1 = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.btnGridDiaSiguiente.FillColorHoover2 = System.Drawing.Color.FromArgb(253, 163, 83)
        Me.btnGridDiaSiguiente.FillColorMouseDown1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnGridDiaSiguiente.FillColorMouseDown2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnGridDiaSiguiente.FillColorSelected1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnGridDiaSiguiente.FillColorSelected2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnGridDiaSiguiente.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridDiaSiguiente.FocusedRectangleColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnGridDiaSiguiente.IsSelected = False
        Me.btnGridDiaSiguiente.Location = New System.Drawing.Point(1003, 359)
        Me.btnGridDiaSiguiente.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridDiaSiguiente.Name = "btnGridDiaSiguiente"
        Me.btnGridDiaSiguiente.RadiusLowerCorners = 15.0R
        Me.btnGridDiaSiguiente.RadiusUpperCorners = 15.0R
        Me.btnGridDiaSiguiente.ShortKey = System.Windows.Forms.Keys.None
        Me.btnGridDiaSiguiente.ShowFocusedRectangle = True
        Me.btnGridDiaSiguiente.ShowRightBorder = True
        Me.btnGridDiaSiguiente.Size = New System.Drawing.Size(30, 30)
        Me.btnGridDiaSiguiente.TabIndex = 6
        '
        'btnGridDiaPrevio
        '
        Me.btnGridDiaPrevio.BackColor = System.Drawing.Color.Transparent
        Me.btnGridDiaPrevio.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnGridDiaPrevio.BorderWidth = 1
        Me.btnGridDiaPrevio.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGridDiaPrevio.ButtonImage = My.Resources.NavegacionPreviaII_20x20
        Me.btnGridDiaPrevio.ButtonImageDisabled = My.Resources.NavegacionPreviaIIDes_20x20
        Me.btnGridDiaPrevio.ButtonText = ""
        Me.btnGridDiaPrevio.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnGridDiaPrevio.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnGridDiaPrevio.FillColorHoover1 = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.btnGridDiaPrevio.FillColorHoover2 = System.Drawing.Color.FromArgb(253, 163, 83)
        Me.btnGridDiaPrevio.FillColorMouseDown1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnGridDiaPrevio.FillColorMouseDown2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnGridDiaPrevio.FillColorSelected1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnGridDiaPrevio.FillColorSelected2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnGridDiaPrevio.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGridDiaPrevio.FocusedRectangleColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnGridDiaPrevio.IsSelected = False
        Me.btnGridDiaPrevio.Location = New System.Drawing.Point(967, 359)
        Me.btnGridDiaPrevio.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnGridDiaPrevio.Name = "btnGridDiaPrevio"
        Me.btnGridDiaPrevio.RadiusLowerCorners = 15.0R
        Me.btnGridDiaPrevio.RadiusUpperCorners = 15.0R
        Me.btnGridDiaPrevio.ShortKey = System.Windows.Forms.Keys.None
        Me.btnGridDiaPrevio.ShowFocusedRectangle = True
        Me.btnGridDiaPrevio.ShowRightBorder = True
        Me.btnGridDiaPrevio.Size = New System.Drawing.Size(30, 30)
        Me.btnGridDiaPrevio.TabIndex = 5
        '
        'btnNotebookViewSemanal
        '
        Me.btnNotebookViewSemanal.BackColor = System.Drawing.Color.Beige
        Me.btnNotebookViewSemanal.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnNotebookViewSemanal.BorderWidth = 1
        Me.btnNotebookViewSemanal.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotebookViewSemanal.ButtonImage = My.Resources.VistaSemanes_24x24
        Me.btnNotebookViewSemanal.ButtonImageDisabled = Nothing
        Me.btnNotebookViewSemanal.ButtonText = ""
        Me.btnNotebookViewSemanal.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnNotebookViewSemanal.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnNotebookViewSemanal.FillColorHoover1 = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.btnNotebookViewSemanal.FillColorHoover2 = System.Drawing.Color.FromArgb(253, 163, 83)
        Me.btnNotebookViewSemanal.FillColorMouseDown1 = System.Drawing.Color.FromArgb(240, 240, 192)
        Me.btnNotebookViewSemanal.FillColorMouseDown2 = System.Drawing.Color.FromArgb(235, 105, 0)
        Me.btnNotebookViewSemanal.FillColorSelected1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnNotebookViewSemanal.FillColorSelected2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewSemanal.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnNotebookViewSemanal.FocusedRectangleColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewSemanal.IsSelected = False
        Me.btnNotebookViewSemanal.Location = New System.Drawing.Point(759, 3)
        Me.btnNotebookViewSemanal.Name = "btnNotebookViewSemanal"
        Me.btnNotebookViewSemanal.RadiusLowerCorners = 0R
        Me.btnNotebookViewSemanal.RadiusUpperCorners = 0R
        Me.btnNotebookViewSemanal.ShortKey = System.Windows.Forms.Keys.None
        Me.btnNotebookViewSemanal.ShowFocusedRectangle = True
        Me.btnNotebookViewSemanal.ShowRightBorder = True
        Me.btnNotebookViewSemanal.Size = New System.Drawing.Size(50, 32)
        Me.btnNotebookViewSemanal.TabIndex = 9
        '
        'btnNotebookViewDiario
        '
        Me.btnNotebookViewDiario.BackColor = System.Drawing.Color.Beige
        Me.btnNotebookViewDiario.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnNotebookViewDiario.BorderWidth = 1
        Me.btnNotebookViewDiario.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotebookViewDiario.ButtonImage = My.Resources.VistaDiaria_24x24
        Me.btnNotebookViewDiario.ButtonImageDisabled = Nothing
        Me.btnNotebookViewDiario.ButtonText = ""
        Me.btnNotebookViewDiario.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnNotebookViewDiario.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnNotebookViewDiario.FillColorHoover1 = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.btnNotebookViewDiario.FillColorHoover2 = System.Drawing.Color.FromArgb(253, 163, 83)
        Me.btnNotebookViewDiario.FillColorMouseDown1 = System.Drawing.Color.FromArgb(240, 240, 192)
        Me.btnNotebookViewDiario.FillColorMouseDown2 = System.Drawing.Color.FromArgb(235, 105, 0)
        Me.btnNotebookViewDiario.FillColorSelected1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnNotebookViewDiario.FillColorSelected2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewDiario.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnNotebookViewDiario.FocusedRectangleColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewDiario.IsSelected = False
        Me.btnNotebookViewDiario.Location = New System.Drawing.Point(694, 3)
        Me.btnNotebookViewDiario.Name = "btnNotebookViewDiario"
        Me.btnNotebookViewDiario.RadiusLowerCorners = 0R
        Me.btnNotebookViewDiario.RadiusUpperCorners = 0R
        Me.btnNotebookViewDiario.ShortKey = System.Windows.Forms.Keys.None
        Me.btnNotebookViewDiario.ShowFocusedRectangle = True
        Me.btnNotebookViewDiario.ShowRightBorder = True
        Me.btnNotebookViewDiario.Size = New System.Drawing.Size(50, 32)
        Me.btnNotebookViewDiario.TabIndex = 8
        '
        'btnNotebookViewMensual
        '
        Me.btnNotebookViewMensual.BackColor = System.Drawing.Color.Beige
        Me.btnNotebookViewMensual.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnNotebookViewMensual.BorderWidth = 1
        Me.btnNotebookViewMensual.ButtonFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotebookViewMensual.ButtonImage = My.Resources.VistaMeses_24x24
        Me.btnNotebookViewMensual.ButtonImageDisabled = Nothing
        Me.btnNotebookViewMensual.ButtonText = ""
        Me.btnNotebookViewMensual.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnNotebookViewMensual.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnNotebookViewMensual.FillColorHoover1 = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.btnNotebookViewMensual.FillColorHoover2 = System.Drawing.Color.FromArgb(253, 163, 83)
        Me.btnNotebookViewMensual.FillColorMouseDown1 = System.Drawing.Color.FromArgb(240, 240, 192)
        Me.btnNotebookViewMensual.FillColorMouseDown2 = System.Drawing.Color.FromArgb(235, 105, 0)
        Me.btnNotebookViewMensual.FillColorSelected1 = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.btnNotebookViewMensual.FillColorSelected2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewMensual.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnNotebookViewMensual.FocusedRectangleColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me.btnNotebookViewMensual.IsSelected = False
        Me.btnNotebookViewMensual.Location = New System.Drawing.Point(825, 3)
        Me.btnNotebookViewMensual.Name = "btnNotebookViewMensual"
        Me.btnNotebookViewMensual.RadiusLowerCorners = 0R
        Me.btnNotebookViewMensual.RadiusUpperCorners = 0R
        Me.btnNotebookViewMensual.ShortKey = System.Windows.Forms.Keys.None
        Me.btnNotebookViewMensual.ShowFocusedRectangle = True
        Me.btnNotebookViewMensual.ShowRightBorder = False
        Me.btnNotebookViewMensual.Size = New System.Drawing.Size(50, 32)
        Me.btnNotebookViewMensual.TabIndex = 10
        '
        'ctrlCalendario
        '
        Me.ctrlCalendario.AlphaLevel = 175
        Me.ctrlCalendario.BackColor = System.Drawing.Color.Transparent
        Me.ctrlCalendario.DiaSelecionado = New Date(2010, 1, 18, 0, 0, 0, 0)
        Me.ctrlCalendario.FechaMax = New Date(CType(0, Long))
        Me.ctrlCalendario.FechaMin = New Date(CType(0, Long))
        Me.ctrlCalendario.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ctrlCalendario.Location = New System.Drawing.Point(1078, 139)
        Me.ctrlCalendario.Name = "ctrlCalendario"
        Me.ctrlCalendario.NroMessesMostrar = 2
        Me.ctrlCalendario.SabadoEsDiaNoLaboral = True
        Me.ctrlCalendario.Size = New System.Drawing.Size(218, 468)
        Me.ctrlCalendario.TabIndex = 12
        '
        'ctrlToolTipEntidadDetalladoPorDia
        '
        Me.ctrlToolTipEntidadDetalladoPorDia.Location = New System.Drawing.Point(784, 397)
        Me.ctrlToolTipEntidadDetalladoPorDia.Name = "ctrlToolTipEntidadDetalladoPorDia"
        Me.ctrlToolTipEntidadDetalladoPorDia.PermiteCerrar = True
        Me.ctrlToolTipEntidadDetalladoPorDia.Size = New System.Drawing.Size(355, 301)
        Me.ctrlToolTipEntidadDetalladoPorDia.TabIndex = 13
        Me.ctrlToolTipEntidadDetalladoPorDia.Visible = False
        '
        'ctrlPlugInMiTesoreriaEscritorio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Beige
        Me.Controls.Add(Me.ctrlToolTipEntidadDetalladoPorDia)
        Me.Controls.Add(Me.ctrlCalendario)
        Me.Controls.Add(Me.btnGridDiaSiguiente)
        Me.Controls.Add(Me.btnGridDiaPrevio)
        Me.Controls.Add(Me.btnNotebookViewSemanal)
        Me.Controls.Add(Me.btnNotebookViewDiario)
        Me.Controls.Add(Me.btnNotebookViewTesoreriaDiaria)
        Me.Controls.Add(Me.btnNotebookViewMensual)
        Me.Controls.Add(Me.ctrlTopBar)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctrlPlugInMiTesoreriaEscritorio"
        Me.Size = New System.Drawing.Size(1364, 923)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ctrlTopBar As MimeNix.GTAreaHorizontalMinimizeMaximize
    Friend WithEvents btnNotebookViewMensual As MimeNix.GTBoton
    Friend WithEvents btnNotebookViewTesoreriaDiaria As MimeNix.GTBoton
    Friend WithEvents btnNotebookViewDiario As MimeNix.GTBoton
    Friend WithEvents btnNotebookViewSemanal As MimeNix.GTBoton
    Friend WithEvents btnGridDiaSiguiente As MimeNix.GTBoton
    Friend WithEvents btnGridDiaPrevio As MimeNix.GTBoton
    Friend WithEvents ctrlCalendario As MimeNix.GTCalendarioBox
    Friend WithEvents ctrlToolTipEntidadDetalladoPorDia As MimeNix.GTToolTipEntidadDetalladoPorDia

    Public Sub New()
        _grdMensual = Nothing
        _grdMensualAyudaGridScrollBar = Nothing
        _selectorColumnaMensual = Nothing
        _grdSemanal = Nothing
        _grdSemanalAyudaGridScrollBar = Nothing
        _selectorColumnaSemanal = Nothing
        _grdDia = Nothing
        _grdDiaAyudaGridScrollBar = Nothing
        _selectorColumnaDia = Nothing
        _grdTesoreriaDiaria = Nothing
        _grdTesoreriaDiariaAyudaGridScrollBar = Nothing
        _selectorColumnaTesoreriaDiaria = Nothing
        _grdTesoreriaDiariaTotal = Nothing
        _selectorColumnaTesoreriaDiariaTotal = Nothing
        _pfBackgroundNoteBook = Nothing
        _sMarginNotebook = 30.0F
        _fondoDeControl = Nothing
        _bfeTuwL = False
        _actualVista = enCurrentNotebookView.TesoreriaDiaria
        _frmActualPantalla = Nothing
        _bActualizaCalendario = False
        _bCalendarioSiguenteSelecionado = False
        _dtActualSelecionadaDia = Nothing
        _dtActualSelecionadaSemana = Nothing
        _dtActualSelecionadaMes = Nothing
        _diaLaborableSelectedAppearance = Nothing
        _diaNoLaborableSelectedAppearance = Nothing
        _diaPrevioBancyYCajaSaldoInicoSelectedAppearance = Nothing
        _dicCriterioBusqueda = Nothing
        _actualPantallaAccion = enActualPantallaAccion.Nada

        InitializeComponent()

        Me.Dock = System.Windows.Forms.DockStyle.Fill
        _dicCriterioBusqueda = New Dictionary(Of GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte, Object)()
        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()
        InicializarGrids()
        InicializarControles()
        InicializarTextoLibres()
        InicializarEventosDeControles()
        LlevarColores()
        EsInicializar = True
    End Sub

    Private Sub InicializarHerramientas()
        _lsToolbarElementKey.Add(HER_EscritorioPlanificacionAgregar)
        _lsToolbarElementKey.Add(HER_EscritorioApuntesAgregar)
        _lsToolbarElementKey.Add(HER_EscritorioApuntesBuscar)
        _lsToolbarElementKey.Add(HER_EscritorioApuntesEditar)
        _lsToolbarElementKey.Add(HER_EscritorioApuntesEliminar)
        _lsToolbarElementKey.Add(HER_EscritorioApuntesVisualizar)
        _lsToolbarElementKey.Add(HER_EscritorioApuntesVisualizarLogs)
        _lsToolbarElementKey.Add(HER_EscritorioReporteApuntes)
        _lsToolbarElementKey.Add(HER_EscritorioApuntesImportar)
    End Sub

    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New DorraVik.BackgroundSkinCuaderno()
        ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        HeaderImageLarge = My.Resources.Escritorio_48x48
        HeaderImageSmall = My.Resources.Escritorio_16x16
    End Sub
End Class

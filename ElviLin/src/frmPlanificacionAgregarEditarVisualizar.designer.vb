Partial Class frmPlanificacionAgregarEditarVisualizar
    Inherits ElviLin.frmBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.txtNotas = New MimeNix.GTTextBoxMultiline()
        Me.txtSaldoApuntes = New MimeNix.GTTextBox()
        Me.txtFactura = New MimeNix.GTTextBox()
        Me.txtApuntesEnPlan = New MimeNix.GTTextBox()
        Me.cboTipoDeApunte = New MimeNix.GTComboBoxDropDownList()
        Me.cboTipoDePlan = New MimeNix.GTComboBoxDropDownList()
        Me.cboClienteProveedor = New MimeNix.GTComboBoxDropDownList()
        Me.btnAgregarClienteOProveedor = New MimeNix.GTBotonPantalla()
        Me.txtFrequencia = New MimeNix.GTTextBox()
        Me.txtPorcentaje = New MimeNix.GTTextBox()
        Me.ucePlanPeriodicosIndefinidos = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.tmrFechaUltimoHack = New System.Windows.Forms.Timer(Me.components)
        Me.dtpFechaInicial = New MimeNix.GTComboBoxCalendario()
        Me.dtpFechaUltimo = New MimeNix.GTComboBoxCalendario()
        Me.cboConcepto = New MimeNix.GTComboBoxDropDownList()
        Me.cbeConcepto = New MimeNix.GTComboBoxEscribir()
        Me.btnAgregarConcepto = New MimeNix.GTBotonPantalla()
        Me.cboEntidadDestino = New MimeNix.GTComboBoxDropDownList()
        Me.cboEntidadTipo = New MimeNix.GTComboBoxDropDownList()
        Me.SuspendLayout()
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(32, 401)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(692, 54)
        Me.txtNotas.TabIndex = 17
        '
        'txtSaldoApuntes
        '
        Me.txtSaldoApuntes.BackColor = System.Drawing.Color.Transparent
        Me.txtSaldoApuntes.IgnorarCopia = False
        Me.txtSaldoApuntes.Location = New System.Drawing.Point(377, 304)
        Me.txtSaldoApuntes.MaxLength = 32767
        Me.txtSaldoApuntes.Name = "txtSaldoApuntes"
        Me.txtSaldoApuntes.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSaldoApuntes.SelectionLength = 0
        Me.txtSaldoApuntes.SelectionStart = 0
        Me.txtSaldoApuntes.Size = New System.Drawing.Size(96, 22)
        Me.txtSaldoApuntes.TabIndex = 14
        Me.txtSaldoApuntes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFactura
        '
        Me.txtFactura.BackColor = System.Drawing.Color.Transparent
        Me.txtFactura.IgnorarCopia = False
        Me.txtFactura.Location = New System.Drawing.Point(616, 304)
        Me.txtFactura.MaxLength = 32767
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFactura.SelectionLength = 0
        Me.txtFactura.SelectionStart = 0
        Me.txtFactura.Size = New System.Drawing.Size(123, 22)
        Me.txtFactura.TabIndex = 16
        Me.txtFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtApuntesEnPlan
        '
        Me.txtApuntesEnPlan.BackColor = System.Drawing.Color.Transparent
        Me.txtApuntesEnPlan.IgnorarCopia = False
        Me.txtApuntesEnPlan.Location = New System.Drawing.Point(655, 135)
        Me.txtApuntesEnPlan.MaxLength = 32767
        Me.txtApuntesEnPlan.Name = "txtApuntesEnPlan"
        Me.txtApuntesEnPlan.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtApuntesEnPlan.SelectionLength = 0
        Me.txtApuntesEnPlan.SelectionStart = 0
        Me.txtApuntesEnPlan.Size = New System.Drawing.Size(84, 22)
        Me.txtApuntesEnPlan.TabIndex = 5
        Me.txtApuntesEnPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTipoDeApunte
        '
        Me.cboTipoDeApunte.BackColor = System.Drawing.Color.Transparent
        Me.cboTipoDeApunte.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoDeApunte.HeightFixed = 22
        Me.cboTipoDeApunte.Icono = Nothing
        Me.cboTipoDeApunte.ItemHeight = 17
        Me.cboTipoDeApunte.Location = New System.Drawing.Point(34, 210)
        Me.cboTipoDeApunte.Name = "cboTipoDeApunte"
        Me.cboTipoDeApunte.NroItemsMostrar = 8
        Me.cboTipoDeApunte.SelectedIndex = -1
        Me.cboTipoDeApunte.SelectedItem = Nothing
        Me.cboTipoDeApunte.Size = New System.Drawing.Size(134, 22)
        Me.cboTipoDeApunte.TabIndex = 6
        '
        'cboTipoDePlan
        '
        Me.cboTipoDePlan.BackColor = System.Drawing.Color.Transparent
        Me.cboTipoDePlan.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoDePlan.HeightFixed = 22
        Me.cboTipoDePlan.Icono = Nothing
        Me.cboTipoDePlan.ItemHeight = 17
        Me.cboTipoDePlan.Location = New System.Drawing.Point(48, 140)
        Me.cboTipoDePlan.Name = "cboTipoDePlan"
        Me.cboTipoDePlan.NroItemsMostrar = 8
        Me.cboTipoDePlan.SelectedIndex = -1
        Me.cboTipoDePlan.SelectedItem = Nothing
        Me.cboTipoDePlan.Size = New System.Drawing.Size(136, 22)
        Me.cboTipoDePlan.TabIndex = 0
        '
        'cboClienteProveedor
        '
        Me.cboClienteProveedor.BackColor = System.Drawing.Color.Transparent
        Me.cboClienteProveedor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClienteProveedor.HeightFixed = 22
        Me.cboClienteProveedor.Icono = Nothing
        Me.cboClienteProveedor.ItemHeight = 17
        Me.cboClienteProveedor.Location = New System.Drawing.Point(471, 210)
        Me.cboClienteProveedor.Name = "cboClienteProveedor"
        Me.cboClienteProveedor.NroItemsMostrar = 8
        Me.cboClienteProveedor.SelectedIndex = -1
        Me.cboClienteProveedor.SelectedItem = Nothing
        Me.cboClienteProveedor.Size = New System.Drawing.Size(172, 22)
        Me.cboClienteProveedor.TabIndex = 10
        '
        'btnAgregarClienteOProveedor
        '
        Me.btnAgregarClienteOProveedor.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregarClienteOProveedor.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAgregarClienteOProveedor.BorderWidth = 1
        Me.btnAgregarClienteOProveedor.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAgregarClienteOProveedor.ButtonImage = Nothing
        Me.btnAgregarClienteOProveedor.ButtonImageDisabled = Nothing
        Me.btnAgregarClienteOProveedor.ButtonText = "+"
        Me.btnAgregarClienteOProveedor.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAgregarClienteOProveedor.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAgregarClienteOProveedor.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAgregarClienteOProveedor.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnAgregarClienteOProveedor.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarClienteOProveedor.IsSelected = False
        Me.btnAgregarClienteOProveedor.Location = New System.Drawing.Point(682, 210)
        Me.btnAgregarClienteOProveedor.Name = "btnAgregarClienteOProveedor"
        Me.btnAgregarClienteOProveedor.RadiusLowerCorners = 8.0R
        Me.btnAgregarClienteOProveedor.RadiusUpperCorners = 8.0R
        Me.btnAgregarClienteOProveedor.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAgregarClienteOProveedor.ShowFocusedRectangle = True
        Me.btnAgregarClienteOProveedor.ShowRightBorder = True
        Me.btnAgregarClienteOProveedor.Size = New System.Drawing.Size(30, 22)
        Me.btnAgregarClienteOProveedor.TabIndex = 11
        '
        'txtFrequencia
        '
        Me.txtFrequencia.BackColor = System.Drawing.Color.Transparent
        Me.txtFrequencia.IgnorarCopia = False
        Me.txtFrequencia.Location = New System.Drawing.Point(212, 141)
        Me.txtFrequencia.MaxLength = 32767
        Me.txtFrequencia.Name = "txtFrequencia"
        Me.txtFrequencia.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFrequencia.SelectionLength = 0
        Me.txtFrequencia.SelectionStart = 0
        Me.txtFrequencia.Size = New System.Drawing.Size(60, 22)
        Me.txtFrequencia.TabIndex = 1
        Me.txtFrequencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPorcentaje
        '
        Me.txtPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.txtPorcentaje.IgnorarCopia = False
        Me.txtPorcentaje.Location = New System.Drawing.Point(496, 304)
        Me.txtPorcentaje.MaxLength = 32767
        Me.txtPorcentaje.Name = "txtPorcentaje"
        Me.txtPorcentaje.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPorcentaje.SelectionLength = 0
        Me.txtPorcentaje.SelectionStart = 0
        Me.txtPorcentaje.Size = New System.Drawing.Size(94, 22)
        Me.txtPorcentaje.TabIndex = 15
        Me.txtPorcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ucePlanPeriodicosIndefinidos
        '
        Appearance36.BackColorAlpha = CType(3, Infragistics.Win.Alpha)
        Me.ucePlanPeriodicosIndefinidos.Appearance = Appearance36
        Me.ucePlanPeriodicosIndefinidos.BackColor = System.Drawing.Color.Transparent
        Me.ucePlanPeriodicosIndefinidos.BackColorInternal = System.Drawing.Color.Black
        Me.ucePlanPeriodicosIndefinidos.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007CheckBoxGlyphInfo
        Me.ucePlanPeriodicosIndefinidos.Location = New System.Drawing.Point(483, 140)
        Me.ucePlanPeriodicosIndefinidos.Name = "ucePlanPeriodicosIndefinidos"
        Me.ucePlanPeriodicosIndefinidos.Size = New System.Drawing.Size(13, 13)
        Me.ucePlanPeriodicosIndefinidos.TabIndex = 3
        Me.ucePlanPeriodicosIndefinidos.Text = "x"
        Me.ucePlanPeriodicosIndefinidos.UseAppStyling = False
        Me.ucePlanPeriodicosIndefinidos.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.ucePlanPeriodicosIndefinidos.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'tmrFechaUltimoHack
        '
        Me.tmrFechaUltimoHack.Interval = 20
        '
        'dtpFechaInicial
        '
        Me.dtpFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaInicial.DiaSelecionado = New Date(2010, 1, 4, 0, 0, 0, 0)
        Me.dtpFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaInicial.HeightFixed = 22
        Me.dtpFechaInicial.Location = New System.Drawing.Point(326, 135)
        Me.dtpFechaInicial.Name = "dtpFechaInicial"
        Me.dtpFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpFechaInicial.Size = New System.Drawing.Size(147, 22)
        Me.dtpFechaInicial.TabIndex = 2
        '
        'dtpFechaUltimo
        '
        Me.dtpFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaUltimo.DiaSelecionado = New Date(2010, 1, 4, 0, 0, 0, 0)
        Me.dtpFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaUltimo.HeightFixed = 22
        Me.dtpFechaUltimo.Location = New System.Drawing.Point(496, 135)
        Me.dtpFechaUltimo.Name = "dtpFechaUltimo"
        Me.dtpFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpFechaUltimo.Size = New System.Drawing.Size(147, 22)
        Me.dtpFechaUltimo.TabIndex = 4
        '
        'cboConcepto
        '
        Me.cboConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cboConcepto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboConcepto.HeightFixed = 22
        Me.cboConcepto.Icono = Nothing
        Me.cboConcepto.ItemHeight = 17
        Me.cboConcepto.Location = New System.Drawing.Point(235, 210)
        Me.cboConcepto.Name = "cboConcepto"
        Me.cboConcepto.NroItemsMostrar = 8
        Me.cboConcepto.SelectedIndex = -1
        Me.cboConcepto.SelectedItem = Nothing
        Me.cboConcepto.Size = New System.Drawing.Size(179, 22)
        Me.cboConcepto.TabIndex = 8
        '
        'cbeConcepto
        '
        Me.cbeConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cbeConcepto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbeConcepto.HeightFixed = 22
        Me.cbeConcepto.IgnorarCopia = False
        Me.cbeConcepto.ItemHeight = 17
        Me.cbeConcepto.Location = New System.Drawing.Point(218, 225)
        Me.cbeConcepto.MaxLength = 32767
        Me.cbeConcepto.Name = "cbeConcepto"
        Me.cbeConcepto.NroItemsMostrar = 8
        Me.cbeConcepto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.cbeConcepto.SelectionLength = 0
        Me.cbeConcepto.SelectionStart = 0
        Me.cbeConcepto.Size = New System.Drawing.Size(172, 22)
        Me.cbeConcepto.TabIndex = 7
        Me.cbeConcepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'btnAgregarConcepto
        '
        Me.btnAgregarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregarConcepto.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAgregarConcepto.BorderWidth = 1
        Me.btnAgregarConcepto.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAgregarConcepto.ButtonImage = Nothing
        Me.btnAgregarConcepto.ButtonImageDisabled = Nothing
        Me.btnAgregarConcepto.ButtonText = "+"
        Me.btnAgregarConcepto.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAgregarConcepto.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAgregarConcepto.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAgregarConcepto.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAgregarConcepto.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarConcepto.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarConcepto.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarConcepto.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarConcepto.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAgregarConcepto.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnAgregarConcepto.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarConcepto.IsSelected = False
        Me.btnAgregarConcepto.Location = New System.Drawing.Point(420, 225)
        Me.btnAgregarConcepto.Name = "btnAgregarConcepto"
        Me.btnAgregarConcepto.RadiusLowerCorners = 8.0R
        Me.btnAgregarConcepto.RadiusUpperCorners = 8.0R
        Me.btnAgregarConcepto.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAgregarConcepto.ShowFocusedRectangle = True
        Me.btnAgregarConcepto.ShowRightBorder = True
        Me.btnAgregarConcepto.Size = New System.Drawing.Size(30, 22)
        Me.btnAgregarConcepto.TabIndex = 9
        '
        'cboEntidadDestino
        '
        Me.cboEntidadDestino.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadDestino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadDestino.HeightFixed = 22
        Me.cboEntidadDestino.Icono = Nothing
        Me.cboEntidadDestino.ItemHeight = 17
        Me.cboEntidadDestino.Location = New System.Drawing.Point(190, 304)
        Me.cboEntidadDestino.Name = "cboEntidadDestino"
        Me.cboEntidadDestino.NroItemsMostrar = 8
        Me.cboEntidadDestino.SelectedIndex = -1
        Me.cboEntidadDestino.SelectedItem = Nothing
        Me.cboEntidadDestino.Size = New System.Drawing.Size(131, 22)
        Me.cboEntidadDestino.TabIndex = 13
        '
        'cboEntidadTipo
        '
        Me.cboEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadTipo.HeightFixed = 22
        Me.cboEntidadTipo.Icono = Nothing
        Me.cboEntidadTipo.ItemHeight = 17
        Me.cboEntidadTipo.Location = New System.Drawing.Point(32, 304)
        Me.cboEntidadTipo.Name = "cboEntidadTipo"
        Me.cboEntidadTipo.NroItemsMostrar = 8
        Me.cboEntidadTipo.SelectedIndex = -1
        Me.cboEntidadTipo.SelectedItem = Nothing
        Me.cboEntidadTipo.Size = New System.Drawing.Size(131, 22)
        Me.cboEntidadTipo.TabIndex = 12
        '
        'frmPlanificacionAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(775, 504)
        Me.Controls.Add(Me.cboEntidadDestino)
        Me.Controls.Add(Me.cboEntidadTipo)
        Me.Controls.Add(Me.btnAgregarConcepto)
        Me.Controls.Add(Me.cboConcepto)
        Me.Controls.Add(Me.cbeConcepto)
        Me.Controls.Add(Me.dtpFechaUltimo)
        Me.Controls.Add(Me.dtpFechaInicial)
        Me.Controls.Add(Me.ucePlanPeriodicosIndefinidos)
        Me.Controls.Add(Me.txtPorcentaje)
        Me.Controls.Add(Me.txtFrequencia)
        Me.Controls.Add(Me.btnAgregarClienteOProveedor)
        Me.Controls.Add(Me.cboClienteProveedor)
        Me.Controls.Add(Me.cboTipoDePlan)
        Me.Controls.Add(Me.cboTipoDeApunte)
        Me.Controls.Add(Me.txtApuntesEnPlan)
        Me.Controls.Add(Me.txtFactura)
        Me.Controls.Add(Me.txtSaldoApuntes)
        Me.Controls.Add(Me.txtNotas)
        Me.Name = "frmPlanificacionAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.txtSaldoApuntes, 0)
        Me.Controls.SetChildIndex(Me.txtFactura, 0)
        Me.Controls.SetChildIndex(Me.txtApuntesEnPlan, 0)
        Me.Controls.SetChildIndex(Me.cboTipoDeApunte, 0)
        Me.Controls.SetChildIndex(Me.cboTipoDePlan, 0)
        Me.Controls.SetChildIndex(Me.cboClienteProveedor, 0)
        Me.Controls.SetChildIndex(Me.btnAgregarClienteOProveedor, 0)
        Me.Controls.SetChildIndex(Me.txtFrequencia, 0)
        Me.Controls.SetChildIndex(Me.txtPorcentaje, 0)
        Me.Controls.SetChildIndex(Me.ucePlanPeriodicosIndefinidos, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaInicial, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaUltimo, 0)
        Me.Controls.SetChildIndex(Me.cbeConcepto, 0)
        Me.Controls.SetChildIndex(Me.cboConcepto, 0)
        Me.Controls.SetChildIndex(Me.btnAgregarConcepto, 0)
        Me.Controls.SetChildIndex(Me.cboEntidadTipo, 0)
        Me.Controls.SetChildIndex(Me.cboEntidadDestino, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents txtSaldoApuntes As MimeNix.GTTextBox
    Friend WithEvents txtFactura As MimeNix.GTTextBox
    Friend WithEvents txtApuntesEnPlan As MimeNix.GTTextBox
    Friend WithEvents cboTipoDeApunte As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboTipoDePlan As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboClienteProveedor As MimeNix.GTComboBoxDropDownList
    Friend WithEvents btnAgregarClienteOProveedor As MimeNix.GTBotonPantalla
    Friend WithEvents txtFrequencia As MimeNix.GTTextBox
    Friend WithEvents txtPorcentaje As MimeNix.GTTextBox
    Friend WithEvents ucePlanPeriodicosIndefinidos As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents tmrFechaUltimoHack As System.Windows.Forms.Timer
    Friend WithEvents dtpFechaInicial As MimeNix.GTComboBoxCalendario
    Friend WithEvents dtpFechaUltimo As MimeNix.GTComboBoxCalendario
    Friend WithEvents cboConcepto As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cbeConcepto As MimeNix.GTComboBoxEscribir
    Friend WithEvents btnAgregarConcepto As MimeNix.GTBotonPantalla
    Friend WithEvents cboEntidadDestino As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboEntidadTipo As MimeNix.GTComboBoxDropDownList

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntidadAgregarEditarVisualizar
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim UceActivo_DefaultAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim UcePrimaria_DefaultAppearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Me.txtNombre = New MimeNix.GTTextBox
		Me.txtNotas = New MimeNix.GTTextBoxMultiline
		Me.txtSaldoInicial = New MimeNix.GTTextBox
		Me.uceActivo = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.ucePrimaria = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.cboEntidadTipo = New MimeNix.GTComboBoxDropDownList
		Me.dtpFechaInicial = New MimeNix.GTComboBoxCalendario
		Me.cboSimbolo = New MimeNix.GTComboBoxDropDownList
		Me.SuspendLayout()
		'
		'txtNombre
		'
		Me.txtNombre.BackColor = System.Drawing.Color.Transparent
		Me.txtNombre.IgnorarCopia = False
		Me.txtNombre.Location = New System.Drawing.Point(22, 81)
		Me.txtNombre.MaxLength = 32767
		Me.txtNombre.Name = "txtNombre"
		Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
		Me.txtNombre.SelectionLength = 0
		Me.txtNombre.SelectionStart = 0
		Me.txtNombre.Size = New System.Drawing.Size(245, 22)
		Me.txtNombre.TabIndex = 2
		Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		'
		'txtNotas
		'
		Me.txtNotas.AutoSizeHeight = False
		Me.txtNotas.BackColor = System.Drawing.Color.Transparent
		Me.txtNotas.Location = New System.Drawing.Point(22, 241)
		Me.txtNotas.MaxLength = 32767
		Me.txtNotas.Name = "txtNotas"
		Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
		Me.txtNotas.RaiseEnter = True
		Me.txtNotas.SelectionLength = 0
		Me.txtNotas.SelectionStart = 0
		Me.txtNotas.Size = New System.Drawing.Size(226, 54)
		Me.txtNotas.TabIndex = 999
		'
		'txtSaldoInicial
		'
		Me.txtSaldoInicial.BackColor = System.Drawing.Color.Transparent
		Me.txtSaldoInicial.IgnorarCopia = False
		Me.txtSaldoInicial.Location = New System.Drawing.Point(192, 175)
		Me.txtSaldoInicial.MaxLength = 32767
		Me.txtSaldoInicial.Name = "txtSaldoInicial"
		Me.txtSaldoInicial.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
		Me.txtSaldoInicial.SelectionLength = 0
		Me.txtSaldoInicial.SelectionStart = 0
		Me.txtSaldoInicial.Size = New System.Drawing.Size(137, 22)
		Me.txtSaldoInicial.TabIndex = 6
		Me.txtSaldoInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		'
		'uceActivo
		'
		UceActivo_DefaultAppearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
		Me.uceActivo.Appearance = UceActivo_DefaultAppearance
		Me.uceActivo.BackColor = System.Drawing.Color.Transparent
		Me.uceActivo.BackColorInternal = System.Drawing.Color.Transparent
		Me.uceActivo.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007CheckBoxGlyphInfo
		Me.uceActivo.Location = New System.Drawing.Point(22, 40)
		Me.uceActivo.MaximumSize = New System.Drawing.Size(1000, 13)
		Me.uceActivo.MinimumSize = New System.Drawing.Size(0, 13)
		Me.uceActivo.Name = "uceActivo"
		Me.uceActivo.Size = New System.Drawing.Size(147, 13)
		Me.uceActivo.TabIndex = 0
		Me.uceActivo.Text = "Activo"
		Me.uceActivo.UseAppStyling = False
		Me.uceActivo.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
		Me.uceActivo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
		'
		'ucePrimaria
		'
		UcePrimaria_DefaultAppearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
		Me.ucePrimaria.Appearance = UcePrimaria_DefaultAppearance
		Me.ucePrimaria.BackColor = System.Drawing.Color.Transparent
		Me.ucePrimaria.BackColorInternal = System.Drawing.Color.Transparent
		Me.ucePrimaria.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007CheckBoxGlyphInfo
		Me.ucePrimaria.Location = New System.Drawing.Point(195, 40)
		Me.ucePrimaria.MaximumSize = New System.Drawing.Size(1000, 13)
		Me.ucePrimaria.MinimumSize = New System.Drawing.Size(0, 13)
		Me.ucePrimaria.Name = "ucePrimaria"
		Me.ucePrimaria.Size = New System.Drawing.Size(147, 13)
		Me.ucePrimaria.TabIndex = 1
		Me.ucePrimaria.Text = "Primera Entidad"
		Me.ucePrimaria.UseAppStyling = False
		Me.ucePrimaria.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
		Me.ucePrimaria.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
		'
		'cboEntidadTipo
		'
		Me.cboEntidadTipo.BackColor = System.Drawing.Color.Transparent
		Me.cboEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboEntidadTipo.HeightFixed = 22
		Me.cboEntidadTipo.Icono = Nothing
		Me.cboEntidadTipo.ItemHeight = 17
		Me.cboEntidadTipo.Location = New System.Drawing.Point(22, 138)
		Me.cboEntidadTipo.Name = "cboEntidadTipo"
		Me.cboEntidadTipo.NroItemsMostrar = 8
		Me.cboEntidadTipo.SelectedIndex = -1
		Me.cboEntidadTipo.SelectedItem = Nothing
		Me.cboEntidadTipo.Size = New System.Drawing.Size(148, 22)
		Me.cboEntidadTipo.TabIndex = 3
		'
		'dtpFechaInicial
		'
		Me.dtpFechaInicial.BackColor = System.Drawing.Color.Transparent
		Me.dtpFechaInicial.DiaSelecionado = New Date(2010, 1, 6, 0, 0, 0, 0)
		Me.dtpFechaInicial.FechaMax = New Date(CType(0, Long))
		Me.dtpFechaInicial.FechaMin = New Date(CType(0, Long))
		Me.dtpFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtpFechaInicial.HeightFixed = 22
		Me.dtpFechaInicial.Location = New System.Drawing.Point(22, 175)
		Me.dtpFechaInicial.Name = "dtpFechaInicial"
		Me.dtpFechaInicial.SabadoEsDiaNoLaboral = True
		Me.dtpFechaInicial.Size = New System.Drawing.Size(145, 22)
		Me.dtpFechaInicial.TabIndex = 5
		'
		'cboSimbolo
		'
		Me.cboSimbolo.BackColor = System.Drawing.Color.Transparent
		Me.cboSimbolo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboSimbolo.HeightFixed = 22
		Me.cboSimbolo.Icono = Nothing
		Me.cboSimbolo.ItemHeight = 17
		Me.cboSimbolo.Location = New System.Drawing.Point(195, 138)
		Me.cboSimbolo.Name = "cboSimbolo"
		Me.cboSimbolo.NroItemsMostrar = 8
		Me.cboSimbolo.SelectedIndex = -1
		Me.cboSimbolo.SelectedItem = Nothing
		Me.cboSimbolo.Size = New System.Drawing.Size(147, 22)
		Me.cboSimbolo.TabIndex = 4
		'
		'frmEntidadAgregarEditarVisualizar
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(399, 412)
		Me.Controls.Add(Me.cboSimbolo)
		Me.Controls.Add(Me.dtpFechaInicial)
		Me.Controls.Add(Me.cboEntidadTipo)
		Me.Controls.Add(Me.ucePrimaria)
		Me.Controls.Add(Me.uceActivo)
		Me.Controls.Add(Me.txtSaldoInicial)
		Me.Controls.Add(Me.txtNotas)
		Me.Controls.Add(Me.txtNombre)
		Me.Name = "frmEntidadAgregarEditarVisualizar"
		Me.Controls.SetChildIndex(Me.txtNombre, 0)
		Me.Controls.SetChildIndex(Me.txtNotas, 0)
		Me.Controls.SetChildIndex(Me.txtSaldoInicial, 0)
		Me.Controls.SetChildIndex(Me.uceActivo, 0)
		Me.Controls.SetChildIndex(Me.ucePrimaria, 0)
		Me.Controls.SetChildIndex(Me.cboEntidadTipo, 0)
		Me.Controls.SetChildIndex(Me.dtpFechaInicial, 0)
		Me.Controls.SetChildIndex(Me.cboSimbolo, 0)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents txtNombre As MimeNix.GTTextBox
	Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
	Friend WithEvents txtSaldoInicial As MimeNix.GTTextBox
	Friend WithEvents uceActivo As Infragistics.Win.UltraWinEditors.UltraCheckEditor
	Friend WithEvents ucePrimaria As Infragistics.Win.UltraWinEditors.UltraCheckEditor
	Friend WithEvents cboEntidadTipo As MimeNix.GTComboBoxDropDownList
	Friend WithEvents dtpFechaInicial As MimeNix.GTComboBoxCalendario
	Friend WithEvents cboSimbolo As MimeNix.GTComboBoxDropDownList
#End Region
End Class

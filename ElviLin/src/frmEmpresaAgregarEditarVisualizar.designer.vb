<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpresaAgregarEditarVisualizar
    Inherits ElviLin.frmBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.txtNombre = New MimeNix.GTTextBox
        Me.txtNotas = New MimeNix.GTTextBoxMultiline
        Me.btnAgregarGrupo = New MimeNix.GTBotonPantalla
        Me.txtNIF = New MimeNix.GTTextBox
        Me.cboNroDePeriodosHistoricos = New MimeNix.GTComboBoxDropDownList
        Me.cboNroDePeriodosEnEstudio = New MimeNix.GTComboBoxDropDownList
        Me.cbcEmpresaGroups = New MimeNix.GTComboBoxCheck
        Me.cbcEmpresaAdministradores = New MimeNix.GTComboBoxCheck
        Me.txtMoneda = New MimeNix.GTTextBox
        Me.cbcParametrizacionValores = New MimeNix.GTComboBoxCheck
        Me.dtpFechaPeriodoInicial = New MimeNix.GTComboBoxCalendario
        Me.picLogo = New MimeNix.GTImageView
        Me.uceActivo = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.IgnorarCopia = False
        Me.txtNombre.Location = New System.Drawing.Point(22, 87)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(361, 22)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(145, 285)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(753, 54)
        Me.txtNotas.TabIndex = 999
        '
        'btnAgregarGrupo
        '
        Me.btnAgregarGrupo.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregarGrupo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAgregarGrupo.BorderWidth = 1
        Me.btnAgregarGrupo.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAgregarGrupo.ButtonImage = Nothing
        Me.btnAgregarGrupo.ButtonImageDisabled = Nothing
        Me.btnAgregarGrupo.ButtonText = "+"
        Me.btnAgregarGrupo.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAgregarGrupo.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAgregarGrupo.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAgregarGrupo.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAgregarGrupo.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarGrupo.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarGrupo.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarGrupo.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarGrupo.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAgregarGrupo.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnAgregarGrupo.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarGrupo.IsSelected = False
        Me.btnAgregarGrupo.Location = New System.Drawing.Point(408, 198)
        Me.btnAgregarGrupo.Name = "btnAgregarGrupo"
        Me.btnAgregarGrupo.RadiusLowerCorners = 8.0R
        Me.btnAgregarGrupo.RadiusUpperCorners = 8.0R
        Me.btnAgregarGrupo.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAgregarGrupo.ShowFocusedRectangle = True
        Me.btnAgregarGrupo.ShowRightBorder = True
        Me.btnAgregarGrupo.Size = New System.Drawing.Size(30, 22)
        Me.btnAgregarGrupo.TabIndex = 8
        '
        'txtNIF
        '
        Me.txtNIF.BackColor = System.Drawing.Color.Transparent
        Me.txtNIF.IgnorarCopia = False
        Me.txtNIF.Location = New System.Drawing.Point(408, 87)
        Me.txtNIF.MaxLength = 32767
        Me.txtNIF.Name = "txtNIF"
        Me.txtNIF.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNIF.SelectionLength = 0
        Me.txtNIF.SelectionStart = 0
        Me.txtNIF.Size = New System.Drawing.Size(137, 22)
        Me.txtNIF.TabIndex = 2
        Me.txtNIF.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'cboNroDePeriodosHistoricos
        '
        Me.cboNroDePeriodosHistoricos.BackColor = System.Drawing.Color.Transparent
        Me.cboNroDePeriodosHistoricos.EsDroppedDown = False
        Me.cboNroDePeriodosHistoricos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNroDePeriodosHistoricos.HeightFixed = 22
        Me.cboNroDePeriodosHistoricos.Icono = Nothing
        Me.cboNroDePeriodosHistoricos.ItemHeight = 17
        Me.cboNroDePeriodosHistoricos.Location = New System.Drawing.Point(472, 198)
        Me.cboNroDePeriodosHistoricos.Name = "cboNroDePeriodosHistoricos"
        Me.cboNroDePeriodosHistoricos.NroItemsMostrar = 8
        Me.cboNroDePeriodosHistoricos.SelectedIndex = -1
        Me.cboNroDePeriodosHistoricos.SelectedItem = Nothing
        Me.cboNroDePeriodosHistoricos.Size = New System.Drawing.Size(130, 22)
        Me.cboNroDePeriodosHistoricos.TabIndex = 9
        '
        'cboNroDePeriodosEnEstudio
        '
        Me.cboNroDePeriodosEnEstudio.BackColor = System.Drawing.Color.Transparent
        Me.cboNroDePeriodosEnEstudio.EsDroppedDown = False
        Me.cboNroDePeriodosEnEstudio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNroDePeriodosEnEstudio.HeightFixed = 22
        Me.cboNroDePeriodosEnEstudio.Icono = Nothing
        Me.cboNroDePeriodosEnEstudio.ItemHeight = 17
        Me.cboNroDePeriodosEnEstudio.Location = New System.Drawing.Point(630, 198)
        Me.cboNroDePeriodosEnEstudio.Name = "cboNroDePeriodosEnEstudio"
        Me.cboNroDePeriodosEnEstudio.NroItemsMostrar = 7
        Me.cboNroDePeriodosEnEstudio.SelectedIndex = -1
        Me.cboNroDePeriodosEnEstudio.SelectedItem = Nothing
        Me.cboNroDePeriodosEnEstudio.Size = New System.Drawing.Size(137, 22)
        Me.cboNroDePeriodosEnEstudio.TabIndex = 10
        '
        'cbcEmpresaGroups
        '
        Me.cbcEmpresaGroups.BackColor = System.Drawing.Color.Transparent
        Me.cbcEmpresaGroups.EsDroppedDown = False
        Me.cbcEmpresaGroups.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEmpresaGroups.HeightFixed = 22
        Me.cbcEmpresaGroups.ItemHeight = 17
        Me.cbcEmpresaGroups.ItemTodosMostrar = False
        Me.cbcEmpresaGroups.ItemTodosTexto = "[Todos]"
        Me.cbcEmpresaGroups.Location = New System.Drawing.Point(22, 198)
        Me.cbcEmpresaGroups.MostrarTextoDinamicamente = True
        Me.cbcEmpresaGroups.Name = "cbcEmpresaGroups"
        Me.cbcEmpresaGroups.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEmpresaGroups.NroItemsMostrar = 8
        Me.cbcEmpresaGroups.Size = New System.Drawing.Size(354, 22)
        Me.cbcEmpresaGroups.TabIndex = 7
        '
        'cbcEmpresaAdministradores
        '
        Me.cbcEmpresaAdministradores.BackColor = System.Drawing.Color.Transparent
        Me.cbcEmpresaAdministradores.EsDroppedDown = False
        Me.cbcEmpresaAdministradores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEmpresaAdministradores.HeightFixed = 22
        Me.cbcEmpresaAdministradores.ItemHeight = 17
        Me.cbcEmpresaAdministradores.ItemTodosMostrar = False
        Me.cbcEmpresaAdministradores.ItemTodosTexto = "[Todos]"
        Me.cbcEmpresaAdministradores.Location = New System.Drawing.Point(497, 142)
        Me.cbcEmpresaAdministradores.MostrarTextoDinamicamente = True
        Me.cbcEmpresaAdministradores.Name = "cbcEmpresaAdministradores"
        Me.cbcEmpresaAdministradores.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEmpresaAdministradores.NroItemsMostrar = 8
        Me.cbcEmpresaAdministradores.Size = New System.Drawing.Size(392, 22)
        Me.cbcEmpresaAdministradores.TabIndex = 6
        '
        'txtMoneda
        '
        Me.txtMoneda.BackColor = System.Drawing.Color.Transparent
        Me.txtMoneda.IgnorarCopia = False
        Me.txtMoneda.Location = New System.Drawing.Point(575, 87)
        Me.txtMoneda.MaxLength = 32767
        Me.txtMoneda.Name = "txtMoneda"
        Me.txtMoneda.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMoneda.SelectionLength = 0
        Me.txtMoneda.SelectionStart = 0
        Me.txtMoneda.Size = New System.Drawing.Size(137, 22)
        Me.txtMoneda.TabIndex = 3
        Me.txtMoneda.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'cbcParametrizacionValores
        '
        Me.cbcParametrizacionValores.BackColor = System.Drawing.Color.Transparent
        Me.cbcParametrizacionValores.EsDroppedDown = False
        Me.cbcParametrizacionValores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcParametrizacionValores.HeightFixed = 22
        Me.cbcParametrizacionValores.ItemHeight = 17
        Me.cbcParametrizacionValores.ItemTodosMostrar = False
        Me.cbcParametrizacionValores.ItemTodosTexto = "[Todos]"
        Me.cbcParametrizacionValores.Location = New System.Drawing.Point(22, 142)
        Me.cbcParametrizacionValores.MostrarTextoDinamicamente = True
        Me.cbcParametrizacionValores.Name = "cbcParametrizacionValores"
        Me.cbcParametrizacionValores.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcParametrizacionValores.NroItemsMostrar = 8
        Me.cbcParametrizacionValores.Size = New System.Drawing.Size(439, 22)
        Me.cbcParametrizacionValores.TabIndex = 5
        '
        'dtpFechaPeriodoInicial
        '
        Me.dtpFechaPeriodoInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaPeriodoInicial.CalendarioRelacionado = Nothing
        Me.dtpFechaPeriodoInicial.CalendarioTipo = CType(0, MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo)
        Me.dtpFechaPeriodoInicial.DiaSelecionado = New Date(2010, 1, 17, 0, 0, 0, 0)
        Me.dtpFechaPeriodoInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpFechaPeriodoInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpFechaPeriodoInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaPeriodoInicial.HeightFixed = 22
        Me.dtpFechaPeriodoInicial.Location = New System.Drawing.Point(745, 87)
        Me.dtpFechaPeriodoInicial.Name = "dtpFechaPeriodoInicial"
        Me.dtpFechaPeriodoInicial.SabadoEsDiaNoLaboral = True
        Me.dtpFechaPeriodoInicial.Size = New System.Drawing.Size(144, 22)
        Me.dtpFechaPeriodoInicial.TabIndex = 4
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Image = Nothing
        Me.picLogo.ItemDato = Nothing
        Me.picLogo.Location = New System.Drawing.Point(22, 285)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(78, 54)
        Me.picLogo.TabIndex = 998
        '
        'uceActivo
        '
        Appearance1.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.uceActivo.Appearance = Appearance1
        Me.uceActivo.BackColor = System.Drawing.Color.Transparent
        Me.uceActivo.BackColorInternal = System.Drawing.Color.Transparent
        Me.uceActivo.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007CheckBoxGlyphInfo
        Me.uceActivo.Location = New System.Drawing.Point(22, 51)
        Me.uceActivo.MaximumSize = New System.Drawing.Size(1000, 13)
        Me.uceActivo.MinimumSize = New System.Drawing.Size(0, 13)
        Me.uceActivo.Name = "uceActivo"
        Me.uceActivo.Size = New System.Drawing.Size(147, 13)
        Me.uceActivo.TabIndex = 0
        Me.uceActivo.Text = "Activo"
        Me.uceActivo.UseAppStyling = False
        Me.uceActivo.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.uceActivo.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'frmEmpresaAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(910, 374)
        Me.Controls.Add(Me.uceActivo)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.dtpFechaPeriodoInicial)
        Me.Controls.Add(Me.cbcParametrizacionValores)
        Me.Controls.Add(Me.txtMoneda)
        Me.Controls.Add(Me.cbcEmpresaAdministradores)
        Me.Controls.Add(Me.cbcEmpresaGroups)
        Me.Controls.Add(Me.cboNroDePeriodosEnEstudio)
        Me.Controls.Add(Me.cboNroDePeriodosHistoricos)
        Me.Controls.Add(Me.txtNIF)
        Me.Controls.Add(Me.btnAgregarGrupo)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtNombre)
        Me.Name = "frmEmpresaAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.btnAgregarGrupo, 0)
        Me.Controls.SetChildIndex(Me.txtNIF, 0)
        Me.Controls.SetChildIndex(Me.cboNroDePeriodosHistoricos, 0)
        Me.Controls.SetChildIndex(Me.cboNroDePeriodosEnEstudio, 0)
        Me.Controls.SetChildIndex(Me.cbcEmpresaGroups, 0)
        Me.Controls.SetChildIndex(Me.cbcEmpresaAdministradores, 0)
        Me.Controls.SetChildIndex(Me.txtMoneda, 0)
        Me.Controls.SetChildIndex(Me.cbcParametrizacionValores, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaPeriodoInicial, 0)
        Me.Controls.SetChildIndex(Me.picLogo, 0)
        Me.Controls.SetChildIndex(Me.uceActivo, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents btnAgregarGrupo As MimeNix.GTBotonPantalla
    Friend WithEvents txtNIF As MimeNix.GTTextBox
    Friend WithEvents cboNroDePeriodosHistoricos As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboNroDePeriodosEnEstudio As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cbcEmpresaGroups As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEmpresaAdministradores As MimeNix.GTComboBoxCheck
    Friend WithEvents txtMoneda As MimeNix.GTTextBox
    Friend WithEvents cbcParametrizacionValores As MimeNix.GTComboBoxCheck
    Friend WithEvents dtpFechaPeriodoInicial As MimeNix.GTComboBoxCalendario
    Friend WithEvents picLogo As MimeNix.GTImageView
    Friend WithEvents uceActivo As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConceptoAgregarEditarVisualizar
    Inherits frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.txtNombreConcepto = New MimeNix.GTTextBox()
        Me.txtNotas = New MimeNix.GTTextBoxMultiline()
        Me.btnAgregarFramilia = New MimeNix.GTBotonPantalla()
        Me.cboConceptoGrupo = New MimeNix.GTComboBoxDropDownList()
        Me.cbcTipoConcepto = New MimeNix.GTComboBoxCheck()
        Me.uceActivo = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.SuspendLayout()
        '
        'txtNombreConcepto
        '
        Me.txtNombreConcepto.BackColor = System.Drawing.Color.Transparent
        Me.txtNombreConcepto.IgnorarCopia = False
        Me.txtNombreConcepto.Location = New System.Drawing.Point(23, 72)
        Me.txtNombreConcepto.MaxLength = 32767
        Me.txtNombreConcepto.Name = "txtNombreConcepto"
        Me.txtNombreConcepto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombreConcepto.SelectionLength = 0
        Me.txtNombreConcepto.SelectionStart = 0
        Me.txtNombreConcepto.Size = New System.Drawing.Size(185, 22)
        Me.txtNombreConcepto.TabIndex = 1
        Me.txtNombreConcepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(23, 223)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(185, 54)
        Me.txtNotas.TabIndex = 5
        '
        'btnAgregarFramilia
        '
        Me.btnAgregarFramilia.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregarFramilia.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAgregarFramilia.BorderWidth = 1
        Me.btnAgregarFramilia.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAgregarFramilia.ButtonImage = Nothing
        Me.btnAgregarFramilia.ButtonImageDisabled = Nothing
        Me.btnAgregarFramilia.ButtonText = "+"
        Me.btnAgregarFramilia.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAgregarFramilia.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAgregarFramilia.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAgregarFramilia.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAgregarFramilia.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarFramilia.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarFramilia.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarFramilia.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarFramilia.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAgregarFramilia.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnAgregarFramilia.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarFramilia.IsSelected = False
        Me.btnAgregarFramilia.Location = New System.Drawing.Point(178, 120)
        Me.btnAgregarFramilia.Name = "btnAgregarFramilia"
        Me.btnAgregarFramilia.RadiusLowerCorners = 8.0R
        Me.btnAgregarFramilia.RadiusUpperCorners = 8.0R
        Me.btnAgregarFramilia.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAgregarFramilia.ShowFocusedRectangle = True
        Me.btnAgregarFramilia.ShowRightBorder = True
        Me.btnAgregarFramilia.Size = New System.Drawing.Size(30, 22)
        Me.btnAgregarFramilia.TabIndex = 3
        '
        'cboConceptoGrupo
        '
        Me.cboConceptoGrupo.BackColor = System.Drawing.Color.Transparent
        Me.cboConceptoGrupo.EsDroppedDown = False
        Me.cboConceptoGrupo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboConceptoGrupo.HeightFixed = 22
        Me.cboConceptoGrupo.Icono = Nothing
        Me.cboConceptoGrupo.ItemHeight = 17
        Me.cboConceptoGrupo.Location = New System.Drawing.Point(23, 120)
        Me.cboConceptoGrupo.Name = "cboConceptoGrupo"
        Me.cboConceptoGrupo.NroItemsMostrar = 8
        Me.cboConceptoGrupo.SelectedIndex = -1
        Me.cboConceptoGrupo.SelectedItem = Nothing
        Me.cboConceptoGrupo.Size = New System.Drawing.Size(140, 22)
        Me.cboConceptoGrupo.TabIndex = 2
        '
        'cbcTipoConcepto
        '
        Me.cbcTipoConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cbcTipoConcepto.EsDroppedDown = False
        Me.cbcTipoConcepto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcTipoConcepto.HeightFixed = 22
        Me.cbcTipoConcepto.ItemHeight = 17
        Me.cbcTipoConcepto.ItemTodosMostrar = False
        Me.cbcTipoConcepto.ItemTodosTexto = "[Todos]"
        Me.cbcTipoConcepto.Location = New System.Drawing.Point(23, 174)
        Me.cbcTipoConcepto.MostrarTextoDinamicamente = True
        Me.cbcTipoConcepto.Name = "cbcTipoConcepto"
        Me.cbcTipoConcepto.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcTipoConcepto.NroItemsMostrar = 8
        Me.cbcTipoConcepto.Size = New System.Drawing.Size(119, 22)
        Me.cbcTipoConcepto.TabIndex = 4
        '
        'uceActivo
        '
        Appearance1.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.uceActivo.Appearance = Appearance1
        Me.uceActivo.BackColor = System.Drawing.Color.Transparent
        Me.uceActivo.BackColorInternal = System.Drawing.Color.Transparent
        Me.uceActivo.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007CheckBoxGlyphInfo
        Me.uceActivo.Location = New System.Drawing.Point(23, 38)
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
        'frmConceptoAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(300, 319)
        Me.Controls.Add(Me.uceActivo)
        Me.Controls.Add(Me.cbcTipoConcepto)
        Me.Controls.Add(Me.cboConceptoGrupo)
        Me.Controls.Add(Me.btnAgregarFramilia)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtNombreConcepto)
        Me.Name = "frmConceptoAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.txtNombreConcepto, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.btnAgregarFramilia, 0)
        Me.Controls.SetChildIndex(Me.cboConceptoGrupo, 0)
        Me.Controls.SetChildIndex(Me.cbcTipoConcepto, 0)
        Me.Controls.SetChildIndex(Me.uceActivo, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNombreConcepto As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents btnAgregarFramilia As MimeNix.GTBotonPantalla
    Friend WithEvents cboConceptoGrupo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cbcTipoConcepto As MimeNix.GTComboBoxCheck
    Friend WithEvents uceActivo As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class

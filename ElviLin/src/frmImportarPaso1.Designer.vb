<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarPaso1
    Inherits ElviLin.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.txtFiloDeImportar = New MimeNix.GTTextBox
        Me.cboSeperator = New MimeNix.GTComboBoxDropDownList
        Me.uceInicialRowTitulos = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.btnFiloSelecionado = New MimeNix.GTBotonPantalla
        Me.SuspendLayout()
        '
        'txtFiloDeImportar
        '
        Me.txtFiloDeImportar.BackColor = System.Drawing.Color.Transparent
        Me.txtFiloDeImportar.Location = New System.Drawing.Point(25, 95)
        Me.txtFiloDeImportar.MaxLength = 32767
        Me.txtFiloDeImportar.Name = "txtFiloDeImportar"
        Me.txtFiloDeImportar.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFiloDeImportar.SelectionLength = 0
        Me.txtFiloDeImportar.SelectionStart = 0
        Me.txtFiloDeImportar.Size = New System.Drawing.Size(293, 22)
        Me.txtFiloDeImportar.TabIndex = 2
        Me.txtFiloDeImportar.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'cboSeperator
        '
        Me.cboSeperator.BackColor = System.Drawing.Color.Transparent
        Me.cboSeperator.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSeperator.HeightFixed = 22
        Me.cboSeperator.ItemHeight = 17
        Me.cboSeperator.Location = New System.Drawing.Point(25, 49)
        Me.cboSeperator.Name = "cboSeperator"
        Me.cboSeperator.NroItemsMostrar = 8
        Me.cboSeperator.SelectedIndex = -1
        Me.cboSeperator.SelectedItem = Nothing
        Me.cboSeperator.Size = New System.Drawing.Size(140, 22)
        Me.cboSeperator.TabIndex = 0
        '
        'uceInicialRowTitulos
        '
        Appearance.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.uceInicialRowTitulos.Appearance = Appearance
        Me.uceInicialRowTitulos.BackColor = System.Drawing.Color.Transparent
        Me.uceInicialRowTitulos.BackColorInternal = System.Drawing.Color.Transparent
        Me.uceInicialRowTitulos.GlyphInfo = Infragistics.Win.UIElementDrawParams.Office2007CheckBoxGlyphInfo
        Me.uceInicialRowTitulos.Location = New System.Drawing.Point(195, 42)
        Me.uceInicialRowTitulos.Name = "uceInicialRowTitulos"
        Me.uceInicialRowTitulos.Size = New System.Drawing.Size(162, 29)
        Me.uceInicialRowTitulos.TabIndex = 1
        Me.uceInicialRowTitulos.Text = "Inicial Row is Header"
        Me.uceInicialRowTitulos.UseAppStyling = False
        Me.uceInicialRowTitulos.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.uceInicialRowTitulos.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnFiloSelecionado
        '
        Me.btnFiloSelecionado.BackColor = System.Drawing.Color.Transparent
        Me.btnFiloSelecionado.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnFiloSelecionado.BorderWidth = 1
        Me.btnFiloSelecionado.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnFiloSelecionado.ButtonImage = Nothing
        Me.btnFiloSelecionado.ButtonImageDisabled = Nothing
        Me.btnFiloSelecionado.ButtonText = "..."
        Me.btnFiloSelecionado.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnFiloSelecionado.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnFiloSelecionado.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFiloSelecionado.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnFiloSelecionado.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFiloSelecionado.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFiloSelecionado.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFiloSelecionado.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFiloSelecionado.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnFiloSelecionado.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnFiloSelecionado.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFiloSelecionado.IsSelected = False
        Me.btnFiloSelecionado.Location = New System.Drawing.Point(339, 95)
        Me.btnFiloSelecionado.Name = "btnFiloSelecionado"
        Me.btnFiloSelecionado.RadiusLowerCorners = 8
        Me.btnFiloSelecionado.RadiusUpperCorners = 8
        Me.btnFiloSelecionado.ShortKey = System.Windows.Forms.Keys.None
        Me.btnFiloSelecionado.ShowFocusedRectangle = True
        Me.btnFiloSelecionado.ShowRightBorder = True
        Me.btnFiloSelecionado.Size = New System.Drawing.Size(30, 22)
        Me.btnFiloSelecionado.TabIndex = 3
        '
        'frmImportarPaso1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 192)
        Me.Controls.Add(Me.btnFiloSelecionado)
        Me.Controls.Add(Me.uceInicialRowTitulos)
        Me.Controls.Add(Me.cboSeperator)
        Me.Controls.Add(Me.txtFiloDeImportar)
        Me.Name = "frmImportarPaso1"
        Me.Controls.SetChildIndex(Me.txtFiloDeImportar, 0)
        Me.Controls.SetChildIndex(Me.cboSeperator, 0)
        Me.Controls.SetChildIndex(Me.uceInicialRowTitulos, 0)
        Me.Controls.SetChildIndex(Me.btnFiloSelecionado, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtFiloDeImportar As MimeNix.GTTextBox
    Friend WithEvents cboSeperator As MimeNix.GTComboBoxDropDownList
    Friend WithEvents uceInicialRowTitulos As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents btnFiloSelecionado As MimeNix.GTBotonPantalla
End Class

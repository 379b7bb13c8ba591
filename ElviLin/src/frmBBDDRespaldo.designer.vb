<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBBDDRespaldo
    Inherits frmBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBBDDRespaldo))
        Me.cboSobreescribir = New MimeNix.GTComboBoxDropDownList()
        Me.txtNombre = New MimeNix.GTTextBox()
        Me.txtDirectorio = New MimeNix.GTTextBox()
        Me.btnDirectorio = New MimeNix.GTBotonPantalla()
        Me.btnSeleccionarArchivo = New MimeNix.GTBotonPantalla()
        Me.cboEnviarEmail = New MimeNix.GTComboBoxDropDownList()
        Me.txtNroRespaldoEnArchivo = New MimeNix.GTTextBox()
        Me.txtDescripcion = New MimeNix.GTTextBoxMultiline()
        Me.SuspendLayout()
        '
        'cboSobreescribir
        '
        Me.cboSobreescribir.BackColor = System.Drawing.Color.Transparent
        Me.cboSobreescribir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSobreescribir.HeightFixed = 22
        Me.cboSobreescribir.ItemHeight = 17
        Me.cboSobreescribir.Location = New System.Drawing.Point(159, 239)
        Me.cboSobreescribir.Name = "cboSobreescribir"
        Me.cboSobreescribir.NroItemsMostrar = 8
        Me.cboSobreescribir.SelectedIndex = -1
        Me.cboSobreescribir.SelectedItem = Nothing
        Me.cboSobreescribir.Size = New System.Drawing.Size(148, 22)
        Me.cboSobreescribir.TabIndex = 6
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.Location = New System.Drawing.Point(42, 56)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(438, 22)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtDirectorio
        '
        Me.txtDirectorio.BackColor = System.Drawing.Color.Transparent
        Me.txtDirectorio.Location = New System.Drawing.Point(42, 110)
        Me.txtDirectorio.MaxLength = 32767
        Me.txtDirectorio.Name = "txtDirectorio"
        Me.txtDirectorio.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDirectorio.SelectionLength = 0
        Me.txtDirectorio.SelectionStart = 0
        Me.txtDirectorio.Size = New System.Drawing.Size(438, 22)
        Me.txtDirectorio.TabIndex = 2
        Me.txtDirectorio.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'btnDirectorio
        '
        Me.btnDirectorio.BackColor = System.Drawing.Color.Transparent
        Me.btnDirectorio.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnDirectorio.BorderWidth = 1
        Me.btnDirectorio.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnDirectorio.ButtonImage = Nothing
        Me.btnDirectorio.ButtonImageDisabled = Nothing
        Me.btnDirectorio.ButtonText = "..."
        Me.btnDirectorio.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnDirectorio.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnDirectorio.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDirectorio.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnDirectorio.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDirectorio.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDirectorio.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDirectorio.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDirectorio.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnDirectorio.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnDirectorio.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDirectorio.IsSelected = False
        Me.btnDirectorio.Location = New System.Drawing.Point(511, 110)
        Me.btnDirectorio.Name = "btnDirectorio"
        Me.btnDirectorio.RadiusLowerCorners = 8.0R
        Me.btnDirectorio.RadiusUpperCorners = 8.0R
        Me.btnDirectorio.ShortKey = System.Windows.Forms.Keys.None
        Me.btnDirectorio.ShowFocusedRectangle = True
        Me.btnDirectorio.ShowRightBorder = True
        Me.btnDirectorio.Size = New System.Drawing.Size(30, 22)
        Me.btnDirectorio.TabIndex = 3
        '
        'btnSeleccionarArchivo
        '
        Me.btnSeleccionarArchivo.BackColor = System.Drawing.Color.Transparent
        Me.btnSeleccionarArchivo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnSeleccionarArchivo.BorderWidth = 1
        Me.btnSeleccionarArchivo.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnSeleccionarArchivo.ButtonImage = Nothing
        Me.btnSeleccionarArchivo.ButtonImageDisabled = Nothing
        Me.btnSeleccionarArchivo.ButtonText = "..."
        Me.btnSeleccionarArchivo.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnSeleccionarArchivo.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnSeleccionarArchivo.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSeleccionarArchivo.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSeleccionarArchivo.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnSeleccionarArchivo.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnSeleccionarArchivo.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSeleccionarArchivo.IsSelected = False
        Me.btnSeleccionarArchivo.Location = New System.Drawing.Point(511, 56)
        Me.btnSeleccionarArchivo.Name = "btnSeleccionarArchivo"
        Me.btnSeleccionarArchivo.RadiusLowerCorners = 8.0R
        Me.btnSeleccionarArchivo.RadiusUpperCorners = 8.0R
        Me.btnSeleccionarArchivo.ShortKey = System.Windows.Forms.Keys.None
        Me.btnSeleccionarArchivo.ShowFocusedRectangle = True
        Me.btnSeleccionarArchivo.ShowRightBorder = True
        Me.btnSeleccionarArchivo.Size = New System.Drawing.Size(30, 22)
        Me.btnSeleccionarArchivo.TabIndex = 1
        '
        'cboEnviarEmail
        '
        Me.cboEnviarEmail.BackColor = System.Drawing.Color.Transparent
        Me.cboEnviarEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnviarEmail.HeightFixed = 22
        Me.cboEnviarEmail.ItemHeight = 17
        Me.cboEnviarEmail.Location = New System.Drawing.Point(332, 239)
        Me.cboEnviarEmail.Name = "cboEnviarEmail"
        Me.cboEnviarEmail.NroItemsMostrar = 8
        Me.cboEnviarEmail.SelectedIndex = -1
        Me.cboEnviarEmail.SelectedItem = Nothing
        Me.cboEnviarEmail.Size = New System.Drawing.Size(148, 22)
        Me.cboEnviarEmail.TabIndex = 7
        '
        'txtNroRespaldoEnArchivo
        '
        Me.txtNroRespaldoEnArchivo.BackColor = System.Drawing.Color.Transparent
        Me.txtNroRespaldoEnArchivo.Location = New System.Drawing.Point(42, 239)
        Me.txtNroRespaldoEnArchivo.MaxLength = 32767
        Me.txtNroRespaldoEnArchivo.Name = "txtNroRespaldoEnArchivo"
        Me.txtNroRespaldoEnArchivo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNroRespaldoEnArchivo.SelectionLength = 0
        Me.txtNroRespaldoEnArchivo.SelectionStart = 0
        Me.txtNroRespaldoEnArchivo.Size = New System.Drawing.Size(111, 22)
        Me.txtNroRespaldoEnArchivo.TabIndex = 5
        Me.txtNroRespaldoEnArchivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AutoSizeHeight = False
        Me.txtDescripcion.BackColor = System.Drawing.Color.Transparent
        Me.txtDescripcion.Location = New System.Drawing.Point(42, 158)
        Me.txtDescripcion.MaxLength = 32767
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDescripcion.SelectionLength = 0
        Me.txtDescripcion.SelectionStart = 0
        Me.txtDescripcion.Size = New System.Drawing.Size(490, 54)
        Me.txtDescripcion.TabIndex = 4
        '
        'frmBBDDRespaldo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(587, 303)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.txtNroRespaldoEnArchivo)
        Me.Controls.Add(Me.cboEnviarEmail)
        Me.Controls.Add(Me.btnSeleccionarArchivo)
        Me.Controls.Add(Me.btnDirectorio)
        Me.Controls.Add(Me.txtDirectorio)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.cboSobreescribir)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBBDDRespaldo"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.cboSobreescribir, 0)
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtDirectorio, 0)
        Me.Controls.SetChildIndex(Me.btnDirectorio, 0)
        Me.Controls.SetChildIndex(Me.btnSeleccionarArchivo, 0)
        Me.Controls.SetChildIndex(Me.cboEnviarEmail, 0)
        Me.Controls.SetChildIndex(Me.txtNroRespaldoEnArchivo, 0)
        Me.Controls.SetChildIndex(Me.txtDescripcion, 0)
        Me.ResumeLayout(False)

    End Sub
#Region "Componentes"
    Friend WithEvents cboSobreescribir As MimeNix.GTComboBoxDropDownList
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtDirectorio As MimeNix.GTTextBox
    Friend WithEvents btnDirectorio As MimeNix.GTBotonPantalla
    Friend WithEvents btnSeleccionarArchivo As MimeNix.GTBotonPantalla
    Friend WithEvents cboEnviarEmail As MimeNix.GTComboBoxDropDownList
    Friend WithEvents txtNroRespaldoEnArchivo As MimeNix.GTTextBox
    Friend WithEvents txtDescripcion As MimeNix.GTTextBoxMultiline
#End Region
End Class

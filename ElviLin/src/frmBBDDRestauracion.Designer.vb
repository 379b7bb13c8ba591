<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBBDDRestauracion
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
        Me.txtFileName = New MimeNix.GTTextBox
        Me.btnSeleccionarArchivo = New MimeNix.GTBotonPantalla
        Me.cboArchivosBackup = New MimeNix.GTComboBoxDropDownList
        Me.txtDescripcion = New MimeNix.GTTextBoxMultiline
        Me.SuspendLayout()
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.Transparent
        Me.txtFileName.Location = New System.Drawing.Point(21, 42)
        Me.txtFileName.MaxLength = 32767
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFileName.SelectionLength = 0
        Me.txtFileName.SelectionStart = 0
        Me.txtFileName.Size = New System.Drawing.Size(438, 22)
        Me.txtFileName.TabIndex = 0
        Me.txtFileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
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
        Me.btnSeleccionarArchivo.Location = New System.Drawing.Point(490, 42)
        Me.btnSeleccionarArchivo.Name = "btnSeleccionarArchivo"
        Me.btnSeleccionarArchivo.RadiusLowerCorners = 8.0R
        Me.btnSeleccionarArchivo.RadiusUpperCorners = 8.0R
        Me.btnSeleccionarArchivo.ShortKey = System.Windows.Forms.Keys.None
        Me.btnSeleccionarArchivo.ShowFocusedRectangle = True
        Me.btnSeleccionarArchivo.ShowRightBorder = True
        Me.btnSeleccionarArchivo.Size = New System.Drawing.Size(30, 22)
        Me.btnSeleccionarArchivo.TabIndex = 1
        '
        'cboArchivosBackup
        '
        Me.cboArchivosBackup.BackColor = System.Drawing.Color.Transparent
        Me.cboArchivosBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArchivosBackup.HeightFixed = 22
        Me.cboArchivosBackup.ItemHeight = 17
        Me.cboArchivosBackup.Location = New System.Drawing.Point(21, 94)
        Me.cboArchivosBackup.Name = "cboArchivosBackup"
        Me.cboArchivosBackup.NroItemsMostrar = 8
        Me.cboArchivosBackup.SelectedIndex = -1
        Me.cboArchivosBackup.SelectedItem = Nothing
        Me.cboArchivosBackup.Size = New System.Drawing.Size(499, 22)
        Me.cboArchivosBackup.TabIndex = 2
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AutoSizeHeight = False
        Me.txtDescripcion.BackColor = System.Drawing.Color.Transparent
        Me.txtDescripcion.Location = New System.Drawing.Point(21, 144)
        Me.txtDescripcion.MaxLength = 32767
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDescripcion.SelectionLength = 0
        Me.txtDescripcion.SelectionStart = 0
        Me.txtDescripcion.Size = New System.Drawing.Size(499, 54)
        Me.txtDescripcion.TabIndex = 3
        '
        'frmBBDDRestauracion
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(550, 226)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.cboArchivosBackup)
        Me.Controls.Add(Me.btnSeleccionarArchivo)
        Me.Controls.Add(Me.txtFileName)
        Me.Name = "frmBBDDRestauracion"
        Me.Controls.SetChildIndex(Me.txtFileName, 0)
        Me.Controls.SetChildIndex(Me.btnSeleccionarArchivo, 0)
        Me.Controls.SetChildIndex(Me.cboArchivosBackup, 0)
        Me.Controls.SetChildIndex(Me.txtDescripcion, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtFileName As MimeNix.GTTextBox
    Friend WithEvents btnSeleccionarArchivo As MimeNix.GTBotonPantalla
    Friend WithEvents cboArchivosBackup As MimeNix.GTComboBoxDropDownList
    Friend WithEvents txtDescripcion As MimeNix.GTTextBoxMultiline

End Class

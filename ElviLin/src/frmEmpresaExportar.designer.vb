Imports RalvoNia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpresaExportar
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
        Me.txtArchivo = New MimeNix.GTTextBox()
        Me.btnSeleccionarArchivo = New MimeNix.GTBotonPantalla()
        Me.cboEmpresa = New MimeNix.GTComboBoxDropDownList()
        Me.txtNotas = New MimeNix.GTTextBoxMultiline()
        Me.SuspendLayout()
        '
        'txtArchivo
        '
        Me.txtArchivo.BackColor = System.Drawing.Color.Transparent
        Me.txtArchivo.IgnorarCopia = False
        Me.txtArchivo.Location = New System.Drawing.Point(21, 42)
        Me.txtArchivo.MaxLength = 32767
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtArchivo.SelectionLength = 0
        Me.txtArchivo.SelectionStart = 0
        Me.txtArchivo.Size = New System.Drawing.Size(438, 22)
        Me.txtArchivo.TabIndex = 0
        Me.txtArchivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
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
        'cboEmpresa
        '
        Me.cboEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.cboEmpresa.EsDroppedDown = False
        Me.cboEmpresa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEmpresa.HeightFixed = 22
        Me.cboEmpresa.Icono = Nothing
        Me.cboEmpresa.ItemHeight = 17
        Me.cboEmpresa.Location = New System.Drawing.Point(21, 94)
        Me.cboEmpresa.Name = "cboEmpresa"
        Me.cboEmpresa.NroItemsMostrar = 8
        Me.cboEmpresa.SelectedIndex = -1
        Me.cboEmpresa.SelectedItem = Nothing
        Me.cboEmpresa.Size = New System.Drawing.Size(499, 22)
        Me.cboEmpresa.TabIndex = 2
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(21, 144)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(499, 54)
        Me.txtNotas.TabIndex = 3
        '
        'frmEmpresaExportar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(550, 226)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.cboEmpresa)
        Me.Controls.Add(Me.btnSeleccionarArchivo)
        Me.Controls.Add(Me.txtArchivo)
        Me.Name = "frmEmpresaExportar"
        Me.Controls.SetChildIndex(Me.txtArchivo, 0)
        Me.Controls.SetChildIndex(Me.btnSeleccionarArchivo, 0)
        Me.Controls.SetChildIndex(Me.cboEmpresa, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtArchivo As MimeNix.GTTextBox
    Friend WithEvents btnSeleccionarArchivo As MimeNix.GTBotonPantalla
    Friend WithEvents cboEmpresa As MimeNix.GTComboBoxDropDownList
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline


End Class

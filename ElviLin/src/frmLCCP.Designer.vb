<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLCCP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLCCP))
        Me.txtNombre = New MimeNix.GTTextBox
        Me.txtDireccion = New MimeNix.GTTextBoxMultiline
        Me.txtApellidos = New MimeNix.GTTextBox
        Me.txtEmpresa = New MimeNix.GTTextBox
        Me.txtFax = New MimeNix.GTTextBox
        Me.txtTelefono = New MimeNix.GTTextBox
        Me.txtEmail = New MimeNix.GTTextBox
        Me.txtCodigoPostal = New MimeNix.GTTextBox
        Me.txtProvincia = New MimeNix.GTTextBox
        Me.txtPoblacion = New MimeNix.GTTextBox
        Me.txtPais = New MimeNix.GTTextBox
        Me.txtCP = New MimeNix.GTTextBox
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.Location = New System.Drawing.Point(34, 67)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(243, 22)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtDireccion
        '
        Me.txtDireccion.AutoSizeHeight = False
        Me.txtDireccion.BackColor = System.Drawing.Color.Transparent
        Me.txtDireccion.Location = New System.Drawing.Point(34, 252)
        Me.txtDireccion.MaxLength = 32767
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDireccion.SelectionLength = 0
        Me.txtDireccion.SelectionStart = 0
        Me.txtDireccion.Size = New System.Drawing.Size(513, 63)
        Me.txtDireccion.TabIndex = 11
        '
        'txtApellidos
        '
        Me.txtApellidos.BackColor = System.Drawing.Color.Transparent
        Me.txtApellidos.Location = New System.Drawing.Point(304, 67)
        Me.txtApellidos.MaxLength = 32767
        Me.txtApellidos.Name = "txtApellidos"
        Me.txtApellidos.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtApellidos.SelectionLength = 0
        Me.txtApellidos.SelectionStart = 0
        Me.txtApellidos.Size = New System.Drawing.Size(243, 22)
        Me.txtApellidos.TabIndex = 2
        Me.txtApellidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtEmpresa
        '
        Me.txtEmpresa.BackColor = System.Drawing.Color.Transparent
        Me.txtEmpresa.Location = New System.Drawing.Point(304, 108)
        Me.txtEmpresa.MaxLength = 32767
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmpresa.SelectionLength = 0
        Me.txtEmpresa.SelectionStart = 0
        Me.txtEmpresa.Size = New System.Drawing.Size(243, 22)
        Me.txtEmpresa.TabIndex = 4
        Me.txtEmpresa.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.Color.Transparent
        Me.txtFax.Location = New System.Drawing.Point(216, 158)
        Me.txtFax.MaxLength = 32767
        Me.txtFax.Name = "txtFax"
        Me.txtFax.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFax.SelectionLength = 0
        Me.txtFax.SelectionStart = 0
        Me.txtFax.Size = New System.Drawing.Size(152, 22)
        Me.txtFax.TabIndex = 6
        Me.txtFax.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtTelefono
        '
        Me.txtTelefono.BackColor = System.Drawing.Color.Transparent
        Me.txtTelefono.Location = New System.Drawing.Point(34, 158)
        Me.txtTelefono.MaxLength = 32767
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTelefono.SelectionLength = 0
        Me.txtTelefono.SelectionStart = 0
        Me.txtTelefono.Size = New System.Drawing.Size(152, 22)
        Me.txtTelefono.TabIndex = 5
        Me.txtTelefono.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtEmail.Location = New System.Drawing.Point(34, 108)
        Me.txtEmail.MaxLength = 32767
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmail.SelectionLength = 0
        Me.txtEmail.SelectionStart = 0
        Me.txtEmail.Size = New System.Drawing.Size(243, 22)
        Me.txtEmail.TabIndex = 3
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtCodigoPostal
        '
        Me.txtCodigoPostal.BackColor = System.Drawing.Color.Transparent
        Me.txtCodigoPostal.Location = New System.Drawing.Point(395, 158)
        Me.txtCodigoPostal.MaxLength = 32767
        Me.txtCodigoPostal.Name = "txtCodigoPostal"
        Me.txtCodigoPostal.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCodigoPostal.SelectionLength = 0
        Me.txtCodigoPostal.SelectionStart = 0
        Me.txtCodigoPostal.Size = New System.Drawing.Size(152, 22)
        Me.txtCodigoPostal.TabIndex = 7
        Me.txtCodigoPostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtProvincia
        '
        Me.txtProvincia.BackColor = System.Drawing.Color.Transparent
        Me.txtProvincia.Location = New System.Drawing.Point(216, 209)
        Me.txtProvincia.MaxLength = 32767
        Me.txtProvincia.Name = "txtProvincia"
        Me.txtProvincia.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtProvincia.SelectionLength = 0
        Me.txtProvincia.SelectionStart = 0
        Me.txtProvincia.Size = New System.Drawing.Size(152, 22)
        Me.txtProvincia.TabIndex = 9
        Me.txtProvincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtPoblacion
        '
        Me.txtPoblacion.BackColor = System.Drawing.Color.Transparent
        Me.txtPoblacion.Location = New System.Drawing.Point(34, 209)
        Me.txtPoblacion.MaxLength = 32767
        Me.txtPoblacion.Name = "txtPoblacion"
        Me.txtPoblacion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPoblacion.SelectionLength = 0
        Me.txtPoblacion.SelectionStart = 0
        Me.txtPoblacion.Size = New System.Drawing.Size(152, 22)
        Me.txtPoblacion.TabIndex = 8
        Me.txtPoblacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtPais
        '
        Me.txtPais.BackColor = System.Drawing.Color.Transparent
        Me.txtPais.Location = New System.Drawing.Point(395, 209)
        Me.txtPais.MaxLength = 32767
        Me.txtPais.Name = "txtPais"
        Me.txtPais.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPais.SelectionLength = 0
        Me.txtPais.SelectionStart = 0
        Me.txtPais.Size = New System.Drawing.Size(152, 22)
        Me.txtPais.TabIndex = 10
        Me.txtPais.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtCP
        '
        Me.txtCP.BackColor = System.Drawing.Color.Transparent
        Me.txtCP.Location = New System.Drawing.Point(34, 26)
        Me.txtCP.MaxLength = 32767
        Me.txtCP.Name = "txtCP"
        Me.txtCP.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCP.SelectionLength = 0
        Me.txtCP.SelectionStart = 0
        Me.txtCP.Size = New System.Drawing.Size(513, 22)
        Me.txtCP.TabIndex = 0
        Me.txtCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'frmLCCP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(596, 369)
        Me.Controls.Add(Me.txtCP)
        Me.Controls.Add(Me.txtPais)
        Me.Controls.Add(Me.txtProvincia)
        Me.Controls.Add(Me.txtPoblacion)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtCodigoPostal)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.txtEmpresa)
        Me.Controls.Add(Me.txtApellidos)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.txtNombre)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLCCP"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtDireccion, 0)
        Me.Controls.SetChildIndex(Me.txtApellidos, 0)
        Me.Controls.SetChildIndex(Me.txtEmpresa, 0)
        Me.Controls.SetChildIndex(Me.txtTelefono, 0)
        Me.Controls.SetChildIndex(Me.txtFax, 0)
        Me.Controls.SetChildIndex(Me.txtCodigoPostal, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.txtPoblacion, 0)
        Me.Controls.SetChildIndex(Me.txtProvincia, 0)
        Me.Controls.SetChildIndex(Me.txtPais, 0)
        Me.Controls.SetChildIndex(Me.txtCP, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtDireccion As MimeNix.GTTextBoxMultiline
    Friend WithEvents txtApellidos As MimeNix.GTTextBox
    Friend WithEvents txtEmpresa As MimeNix.GTTextBox
    Friend WithEvents txtFax As MimeNix.GTTextBox
    Friend WithEvents txtTelefono As MimeNix.GTTextBox
    Friend WithEvents txtEmail As MimeNix.GTTextBox
    Friend WithEvents txtCodigoPostal As MimeNix.GTTextBox
    Friend WithEvents txtProvincia As MimeNix.GTTextBox
    Friend WithEvents txtPoblacion As MimeNix.GTTextBox
    Friend WithEvents txtPais As MimeNix.GTTextBox
    Friend WithEvents txtCP As MimeNix.GTTextBox

End Class

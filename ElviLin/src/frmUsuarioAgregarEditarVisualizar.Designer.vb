<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuarioAgregarEditarVisualizar
    Inherits frmBase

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
        Me.txtEmail = New MimeNix.GTTextBox()
        Me.txtIniciales = New MimeNix.GTTextBox()
        Me.txtNombreCompleto = New MimeNix.GTTextBox()
        Me.txtContrasena = New MimeNix.GTTextBox()
        Me.txtConfirmacionContrasena = New MimeNix.GTTextBox()
        Me.txtNotas = New MimeNix.GTTextBoxMultiline()
        Me.cboIdiomas = New MimeNix.GTComboBoxDropDownList()
        Me.cbcGrupoUsuario = New MimeNix.GTComboBoxCheck()
        Me.cbcEmpresas = New MimeNix.GTComboBoxCheck()
        Me.SuspendLayout()
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtEmail.Location = New System.Drawing.Point(463, 184)
        Me.txtEmail.MaxLength = 32767
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmail.SelectionLength = 0
        Me.txtEmail.SelectionStart = 0
        Me.txtEmail.Size = New System.Drawing.Size(152, 22)
        Me.txtEmail.TabIndex = 5
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtIniciales
        '
        Me.txtIniciales.BackColor = System.Drawing.Color.Transparent
        Me.txtIniciales.Location = New System.Drawing.Point(34, 132)
        Me.txtIniciales.MaxLength = 32767
        Me.txtIniciales.Name = "txtIniciales"
        Me.txtIniciales.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtIniciales.SelectionLength = 0
        Me.txtIniciales.SelectionStart = 0
        Me.txtIniciales.Size = New System.Drawing.Size(76, 22)
        Me.txtIniciales.TabIndex = 0
        Me.txtIniciales.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNombreCompleto
        '
        Me.txtNombreCompleto.BackColor = System.Drawing.Color.Transparent
        Me.txtNombreCompleto.Location = New System.Drawing.Point(149, 132)
        Me.txtNombreCompleto.MaxLength = 32767
        Me.txtNombreCompleto.Name = "txtNombreCompleto"
        Me.txtNombreCompleto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombreCompleto.SelectionLength = 0
        Me.txtNombreCompleto.SelectionStart = 0
        Me.txtNombreCompleto.Size = New System.Drawing.Size(465, 22)
        Me.txtNombreCompleto.TabIndex = 1
        Me.txtNombreCompleto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtContrasena
        '
        Me.txtContrasena.BackColor = System.Drawing.Color.Transparent
        Me.txtContrasena.Location = New System.Drawing.Point(199, 183)
        Me.txtContrasena.MaxLength = 32767
        Me.txtContrasena.Name = "txtContrasena"
        Me.txtContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContrasena.SelectionLength = 0
        Me.txtContrasena.SelectionStart = 0
        Me.txtContrasena.Size = New System.Drawing.Size(111, 22)
        Me.txtContrasena.TabIndex = 3
        Me.txtContrasena.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtConfirmacionContrasena
        '
        Me.txtConfirmacionContrasena.BackColor = System.Drawing.Color.Transparent
        Me.txtConfirmacionContrasena.Location = New System.Drawing.Point(339, 184)
        Me.txtConfirmacionContrasena.MaxLength = 32767
        Me.txtConfirmacionContrasena.Name = "txtConfirmacionContrasena"
        Me.txtConfirmacionContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmacionContrasena.SelectionLength = 0
        Me.txtConfirmacionContrasena.SelectionStart = 0
        Me.txtConfirmacionContrasena.Size = New System.Drawing.Size(118, 22)
        Me.txtConfirmacionContrasena.TabIndex = 4
        Me.txtConfirmacionContrasena.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNotas
        '
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(34, 346)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(285, 54)
        Me.txtNotas.TabIndex = 8
        '
        'cboIdiomas
        '
        Me.cboIdiomas.BackColor = System.Drawing.Color.Transparent
        Me.cboIdiomas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIdiomas.HeightFixed = 22
        Me.cboIdiomas.ItemHeight = 17
        Me.cboIdiomas.Location = New System.Drawing.Point(34, 184)
        Me.cboIdiomas.Name = "cboIdiomas"
        Me.cboIdiomas.NroItemsMostrar = 8
        Me.cboIdiomas.SelectedIndex = -1
        Me.cboIdiomas.SelectedItem = Nothing
        Me.cboIdiomas.Size = New System.Drawing.Size(138, 22)
        Me.cboIdiomas.TabIndex = 2
        '
        'cbcGrupoUsuario
        '
        Me.cbcGrupoUsuario.BackColor = System.Drawing.Color.Transparent
        Me.cbcGrupoUsuario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcGrupoUsuario.HeightFixed = 22
        Me.cbcGrupoUsuario.ItemHeight = 17
        Me.cbcGrupoUsuario.ItemTodosMostrar = False
        Me.cbcGrupoUsuario.ItemTodosTexto = "[Todos]"
        Me.cbcGrupoUsuario.Location = New System.Drawing.Point(35, 263)
        Me.cbcGrupoUsuario.Name = "cbcGrupoUsuario"
        Me.cbcGrupoUsuario.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcGrupoUsuario.NroItemsMostrar = 8
        Me.cbcGrupoUsuario.Size = New System.Drawing.Size(275, 22)
        Me.cbcGrupoUsuario.TabIndex = 6
        '
        'cbcEmpresas
        '
        Me.cbcEmpresas.BackColor = System.Drawing.Color.Transparent
        Me.cbcEmpresas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEmpresas.HeightFixed = 22
        Me.cbcEmpresas.ItemHeight = 17
        Me.cbcEmpresas.ItemTodosMostrar = False
        Me.cbcEmpresas.ItemTodosTexto = "[Todos]"
        Me.cbcEmpresas.Location = New System.Drawing.Point(34, 304)
        Me.cbcEmpresas.Name = "cbcEmpresas"
        Me.cbcEmpresas.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEmpresas.NroItemsMostrar = 8
        Me.cbcEmpresas.Size = New System.Drawing.Size(275, 22)
        Me.cbcEmpresas.TabIndex = 7
        '
        'frmUsuarioAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(654, 412)
        Me.Controls.Add(Me.cbcEmpresas)
        Me.Controls.Add(Me.cbcGrupoUsuario)
        Me.Controls.Add(Me.cboIdiomas)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtConfirmacionContrasena)
        Me.Controls.Add(Me.txtContrasena)
        Me.Controls.Add(Me.txtNombreCompleto)
        Me.Controls.Add(Me.txtIniciales)
        Me.Controls.Add(Me.txtEmail)
        Me.Name = "frmUsuarioAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.txtIniciales, 0)
        Me.Controls.SetChildIndex(Me.txtNombreCompleto, 0)
        Me.Controls.SetChildIndex(Me.txtContrasena, 0)
        Me.Controls.SetChildIndex(Me.txtConfirmacionContrasena, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.cboIdiomas, 0)
        Me.Controls.SetChildIndex(Me.cbcGrupoUsuario, 0)
        Me.Controls.SetChildIndex(Me.cbcEmpresas, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtEmail As MimeNix.GTTextBox
    Friend WithEvents txtIniciales As MimeNix.GTTextBox
    Friend WithEvents txtNombreCompleto As MimeNix.GTTextBox
    Friend WithEvents txtContrasena As MimeNix.GTTextBox
    Friend WithEvents txtConfirmacionContrasena As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents cboIdiomas As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cbcGrupoUsuario As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEmpresas As MimeNix.GTComboBoxCheck

End Class

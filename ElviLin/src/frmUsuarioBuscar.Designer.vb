<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuarioBuscar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsuarioBuscar))
        Me.txtEmail = New MimeNix.GTTextBox()
        Me.txtIniciales = New MimeNix.GTTextBox()
        Me.txtNombreCompleto = New MimeNix.GTTextBox()
        Me.txtNotas = New MimeNix.GTTextBoxMultiline()
        Me.cbcEmpresas = New MimeNix.GTComboBoxCheck()
        Me.cbcGrupoUsuario = New MimeNix.GTComboBoxCheck()
        Me.cboIdiomas = New MimeNix.GTComboBoxCheck()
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
        Me.txtEmail.TabIndex = 2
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
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(34, 346)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(285, 54)
        Me.txtNotas.TabIndex = 6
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
        Me.cbcEmpresas.MostrarTextoDinamicamente = True
        Me.cbcEmpresas.Name = "cbcEmpresas"
        Me.cbcEmpresas.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEmpresas.NroItemsMostrar = 8
        Me.cbcEmpresas.Size = New System.Drawing.Size(275, 22)
        Me.cbcEmpresas.TabIndex = 5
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
        Me.cbcGrupoUsuario.MostrarTextoDinamicamente = True
        Me.cbcGrupoUsuario.Name = "cbcGrupoUsuario"
        Me.cbcGrupoUsuario.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcGrupoUsuario.NroItemsMostrar = 8
        Me.cbcGrupoUsuario.Size = New System.Drawing.Size(275, 22)
        Me.cbcGrupoUsuario.TabIndex = 4
        '
        'cboIdiomas
        '
        Me.cboIdiomas.BackColor = System.Drawing.Color.Transparent
        Me.cboIdiomas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIdiomas.HeightFixed = 22
        Me.cboIdiomas.ItemHeight = 17
        Me.cboIdiomas.ItemTodosMostrar = False
        Me.cboIdiomas.ItemTodosTexto = "[Todos]"
        Me.cboIdiomas.Location = New System.Drawing.Point(34, 222)
        Me.cboIdiomas.MostrarTextoDinamicamente = True
        Me.cboIdiomas.Name = "cboIdiomas"
        Me.cboIdiomas.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cboIdiomas.NroItemsMostrar = 8
        Me.cboIdiomas.Size = New System.Drawing.Size(275, 22)
        Me.cboIdiomas.TabIndex = 3
        '
        'frmUsuarioBuscar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(654, 412)
        Me.Controls.Add(Me.cboIdiomas)
        Me.Controls.Add(Me.cbcEmpresas)
        Me.Controls.Add(Me.cbcGrupoUsuario)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtNombreCompleto)
        Me.Controls.Add(Me.txtIniciales)
        Me.Controls.Add(Me.txtEmail)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUsuarioBuscar"
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.txtIniciales, 0)
        Me.Controls.SetChildIndex(Me.txtNombreCompleto, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.cbcGrupoUsuario, 0)
        Me.Controls.SetChildIndex(Me.cbcEmpresas, 0)
        Me.Controls.SetChildIndex(Me.cboIdiomas, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtEmail As MimeNix.GTTextBox
    Friend WithEvents txtIniciales As MimeNix.GTTextBox
    Friend WithEvents txtNombreCompleto As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents cbcEmpresas As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcGrupoUsuario As MimeNix.GTComboBoxCheck
    Friend WithEvents cboIdiomas As MimeNix.GTComboBoxCheck
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailEnviar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmailEnviar))
        Me.txtAsunto = New MimeNix.GTTextBox
        Me.txtDestinatarios = New MimeNix.GTTextBox
        Me.txtCuerpoEmail = New MimeNix.GTTextBoxMultiline
        Me.cbcUsuario = New MimeNix.GTComboBoxCheck
        Me.cbcArchivosAdjuntos = New MimeNix.GTComboBoxCheck
        Me.SuspendLayout()
        '
        'txtAsunto
        '
        Me.txtAsunto.BackColor = System.Drawing.Color.Transparent
        Me.txtAsunto.IgnorarCopia = False
        Me.txtAsunto.Location = New System.Drawing.Point(34, 160)
        Me.txtAsunto.MaxLength = 32767
        Me.txtAsunto.Name = "txtAsunto"
        Me.txtAsunto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAsunto.SelectionLength = 0
        Me.txtAsunto.SelectionStart = 0
        Me.txtAsunto.Size = New System.Drawing.Size(527, 22)
        Me.txtAsunto.TabIndex = 2
        Me.txtAsunto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtDestinatarios
        '
        Me.txtDestinatarios.BackColor = System.Drawing.Color.Transparent
        Me.txtDestinatarios.IgnorarCopia = False
        Me.txtDestinatarios.Location = New System.Drawing.Point(34, 101)
        Me.txtDestinatarios.MaxLength = 32767
        Me.txtDestinatarios.Name = "txtDestinatarios"
        Me.txtDestinatarios.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDestinatarios.SelectionLength = 0
        Me.txtDestinatarios.SelectionStart = 0
        Me.txtDestinatarios.Size = New System.Drawing.Size(527, 22)
        Me.txtDestinatarios.TabIndex = 1
        Me.txtDestinatarios.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtCuerpoEmail
        '
        Me.txtCuerpoEmail.AutoSizeHeight = False
        Me.txtCuerpoEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtCuerpoEmail.Location = New System.Drawing.Point(34, 256)
        Me.txtCuerpoEmail.MaxLength = 32767
        Me.txtCuerpoEmail.Name = "txtCuerpoEmail"
        Me.txtCuerpoEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCuerpoEmail.RaiseEnter = False
        Me.txtCuerpoEmail.SelectionLength = 0
        Me.txtCuerpoEmail.SelectionStart = 0
        Me.txtCuerpoEmail.Size = New System.Drawing.Size(527, 163)
        Me.txtCuerpoEmail.TabIndex = 4
        '
        'cbcUsuario
        '
        Me.cbcUsuario.BackColor = System.Drawing.Color.Transparent
        Me.cbcUsuario.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcUsuario.HeightFixed = 22
        Me.cbcUsuario.ItemHeight = 17
        Me.cbcUsuario.ItemTodosMostrar = False
        Me.cbcUsuario.ItemTodosTexto = "[Todos]"
        Me.cbcUsuario.Location = New System.Drawing.Point(34, 48)
        Me.cbcUsuario.MostrarTextoDinamicamente = True
        Me.cbcUsuario.Name = "cbcUsuario"
        Me.cbcUsuario.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcUsuario.NroItemsMostrar = 8
        Me.cbcUsuario.Size = New System.Drawing.Size(527, 22)
        Me.cbcUsuario.TabIndex = 0
        '
        'cbcArchivosAdjuntos
        '
        Me.cbcArchivosAdjuntos.BackColor = System.Drawing.Color.Transparent
        Me.cbcArchivosAdjuntos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcArchivosAdjuntos.HeightFixed = 22
        Me.cbcArchivosAdjuntos.ItemHeight = 17
        Me.cbcArchivosAdjuntos.ItemTodosMostrar = False
        Me.cbcArchivosAdjuntos.ItemTodosTexto = "[Todos]"
        Me.cbcArchivosAdjuntos.Location = New System.Drawing.Point(34, 206)
        Me.cbcArchivosAdjuntos.MostrarTextoDinamicamente = True
        Me.cbcArchivosAdjuntos.Name = "cbcArchivosAdjuntos"
        Me.cbcArchivosAdjuntos.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcArchivosAdjuntos.NroItemsMostrar = 8
        Me.cbcArchivosAdjuntos.Size = New System.Drawing.Size(527, 22)
        Me.cbcArchivosAdjuntos.TabIndex = 3
        '
        'frmEmailEnviar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(703, 504)
        Me.Controls.Add(Me.cbcArchivosAdjuntos)
        Me.Controls.Add(Me.cbcUsuario)
        Me.Controls.Add(Me.txtCuerpoEmail)
        Me.Controls.Add(Me.txtDestinatarios)
        Me.Controls.Add(Me.txtAsunto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmailEnviar"
        Me.Controls.SetChildIndex(Me.txtAsunto, 0)
        Me.Controls.SetChildIndex(Me.txtDestinatarios, 0)
        Me.Controls.SetChildIndex(Me.txtCuerpoEmail, 0)
        Me.Controls.SetChildIndex(Me.cbcUsuario, 0)
        Me.Controls.SetChildIndex(Me.cbcArchivosAdjuntos, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAsunto As MimeNix.GTTextBox
    Friend WithEvents txtDestinatarios As MimeNix.GTTextBox
    Friend WithEvents txtCuerpoEmail As MimeNix.GTTextBoxMultiline
    Friend WithEvents cbcUsuario As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcArchivosAdjuntos As MimeNix.GTComboBoxCheck
End Class

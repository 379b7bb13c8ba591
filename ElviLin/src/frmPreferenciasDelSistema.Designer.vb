<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreferenciasDelSistema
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
        Me.txtSMTPServer = New MimeNix.GTTextBox()
        Me.txtSMTPPuerto = New MimeNix.GTTextBox()
        Me.txtSMTPCuenta = New MimeNix.GTTextBox()
        Me.txtSMTPContrasena = New MimeNix.GTTextBox()
        Me.cboAutentificacion = New MimeNix.GTComboBoxDropDownList()
        Me.SuspendLayout()
        '
        'txtSMTPServer
        '
        Me.txtSMTPServer.BackColor = System.Drawing.Color.Transparent
        Me.txtSMTPServer.Location = New System.Drawing.Point(45, 39)
        Me.txtSMTPServer.MaxLength = 32767
        Me.txtSMTPServer.Name = "txtSMTPServer"
        Me.txtSMTPServer.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSMTPServer.SelectionLength = 0
        Me.txtSMTPServer.SelectionStart = 0
        Me.txtSMTPServer.Size = New System.Drawing.Size(329, 22)
        Me.txtSMTPServer.TabIndex = 0
        Me.txtSMTPServer.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtSMTPPuerto
        '
        Me.txtSMTPPuerto.BackColor = System.Drawing.Color.Transparent
        Me.txtSMTPPuerto.Location = New System.Drawing.Point(45, 85)
        Me.txtSMTPPuerto.MaxLength = 32767
        Me.txtSMTPPuerto.Name = "txtSMTPPuerto"
        Me.txtSMTPPuerto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSMTPPuerto.SelectionLength = 0
        Me.txtSMTPPuerto.SelectionStart = 0
        Me.txtSMTPPuerto.Size = New System.Drawing.Size(329, 22)
        Me.txtSMTPPuerto.TabIndex = 1
        Me.txtSMTPPuerto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtSMTPCuenta
        '
        Me.txtSMTPCuenta.BackColor = System.Drawing.Color.Transparent
        Me.txtSMTPCuenta.Location = New System.Drawing.Point(45, 179)
        Me.txtSMTPCuenta.MaxLength = 32767
        Me.txtSMTPCuenta.Name = "txtSMTPCuenta"
        Me.txtSMTPCuenta.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSMTPCuenta.SelectionLength = 0
        Me.txtSMTPCuenta.SelectionStart = 0
        Me.txtSMTPCuenta.Size = New System.Drawing.Size(329, 22)
        Me.txtSMTPCuenta.TabIndex = 3
        Me.txtSMTPCuenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtSMTPContrasena
        '
        Me.txtSMTPContrasena.BackColor = System.Drawing.Color.Transparent
        Me.txtSMTPContrasena.Location = New System.Drawing.Point(45, 218)
        Me.txtSMTPContrasena.MaxLength = 32767
        Me.txtSMTPContrasena.Name = "txtSMTPContrasena"
        Me.txtSMTPContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSMTPContrasena.SelectionLength = 0
        Me.txtSMTPContrasena.SelectionStart = 0
        Me.txtSMTPContrasena.Size = New System.Drawing.Size(329, 22)
        Me.txtSMTPContrasena.TabIndex = 4
        Me.txtSMTPContrasena.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'cboAutentificacion
        '
        Me.cboAutentificacion.BackColor = System.Drawing.Color.Transparent
        Me.cboAutentificacion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAutentificacion.HeightFixed = 22
        Me.cboAutentificacion.ItemHeight = 17
        Me.cboAutentificacion.Location = New System.Drawing.Point(45, 130)
        Me.cboAutentificacion.Name = "cboAutentificacion"
        Me.cboAutentificacion.NroItemsMostrar = 8
        Me.cboAutentificacion.SelectedIndex = -1
        Me.cboAutentificacion.SelectedItem = Nothing
        Me.cboAutentificacion.Size = New System.Drawing.Size(329, 22)
        Me.cboAutentificacion.TabIndex = 2
        '
        'frmPreferenciasDelSistema
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(402, 285)
        Me.Controls.Add(Me.cboAutentificacion)
        Me.Controls.Add(Me.txtSMTPContrasena)
        Me.Controls.Add(Me.txtSMTPCuenta)
        Me.Controls.Add(Me.txtSMTPPuerto)
        Me.Controls.Add(Me.txtSMTPServer)
        Me.Name = "frmPreferenciasDelSistema"
        Me.Controls.SetChildIndex(Me.txtSMTPServer, 0)
        Me.Controls.SetChildIndex(Me.txtSMTPPuerto, 0)
        Me.Controls.SetChildIndex(Me.txtSMTPCuenta, 0)
        Me.Controls.SetChildIndex(Me.txtSMTPContrasena, 0)
        Me.Controls.SetChildIndex(Me.cboAutentificacion, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtSMTPServer As MimeNix.GTTextBox
    Friend WithEvents txtSMTPPuerto As MimeNix.GTTextBox
    Friend WithEvents txtSMTPCuenta As MimeNix.GTTextBox
    Friend WithEvents txtSMTPContrasena As MimeNix.GTTextBox
    Friend WithEvents cboAutentificacion As MimeNix.GTComboBoxDropDownList
End Class

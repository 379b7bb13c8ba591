<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLCMensajeAL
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtMensaje = New MimeNix.GTTextBoxMultiline()
        Me.SuspendLayout()
        '
        'txtMensaje
        '
        Me.txtMensaje.AutoSizeHeight = False
        Me.txtMensaje.BackColor = System.Drawing.Color.Transparent
        Me.txtMensaje.Location = New System.Drawing.Point(34, 90)
        Me.txtMensaje.MaxLength = 32767
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMensaje.SelectionLength = 0
        Me.txtMensaje.SelectionStart = 0
        Me.txtMensaje.Size = New System.Drawing.Size(400, 63)
        Me.txtMensaje.TabIndex = 2
        '
        'frmLCMensajeAL
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(460, 220)
        Me.Controls.Add(Me.txtMensaje)
        Me.Name = "frmLCMensajeAL"
        Me.ShowIcon = False
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.txtMensaje, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtMensaje As MimeNix.GTTextBoxMultiline
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogsVisualizar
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
        Me.txtNombre = New MimeNix.GTTextBox
        Me.txtArea = New MimeNix.GTTextBox
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.Location = New System.Drawing.Point(218, 121)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(135, 22)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtArea
        '
        Me.txtArea.BackColor = System.Drawing.Color.Transparent
        Me.txtArea.Location = New System.Drawing.Point(26, 121)
        Me.txtArea.MaxLength = 32767
        Me.txtArea.Name = "txtArea"
        Me.txtArea.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtArea.SelectionLength = 0
        Me.txtArea.SelectionStart = 0
        Me.txtArea.Size = New System.Drawing.Size(150, 22)
        Me.txtArea.TabIndex = 0
        Me.txtArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'frmLogsVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(681, 397)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.txtNombre)
        Me.Name = "frmLogsVisualizar"
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtArea, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtArea As MimeNix.GTTextBox
End Class

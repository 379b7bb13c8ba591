<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLCCL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLCCL))
        Me.txtCL = New MimeNix.GTTextBox()
        Me.txtEmail = New MimeNix.GTTextBox()
        Me.SuspendLayout()
        '
        'txtCL
        '
        Me.txtCL.BackColor = System.Drawing.Color.Transparent
        Me.txtCL.Location = New System.Drawing.Point(34, 62)
        Me.txtCL.MaxLength = 48
        Me.txtCL.Name = "txtCL"
        Me.txtCL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCL.SelectionLength = 0
        Me.txtCL.SelectionStart = 0
        Me.txtCL.Size = New System.Drawing.Size(513, 22)
        Me.txtCL.TabIndex = 1
        Me.txtCL.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtEmail.Location = New System.Drawing.Point(34, 12)
        Me.txtEmail.MaxLength = 49
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmail.SelectionLength = 0
        Me.txtEmail.SelectionStart = 0
        Me.txtEmail.Size = New System.Drawing.Size(513, 22)
        Me.txtEmail.TabIndex = 0
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'frmLCCL
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(596, 198)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtCL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLCCL"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.txtCL, 0)
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCL As MimeNix.GTTextBox
    Friend WithEvents txtEmail As MimeNix.GTTextBox

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.txtLicense = New MimeNix.GTTextBoxMultiline()
        Me.SuspendLayout()
        '
        'txtLicense
        '
        Me.txtLicense.AutoSizeHeight = False
        Me.txtLicense.BackColor = System.Drawing.Color.Transparent
        Me.txtLicense.Location = New System.Drawing.Point(105, 153)
        Me.txtLicense.MaxLength = 32767
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtLicense.RaiseEnter = True
        Me.txtLicense.SelectionLength = 0
        Me.txtLicense.SelectionStart = 0
        Me.txtLicense.Size = New System.Drawing.Size(170, 42)
        Me.txtLicense.TabIndex = 1015
        '
        'frmAbout
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 428)
        Me.Controls.Add(Me.txtLicense)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbout"
        Me.Controls.SetChildIndex(Me.txtLicense, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtLicense As MimeNix.GTTextBoxMultiline
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLCAM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLCAM))
        Me.txtCV = New MimeNix.GTTextBox()
        Me.txtCA = New MimeNix.GTTextBoxMultiline()
        Me.SuspendLayout()
        '
        'txtCV
        '
        Me.txtCV.BackColor = System.Drawing.Color.Transparent
        Me.txtCV.IgnorarCopia = False
        Me.txtCV.Location = New System.Drawing.Point(34, 218)
        Me.txtCV.MaxLength = 32767
        Me.txtCV.Name = "txtCV"
        Me.txtCV.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCV.SelectionLength = 0
        Me.txtCV.SelectionStart = 0
        Me.txtCV.Size = New System.Drawing.Size(513, 22)
        Me.txtCV.TabIndex = 3
        Me.txtCV.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtCA
        '
        Me.txtCA.AutoSizeHeight = False
        Me.txtCA.BackColor = System.Drawing.Color.Transparent
        Me.txtCA.Location = New System.Drawing.Point(34, 127)
        Me.txtCA.MaxLength = 32767
        Me.txtCA.Name = "txtCA"
        Me.txtCA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCA.SelectionLength = 0
        Me.txtCA.SelectionStart = 0
        Me.txtCA.Size = New System.Drawing.Size(513, 63)
        Me.txtCA.TabIndex = 2
        '
        'frmLCAM
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(596, 276)
        Me.Controls.Add(Me.txtCA)
        Me.Controls.Add(Me.txtCV)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLCAM"
        Me.ShowIcon = True
        Me.ShowInTaskbar = True
        Me.Controls.SetChildIndex(Me.txtCV, 0)
        Me.Controls.SetChildIndex(Me.txtCA, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCV As MimeNix.GTTextBox
    Friend WithEvents txtCA As MimeNix.GTTextBoxMultiline
End Class

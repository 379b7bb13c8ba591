<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformacion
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
        Me.txtInformacion = New MimeNix.GTTextBoxMultiline()
        Me.SuspendLayout()
        '
        'txtInformacion
        '
        Me.txtInformacion.AutoSizeHeight = False
        Me.txtInformacion.BackColor = System.Drawing.Color.Transparent
        Me.txtInformacion.Location = New System.Drawing.Point(73, 68)
        Me.txtInformacion.MaxLength = 32767
        Me.txtInformacion.Name = "txtInformacion"
        Me.txtInformacion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtInformacion.SelectionLength = 0
        Me.txtInformacion.SelectionStart = 0
        Me.txtInformacion.Size = New System.Drawing.Size(282, 202)
        Me.txtInformacion.TabIndex = 1009
        '
        'frmInformacion
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.txtInformacion)
        Me.Name = "frmInformacion"
        Me.Controls.SetChildIndex(Me.txtInformacion, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtInformacion As MimeNix.GTTextBoxMultiline
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DALNENIAAreaColapsable
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ctrlMaximizarMinimizarVerticalTope = New MimeNix.DALNENIAAreaColapsableTope
        Me.SuspendLayout()
        '
        'ctrlMaximizarMinimizarVerticalTope
        '
        Me.ctrlMaximizarMinimizarVerticalTope.BackColor = System.Drawing.Color.Transparent
        Me.ctrlMaximizarMinimizarVerticalTope.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrlMaximizarMinimizarVerticalTope.DrawBottomLine = False
        Me.ctrlMaximizarMinimizarVerticalTope.HooverCursor = System.Windows.Forms.Cursors.Hand
        Me.ctrlMaximizarMinimizarVerticalTope.Location = New System.Drawing.Point(0, 0)
        Me.ctrlMaximizarMinimizarVerticalTope.Name = "ctrlMaximizarMinimizarVerticalTope"
        Me.ctrlMaximizarMinimizarVerticalTope.Size = New System.Drawing.Size(406, 39)
        Me.ctrlMaximizarMinimizarVerticalTope.TabIndex = 0
        '
        'DALNENIAMaximizarMinimizarVertical
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ctrlMaximizarMinimizarVerticalTope)
        Me.DoubleBuffered = True
        Me.Name = "DALNENIAMaximizarMinimizarVertical"
        Me.Size = New System.Drawing.Size(406, 248)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrlMaximizarMinimizarVerticalTope As MimeNix.DALNENIAAreaColapsableTope

End Class

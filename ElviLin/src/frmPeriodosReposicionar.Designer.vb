<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPeriodosReposicionar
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
        Me.dtpInicalPeriodo = New MimeNix.GTComboBoxCalendario
        Me.SuspendLayout()
        '
        'dtpInicalPeriodo
        '
        Me.dtpInicalPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.dtpInicalPeriodo.DiaSelecionado = New Date(2009, 12, 30, 0, 0, 0, 0)
        Me.dtpInicalPeriodo.FechaMax = New Date(CType(0, Long))
        Me.dtpInicalPeriodo.FechaMin = New Date(CType(0, Long))
        Me.dtpInicalPeriodo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicalPeriodo.HeightFixed = 22
        Me.dtpInicalPeriodo.Location = New System.Drawing.Point(121, 113)
        Me.dtpInicalPeriodo.Name = "dtpInicalPeriodo"
        Me.dtpInicalPeriodo.Size = New System.Drawing.Size(150, 22)
        Me.dtpInicalPeriodo.TabIndex = 0
        '
        'frmPeriodosReposicionar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.dtpInicalPeriodo)
        Me.Name = "frmPeriodosReposicionar"
        Me.Controls.SetChildIndex(Me.dtpInicalPeriodo, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpInicalPeriodo As MimeNix.GTComboBoxCalendario
End Class

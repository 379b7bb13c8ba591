<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiasNoLaborablesSelecionado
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
        Me.cboDiaNoLaborableSelecionado = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'cboDiaNoLaborableSelecionado
        '
        Me.cboDiaNoLaborableSelecionado.BackColor = System.Drawing.Color.Transparent
        Me.cboDiaNoLaborableSelecionado.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDiaNoLaborableSelecionado.HeightFixed = 22
        Me.cboDiaNoLaborableSelecionado.ItemHeight = 17
        Me.cboDiaNoLaborableSelecionado.Location = New System.Drawing.Point(98, 113)
        Me.cboDiaNoLaborableSelecionado.Name = "cboDiaNoLaborableSelecionado"
        Me.cboDiaNoLaborableSelecionado.NroItemsMostrar = 4
        Me.cboDiaNoLaborableSelecionado.SelectedIndex = -1
        Me.cboDiaNoLaborableSelecionado.SelectedItem = Nothing
        Me.cboDiaNoLaborableSelecionado.Size = New System.Drawing.Size(184, 22)
        Me.cboDiaNoLaborableSelecionado.TabIndex = 0
        '
        'frmDiasNoLaborablesSelecionado
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.cboDiaNoLaborableSelecionado)
        Me.Name = "frmDiasNoLaborablesSelecionado"
        Me.Controls.SetChildIndex(Me.cboDiaNoLaborableSelecionado, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboDiaNoLaborableSelecionado As MimeNix.GTComboBoxDropDownList
End Class

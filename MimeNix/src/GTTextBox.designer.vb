<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtContents = New MimeNix.GTTextBoxBase
        Me.SuspendLayout()
        '
        'txtContents
        '
        Me.txtContents.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtContents.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContents.Location = New System.Drawing.Point(0, 0)
        Me.txtContents.Name = "txtContents"
        Me.txtContents.Size = New System.Drawing.Size(100, 14)
        Me.txtContents.TabIndex = 0
        '
        'GTTextBox
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtContents)
        Me.Name = "GTTextBox"
        Me.Size = New System.Drawing.Size(365, 35)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtContents As GTTextBoxBase
End Class

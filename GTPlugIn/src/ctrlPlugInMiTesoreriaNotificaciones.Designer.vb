<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInMiTesoreriaNotificaciones
    Inherits ctrlPlugInBase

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbcPeriodo = New MimeNix.GTComboBoxCheck()
        Me.SuspendLayout()
        '
        'cbcPeriodo
        '
        Me.cbcPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cbcPeriodo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPeriodo.HeightFixed = 22
        Me.cbcPeriodo.ItemHeight = 17
        Me.cbcPeriodo.ItemTodosMostrar = False
        Me.cbcPeriodo.ItemTodosTexto = "[Todos]"
        Me.cbcPeriodo.Location = New System.Drawing.Point(60, 65)
        Me.cbcPeriodo.MostrarTextoDinamicamente = True
        Me.cbcPeriodo.Name = "cbcPeriodo"
        Me.cbcPeriodo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPeriodo.NroItemsMostrar = 8
        Me.cbcPeriodo.Size = New System.Drawing.Size(400, 22)
        Me.cbcPeriodo.TabIndex = 0
        '
        'ctrlPlugInMiTesoreriaNotificaciones
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.cbcPeriodo)
        Me.Name = "ctrlPlugInMiTesoreriaNotificaciones"
        Me.Size = New System.Drawing.Size(500, 500)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cbcPeriodo As MimeNix.GTComboBoxCheck

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTEspera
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
        Me.components = New System.ComponentModel.Container()
        Me.tmrRotacion = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'GTEspera
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = My.Resources.RelojArena_01
        Me.MaximumSize = New System.Drawing.Size(48, 48)
        Me.MinimumSize = New System.Drawing.Size(48, 48)
        Me.Name = "GTEspera"
        Me.Size = New System.Drawing.Size(48, 48)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrRotacion As System.Windows.Forms.Timer

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlPlugInBase
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrlPlugInBase))
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.errProveedor = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'errProveedor
        '
        Me.errProveedor.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errProveedor.ContainerControl = Me
        Me.errProveedor.Icon = CType(resources.GetObject("errProveedor.Icon"), System.Drawing.Icon)
        '
        'ctrlPlugInBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctrlPlugInBase"
        Me.Size = New System.Drawing.Size(726, 478)
        CType(Me.errProveedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents errProveedor As System.Windows.Forms.ErrorProvider
End Class

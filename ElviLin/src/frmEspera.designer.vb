Imports MimeNix
Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEspera
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEspera))
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.ctrlEspera = New MimeNix.GTEspera()
        Me.tmrRetrasarMataMe = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(149, 33)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(49, 16)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Label1"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ctrlEspera
        '
        Me.ctrlEspera.BackColor = System.Drawing.Color.Transparent
        Me.ctrlEspera.BackgroundImage = CType(resources.GetObject("ctrlEspera.BackgroundImage"), System.Drawing.Image)
        Me.ctrlEspera.Location = New System.Drawing.Point(152, 79)
        Me.ctrlEspera.MaximumSize = New System.Drawing.Size(48, 48)
        Me.ctrlEspera.MinimumSize = New System.Drawing.Size(48, 48)
        Me.ctrlEspera.Name = "ctrlEspera"
        Me.ctrlEspera.Size = New System.Drawing.Size(48, 48)
        Me.ctrlEspera.TabIndex = 1
        Me.ctrlEspera.Velocidad = 10
        '
        'tmrRetrasarMataMe
        '
        '
        'frmEspera
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(393, 187)
        Me.Controls.Add(Me.ctrlEspera)
        Me.Controls.Add(Me.lblMessage)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEspera"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmMsgBox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As Windows.Forms.Label
    Friend WithEvents ctrlEspera As MimeNix.GTEspera
    Friend WithEvents tmrRetrasarMataMe As Timer
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApunteCrearPlan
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
        Me.txtNroApuntes = New MimeNix.GTTextBox
        Me.txtFrecuencia = New MimeNix.GTTextBox
        Me.txtSaldoApuntes = New MimeNix.GTTextBox
        Me.txtSaldoTotal = New MimeNix.GTTextBox
        Me.SuspendLayout()
        '
        'txtNroApuntes
        '
        Me.txtNroApuntes.BackColor = System.Drawing.Color.Transparent
        Me.txtNroApuntes.Location = New System.Drawing.Point(25, 134)
        Me.txtNroApuntes.MaxLength = 32767
        Me.txtNroApuntes.Name = "txtNroApuntes"
        Me.txtNroApuntes.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNroApuntes.SelectionLength = 0
        Me.txtNroApuntes.SelectionStart = 0
        Me.txtNroApuntes.Size = New System.Drawing.Size(80, 22)
        Me.txtNroApuntes.TabIndex = 0
        Me.txtNroApuntes.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtFrecuencia
        '
        Me.txtFrecuencia.BackColor = System.Drawing.Color.Transparent
        Me.txtFrecuencia.Location = New System.Drawing.Point(202, 134)
        Me.txtFrecuencia.MaxLength = 32767
        Me.txtFrecuencia.Name = "txtFrecuencia"
        Me.txtFrecuencia.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFrecuencia.SelectionLength = 0
        Me.txtFrecuencia.SelectionStart = 0
        Me.txtFrecuencia.Size = New System.Drawing.Size(152, 22)
        Me.txtFrecuencia.TabIndex = 1
        Me.txtFrecuencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtSaldoApuntes
        '
        Me.txtSaldoApuntes.BackColor = System.Drawing.Color.Transparent
        Me.txtSaldoApuntes.Location = New System.Drawing.Point(25, 187)
        Me.txtSaldoApuntes.MaxLength = 32767
        Me.txtSaldoApuntes.Name = "txtSaldoApuntes"
        Me.txtSaldoApuntes.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSaldoApuntes.SelectionLength = 0
        Me.txtSaldoApuntes.SelectionStart = 0
        Me.txtSaldoApuntes.Size = New System.Drawing.Size(152, 22)
        Me.txtSaldoApuntes.TabIndex = 2
        Me.txtSaldoApuntes.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtSaldoTotal
        '
        Me.txtSaldoTotal.BackColor = System.Drawing.Color.Transparent
        Me.txtSaldoTotal.Location = New System.Drawing.Point(202, 187)
        Me.txtSaldoTotal.MaxLength = 32767
        Me.txtSaldoTotal.Name = "txtSaldoTotal"
        Me.txtSaldoTotal.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSaldoTotal.SelectionLength = 0
        Me.txtSaldoTotal.SelectionStart = 0
        Me.txtSaldoTotal.Size = New System.Drawing.Size(152, 22)
        Me.txtSaldoTotal.TabIndex = 3
        Me.txtSaldoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'frmApunteCrearPlan
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.txtSaldoTotal)
        Me.Controls.Add(Me.txtSaldoApuntes)
        Me.Controls.Add(Me.txtFrecuencia)
        Me.Controls.Add(Me.txtNroApuntes)
        Me.Name = "frmApunteCrearPlan"
        Me.Controls.SetChildIndex(Me.txtNroApuntes, 0)
        Me.Controls.SetChildIndex(Me.txtFrecuencia, 0)
        Me.Controls.SetChildIndex(Me.txtSaldoApuntes, 0)
        Me.Controls.SetChildIndex(Me.txtSaldoTotal, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNroApuntes As MimeNix.GTTextBox
    Friend WithEvents txtFrecuencia As MimeNix.GTTextBox
    Friend WithEvents txtSaldoApuntes As MimeNix.GTTextBox
    Friend WithEvents txtSaldoTotal As MimeNix.GTTextBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogDetalles
    Inherits ElviLin.frmBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtTipo = New MimeNix.GTTextBox
        Me.txtArea = New MimeNix.GTTextBox
        Me.txtActualConcepto = New MimeNix.GTTextBox
        Me.txtFecha = New MimeNix.GTTextBox
        Me.txtUsuario = New MimeNix.GTTextBox
        Me.txtAccion = New MimeNix.GTTextBoxMultiline
        Me.SuspendLayout()
        '
        'txtTipo
        '
        Me.txtTipo.BackColor = System.Drawing.Color.Transparent
        Me.txtTipo.Location = New System.Drawing.Point(34, 232)
        Me.txtTipo.MaxLength = 32767
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTipo.SelectionLength = 0
        Me.txtTipo.SelectionStart = 0
        Me.txtTipo.Size = New System.Drawing.Size(423, 22)
        Me.txtTipo.TabIndex = 4
        Me.txtTipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtArea
        '
        Me.txtArea.BackColor = System.Drawing.Color.Transparent
        Me.txtArea.Location = New System.Drawing.Point(34, 132)
        Me.txtArea.MaxLength = 32767
        Me.txtArea.Name = "txtArea"
        Me.txtArea.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtArea.SelectionLength = 0
        Me.txtArea.SelectionStart = 0
        Me.txtArea.Size = New System.Drawing.Size(423, 22)
        Me.txtArea.TabIndex = 2
        Me.txtArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtActualConcepto
        '
        Me.txtActualConcepto.BackColor = System.Drawing.Color.Transparent
        Me.txtActualConcepto.Location = New System.Drawing.Point(34, 184)
        Me.txtActualConcepto.MaxLength = 32767
        Me.txtActualConcepto.Name = "txtActualConcepto"
        Me.txtActualConcepto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtActualConcepto.SelectionLength = 0
        Me.txtActualConcepto.SelectionStart = 0
        Me.txtActualConcepto.Size = New System.Drawing.Size(423, 22)
        Me.txtActualConcepto.TabIndex = 3
        Me.txtActualConcepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtFecha
        '
        Me.txtFecha.BackColor = System.Drawing.Color.Transparent
        Me.txtFecha.Location = New System.Drawing.Point(34, 81)
        Me.txtFecha.MaxLength = 32767
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFecha.SelectionLength = 0
        Me.txtFecha.SelectionStart = 0
        Me.txtFecha.Size = New System.Drawing.Size(111, 22)
        Me.txtFecha.TabIndex = 0
        Me.txtFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtUsuario
        '
        Me.txtUsuario.BackColor = System.Drawing.Color.Transparent
        Me.txtUsuario.Location = New System.Drawing.Point(179, 81)
        Me.txtUsuario.MaxLength = 32767
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUsuario.SelectionLength = 0
        Me.txtUsuario.SelectionStart = 0
        Me.txtUsuario.Size = New System.Drawing.Size(278, 22)
        Me.txtUsuario.TabIndex = 1
        Me.txtUsuario.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtAccion
        '
        Me.txtAccion.AutoSizeHeight = False
        Me.txtAccion.BackColor = System.Drawing.Color.Transparent
        Me.txtAccion.Location = New System.Drawing.Point(34, 291)
        Me.txtAccion.MaxLength = 32767
        Me.txtAccion.Name = "txtAccion"
        Me.txtAccion.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAccion.SelectionLength = 0
        Me.txtAccion.SelectionStart = 0
        Me.txtAccion.Size = New System.Drawing.Size(423, 54)
        Me.txtAccion.TabIndex = 5
        '
        'frmLogDetalles
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(654, 412)
        Me.Controls.Add(Me.txtAccion)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.txtActualConcepto)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.txtTipo)
        Me.Name = "frmLogDetalles"
        Me.Controls.SetChildIndex(Me.txtTipo, 0)
        Me.Controls.SetChildIndex(Me.txtArea, 0)
        Me.Controls.SetChildIndex(Me.txtActualConcepto, 0)
        Me.Controls.SetChildIndex(Me.txtFecha, 0)
        Me.Controls.SetChildIndex(Me.txtUsuario, 0)
        Me.Controls.SetChildIndex(Me.txtAccion, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtTipo As MimeNix.GTTextBox
    Friend WithEvents txtArea As MimeNix.GTTextBox
    Friend WithEvents txtActualConcepto As MimeNix.GTTextBox
    Friend WithEvents txtFecha As MimeNix.GTTextBox
    Friend WithEvents txtUsuario As MimeNix.GTTextBox
    Friend WithEvents txtAccion As MimeNix.GTTextBoxMultiline
End Class

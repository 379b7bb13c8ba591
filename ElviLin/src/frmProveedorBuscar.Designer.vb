<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProveedorBuscar
    Inherits frmBase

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
        Me.txtNIF = New MimeNix.GTTextBox()
        Me.txtNotas = New MimeNix.GTTextBoxMultiline()
        Me.txtNombre = New MimeNix.GTTextBox()
        Me.txtCodigo = New MimeNix.GTTextBox()
        Me.txtCuenta = New MimeNix.GTTextBox()
        Me.SuspendLayout()
        '
        'txtNIF
        '
        Me.txtNIF.BackColor = System.Drawing.Color.Transparent
        Me.txtNIF.Location = New System.Drawing.Point(29, 89)
        Me.txtNIF.MaxLength = 32767
        Me.txtNIF.Name = "txtNIF"
        Me.txtNIF.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNIF.SelectionLength = 0
        Me.txtNIF.SelectionStart = 0
        Me.txtNIF.Size = New System.Drawing.Size(137, 22)
        Me.txtNIF.TabIndex = 1
        Me.txtNIF.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNotas
        '
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(29, 152)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(320, 54)
        Me.txtNotas.TabIndex = 999
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.Location = New System.Drawing.Point(29, 43)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(320, 22)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.Color.Transparent
        Me.txtCodigo.Location = New System.Drawing.Point(212, 89)
        Me.txtCodigo.MaxLength = 32767
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCodigo.SelectionLength = 0
        Me.txtCodigo.SelectionStart = 0
        Me.txtCodigo.Size = New System.Drawing.Size(137, 22)
        Me.txtCodigo.TabIndex = 2
        Me.txtCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtCuenta
        '
        Me.txtCuenta.BackColor = System.Drawing.Color.Transparent
        Me.txtCuenta.Location = New System.Drawing.Point(29, 124)
        Me.txtCuenta.MaxLength = 32767
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCuenta.SelectionLength = 0
        Me.txtCuenta.SelectionStart = 0
        Me.txtCuenta.Size = New System.Drawing.Size(137, 22)
        Me.txtCuenta.TabIndex = 3
        Me.txtCuenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'frmProveedorBuscar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 281)
        Me.Controls.Add(Me.txtCuenta)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.txtNIF)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtNombre)
        Me.Name = "frmProveedorBuscar"
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.txtNIF, 0)
        Me.Controls.SetChildIndex(Me.txtCodigo, 0)
        Me.Controls.SetChildIndex(Me.txtCuenta, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNIF As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtCodigo As MimeNix.GTTextBox
    Friend WithEvents txtCuenta As MimeNix.GTTextBox
End Class

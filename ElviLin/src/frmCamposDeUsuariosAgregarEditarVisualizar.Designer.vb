<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCamposDeUsuariosAgregarEditarVisualizar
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
        Me.txtNombre = New MimeNix.GTTextBox
        Me.txtNotas = New MimeNix.GTTextBoxMultiline
        Me.cboEsRequerido = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.Location = New System.Drawing.Point(25, 134)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(152, 22)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNotas
        '
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(25, 185)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(317, 54)
        Me.txtNotas.TabIndex = 2
        '
        'cboEsRequerido
        '
        Me.cboEsRequerido.BackColor = System.Drawing.Color.Transparent
        Me.cboEsRequerido.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEsRequerido.HeightFixed = 22
        Me.cboEsRequerido.ItemHeight = 17
        Me.cboEsRequerido.Location = New System.Drawing.Point(216, 134)
        Me.cboEsRequerido.Name = "cboEsRequerido"
        Me.cboEsRequerido.NroItemsMostrar = 8
        Me.cboEsRequerido.SelectedIndex = -1
        Me.cboEsRequerido.SelectedItem = Nothing
        Me.cboEsRequerido.Size = New System.Drawing.Size(148, 22)
        Me.cboEsRequerido.TabIndex = 1
        '
        'frmCamposDeUsuariosAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.cboEsRequerido)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtNombre)
        Me.Name = "frmCamposDeUsuariosAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.cboEsRequerido, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents cboEsRequerido As MimeNix.GTComboBoxDropDownList
End Class

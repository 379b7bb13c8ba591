<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiasNoLaborablesAgregarEditarVisualizar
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
        Me.dtpFechaInicio = New MimeNix.GTComboBoxCalendario
        Me.dtpFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.Color.Transparent
        Me.txtNombre.Location = New System.Drawing.Point(25, 118)
        Me.txtNombre.MaxLength = 32767
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombre.SelectionLength = 0
        Me.txtNombre.SelectionStart = 0
        Me.txtNombre.Size = New System.Drawing.Size(317, 22)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(25, 185)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(317, 54)
        Me.txtNotas.TabIndex = 3
        '
        'dtpFechaInicio
        '
        Me.dtpFechaInicio.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaInicio.DiaSelecionado = New Date(2009, 12, 30, 0, 0, 0, 0)
        Me.dtpFechaInicio.FechaMax = New Date(CType(0, Long))
        Me.dtpFechaInicio.FechaMin = New Date(CType(0, Long))
        Me.dtpFechaInicio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaInicio.HeightFixed = 22
        Me.dtpFechaInicio.Location = New System.Drawing.Point(25, 157)
        Me.dtpFechaInicio.Name = "dtpFechaInicio"
        Me.dtpFechaInicio.Size = New System.Drawing.Size(145, 22)
        Me.dtpFechaInicio.TabIndex = 1
        '
        'dtpFechaUltimo
        '
        Me.dtpFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaUltimo.DiaSelecionado = New Date(2009, 12, 30, 0, 0, 0, 0)
        Me.dtpFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaUltimo.HeightFixed = 22
        Me.dtpFechaUltimo.Location = New System.Drawing.Point(178, 157)
        Me.dtpFechaUltimo.Name = "dtpFechaUltimo"
        Me.dtpFechaUltimo.Size = New System.Drawing.Size(164, 22)
        Me.dtpFechaUltimo.TabIndex = 2
        '
        'frmDiasNoLaborablesAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(399, 304)
        Me.Controls.Add(Me.dtpFechaUltimo)
        Me.Controls.Add(Me.dtpFechaInicio)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.txtNombre)
        Me.Name = "frmDiasNoLaborablesAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaInicio, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaUltimo, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNombre As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents dtpFechaInicio As MimeNix.GTComboBoxCalendario
    Friend WithEvents dtpFechaUltimo As MimeNix.GTComboBoxCalendario
End Class

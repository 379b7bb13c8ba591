<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanificacionApunteEditar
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
        Me.txtSaldo = New MimeNix.GTTextBox
        Me.txtNroPlan = New MimeNix.GTTextBox
        Me.cboEstatus = New MimeNix.GTComboBoxDropDownList
        Me.dtpFecha = New MimeNix.GTComboBoxCalendario
        Me.SuspendLayout()
        '
        'txtSaldo
        '
        Me.txtSaldo.BackColor = System.Drawing.Color.Transparent
        Me.txtSaldo.Location = New System.Drawing.Point(35, 184)
        Me.txtSaldo.MaxLength = 32767
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSaldo.SelectionLength = 0
        Me.txtSaldo.SelectionStart = 0
        Me.txtSaldo.Size = New System.Drawing.Size(152, 22)
        Me.txtSaldo.TabIndex = 2
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNroPlan
        '
        Me.txtNroPlan.BackColor = System.Drawing.Color.Transparent
        Me.txtNroPlan.Location = New System.Drawing.Point(45, 133)
        Me.txtNroPlan.MaxLength = 32767
        Me.txtNroPlan.Name = "txtNroPlan"
        Me.txtNroPlan.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNroPlan.SelectionLength = 0
        Me.txtNroPlan.SelectionStart = 0
        Me.txtNroPlan.Size = New System.Drawing.Size(54, 22)
        Me.txtNroPlan.TabIndex = 0
        Me.txtNroPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboEstatus
        '
        Me.cboEstatus.BackColor = System.Drawing.Color.Transparent
        Me.cboEstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEstatus.HeightFixed = 22
        Me.cboEstatus.ItemHeight = 17
        Me.cboEstatus.Location = New System.Drawing.Point(215, 198)
        Me.cboEstatus.Name = "cboEstatus"
        Me.cboEstatus.NroItemsMostrar = 8
        Me.cboEstatus.SelectedIndex = -1
        Me.cboEstatus.SelectedItem = Nothing
        Me.cboEstatus.Size = New System.Drawing.Size(136, 22)
        Me.cboEstatus.TabIndex = 3
        '
        'dtpFecha
        '
        Me.dtpFecha.BackColor = System.Drawing.Color.Transparent
        Me.dtpFecha.DiaSelecionado = New Date(2009, 12, 30, 0, 0, 0, 0)
        Me.dtpFecha.FechaMax = New Date(CType(0, Long))
        Me.dtpFecha.FechaMin = New Date(CType(0, Long))
        Me.dtpFecha.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.HeightFixed = 22
        Me.dtpFecha.Location = New System.Drawing.Point(161, 133)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(146, 22)
        Me.dtpFecha.TabIndex = 1
        '
        'frmPlanificacionApunteEditar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(429, 278)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.cboEstatus)
        Me.Controls.Add(Me.txtNroPlan)
        Me.Controls.Add(Me.txtSaldo)
        Me.Name = "frmPlanificacionApunteEditar"
        Me.Controls.SetChildIndex(Me.txtSaldo, 0)
        Me.Controls.SetChildIndex(Me.txtNroPlan, 0)
        Me.Controls.SetChildIndex(Me.cboEstatus, 0)
        Me.Controls.SetChildIndex(Me.dtpFecha, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtSaldo As MimeNix.GTTextBox
    Friend WithEvents txtNroPlan As MimeNix.GTTextBox
    Friend WithEvents cboEstatus As MimeNix.GTComboBoxDropDownList
    Friend WithEvents dtpFecha As MimeNix.GTComboBoxCalendario
End Class

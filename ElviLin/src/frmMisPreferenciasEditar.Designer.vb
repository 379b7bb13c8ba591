<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMisPreferenciasEditar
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
        Me.txtEmail = New MimeNix.GTTextBox
        Me.txtIniciales = New MimeNix.GTTextBox
        Me.txtNombreCompleto = New MimeNix.GTTextBox
        Me.txtContrasena = New MimeNix.GTTextBox
        Me.txtConfirmacionContrasena = New MimeNix.GTTextBox
        Me.cboIdiomas = New MimeNix.GTComboBoxDropDownList
        Me.cboColorDiasNoLaborables = New MimeNix.GTComboBoxDropDownList
        Me.cboColorRemanenteNegativo = New MimeNix.GTComboBoxDropDownList
        Me.cboAlturaFilas = New MimeNix.GTComboBoxDropDownList
        Me.cboMascara = New MimeNix.GTComboBoxDropDownList
        Me.cboUsarSimboloMoneda = New MimeNix.GTComboBoxDropDownList
        Me.cboNroDecimales = New MimeNix.GTComboBoxDropDownList
        Me.cboTamanoDeLaFuente = New MimeNix.GTComboBoxDropDownList
        Me.cboSimboloDecimal = New MimeNix.GTComboBoxDropDownList
        Me.cboSimboloMillares = New MimeNix.GTComboBoxDropDownList
        Me.SuspendLayout()
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.Transparent
        Me.txtEmail.Location = New System.Drawing.Point(463, 184)
        Me.txtEmail.MaxLength = 32767
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmail.SelectionLength = 0
        Me.txtEmail.SelectionStart = 0
        Me.txtEmail.Size = New System.Drawing.Size(152, 22)
        Me.txtEmail.TabIndex = 5
        Me.txtEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtIniciales
        '
        Me.txtIniciales.BackColor = System.Drawing.Color.Transparent
        Me.txtIniciales.Location = New System.Drawing.Point(34, 132)
        Me.txtIniciales.MaxLength = 32767
        Me.txtIniciales.Name = "txtIniciales"
        Me.txtIniciales.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtIniciales.SelectionLength = 0
        Me.txtIniciales.SelectionStart = 0
        Me.txtIniciales.Size = New System.Drawing.Size(76, 22)
        Me.txtIniciales.TabIndex = 0
        Me.txtIniciales.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNombreCompleto
        '
        Me.txtNombreCompleto.BackColor = System.Drawing.Color.Transparent
        Me.txtNombreCompleto.Location = New System.Drawing.Point(149, 132)
        Me.txtNombreCompleto.MaxLength = 32767
        Me.txtNombreCompleto.Name = "txtNombreCompleto"
        Me.txtNombreCompleto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNombreCompleto.SelectionLength = 0
        Me.txtNombreCompleto.SelectionStart = 0
        Me.txtNombreCompleto.Size = New System.Drawing.Size(465, 22)
        Me.txtNombreCompleto.TabIndex = 1
        Me.txtNombreCompleto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtContrasena
        '
        Me.txtContrasena.BackColor = System.Drawing.Color.Transparent
        Me.txtContrasena.Location = New System.Drawing.Point(199, 183)
        Me.txtContrasena.MaxLength = 32767
        Me.txtContrasena.Name = "txtContrasena"
        Me.txtContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContrasena.SelectionLength = 0
        Me.txtContrasena.SelectionStart = 0
        Me.txtContrasena.Size = New System.Drawing.Size(111, 22)
        Me.txtContrasena.TabIndex = 3
        Me.txtContrasena.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtConfirmacionContrasena
        '
        Me.txtConfirmacionContrasena.BackColor = System.Drawing.Color.Transparent
        Me.txtConfirmacionContrasena.Location = New System.Drawing.Point(339, 184)
        Me.txtConfirmacionContrasena.MaxLength = 32767
        Me.txtConfirmacionContrasena.Name = "txtConfirmacionContrasena"
        Me.txtConfirmacionContrasena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmacionContrasena.SelectionLength = 0
        Me.txtConfirmacionContrasena.SelectionStart = 0
        Me.txtConfirmacionContrasena.Size = New System.Drawing.Size(118, 22)
        Me.txtConfirmacionContrasena.TabIndex = 4
        Me.txtConfirmacionContrasena.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'cboIdiomas
        '
        Me.cboIdiomas.BackColor = System.Drawing.Color.Transparent
        Me.cboIdiomas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIdiomas.HeightFixed = 22
        Me.cboIdiomas.ItemHeight = 17
        Me.cboIdiomas.Location = New System.Drawing.Point(34, 184)
        Me.cboIdiomas.Name = "cboIdiomas"
        Me.cboIdiomas.NroItemsMostrar = 8
        Me.cboIdiomas.SelectedIndex = -1
        Me.cboIdiomas.SelectedItem = Nothing
        Me.cboIdiomas.Size = New System.Drawing.Size(138, 22)
        Me.cboIdiomas.TabIndex = 2
        '
        'cboColorDiasNoLaborables
        '
        Me.cboColorDiasNoLaborables.BackColor = System.Drawing.Color.Transparent
        Me.cboColorDiasNoLaborables.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboColorDiasNoLaborables.HeightFixed = 22
        Me.cboColorDiasNoLaborables.ItemHeight = 17
        Me.cboColorDiasNoLaborables.Location = New System.Drawing.Point(34, 303)
        Me.cboColorDiasNoLaborables.Name = "cboColorDiasNoLaborables"
        Me.cboColorDiasNoLaborables.NroItemsMostrar = 8
        Me.cboColorDiasNoLaborables.SelectedIndex = -1
        Me.cboColorDiasNoLaborables.SelectedItem = Nothing
        Me.cboColorDiasNoLaborables.Size = New System.Drawing.Size(178, 22)
        Me.cboColorDiasNoLaborables.TabIndex = 9
        '
        'cboColorRemanenteNegativo
        '
        Me.cboColorRemanenteNegativo.BackColor = System.Drawing.Color.Transparent
        Me.cboColorRemanenteNegativo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboColorRemanenteNegativo.HeightFixed = 22
        Me.cboColorRemanenteNegativo.ItemHeight = 17
        Me.cboColorRemanenteNegativo.Location = New System.Drawing.Point(437, 245)
        Me.cboColorRemanenteNegativo.Name = "cboColorRemanenteNegativo"
        Me.cboColorRemanenteNegativo.NroItemsMostrar = 8
        Me.cboColorRemanenteNegativo.SelectedIndex = -1
        Me.cboColorRemanenteNegativo.SelectedItem = Nothing
        Me.cboColorRemanenteNegativo.Size = New System.Drawing.Size(180, 22)
        Me.cboColorRemanenteNegativo.TabIndex = 8
        '
        'cboAlturaFilas
        '
        Me.cboAlturaFilas.BackColor = System.Drawing.Color.Transparent
        Me.cboAlturaFilas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAlturaFilas.HeightFixed = 22
        Me.cboAlturaFilas.ItemHeight = 17
        Me.cboAlturaFilas.Location = New System.Drawing.Point(34, 245)
        Me.cboAlturaFilas.Name = "cboAlturaFilas"
        Me.cboAlturaFilas.NroItemsMostrar = 8
        Me.cboAlturaFilas.SelectedIndex = -1
        Me.cboAlturaFilas.SelectedItem = Nothing
        Me.cboAlturaFilas.Size = New System.Drawing.Size(178, 22)
        Me.cboAlturaFilas.TabIndex = 6
        '
        'cboMascara
        '
        Me.cboMascara.BackColor = System.Drawing.Color.Transparent
        Me.cboMascara.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMascara.HeightFixed = 22
        Me.cboMascara.ItemHeight = 17
        Me.cboMascara.Location = New System.Drawing.Point(236, 354)
        Me.cboMascara.Name = "cboMascara"
        Me.cboMascara.NroItemsMostrar = 8
        Me.cboMascara.SelectedIndex = -1
        Me.cboMascara.SelectedItem = Nothing
        Me.cboMascara.Size = New System.Drawing.Size(178, 22)
        Me.cboMascara.TabIndex = 13
        '
        'cboUsarSimboloMoneda
        '
        Me.cboUsarSimboloMoneda.BackColor = System.Drawing.Color.Transparent
        Me.cboUsarSimboloMoneda.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUsarSimboloMoneda.HeightFixed = 22
        Me.cboUsarSimboloMoneda.ItemHeight = 17
        Me.cboUsarSimboloMoneda.Location = New System.Drawing.Point(436, 354)
        Me.cboUsarSimboloMoneda.Name = "cboUsarSimboloMoneda"
        Me.cboUsarSimboloMoneda.NroItemsMostrar = 8
        Me.cboUsarSimboloMoneda.SelectedIndex = -1
        Me.cboUsarSimboloMoneda.SelectedItem = Nothing
        Me.cboUsarSimboloMoneda.Size = New System.Drawing.Size(178, 22)
        Me.cboUsarSimboloMoneda.TabIndex = 14
        '
        'cboNroDecimales
        '
        Me.cboNroDecimales.BackColor = System.Drawing.Color.Transparent
        Me.cboNroDecimales.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNroDecimales.HeightFixed = 22
        Me.cboNroDecimales.ItemHeight = 17
        Me.cboNroDecimales.Location = New System.Drawing.Point(437, 303)
        Me.cboNroDecimales.Name = "cboNroDecimales"
        Me.cboNroDecimales.NroItemsMostrar = 8
        Me.cboNroDecimales.SelectedIndex = -1
        Me.cboNroDecimales.SelectedItem = Nothing
        Me.cboNroDecimales.Size = New System.Drawing.Size(178, 22)
        Me.cboNroDecimales.TabIndex = 11
        '
        'cboTamanoDeLaFuente
        '
        Me.cboTamanoDeLaFuente.BackColor = System.Drawing.Color.Transparent
        Me.cboTamanoDeLaFuente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTamanoDeLaFuente.HeightFixed = 22
        Me.cboTamanoDeLaFuente.ItemHeight = 17
        Me.cboTamanoDeLaFuente.Location = New System.Drawing.Point(236, 245)
        Me.cboTamanoDeLaFuente.Name = "cboTamanoDeLaFuente"
        Me.cboTamanoDeLaFuente.NroItemsMostrar = 8
        Me.cboTamanoDeLaFuente.SelectedIndex = -1
        Me.cboTamanoDeLaFuente.SelectedItem = Nothing
        Me.cboTamanoDeLaFuente.Size = New System.Drawing.Size(178, 22)
        Me.cboTamanoDeLaFuente.TabIndex = 7
        '
        'cboSimboloDecimal
        '
        Me.cboSimboloDecimal.BackColor = System.Drawing.Color.Transparent
        Me.cboSimboloDecimal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSimboloDecimal.HeightFixed = 22
        Me.cboSimboloDecimal.ItemHeight = 17
        Me.cboSimboloDecimal.Location = New System.Drawing.Point(236, 303)
        Me.cboSimboloDecimal.Name = "cboSimboloDecimal"
        Me.cboSimboloDecimal.NroItemsMostrar = 8
        Me.cboSimboloDecimal.SelectedIndex = -1
        Me.cboSimboloDecimal.SelectedItem = Nothing
        Me.cboSimboloDecimal.Size = New System.Drawing.Size(178, 22)
        Me.cboSimboloDecimal.TabIndex = 10
        '
        'cboSimboloMillares
        '
        Me.cboSimboloMillares.BackColor = System.Drawing.Color.Transparent
        Me.cboSimboloMillares.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSimboloMillares.HeightFixed = 22
        Me.cboSimboloMillares.ItemHeight = 17
        Me.cboSimboloMillares.Location = New System.Drawing.Point(34, 354)
        Me.cboSimboloMillares.Name = "cboSimboloMillares"
        Me.cboSimboloMillares.NroItemsMostrar = 8
        Me.cboSimboloMillares.SelectedIndex = -1
        Me.cboSimboloMillares.SelectedItem = Nothing
        Me.cboSimboloMillares.Size = New System.Drawing.Size(178, 22)
        Me.cboSimboloMillares.TabIndex = 12
        '
        'frmMisPreferenciasEditar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(654, 412)
        Me.Controls.Add(Me.cboSimboloMillares)
        Me.Controls.Add(Me.cboSimboloDecimal)
        Me.Controls.Add(Me.cboTamanoDeLaFuente)
        Me.Controls.Add(Me.cboNroDecimales)
        Me.Controls.Add(Me.cboUsarSimboloMoneda)
        Me.Controls.Add(Me.cboMascara)
        Me.Controls.Add(Me.cboAlturaFilas)
        Me.Controls.Add(Me.cboColorRemanenteNegativo)
        Me.Controls.Add(Me.cboColorDiasNoLaborables)
        Me.Controls.Add(Me.cboIdiomas)
        Me.Controls.Add(Me.txtConfirmacionContrasena)
        Me.Controls.Add(Me.txtContrasena)
        Me.Controls.Add(Me.txtNombreCompleto)
        Me.Controls.Add(Me.txtIniciales)
        Me.Controls.Add(Me.txtEmail)
        Me.Name = "frmMisPreferenciasEditar"
        Me.Controls.SetChildIndex(Me.txtEmail, 0)
        Me.Controls.SetChildIndex(Me.txtIniciales, 0)
        Me.Controls.SetChildIndex(Me.txtNombreCompleto, 0)
        Me.Controls.SetChildIndex(Me.txtContrasena, 0)
        Me.Controls.SetChildIndex(Me.txtConfirmacionContrasena, 0)
        Me.Controls.SetChildIndex(Me.cboIdiomas, 0)
        Me.Controls.SetChildIndex(Me.cboColorDiasNoLaborables, 0)
        Me.Controls.SetChildIndex(Me.cboColorRemanenteNegativo, 0)
        Me.Controls.SetChildIndex(Me.cboAlturaFilas, 0)
        Me.Controls.SetChildIndex(Me.cboMascara, 0)
        Me.Controls.SetChildIndex(Me.cboUsarSimboloMoneda, 0)
        Me.Controls.SetChildIndex(Me.cboNroDecimales, 0)
        Me.Controls.SetChildIndex(Me.cboTamanoDeLaFuente, 0)
        Me.Controls.SetChildIndex(Me.cboSimboloDecimal, 0)
        Me.Controls.SetChildIndex(Me.cboSimboloMillares, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtEmail As MimeNix.GTTextBox
    Friend WithEvents txtIniciales As MimeNix.GTTextBox
    Friend WithEvents txtNombreCompleto As MimeNix.GTTextBox
    Friend WithEvents txtContrasena As MimeNix.GTTextBox
    Friend WithEvents txtConfirmacionContrasena As MimeNix.GTTextBox
    Friend WithEvents cboIdiomas As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboColorDiasNoLaborables As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboColorRemanenteNegativo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboAlturaFilas As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboMascara As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboUsarSimboloMoneda As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboNroDecimales As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboTamanoDeLaFuente As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboSimboloDecimal As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboSimboloMillares As MimeNix.GTComboBoxDropDownList
End Class

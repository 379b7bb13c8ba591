<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApunteAgregarEditarVisualizar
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
        Me.txtNotas = New MimeNix.GTTextBoxMultiline
        Me.txtSaldo = New MimeNix.GTTextBox
        Me.txtFactura = New MimeNix.GTTextBox
        Me.txtNroPlan = New MimeNix.GTTextBox
        Me.cboApunteTipo = New MimeNix.GTComboBoxDropDownList
        Me.cboEstatus = New MimeNix.GTComboBoxDropDownList
        Me.cboEntidadTipo = New MimeNix.GTComboBoxDropDownList
        Me.cboClienteProveedor = New MimeNix.GTComboBoxDropDownList
        Me.btnAgregarClienteOProveedor = New MimeNix.GTBotonPantalla
        Me.dtpFecha = New MimeNix.GTComboBoxCalendario
        Me.cboEntidadDestino = New MimeNix.GTComboBoxDropDownList
        Me.cboEntidadOrigen = New MimeNix.GTComboBoxDropDownList
        Me.cbeConcepto = New MimeNix.GTComboBoxEscribir
        Me.cboConcepto = New MimeNix.GTComboBoxDropDownList
        Me.btnAgregarConcepto = New MimeNix.GTBotonPantalla
        Me.SuspendLayout()
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(34, 346)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(501, 54)
        Me.txtNotas.TabIndex = 999
        '
        'txtSaldo
        '
        Me.txtSaldo.BackColor = System.Drawing.Color.Transparent
        Me.txtSaldo.IgnorarCopia = False
        Me.txtSaldo.Location = New System.Drawing.Point(218, 241)
        Me.txtSaldo.MaxLength = 32767
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSaldo.SelectionLength = 0
        Me.txtSaldo.SelectionStart = 0
        Me.txtSaldo.Size = New System.Drawing.Size(152, 22)
        Me.txtSaldo.TabIndex = 11
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFactura
        '
        Me.txtFactura.BackColor = System.Drawing.Color.Transparent
        Me.txtFactura.IgnorarCopia = False
        Me.txtFactura.Location = New System.Drawing.Point(394, 241)
        Me.txtFactura.MaxLength = 32767
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFactura.SelectionLength = 0
        Me.txtFactura.SelectionStart = 0
        Me.txtFactura.Size = New System.Drawing.Size(224, 22)
        Me.txtFactura.TabIndex = 12
        Me.txtFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtNroPlan
        '
        Me.txtNroPlan.BackColor = System.Drawing.Color.Transparent
        Me.txtNroPlan.IgnorarCopia = False
        Me.txtNroPlan.Location = New System.Drawing.Point(644, 241)
        Me.txtNroPlan.MaxLength = 32767
        Me.txtNroPlan.Name = "txtNroPlan"
        Me.txtNroPlan.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNroPlan.SelectionLength = 0
        Me.txtNroPlan.SelectionStart = 0
        Me.txtNroPlan.Size = New System.Drawing.Size(54, 22)
        Me.txtNroPlan.TabIndex = 13
        Me.txtNroPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboApunteTipo
        '
        Me.cboApunteTipo.BackColor = System.Drawing.Color.Transparent
        Me.cboApunteTipo.EsDroppedDown = False
        Me.cboApunteTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboApunteTipo.HeightFixed = 22
        Me.cboApunteTipo.Icono = Nothing
        Me.cboApunteTipo.ItemHeight = 17
        Me.cboApunteTipo.Location = New System.Drawing.Point(320, 134)
        Me.cboApunteTipo.Name = "cboApunteTipo"
        Me.cboApunteTipo.NroItemsMostrar = 8
        Me.cboApunteTipo.SelectedIndex = -1
        Me.cboApunteTipo.SelectedItem = Nothing
        Me.cboApunteTipo.Size = New System.Drawing.Size(134, 22)
        Me.cboApunteTipo.TabIndex = 1
        '
        'cboEstatus
        '
        Me.cboEstatus.BackColor = System.Drawing.Color.Transparent
        Me.cboEstatus.EsDroppedDown = False
        Me.cboEstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEstatus.HeightFixed = 22
        Me.cboEstatus.Icono = Nothing
        Me.cboEstatus.ItemHeight = 17
        Me.cboEstatus.Location = New System.Drawing.Point(482, 133)
        Me.cboEstatus.Name = "cboEstatus"
        Me.cboEstatus.NroItemsMostrar = 8
        Me.cboEstatus.SelectedIndex = -1
        Me.cboEstatus.SelectedItem = Nothing
        Me.cboEstatus.Size = New System.Drawing.Size(136, 22)
        Me.cboEstatus.TabIndex = 2
        '
        'cboEntidadTipo
        '
        Me.cboEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadTipo.EsDroppedDown = False
        Me.cboEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadTipo.HeightFixed = 22
        Me.cboEntidadTipo.Icono = Nothing
        Me.cboEntidadTipo.ItemHeight = 17
        Me.cboEntidadTipo.Location = New System.Drawing.Point(28, 241)
        Me.cboEntidadTipo.Name = "cboEntidadTipo"
        Me.cboEntidadTipo.NroItemsMostrar = 8
        Me.cboEntidadTipo.SelectedIndex = -1
        Me.cboEntidadTipo.SelectedItem = Nothing
        Me.cboEntidadTipo.Size = New System.Drawing.Size(131, 22)
        Me.cboEntidadTipo.TabIndex = 8
        '
        'cboClienteProveedor
        '
        Me.cboClienteProveedor.BackColor = System.Drawing.Color.Transparent
        Me.cboClienteProveedor.EsDroppedDown = False
        Me.cboClienteProveedor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClienteProveedor.HeightFixed = 22
        Me.cboClienteProveedor.Icono = Nothing
        Me.cboClienteProveedor.ItemHeight = 17
        Me.cboClienteProveedor.Location = New System.Drawing.Point(300, 201)
        Me.cboClienteProveedor.Name = "cboClienteProveedor"
        Me.cboClienteProveedor.NroItemsMostrar = 15
        Me.cboClienteProveedor.SelectedIndex = -1
        Me.cboClienteProveedor.SelectedItem = Nothing
        Me.cboClienteProveedor.Size = New System.Drawing.Size(172, 22)
        Me.cboClienteProveedor.TabIndex = 6
        '
        'btnAgregarClienteOProveedor
        '
        Me.btnAgregarClienteOProveedor.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregarClienteOProveedor.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAgregarClienteOProveedor.BorderWidth = 1
        Me.btnAgregarClienteOProveedor.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAgregarClienteOProveedor.ButtonImage = Nothing
        Me.btnAgregarClienteOProveedor.ButtonImageDisabled = Nothing
        Me.btnAgregarClienteOProveedor.ButtonText = "+"
        Me.btnAgregarClienteOProveedor.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAgregarClienteOProveedor.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAgregarClienteOProveedor.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarClienteOProveedor.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAgregarClienteOProveedor.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnAgregarClienteOProveedor.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarClienteOProveedor.IsSelected = False
        Me.btnAgregarClienteOProveedor.Location = New System.Drawing.Point(505, 200)
        Me.btnAgregarClienteOProveedor.Name = "btnAgregarClienteOProveedor"
        Me.btnAgregarClienteOProveedor.RadiusLowerCorners = 8.0R
        Me.btnAgregarClienteOProveedor.RadiusUpperCorners = 8.0R
        Me.btnAgregarClienteOProveedor.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAgregarClienteOProveedor.ShowFocusedRectangle = True
        Me.btnAgregarClienteOProveedor.ShowRightBorder = True
        Me.btnAgregarClienteOProveedor.Size = New System.Drawing.Size(30, 22)
        Me.btnAgregarClienteOProveedor.TabIndex = 7
        '
        'dtpFecha
        '
        Me.dtpFecha.BackColor = System.Drawing.Color.Transparent
        Me.dtpFecha.CalendarioRelacionado = Nothing
        Me.dtpFecha.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpFecha.DiaSelecionado = New Date(2010, 1, 17, 0, 0, 0, 0)
        Me.dtpFecha.FechaMax = New Date(CType(0, Long))
        Me.dtpFecha.FechaMin = New Date(CType(0, Long))
        Me.dtpFecha.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.HeightFixed = 22
        Me.dtpFecha.Location = New System.Drawing.Point(70, 133)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.SabadoEsDiaNoLaboral = True
        Me.dtpFecha.Size = New System.Drawing.Size(198, 22)
        Me.dtpFecha.TabIndex = 0
        '
        'cboEntidadDestino
        '
        Me.cboEntidadDestino.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadDestino.EsDroppedDown = False
        Me.cboEntidadDestino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadDestino.HeightFixed = 22
        Me.cboEntidadDestino.Icono = Nothing
        Me.cboEntidadDestino.ItemHeight = 17
        Me.cboEntidadDestino.Location = New System.Drawing.Point(254, 269)
        Me.cboEntidadDestino.Name = "cboEntidadDestino"
        Me.cboEntidadDestino.NroItemsMostrar = 8
        Me.cboEntidadDestino.SelectedIndex = -1
        Me.cboEntidadDestino.SelectedItem = Nothing
        Me.cboEntidadDestino.Size = New System.Drawing.Size(131, 22)
        Me.cboEntidadDestino.TabIndex = 10
        '
        'cboEntidadOrigen
        '
        Me.cboEntidadOrigen.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadOrigen.EsDroppedDown = False
        Me.cboEntidadOrigen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadOrigen.HeightFixed = 22
        Me.cboEntidadOrigen.Icono = Nothing
        Me.cboEntidadOrigen.ItemHeight = 17
        Me.cboEntidadOrigen.Location = New System.Drawing.Point(205, 260)
        Me.cboEntidadOrigen.Name = "cboEntidadOrigen"
        Me.cboEntidadOrigen.NroItemsMostrar = 8
        Me.cboEntidadOrigen.SelectedIndex = -1
        Me.cboEntidadOrigen.SelectedItem = Nothing
        Me.cboEntidadOrigen.Size = New System.Drawing.Size(131, 22)
        Me.cboEntidadOrigen.TabIndex = 9
        Me.cboEntidadOrigen.Visible = False
        '
        'cbeConcepto
        '
        Me.cbeConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cbeConcepto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbeConcepto.HeightFixed = 22
        Me.cbeConcepto.IgnorarCopia = False
        Me.cbeConcepto.ItemHeight = 17
        Me.cbeConcepto.Location = New System.Drawing.Point(53, 188)
        Me.cbeConcepto.MaxLength = 32767
        Me.cbeConcepto.Name = "cbeConcepto"
        Me.cbeConcepto.NroItemsMostrar = 15
        Me.cbeConcepto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.cbeConcepto.SelectionLength = 0
        Me.cbeConcepto.SelectionStart = 0
        Me.cbeConcepto.Size = New System.Drawing.Size(172, 22)
        Me.cbeConcepto.TabIndex = 3
        Me.cbeConcepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'cboConcepto
        '
        Me.cboConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cboConcepto.EsDroppedDown = False
        Me.cboConcepto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboConcepto.HeightFixed = 22
        Me.cboConcepto.Icono = Nothing
        Me.cboConcepto.ItemHeight = 17
        Me.cboConcepto.Location = New System.Drawing.Point(70, 173)
        Me.cboConcepto.Name = "cboConcepto"
        Me.cboConcepto.NroItemsMostrar = 15
        Me.cboConcepto.SelectedIndex = -1
        Me.cboConcepto.SelectedItem = Nothing
        Me.cboConcepto.Size = New System.Drawing.Size(179, 22)
        Me.cboConcepto.TabIndex = 4
        '
        'btnAgregarConcepto
        '
        Me.btnAgregarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.btnAgregarConcepto.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(149, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.btnAgregarConcepto.BorderWidth = 1
        Me.btnAgregarConcepto.ButtonFont = New System.Drawing.Font("Arial", 9.75!)
        Me.btnAgregarConcepto.ButtonImage = Nothing
        Me.btnAgregarConcepto.ButtonImageDisabled = Nothing
        Me.btnAgregarConcepto.ButtonText = "+"
        Me.btnAgregarConcepto.FillColor1 = System.Drawing.Color.WhiteSmoke
        Me.btnAgregarConcepto.FillColor2 = System.Drawing.Color.Gainsboro
        Me.btnAgregarConcepto.FillColorHoover1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAgregarConcepto.FillColorHoover2 = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.btnAgregarConcepto.FillColorMouseDown1 = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarConcepto.FillColorMouseDown2 = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarConcepto.FillColorSelected1 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAgregarConcepto.FillColorSelected2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarConcepto.FillGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAgregarConcepto.FixedSize = New System.Drawing.Size(30, 22)
        Me.btnAgregarConcepto.FocusedRectangleColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAgregarConcepto.IsSelected = False
        Me.btnAgregarConcepto.Location = New System.Drawing.Point(238, 200)
        Me.btnAgregarConcepto.Name = "btnAgregarConcepto"
        Me.btnAgregarConcepto.RadiusLowerCorners = 8.0R
        Me.btnAgregarConcepto.RadiusUpperCorners = 8.0R
        Me.btnAgregarConcepto.ShortKey = System.Windows.Forms.Keys.None
        Me.btnAgregarConcepto.ShowFocusedRectangle = True
        Me.btnAgregarConcepto.ShowRightBorder = True
        Me.btnAgregarConcepto.Size = New System.Drawing.Size(30, 22)
        Me.btnAgregarConcepto.TabIndex = 5
        '
        'frmApunteAgregarEditarVisualizar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(775, 504)
        Me.Controls.Add(Me.btnAgregarConcepto)
        Me.Controls.Add(Me.cboConcepto)
        Me.Controls.Add(Me.cbeConcepto)
        Me.Controls.Add(Me.cboEntidadOrigen)
        Me.Controls.Add(Me.cboEntidadDestino)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.btnAgregarClienteOProveedor)
        Me.Controls.Add(Me.cboClienteProveedor)
        Me.Controls.Add(Me.cboEntidadTipo)
        Me.Controls.Add(Me.cboEstatus)
        Me.Controls.Add(Me.cboApunteTipo)
        Me.Controls.Add(Me.txtNroPlan)
        Me.Controls.Add(Me.txtFactura)
        Me.Controls.Add(Me.txtSaldo)
        Me.Controls.Add(Me.txtNotas)
        Me.Name = "frmApunteAgregarEditarVisualizar"
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.txtSaldo, 0)
        Me.Controls.SetChildIndex(Me.txtFactura, 0)
        Me.Controls.SetChildIndex(Me.txtNroPlan, 0)
        Me.Controls.SetChildIndex(Me.cboApunteTipo, 0)
        Me.Controls.SetChildIndex(Me.cboEstatus, 0)
        Me.Controls.SetChildIndex(Me.cboEntidadTipo, 0)
        Me.Controls.SetChildIndex(Me.cboClienteProveedor, 0)
        Me.Controls.SetChildIndex(Me.btnAgregarClienteOProveedor, 0)
        Me.Controls.SetChildIndex(Me.dtpFecha, 0)
        Me.Controls.SetChildIndex(Me.cboEntidadDestino, 0)
        Me.Controls.SetChildIndex(Me.cboEntidadOrigen, 0)
        Me.Controls.SetChildIndex(Me.cbeConcepto, 0)
        Me.Controls.SetChildIndex(Me.cboConcepto, 0)
        Me.Controls.SetChildIndex(Me.btnAgregarConcepto, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents txtSaldo As MimeNix.GTTextBox
    Friend WithEvents txtFactura As MimeNix.GTTextBox
    Friend WithEvents txtNroPlan As MimeNix.GTTextBox
    Friend WithEvents cboApunteTipo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboEstatus As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboEntidadTipo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboClienteProveedor As MimeNix.GTComboBoxDropDownList
    Friend WithEvents btnAgregarClienteOProveedor As MimeNix.GTBotonPantalla
    Friend WithEvents dtpFecha As MimeNix.GTComboBoxCalendario
    Friend WithEvents cboEntidadDestino As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboEntidadOrigen As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cbeConcepto As MimeNix.GTComboBoxEscribir
    Friend WithEvents cboConcepto As MimeNix.GTComboBoxDropDownList
    Friend WithEvents btnAgregarConcepto As MimeNix.GTBotonPantalla

End Class

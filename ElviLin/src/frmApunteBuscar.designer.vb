<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApunteBuscar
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
        Me.dtpFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.dtpFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.txtConcepto = New MimeNix.GTTextBox
        Me.txtFactura = New MimeNix.GTTextBox
        Me.txtSaldoApuntes = New MimeNix.GTTextBox
        Me.txtNotas = New MimeNix.GTTextBoxMultiline
        Me.cbcCliente = New MimeNix.GTComboBoxCheck
        Me.cbcApunteTipo = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.cbcProveedor = New MimeNix.GTComboBoxCheck
        Me.cbcEstatus = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadOrigen = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadDestino = New MimeNix.GTComboBoxCheck
        Me.cbcConcepto = New MimeNix.GTComboBoxCheck
        Me.SuspendLayout()
        '
        'dtpFechaUltimo
        '
        Me.dtpFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.ENIGUAL
        Me.dtpFechaUltimo.DiaSelecionado = New Date(2010, 1, 13, 0, 0, 0, 0)
        Me.dtpFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaUltimo.HeightFixed = 22
        Me.dtpFechaUltimo.Location = New System.Drawing.Point(203, 45)
        Me.dtpFechaUltimo.Name = "dtpFechaUltimo"
        Me.dtpFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpFechaUltimo.Size = New System.Drawing.Size(147, 22)
        Me.dtpFechaUltimo.TabIndex = 1
        '
        'dtpFechaInicial
        '
        Me.dtpFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.ENIGUAL
        Me.dtpFechaInicial.DiaSelecionado = New Date(2010, 1, 13, 0, 0, 0, 0)
        Me.dtpFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaInicial.HeightFixed = 22
        Me.dtpFechaInicial.Location = New System.Drawing.Point(40, 45)
        Me.dtpFechaInicial.Name = "dtpFechaInicial"
        Me.dtpFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpFechaInicial.Size = New System.Drawing.Size(147, 22)
        Me.dtpFechaInicial.TabIndex = 0
        '
        'txtConcepto
        '
        Me.txtConcepto.BackColor = System.Drawing.Color.Transparent
        Me.txtConcepto.IgnorarCopia = False
        Me.txtConcepto.Location = New System.Drawing.Point(40, 145)
        Me.txtConcepto.MaxLength = 32767
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtConcepto.SelectionLength = 0
        Me.txtConcepto.SelectionStart = 0
        Me.txtConcepto.Size = New System.Drawing.Size(238, 22)
        Me.txtConcepto.TabIndex = 6
        Me.txtConcepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtFactura
        '
        Me.txtFactura.BackColor = System.Drawing.Color.Transparent
        Me.txtFactura.IgnorarCopia = False
        Me.txtFactura.Location = New System.Drawing.Point(373, 95)
        Me.txtFactura.MaxLength = 32767
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFactura.SelectionLength = 0
        Me.txtFactura.SelectionStart = 0
        Me.txtFactura.Size = New System.Drawing.Size(172, 22)
        Me.txtFactura.TabIndex = 5
        Me.txtFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtSaldoApuntes
        '
        Me.txtSaldoApuntes.BackColor = System.Drawing.Color.Transparent
        Me.txtSaldoApuntes.IgnorarCopia = False
        Me.txtSaldoApuntes.Location = New System.Drawing.Point(203, 95)
        Me.txtSaldoApuntes.MaxLength = 32767
        Me.txtSaldoApuntes.Name = "txtSaldoApuntes"
        Me.txtSaldoApuntes.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSaldoApuntes.SelectionLength = 0
        Me.txtSaldoApuntes.SelectionStart = 0
        Me.txtSaldoApuntes.Size = New System.Drawing.Size(152, 22)
        Me.txtSaldoApuntes.TabIndex = 4
        Me.txtSaldoApuntes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(40, 295)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(505, 54)
        Me.txtNotas.TabIndex = 13
        '
        'cbcCliente
        '
        Me.cbcCliente.BackColor = System.Drawing.Color.Transparent
        Me.cbcCliente.EsDroppedDown = False
        Me.cbcCliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcCliente.HeightFixed = 22
        Me.cbcCliente.ItemHeight = 17
        Me.cbcCliente.ItemTodosMostrar = False
        Me.cbcCliente.ItemTodosTexto = "[Todos]"
        Me.cbcCliente.Location = New System.Drawing.Point(40, 190)
        Me.cbcCliente.MostrarTextoDinamicamente = True
        Me.cbcCliente.Name = "cbcCliente"
        Me.cbcCliente.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcCliente.NroItemsMostrar = 8
        Me.cbcCliente.Size = New System.Drawing.Size(238, 22)
        Me.cbcCliente.TabIndex = 8
        '
        'cbcApunteTipo
        '
        Me.cbcApunteTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcApunteTipo.EsDroppedDown = False
        Me.cbcApunteTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcApunteTipo.HeightFixed = 22
        Me.cbcApunteTipo.ItemHeight = 17
        Me.cbcApunteTipo.ItemTodosMostrar = False
        Me.cbcApunteTipo.ItemTodosTexto = "[Todos]"
        Me.cbcApunteTipo.Location = New System.Drawing.Point(373, 45)
        Me.cbcApunteTipo.MostrarTextoDinamicamente = True
        Me.cbcApunteTipo.Name = "cbcApunteTipo"
        Me.cbcApunteTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcApunteTipo.NroItemsMostrar = 8
        Me.cbcApunteTipo.Size = New System.Drawing.Size(172, 22)
        Me.cbcApunteTipo.TabIndex = 2
        '
        'cbcEntidadTipo
        '
        Me.cbcEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadTipo.EsDroppedDown = False
        Me.cbcEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadTipo.HeightFixed = 22
        Me.cbcEntidadTipo.ItemHeight = 17
        Me.cbcEntidadTipo.ItemTodosMostrar = False
        Me.cbcEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadTipo.Location = New System.Drawing.Point(42, 241)
        Me.cbcEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcEntidadTipo.Name = "cbcEntidadTipo"
        Me.cbcEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadTipo.NroItemsMostrar = 8
        Me.cbcEntidadTipo.Size = New System.Drawing.Size(145, 22)
        Me.cbcEntidadTipo.TabIndex = 10
        '
        'cbcProveedor
        '
        Me.cbcProveedor.BackColor = System.Drawing.Color.Transparent
        Me.cbcProveedor.EsDroppedDown = False
        Me.cbcProveedor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcProveedor.HeightFixed = 22
        Me.cbcProveedor.ItemHeight = 17
        Me.cbcProveedor.ItemTodosMostrar = False
        Me.cbcProveedor.ItemTodosTexto = "[Todos]"
        Me.cbcProveedor.Location = New System.Drawing.Point(306, 190)
        Me.cbcProveedor.MostrarTextoDinamicamente = True
        Me.cbcProveedor.Name = "cbcProveedor"
        Me.cbcProveedor.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcProveedor.NroItemsMostrar = 8
        Me.cbcProveedor.Size = New System.Drawing.Size(239, 22)
        Me.cbcProveedor.TabIndex = 9
        '
        'cbcEstatus
        '
        Me.cbcEstatus.BackColor = System.Drawing.Color.Transparent
        Me.cbcEstatus.EsDroppedDown = False
        Me.cbcEstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEstatus.HeightFixed = 22
        Me.cbcEstatus.ItemHeight = 17
        Me.cbcEstatus.ItemTodosMostrar = False
        Me.cbcEstatus.ItemTodosTexto = "[Todos]"
        Me.cbcEstatus.Location = New System.Drawing.Point(42, 95)
        Me.cbcEstatus.MostrarTextoDinamicamente = True
        Me.cbcEstatus.Name = "cbcEstatus"
        Me.cbcEstatus.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEstatus.NroItemsMostrar = 8
        Me.cbcEstatus.Size = New System.Drawing.Size(145, 22)
        Me.cbcEstatus.TabIndex = 3
        '
        'cbcEntidadOrigen
        '
        Me.cbcEntidadOrigen.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadOrigen.EsDroppedDown = False
        Me.cbcEntidadOrigen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadOrigen.HeightFixed = 22
        Me.cbcEntidadOrigen.ItemHeight = 17
        Me.cbcEntidadOrigen.ItemTodosMostrar = False
        Me.cbcEntidadOrigen.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadOrigen.Location = New System.Drawing.Point(226, 241)
        Me.cbcEntidadOrigen.MostrarTextoDinamicamente = True
        Me.cbcEntidadOrigen.Name = "cbcEntidadOrigen"
        Me.cbcEntidadOrigen.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadOrigen.NroItemsMostrar = 8
        Me.cbcEntidadOrigen.Size = New System.Drawing.Size(145, 22)
        Me.cbcEntidadOrigen.TabIndex = 11
        '
        'cbcEntidadDestino
        '
        Me.cbcEntidadDestino.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadDestino.EsDroppedDown = False
        Me.cbcEntidadDestino.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadDestino.HeightFixed = 22
        Me.cbcEntidadDestino.ItemHeight = 17
        Me.cbcEntidadDestino.ItemTodosMostrar = False
        Me.cbcEntidadDestino.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadDestino.Location = New System.Drawing.Point(400, 241)
        Me.cbcEntidadDestino.MostrarTextoDinamicamente = True
        Me.cbcEntidadDestino.Name = "cbcEntidadDestino"
        Me.cbcEntidadDestino.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadDestino.NroItemsMostrar = 8
        Me.cbcEntidadDestino.Size = New System.Drawing.Size(145, 22)
        Me.cbcEntidadDestino.TabIndex = 12
        '
        'cbcConcepto
        '
        Me.cbcConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cbcConcepto.EsDroppedDown = False
        Me.cbcConcepto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcConcepto.HeightFixed = 22
        Me.cbcConcepto.ItemHeight = 17
        Me.cbcConcepto.ItemTodosMostrar = False
        Me.cbcConcepto.ItemTodosTexto = "[Todos]"
        Me.cbcConcepto.Location = New System.Drawing.Point(306, 145)
        Me.cbcConcepto.MostrarTextoDinamicamente = True
        Me.cbcConcepto.Name = "cbcConcepto"
        Me.cbcConcepto.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcConcepto.NroItemsMostrar = 8
        Me.cbcConcepto.Size = New System.Drawing.Size(239, 22)
        Me.cbcConcepto.TabIndex = 7
        '
        'frmApunteBuscar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(597, 439)
        Me.Controls.Add(Me.cbcConcepto)
        Me.Controls.Add(Me.cbcEntidadDestino)
        Me.Controls.Add(Me.cbcEntidadOrigen)
        Me.Controls.Add(Me.cbcEstatus)
        Me.Controls.Add(Me.cbcProveedor)
        Me.Controls.Add(Me.cbcEntidadTipo)
        Me.Controls.Add(Me.cbcApunteTipo)
        Me.Controls.Add(Me.cbcCliente)
        Me.Controls.Add(Me.dtpFechaUltimo)
        Me.Controls.Add(Me.dtpFechaInicial)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.txtFactura)
        Me.Controls.Add(Me.txtSaldoApuntes)
        Me.Controls.Add(Me.txtNotas)
        Me.Name = "frmApunteBuscar"
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.txtSaldoApuntes, 0)
        Me.Controls.SetChildIndex(Me.txtFactura, 0)
        Me.Controls.SetChildIndex(Me.txtConcepto, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaInicial, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaUltimo, 0)
        Me.Controls.SetChildIndex(Me.cbcCliente, 0)
        Me.Controls.SetChildIndex(Me.cbcApunteTipo, 0)
        Me.Controls.SetChildIndex(Me.cbcEntidadTipo, 0)
        Me.Controls.SetChildIndex(Me.cbcProveedor, 0)
        Me.Controls.SetChildIndex(Me.cbcEstatus, 0)
        Me.Controls.SetChildIndex(Me.cbcEntidadOrigen, 0)
        Me.Controls.SetChildIndex(Me.cbcEntidadDestino, 0)
        Me.Controls.SetChildIndex(Me.cbcConcepto, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpFechaUltimo As MimeNix.GTComboBoxCalendario
    Friend WithEvents dtpFechaInicial As MimeNix.GTComboBoxCalendario
    Friend WithEvents txtConcepto As MimeNix.GTTextBox
    Friend WithEvents txtFactura As MimeNix.GTTextBox
    Friend WithEvents txtSaldoApuntes As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents cbcCliente As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcApunteTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcProveedor As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEstatus As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadOrigen As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadDestino As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcConcepto As MimeNix.GTComboBoxCheck
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanificacionBuscar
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
        Me.components = New System.ComponentModel.Container
        Me.dtpFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.dtpFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.txtPorcentaje = New MimeNix.GTTextBox
        Me.txtFrequencia = New MimeNix.GTTextBox
        Me.txtConcepto = New MimeNix.GTTextBox
        Me.txtApuntesEnPlan = New MimeNix.GTTextBox
        Me.txtFactura = New MimeNix.GTTextBox
        Me.txtSaldoApuntes = New MimeNix.GTTextBox
        Me.txtNotas = New MimeNix.GTTextBoxMultiline
        Me.tmrFechaUltimoHack = New System.Windows.Forms.Timer(Me.components)
        Me.cbcCliente = New MimeNix.GTComboBoxCheck
        Me.cbcApunteTipo = New MimeNix.GTComboBoxCheck
        Me.cbcPlanTipo = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.cbcProveedor = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadDestino = New MimeNix.GTComboBoxCheck
        Me.cbcConcepto = New MimeNix.GTComboBoxCheck
        Me.SuspendLayout()
        '
        'dtpFechaUltimo
        '
        Me.dtpFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.Ninguno
        Me.dtpFechaUltimo.DiaSelecionado = New Date(2010, 1, 13, 0, 0, 0, 0)
        Me.dtpFechaUltimo.FechaMax = New Date(0)
        Me.dtpFechaUltimo.FechaMin = New Date(0)
        Me.dtpFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaUltimo.HeightFixed = 22
        Me.dtpFechaUltimo.Location = New System.Drawing.Point(485, 45)
        Me.dtpFechaUltimo.Name = "dtpFechaUltimo"
        Me.dtpFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpFechaUltimo.Size = New System.Drawing.Size(147, 22)
        Me.dtpFechaUltimo.TabIndex = 3
        '
        'dtpFechaInicial
        '
        Me.dtpFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.Ninguno
        Me.dtpFechaInicial.DiaSelecionado = New Date(2010, 1, 13, 0, 0, 0, 0)
        Me.dtpFechaInicial.FechaMax = New Date(0)
        Me.dtpFechaInicial.FechaMin = New Date(0)
        Me.dtpFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaInicial.HeightFixed = 22
        Me.dtpFechaInicial.Location = New System.Drawing.Point(315, 45)
        Me.dtpFechaInicial.Name = "dtpFechaInicial"
        Me.dtpFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpFechaInicial.Size = New System.Drawing.Size(147, 22)
        Me.dtpFechaInicial.TabIndex = 2
        '
        'txtPorcentaje
        '
        Me.txtPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.txtPorcentaje.IgnorarCopia = False
        Me.txtPorcentaje.Location = New System.Drawing.Point(499, 215)
        Me.txtPorcentaje.MaxLength = 32767
        Me.txtPorcentaje.Name = "txtPorcentaje"
        Me.txtPorcentaje.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPorcentaje.SelectionLength = 0
        Me.txtPorcentaje.SelectionStart = 0
        Me.txtPorcentaje.Size = New System.Drawing.Size(63, 22)
        Me.txtPorcentaje.TabIndex = 13
        Me.txtPorcentaje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrequencia
        '
        Me.txtFrequencia.BackColor = System.Drawing.Color.Transparent
        Me.txtFrequencia.IgnorarCopia = False
        Me.txtFrequencia.Location = New System.Drawing.Point(227, 45)
        Me.txtFrequencia.MaxLength = 32767
        Me.txtFrequencia.Name = "txtFrequencia"
        Me.txtFrequencia.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFrequencia.SelectionLength = 0
        Me.txtFrequencia.SelectionStart = 0
        Me.txtFrequencia.Size = New System.Drawing.Size(60, 22)
        Me.txtFrequencia.TabIndex = 1
        Me.txtFrequencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtConcepto
        '
        Me.txtConcepto.BackColor = System.Drawing.Color.Transparent
        Me.txtConcepto.IgnorarCopia = False
        Me.txtConcepto.Location = New System.Drawing.Point(241, 101)
        Me.txtConcepto.MaxLength = 32767
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtConcepto.SelectionLength = 0
        Me.txtConcepto.SelectionStart = 0
        Me.txtConcepto.Size = New System.Drawing.Size(221, 22)
        Me.txtConcepto.TabIndex = 6
        Me.txtConcepto.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtApuntesEnPlan
        '
        Me.txtApuntesEnPlan.BackColor = System.Drawing.Color.Transparent
        Me.txtApuntesEnPlan.IgnorarCopia = False
        Me.txtApuntesEnPlan.Location = New System.Drawing.Point(644, 45)
        Me.txtApuntesEnPlan.MaxLength = 32767
        Me.txtApuntesEnPlan.Name = "txtApuntesEnPlan"
        Me.txtApuntesEnPlan.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtApuntesEnPlan.SelectionLength = 0
        Me.txtApuntesEnPlan.SelectionStart = 0
        Me.txtApuntesEnPlan.Size = New System.Drawing.Size(84, 22)
        Me.txtApuntesEnPlan.TabIndex = 4
        Me.txtApuntesEnPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFactura
        '
        Me.txtFactura.BackColor = System.Drawing.Color.Transparent
        Me.txtFactura.IgnorarCopia = False
        Me.txtFactura.Location = New System.Drawing.Point(618, 215)
        Me.txtFactura.MaxLength = 32767
        Me.txtFactura.Name = "txtFactura"
        Me.txtFactura.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFactura.SelectionLength = 0
        Me.txtFactura.SelectionStart = 0
        Me.txtFactura.Size = New System.Drawing.Size(84, 22)
        Me.txtFactura.TabIndex = 14
        Me.txtFactura.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'txtSaldoApuntes
        '
        Me.txtSaldoApuntes.BackColor = System.Drawing.Color.Transparent
        Me.txtSaldoApuntes.IgnorarCopia = False
        Me.txtSaldoApuntes.Location = New System.Drawing.Point(391, 215)
        Me.txtSaldoApuntes.MaxLength = 32767
        Me.txtSaldoApuntes.Name = "txtSaldoApuntes"
        Me.txtSaldoApuntes.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSaldoApuntes.SelectionLength = 0
        Me.txtSaldoApuntes.SelectionStart = 0
        Me.txtSaldoApuntes.Size = New System.Drawing.Size(72, 22)
        Me.txtSaldoApuntes.TabIndex = 12
        Me.txtSaldoApuntes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNotas
        '
        Me.txtNotas.AutoSizeHeight = False
        Me.txtNotas.BackColor = System.Drawing.Color.Transparent
        Me.txtNotas.Location = New System.Drawing.Point(36, 267)
        Me.txtNotas.MaxLength = 32767
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotas.RaiseEnter = True
        Me.txtNotas.SelectionLength = 0
        Me.txtNotas.SelectionStart = 0
        Me.txtNotas.Size = New System.Drawing.Size(692, 54)
        Me.txtNotas.TabIndex = 15
        '
        'tmrFechaUltimoHack
        '
        Me.tmrFechaUltimoHack.Interval = 20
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
        Me.cbcCliente.Location = New System.Drawing.Point(40, 160)
        Me.cbcCliente.MostrarTextoDinamicamente = True
        Me.cbcCliente.Name = "cbcCliente"
        Me.cbcCliente.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcCliente.NroItemsMostrar = 8
        Me.cbcCliente.Size = New System.Drawing.Size(322, 22)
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
        Me.cbcApunteTipo.Location = New System.Drawing.Point(40, 101)
        Me.cbcApunteTipo.MostrarTextoDinamicamente = True
        Me.cbcApunteTipo.Name = "cbcApunteTipo"
        Me.cbcApunteTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcApunteTipo.NroItemsMostrar = 8
        Me.cbcApunteTipo.Size = New System.Drawing.Size(172, 22)
        Me.cbcApunteTipo.TabIndex = 5
        '
        'cbcPlanTipo
        '
        Me.cbcPlanTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcPlanTipo.EsDroppedDown = False
        Me.cbcPlanTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPlanTipo.HeightFixed = 22
        Me.cbcPlanTipo.ItemHeight = 17
        Me.cbcPlanTipo.ItemTodosMostrar = False
        Me.cbcPlanTipo.ItemTodosTexto = "[Todos]"
        Me.cbcPlanTipo.Location = New System.Drawing.Point(37, 45)
        Me.cbcPlanTipo.MostrarTextoDinamicamente = True
        Me.cbcPlanTipo.Name = "cbcPlanTipo"
        Me.cbcPlanTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPlanTipo.NroItemsMostrar = 8
        Me.cbcPlanTipo.Size = New System.Drawing.Size(172, 22)
        Me.cbcPlanTipo.TabIndex = 0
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
        Me.cbcEntidadTipo.Location = New System.Drawing.Point(38, 215)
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
        Me.cbcProveedor.Location = New System.Drawing.Point(391, 160)
        Me.cbcProveedor.MostrarTextoDinamicamente = True
        Me.cbcProveedor.Name = "cbcProveedor"
        Me.cbcProveedor.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcProveedor.NroItemsMostrar = 8
        Me.cbcProveedor.Size = New System.Drawing.Size(337, 22)
        Me.cbcProveedor.TabIndex = 9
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
        Me.cbcEntidadDestino.Location = New System.Drawing.Point(217, 215)
        Me.cbcEntidadDestino.MostrarTextoDinamicamente = True
        Me.cbcEntidadDestino.Name = "cbcEntidadDestino"
        Me.cbcEntidadDestino.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadDestino.NroItemsMostrar = 8
        Me.cbcEntidadDestino.Size = New System.Drawing.Size(145, 22)
        Me.cbcEntidadDestino.TabIndex = 11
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
        Me.cbcConcepto.Location = New System.Drawing.Point(485, 101)
        Me.cbcConcepto.MostrarTextoDinamicamente = True
        Me.cbcConcepto.Name = "cbcConcepto"
        Me.cbcConcepto.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcConcepto.NroItemsMostrar = 8
        Me.cbcConcepto.Size = New System.Drawing.Size(239, 22)
        Me.cbcConcepto.TabIndex = 7
        '
        'frmPlanificacionBuscar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(776, 367)
        Me.Controls.Add(Me.cbcConcepto)
        Me.Controls.Add(Me.cbcEntidadDestino)
        Me.Controls.Add(Me.cbcProveedor)
        Me.Controls.Add(Me.cbcEntidadTipo)
        Me.Controls.Add(Me.cbcPlanTipo)
        Me.Controls.Add(Me.cbcApunteTipo)
        Me.Controls.Add(Me.cbcCliente)
        Me.Controls.Add(Me.dtpFechaUltimo)
        Me.Controls.Add(Me.dtpFechaInicial)
        Me.Controls.Add(Me.txtPorcentaje)
        Me.Controls.Add(Me.txtFrequencia)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.txtApuntesEnPlan)
        Me.Controls.Add(Me.txtFactura)
        Me.Controls.Add(Me.txtSaldoApuntes)
        Me.Controls.Add(Me.txtNotas)
        Me.Name = "frmPlanificacionBuscar"
        Me.Controls.SetChildIndex(Me.txtNotas, 0)
        Me.Controls.SetChildIndex(Me.txtSaldoApuntes, 0)
        Me.Controls.SetChildIndex(Me.txtFactura, 0)
        Me.Controls.SetChildIndex(Me.txtApuntesEnPlan, 0)
        Me.Controls.SetChildIndex(Me.txtConcepto, 0)
        Me.Controls.SetChildIndex(Me.txtFrequencia, 0)
        Me.Controls.SetChildIndex(Me.txtPorcentaje, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaInicial, 0)
        Me.Controls.SetChildIndex(Me.dtpFechaUltimo, 0)
        Me.Controls.SetChildIndex(Me.cbcCliente, 0)
        Me.Controls.SetChildIndex(Me.cbcApunteTipo, 0)
        Me.Controls.SetChildIndex(Me.cbcPlanTipo, 0)
        Me.Controls.SetChildIndex(Me.cbcEntidadTipo, 0)
        Me.Controls.SetChildIndex(Me.cbcProveedor, 0)
        Me.Controls.SetChildIndex(Me.cbcEntidadDestino, 0)
        Me.Controls.SetChildIndex(Me.cbcConcepto, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpFechaUltimo As MimeNix.GTComboBoxCalendario
    Friend WithEvents dtpFechaInicial As MimeNix.GTComboBoxCalendario
    Friend WithEvents txtPorcentaje As MimeNix.GTTextBox
    Friend WithEvents txtFrequencia As MimeNix.GTTextBox
    Friend WithEvents txtConcepto As MimeNix.GTTextBox
    Friend WithEvents txtApuntesEnPlan As MimeNix.GTTextBox
    Friend WithEvents txtFactura As MimeNix.GTTextBox
    Friend WithEvents txtSaldoApuntes As MimeNix.GTTextBox
    Friend WithEvents txtNotas As MimeNix.GTTextBoxMultiline
    Friend WithEvents tmrFechaUltimoHack As System.Windows.Forms.Timer
    Friend WithEvents cbcCliente As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcApunteTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcPlanTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcProveedor As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadDestino As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcConcepto As MimeNix.GTComboBoxCheck
End Class

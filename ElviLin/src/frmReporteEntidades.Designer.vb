<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteEntidades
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
        Me.cboReportesTesoreria = New MimeNix.GTComboBoxDropDownList()
        Me.cboOrientacion = New MimeNix.GTComboBoxDropDownList()
        Me.cboColoresNegativos = New MimeNix.GTComboBoxDropDownList()
        Me.panEntidadesSumarial = New MimeNix.DALNENIAPanelDoubleBuffered()
        Me.cbcEntidadesSumarialEntidad = New MimeNix.GTComboBoxCheck()
        Me.cbcEntidadesSumarialEntidadTipo = New MimeNix.GTComboBoxCheck()
        Me.dtpEntidadesSumarialFechaInicial = New MimeNix.GTComboBoxCalendario()
        Me.dtpEntidadesSumarialFechaUltimo = New MimeNix.GTComboBoxCalendario()
        Me.cboEntidadesSumarialPeriodo = New MimeNix.GTComboBoxDropDownList()
        Me.panEntidadesDetallado = New MimeNix.DALNENIAPanelDoubleBuffered()
        Me.cboEntidadesDetalladoIncluyeChart = New MimeNix.GTComboBoxDropDownList()
        Me.cboEntidadesDetalladoVistaTipo = New MimeNix.GTComboBoxDropDownList()
        Me.cbcEntidadesDetalladoEntidad = New MimeNix.GTComboBoxCheck()
        Me.cbcEntidadesDetalladoEntidadTipo = New MimeNix.GTComboBoxCheck()
        Me.dtpEntidadesDetalladoFechaInicial = New MimeNix.GTComboBoxCalendario()
        Me.dtpEntidadesDetalladoFechaUltimo = New MimeNix.GTComboBoxCalendario()
        Me.cboEntidadesDetalladoPeriodo = New MimeNix.GTComboBoxDropDownList()
        Me.cbcEntidadesSumarialProveedores = New MimeNix.GTComboBoxCheck()
        Me.cbcEntidadesSumarialClientes = New MimeNix.GTComboBoxCheck()
        Me.cbcEntidadesDetalladoClientes = New MimeNix.GTComboBoxCheck()
        Me.cbcEntidadesDetalladoProveedores = New MimeNix.GTComboBoxCheck()
        Me.panEntidadesSumarial.SuspendLayout()
        Me.panEntidadesDetallado.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboReportesTesoreria
        '
        Me.cboReportesTesoreria.BackColor = System.Drawing.Color.Transparent
        Me.cboReportesTesoreria.EsDroppedDown = False
        Me.cboReportesTesoreria.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReportesTesoreria.HeightFixed = 22
        Me.cboReportesTesoreria.Icono = Nothing
        Me.cboReportesTesoreria.ItemHeight = 17
        Me.cboReportesTesoreria.Location = New System.Drawing.Point(12, 12)
        Me.cboReportesTesoreria.Name = "cboReportesTesoreria"
        Me.cboReportesTesoreria.NroItemsMostrar = 8
        Me.cboReportesTesoreria.SelectedIndex = -1
        Me.cboReportesTesoreria.SelectedItem = Nothing
        Me.cboReportesTesoreria.Size = New System.Drawing.Size(336, 22)
        Me.cboReportesTesoreria.TabIndex = 0
        '
        'cboOrientacion
        '
        Me.cboOrientacion.BackColor = System.Drawing.Color.Transparent
        Me.cboOrientacion.EsDroppedDown = False
        Me.cboOrientacion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOrientacion.HeightFixed = 22
        Me.cboOrientacion.Icono = Nothing
        Me.cboOrientacion.ItemHeight = 17
        Me.cboOrientacion.Location = New System.Drawing.Point(12, 219)
        Me.cboOrientacion.Name = "cboOrientacion"
        Me.cboOrientacion.NroItemsMostrar = 8
        Me.cboOrientacion.SelectedIndex = -1
        Me.cboOrientacion.SelectedItem = Nothing
        Me.cboOrientacion.Size = New System.Drawing.Size(143, 22)
        Me.cboOrientacion.TabIndex = 998
        '
        'cboColoresNegativos
        '
        Me.cboColoresNegativos.BackColor = System.Drawing.Color.Transparent
        Me.cboColoresNegativos.EsDroppedDown = False
        Me.cboColoresNegativos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboColoresNegativos.HeightFixed = 22
        Me.cboColoresNegativos.Icono = Nothing
        Me.cboColoresNegativos.ItemHeight = 17
        Me.cboColoresNegativos.Location = New System.Drawing.Point(161, 219)
        Me.cboColoresNegativos.Name = "cboColoresNegativos"
        Me.cboColoresNegativos.NroItemsMostrar = 8
        Me.cboColoresNegativos.SelectedIndex = -1
        Me.cboColoresNegativos.SelectedItem = Nothing
        Me.cboColoresNegativos.Size = New System.Drawing.Size(143, 22)
        Me.cboColoresNegativos.TabIndex = 999
        '
        'panEntidadesSumarial
        '
        Me.panEntidadesSumarial.BackColor = System.Drawing.Color.Transparent
        Me.panEntidadesSumarial.Controls.Add(Me.cbcEntidadesSumarialProveedores)
        Me.panEntidadesSumarial.Controls.Add(Me.cbcEntidadesSumarialClientes)
        Me.panEntidadesSumarial.Controls.Add(Me.cbcEntidadesSumarialEntidad)
        Me.panEntidadesSumarial.Controls.Add(Me.cbcEntidadesSumarialEntidadTipo)
        Me.panEntidadesSumarial.Controls.Add(Me.dtpEntidadesSumarialFechaInicial)
        Me.panEntidadesSumarial.Controls.Add(Me.dtpEntidadesSumarialFechaUltimo)
        Me.panEntidadesSumarial.Controls.Add(Me.cboEntidadesSumarialPeriodo)
        Me.panEntidadesSumarial.EsInicializado = False
        Me.panEntidadesSumarial.Location = New System.Drawing.Point(12, 40)
        Me.panEntidadesSumarial.Name = "panEntidadesSumarial"
        Me.panEntidadesSumarial.Size = New System.Drawing.Size(295, 173)
        Me.panEntidadesSumarial.TabIndex = 7
        Me.panEntidadesSumarial.Visible = False
        '
        'cbcEntidadesSumarialEntidad
        '
        Me.cbcEntidadesSumarialEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesSumarialEntidad.EsDroppedDown = False
        Me.cbcEntidadesSumarialEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesSumarialEntidad.HeightFixed = 22
        Me.cbcEntidadesSumarialEntidad.ItemHeight = 17
        Me.cbcEntidadesSumarialEntidad.ItemTodosMostrar = False
        Me.cbcEntidadesSumarialEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesSumarialEntidad.Location = New System.Drawing.Point(149, 112)
        Me.cbcEntidadesSumarialEntidad.MostrarTextoDinamicamente = True
        Me.cbcEntidadesSumarialEntidad.Name = "cbcEntidadesSumarialEntidad"
        Me.cbcEntidadesSumarialEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesSumarialEntidad.NroItemsMostrar = 8
        Me.cbcEntidadesSumarialEntidad.Size = New System.Drawing.Size(143, 22)
        Me.cbcEntidadesSumarialEntidad.TabIndex = 6
        Me.cbcEntidadesSumarialEntidad.Tag2 = Nothing
        '
        'cbcEntidadesSumarialEntidadTipo
        '
        Me.cbcEntidadesSumarialEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesSumarialEntidadTipo.EsDroppedDown = False
        Me.cbcEntidadesSumarialEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesSumarialEntidadTipo.HeightFixed = 22
        Me.cbcEntidadesSumarialEntidadTipo.ItemHeight = 17
        Me.cbcEntidadesSumarialEntidadTipo.ItemTodosMostrar = False
        Me.cbcEntidadesSumarialEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesSumarialEntidadTipo.Location = New System.Drawing.Point(0, 112)
        Me.cbcEntidadesSumarialEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcEntidadesSumarialEntidadTipo.Name = "cbcEntidadesSumarialEntidadTipo"
        Me.cbcEntidadesSumarialEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesSumarialEntidadTipo.NroItemsMostrar = 8
        Me.cbcEntidadesSumarialEntidadTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcEntidadesSumarialEntidadTipo.TabIndex = 5
        Me.cbcEntidadesSumarialEntidadTipo.Tag2 = Nothing
        '
        'dtpEntidadesSumarialFechaInicial
        '
        Me.dtpEntidadesSumarialFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpEntidadesSumarialFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpEntidadesSumarialFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.CalendarioSinRelacion
        Me.dtpEntidadesSumarialFechaInicial.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpEntidadesSumarialFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpEntidadesSumarialFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpEntidadesSumarialFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEntidadesSumarialFechaInicial.HeightFixed = 22
        Me.dtpEntidadesSumarialFechaInicial.Location = New System.Drawing.Point(0, 28)
        Me.dtpEntidadesSumarialFechaInicial.Name = "dtpEntidadesSumarialFechaInicial"
        Me.dtpEntidadesSumarialFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpEntidadesSumarialFechaInicial.Size = New System.Drawing.Size(143, 22)
        Me.dtpEntidadesSumarialFechaInicial.TabIndex = 1
        '
        'dtpEntidadesSumarialFechaUltimo
        '
        Me.dtpEntidadesSumarialFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpEntidadesSumarialFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpEntidadesSumarialFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.CalendarioSinRelacion
        Me.dtpEntidadesSumarialFechaUltimo.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpEntidadesSumarialFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpEntidadesSumarialFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpEntidadesSumarialFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEntidadesSumarialFechaUltimo.HeightFixed = 22
        Me.dtpEntidadesSumarialFechaUltimo.Location = New System.Drawing.Point(149, 28)
        Me.dtpEntidadesSumarialFechaUltimo.Name = "dtpEntidadesSumarialFechaUltimo"
        Me.dtpEntidadesSumarialFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpEntidadesSumarialFechaUltimo.Size = New System.Drawing.Size(143, 22)
        Me.dtpEntidadesSumarialFechaUltimo.TabIndex = 2
        '
        'cboEntidadesSumarialPeriodo
        '
        Me.cboEntidadesSumarialPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadesSumarialPeriodo.EsDroppedDown = False
        Me.cboEntidadesSumarialPeriodo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadesSumarialPeriodo.HeightFixed = 22
        Me.cboEntidadesSumarialPeriodo.Icono = Nothing
        Me.cboEntidadesSumarialPeriodo.ItemHeight = 17
        Me.cboEntidadesSumarialPeriodo.Location = New System.Drawing.Point(0, 0)
        Me.cboEntidadesSumarialPeriodo.Name = "cboEntidadesSumarialPeriodo"
        Me.cboEntidadesSumarialPeriodo.NroItemsMostrar = 8
        Me.cboEntidadesSumarialPeriodo.SelectedIndex = -1
        Me.cboEntidadesSumarialPeriodo.SelectedItem = Nothing
        Me.cboEntidadesSumarialPeriodo.Size = New System.Drawing.Size(292, 22)
        Me.cboEntidadesSumarialPeriodo.TabIndex = 0
        '
        'panEntidadesDetallado
        '
        Me.panEntidadesDetallado.BackColor = System.Drawing.Color.Transparent
        Me.panEntidadesDetallado.Controls.Add(Me.cbcEntidadesDetalladoProveedores)
        Me.panEntidadesDetallado.Controls.Add(Me.cbcEntidadesDetalladoClientes)
        Me.panEntidadesDetallado.Controls.Add(Me.cboEntidadesDetalladoIncluyeChart)
        Me.panEntidadesDetallado.Controls.Add(Me.cboEntidadesDetalladoVistaTipo)
        Me.panEntidadesDetallado.Controls.Add(Me.cbcEntidadesDetalladoEntidad)
        Me.panEntidadesDetallado.Controls.Add(Me.cbcEntidadesDetalladoEntidadTipo)
        Me.panEntidadesDetallado.Controls.Add(Me.dtpEntidadesDetalladoFechaInicial)
        Me.panEntidadesDetallado.Controls.Add(Me.dtpEntidadesDetalladoFechaUltimo)
        Me.panEntidadesDetallado.Controls.Add(Me.cboEntidadesDetalladoPeriodo)
        Me.panEntidadesDetallado.EsInicializado = False
        Me.panEntidadesDetallado.Location = New System.Drawing.Point(312, 40)
        Me.panEntidadesDetallado.Name = "panEntidadesDetallado"
        Me.panEntidadesDetallado.Size = New System.Drawing.Size(295, 173)
        Me.panEntidadesDetallado.TabIndex = 8
        Me.panEntidadesDetallado.Visible = False
        '
        'cboEntidadesDetalladoIncluyeChart
        '
        Me.cboEntidadesDetalladoIncluyeChart.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadesDetalladoIncluyeChart.EsDroppedDown = False
        Me.cboEntidadesDetalladoIncluyeChart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadesDetalladoIncluyeChart.HeightFixed = 22
        Me.cboEntidadesDetalladoIncluyeChart.Icono = Nothing
        Me.cboEntidadesDetalladoIncluyeChart.ItemHeight = 17
        Me.cboEntidadesDetalladoIncluyeChart.Location = New System.Drawing.Point(149, 140)
        Me.cboEntidadesDetalladoIncluyeChart.Name = "cboEntidadesDetalladoIncluyeChart"
        Me.cboEntidadesDetalladoIncluyeChart.NroItemsMostrar = 8
        Me.cboEntidadesDetalladoIncluyeChart.SelectedIndex = -1
        Me.cboEntidadesDetalladoIncluyeChart.SelectedItem = Nothing
        Me.cboEntidadesDetalladoIncluyeChart.Size = New System.Drawing.Size(143, 22)
        Me.cboEntidadesDetalladoIncluyeChart.TabIndex = 8
        '
        'cboEntidadesDetalladoVistaTipo
        '
        Me.cboEntidadesDetalladoVistaTipo.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadesDetalladoVistaTipo.EsDroppedDown = False
        Me.cboEntidadesDetalladoVistaTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadesDetalladoVistaTipo.HeightFixed = 22
        Me.cboEntidadesDetalladoVistaTipo.Icono = Nothing
        Me.cboEntidadesDetalladoVistaTipo.ItemHeight = 17
        Me.cboEntidadesDetalladoVistaTipo.Location = New System.Drawing.Point(0, 140)
        Me.cboEntidadesDetalladoVistaTipo.Name = "cboEntidadesDetalladoVistaTipo"
        Me.cboEntidadesDetalladoVistaTipo.NroItemsMostrar = 8
        Me.cboEntidadesDetalladoVistaTipo.SelectedIndex = -1
        Me.cboEntidadesDetalladoVistaTipo.SelectedItem = Nothing
        Me.cboEntidadesDetalladoVistaTipo.Size = New System.Drawing.Size(143, 22)
        Me.cboEntidadesDetalladoVistaTipo.TabIndex = 7
        '
        'cbcEntidadesDetalladoEntidad
        '
        Me.cbcEntidadesDetalladoEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesDetalladoEntidad.EsDroppedDown = False
        Me.cbcEntidadesDetalladoEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesDetalladoEntidad.HeightFixed = 22
        Me.cbcEntidadesDetalladoEntidad.ItemHeight = 17
        Me.cbcEntidadesDetalladoEntidad.ItemTodosMostrar = False
        Me.cbcEntidadesDetalladoEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesDetalladoEntidad.Location = New System.Drawing.Point(149, 112)
        Me.cbcEntidadesDetalladoEntidad.MostrarTextoDinamicamente = True
        Me.cbcEntidadesDetalladoEntidad.Name = "cbcEntidadesDetalladoEntidad"
        Me.cbcEntidadesDetalladoEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesDetalladoEntidad.NroItemsMostrar = 8
        Me.cbcEntidadesDetalladoEntidad.Size = New System.Drawing.Size(143, 22)
        Me.cbcEntidadesDetalladoEntidad.TabIndex = 6
        Me.cbcEntidadesDetalladoEntidad.Tag2 = Nothing
        '
        'cbcEntidadesDetalladoEntidadTipo
        '
        Me.cbcEntidadesDetalladoEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesDetalladoEntidadTipo.EsDroppedDown = False
        Me.cbcEntidadesDetalladoEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesDetalladoEntidadTipo.HeightFixed = 22
        Me.cbcEntidadesDetalladoEntidadTipo.ItemHeight = 17
        Me.cbcEntidadesDetalladoEntidadTipo.ItemTodosMostrar = False
        Me.cbcEntidadesDetalladoEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesDetalladoEntidadTipo.Location = New System.Drawing.Point(0, 112)
        Me.cbcEntidadesDetalladoEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcEntidadesDetalladoEntidadTipo.Name = "cbcEntidadesDetalladoEntidadTipo"
        Me.cbcEntidadesDetalladoEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesDetalladoEntidadTipo.NroItemsMostrar = 8
        Me.cbcEntidadesDetalladoEntidadTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcEntidadesDetalladoEntidadTipo.TabIndex = 5
        Me.cbcEntidadesDetalladoEntidadTipo.Tag2 = Nothing
        '
        'dtpEntidadesDetalladoFechaInicial
        '
        Me.dtpEntidadesDetalladoFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpEntidadesDetalladoFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpEntidadesDetalladoFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.CalendarioSinRelacion
        Me.dtpEntidadesDetalladoFechaInicial.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpEntidadesDetalladoFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpEntidadesDetalladoFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpEntidadesDetalladoFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEntidadesDetalladoFechaInicial.HeightFixed = 22
        Me.dtpEntidadesDetalladoFechaInicial.Location = New System.Drawing.Point(0, 28)
        Me.dtpEntidadesDetalladoFechaInicial.Name = "dtpEntidadesDetalladoFechaInicial"
        Me.dtpEntidadesDetalladoFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpEntidadesDetalladoFechaInicial.Size = New System.Drawing.Size(143, 22)
        Me.dtpEntidadesDetalladoFechaInicial.TabIndex = 1
        '
        'dtpEntidadesDetalladoFechaUltimo
        '
        Me.dtpEntidadesDetalladoFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpEntidadesDetalladoFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpEntidadesDetalladoFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.CalendarioSinRelacion
        Me.dtpEntidadesDetalladoFechaUltimo.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpEntidadesDetalladoFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpEntidadesDetalladoFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpEntidadesDetalladoFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEntidadesDetalladoFechaUltimo.HeightFixed = 22
        Me.dtpEntidadesDetalladoFechaUltimo.Location = New System.Drawing.Point(149, 28)
        Me.dtpEntidadesDetalladoFechaUltimo.Name = "dtpEntidadesDetalladoFechaUltimo"
        Me.dtpEntidadesDetalladoFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpEntidadesDetalladoFechaUltimo.Size = New System.Drawing.Size(143, 22)
        Me.dtpEntidadesDetalladoFechaUltimo.TabIndex = 2
        '
        'cboEntidadesDetalladoPeriodo
        '
        Me.cboEntidadesDetalladoPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cboEntidadesDetalladoPeriodo.EsDroppedDown = False
        Me.cboEntidadesDetalladoPeriodo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEntidadesDetalladoPeriodo.HeightFixed = 22
        Me.cboEntidadesDetalladoPeriodo.Icono = Nothing
        Me.cboEntidadesDetalladoPeriodo.ItemHeight = 17
        Me.cboEntidadesDetalladoPeriodo.Location = New System.Drawing.Point(0, 0)
        Me.cboEntidadesDetalladoPeriodo.Name = "cboEntidadesDetalladoPeriodo"
        Me.cboEntidadesDetalladoPeriodo.NroItemsMostrar = 8
        Me.cboEntidadesDetalladoPeriodo.SelectedIndex = -1
        Me.cboEntidadesDetalladoPeriodo.SelectedItem = Nothing
        Me.cboEntidadesDetalladoPeriodo.Size = New System.Drawing.Size(292, 22)
        Me.cboEntidadesDetalladoPeriodo.TabIndex = 0
        '
        'cbcEntidadesSumarialProveedores
        '
        Me.cbcEntidadesSumarialProveedores.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesSumarialProveedores.EsDroppedDown = False
        Me.cbcEntidadesSumarialProveedores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesSumarialProveedores.HeightFixed = 22
        Me.cbcEntidadesSumarialProveedores.ItemHeight = 17
        Me.cbcEntidadesSumarialProveedores.ItemTodosMostrar = False
        Me.cbcEntidadesSumarialProveedores.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesSumarialProveedores.Location = New System.Drawing.Point(1, 84)
        Me.cbcEntidadesSumarialProveedores.MostrarTextoDinamicamente = True
        Me.cbcEntidadesSumarialProveedores.Name = "cbcEntidadesSumarialProveedores"
        Me.cbcEntidadesSumarialProveedores.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesSumarialProveedores.NroItemsMostrar = 8
        Me.cbcEntidadesSumarialProveedores.Size = New System.Drawing.Size(292, 22)
        Me.cbcEntidadesSumarialProveedores.TabIndex = 4
        Me.cbcEntidadesSumarialProveedores.Tag2 = Nothing
        '
        'cbcEntidadesSumarialClientes
        '
        Me.cbcEntidadesSumarialClientes.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesSumarialClientes.EsDroppedDown = False
        Me.cbcEntidadesSumarialClientes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesSumarialClientes.HeightFixed = 22
        Me.cbcEntidadesSumarialClientes.ItemHeight = 17
        Me.cbcEntidadesSumarialClientes.ItemTodosMostrar = False
        Me.cbcEntidadesSumarialClientes.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesSumarialClientes.Location = New System.Drawing.Point(1, 56)
        Me.cbcEntidadesSumarialClientes.MostrarTextoDinamicamente = True
        Me.cbcEntidadesSumarialClientes.Name = "cbcEntidadesSumarialClientes"
        Me.cbcEntidadesSumarialClientes.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesSumarialClientes.NroItemsMostrar = 8
        Me.cbcEntidadesSumarialClientes.Size = New System.Drawing.Size(292, 22)
        Me.cbcEntidadesSumarialClientes.TabIndex = 3
        Me.cbcEntidadesSumarialClientes.Tag2 = Nothing
        '
        'cbcEntidadesDetalladoClientes
        '
        Me.cbcEntidadesDetalladoClientes.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesDetalladoClientes.EsDroppedDown = False
        Me.cbcEntidadesDetalladoClientes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesDetalladoClientes.HeightFixed = 22
        Me.cbcEntidadesDetalladoClientes.ItemHeight = 17
        Me.cbcEntidadesDetalladoClientes.ItemTodosMostrar = False
        Me.cbcEntidadesDetalladoClientes.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesDetalladoClientes.Location = New System.Drawing.Point(1, 56)
        Me.cbcEntidadesDetalladoClientes.MostrarTextoDinamicamente = True
        Me.cbcEntidadesDetalladoClientes.Name = "cbcEntidadesDetalladoClientes"
        Me.cbcEntidadesDetalladoClientes.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesDetalladoClientes.NroItemsMostrar = 8
        Me.cbcEntidadesDetalladoClientes.Size = New System.Drawing.Size(292, 22)
        Me.cbcEntidadesDetalladoClientes.TabIndex = 3
        Me.cbcEntidadesDetalladoClientes.Tag2 = Nothing
        '
        'cbcEntidadesDetalladoProveedores
        '
        Me.cbcEntidadesDetalladoProveedores.BackColor = System.Drawing.Color.Transparent
        Me.cbcEntidadesDetalladoProveedores.EsDroppedDown = False
        Me.cbcEntidadesDetalladoProveedores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcEntidadesDetalladoProveedores.HeightFixed = 22
        Me.cbcEntidadesDetalladoProveedores.ItemHeight = 17
        Me.cbcEntidadesDetalladoProveedores.ItemTodosMostrar = False
        Me.cbcEntidadesDetalladoProveedores.ItemTodosTexto = "[Todos]"
        Me.cbcEntidadesDetalladoProveedores.Location = New System.Drawing.Point(1, 84)
        Me.cbcEntidadesDetalladoProveedores.MostrarTextoDinamicamente = True
        Me.cbcEntidadesDetalladoProveedores.Name = "cbcEntidadesDetalladoProveedores"
        Me.cbcEntidadesDetalladoProveedores.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcEntidadesDetalladoProveedores.NroItemsMostrar = 8
        Me.cbcEntidadesDetalladoProveedores.Size = New System.Drawing.Size(292, 22)
        Me.cbcEntidadesDetalladoProveedores.TabIndex = 4
        Me.cbcEntidadesDetalladoProveedores.Tag2 = Nothing
        '
        'frmReporteEntidades
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(650, 280)
        Me.Controls.Add(Me.panEntidadesDetallado)
        Me.Controls.Add(Me.panEntidadesSumarial)
        Me.Controls.Add(Me.cboReportesTesoreria)
        Me.Controls.Add(Me.cboOrientacion)
        Me.Controls.Add(Me.cboColoresNegativos)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "frmReporteEntidades"
        Me.Controls.SetChildIndex(Me.cboColoresNegativos, 0)
        Me.Controls.SetChildIndex(Me.cboOrientacion, 0)
        Me.Controls.SetChildIndex(Me.cboReportesTesoreria, 0)
        Me.Controls.SetChildIndex(Me.panEntidadesSumarial, 0)
        Me.Controls.SetChildIndex(Me.panEntidadesDetallado, 0)
        Me.panEntidadesSumarial.ResumeLayout(False)
        Me.panEntidadesDetallado.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboReportesTesoreria As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboOrientacion As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboColoresNegativos As MimeNix.GTComboBoxDropDownList
    Friend WithEvents panEntidadesSumarial As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents cbcEntidadesSumarialEntidad As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadesSumarialEntidadTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents dtpEntidadesSumarialFechaInicial As MimeNix.GTComboBoxCalendario
    Friend WithEvents dtpEntidadesSumarialFechaUltimo As MimeNix.GTComboBoxCalendario
    Friend WithEvents cboEntidadesSumarialPeriodo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents panEntidadesDetallado As MimeNix.DALNENIAPanelDoubleBuffered
    Friend WithEvents cbcEntidadesDetalladoEntidad As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadesDetalladoEntidadTipo As MimeNix.GTComboBoxCheck
    Friend WithEvents dtpEntidadesDetalladoFechaInicial As MimeNix.GTComboBoxCalendario
    Friend WithEvents dtpEntidadesDetalladoFechaUltimo As MimeNix.GTComboBoxCalendario
    Friend WithEvents cboEntidadesDetalladoPeriodo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboEntidadesDetalladoIncluyeChart As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cboEntidadesDetalladoVistaTipo As MimeNix.GTComboBoxDropDownList
    Friend WithEvents cbcEntidadesSumarialProveedores As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadesSumarialClientes As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadesDetalladoClientes As MimeNix.GTComboBoxCheck
    Friend WithEvents cbcEntidadesDetalladoProveedores As MimeNix.GTComboBoxCheck
End Class

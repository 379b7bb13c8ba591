Partial Class frmReporteTesoreria
    Inherits ElviLin.frmBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbcPrevisionCobrosClientes = New MimeNix.GTComboBoxCheck
        Me.cboReportesTesoreria = New MimeNix.GTComboBoxDropDownList
        Me.cboOrientacion = New MimeNix.GTComboBoxDropDownList
        Me.cboColoresNegativos = New MimeNix.GTComboBoxDropDownList
        Me.cbcPrevisionPagosProveedores = New MimeNix.GTComboBoxCheck
        Me.cbcTransferenciaIncrementoDecrementApunteTipo = New MimeNix.GTComboBoxCheck
        Me.cbcApuntesRechazadosEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.cbcApuntesRechazadosApunteTipo = New MimeNix.GTComboBoxCheck
        Me.dtpPrevisionCobrosFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.dtpPrevisionCobrosFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.dtpPrevisionPagosFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.dtpPrevisionPagosFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.dtpApuntesRechazadosFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.dtpApuntesRechazadosFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.cbcPrevisionPagosEstatus = New MimeNix.GTComboBoxCheck
        Me.cbcPrevisionCobrosEstatus = New MimeNix.GTComboBoxCheck
        Me.panPrevisionCobros = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cbcPrevisionCobrosEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcPrevisionCobrosEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.cboPrevisionCobrosIncluyeSumarioEntidades = New MimeNix.GTComboBoxDropDownList
        Me.panPrevisionPagos = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cbcPrevisionPagosEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcPrevisionPagosEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.cboPrevisionPagosIncluyeSumarioEntidades = New MimeNix.GTComboBoxDropDownList
        Me.panMovimientosTesoreria = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cbcMovimientosTesoreriaEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcMovimientosTesoreriaProveedores = New MimeNix.GTComboBoxCheck
        Me.cbcMovimientosTesoreriaClientes = New MimeNix.GTComboBoxCheck
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades = New MimeNix.GTComboBoxDropDownList
        Me.dtpMovimientosTesoreriaFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.dtpMovimientosTesoreriaFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.cbcMovimientosTesoreriaEstatus = New MimeNix.GTComboBoxCheck
        Me.cbcMovimientosTesoreriaEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.panPrevisionesTesoreria = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades = New MimeNix.GTComboBoxDropDownList
        Me.cboPrevisionesTesoreriaIncluyeChart = New MimeNix.GTComboBoxDropDownList
        Me.cboPrevisionesTesoreriaVistaTipo = New MimeNix.GTComboBoxDropDownList
        Me.cboPrevisionesTesoreriaPeriodo = New MimeNix.GTComboBoxDropDownList
        Me.panApuntesRechazados = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cbcApuntesRechazadosEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcApuntesRechazadosProveedores = New MimeNix.GTComboBoxCheck
        Me.cbcApuntesRechazadosClientes = New MimeNix.GTComboBoxCheck
        Me.cboApuntesRechazadosIncluyeSumarioEntidades = New MimeNix.GTComboBoxDropDownList
        Me.panTransferenciaIncrementoDecremento = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cbcTransferenciaIncrementoDecrementoEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades = New MimeNix.GTComboBoxDropDownList
        Me.panEntidadesSumarial = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cbcEntidadesSumarialProveedores = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadesSumarialClientes = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadesSumarialEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadesSumarialEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.dtpEntidadesSumarialFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.dtpEntidadesSumarialFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.cboEntidadesSumarialPeriodo = New MimeNix.GTComboBoxDropDownList
        Me.panEntidadesDetallado = New MimeNix.DALNENIAPanelDoubleBuffered
        Me.cbcEntidadesDetalladoProveedores = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadesDetalladoClientes = New MimeNix.GTComboBoxCheck
        Me.cboEntidadesDetalladoIncluyeChart = New MimeNix.GTComboBoxDropDownList
        Me.cboEntidadesDetalladoVistaTipo = New MimeNix.GTComboBoxDropDownList
        Me.cbcEntidadesDetalladoEntidad = New MimeNix.GTComboBoxCheck
        Me.cbcEntidadesDetalladoEntidadTipo = New MimeNix.GTComboBoxCheck
        Me.dtpEntidadesDetalladoFechaInicial = New MimeNix.GTComboBoxCalendario
        Me.dtpEntidadesDetalladoFechaUltimo = New MimeNix.GTComboBoxCalendario
        Me.cboEntidadesDetalladoPeriodo = New MimeNix.GTComboBoxDropDownList
        Me.panPrevisionCobros.SuspendLayout()
        Me.panPrevisionPagos.SuspendLayout()
        Me.panMovimientosTesoreria.SuspendLayout()
        Me.panPrevisionesTesoreria.SuspendLayout()
        Me.panApuntesRechazados.SuspendLayout()
        Me.panTransferenciaIncrementoDecremento.SuspendLayout()
        Me.panEntidadesSumarial.SuspendLayout()
        Me.panEntidadesDetallado.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbcPrevisionCobrosClientes
        '
        Me.cbcPrevisionCobrosClientes.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionCobrosClientes.EsDroppedDown = False
        Me.cbcPrevisionCobrosClientes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionCobrosClientes.HeightFixed = 22
        Me.cbcPrevisionCobrosClientes.ItemHeight = 17
        Me.cbcPrevisionCobrosClientes.ItemTodosMostrar = False
        Me.cbcPrevisionCobrosClientes.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionCobrosClientes.Location = New System.Drawing.Point(0, 28)
        Me.cbcPrevisionCobrosClientes.MostrarTextoDinamicamente = True
        Me.cbcPrevisionCobrosClientes.Name = "cbcPrevisionCobrosClientes"
        Me.cbcPrevisionCobrosClientes.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionCobrosClientes.NroItemsMostrar = 8
        Me.cbcPrevisionCobrosClientes.Size = New System.Drawing.Size(292, 22)
        Me.cbcPrevisionCobrosClientes.TabIndex = 2
        Me.cbcPrevisionCobrosClientes.Tag2 = Nothing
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
        Me.cboOrientacion.Location = New System.Drawing.Point(12, 560)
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
        Me.cboColoresNegativos.Location = New System.Drawing.Point(161, 560)
        Me.cboColoresNegativos.Name = "cboColoresNegativos"
        Me.cboColoresNegativos.NroItemsMostrar = 8
        Me.cboColoresNegativos.SelectedIndex = -1
        Me.cboColoresNegativos.SelectedItem = Nothing
        Me.cboColoresNegativos.Size = New System.Drawing.Size(143, 22)
        Me.cboColoresNegativos.TabIndex = 999
        '
        'cbcPrevisionPagosProveedores
        '
        Me.cbcPrevisionPagosProveedores.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionPagosProveedores.EsDroppedDown = False
        Me.cbcPrevisionPagosProveedores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionPagosProveedores.HeightFixed = 22
        Me.cbcPrevisionPagosProveedores.ItemHeight = 17
        Me.cbcPrevisionPagosProveedores.ItemTodosMostrar = False
        Me.cbcPrevisionPagosProveedores.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionPagosProveedores.Location = New System.Drawing.Point(0, 28)
        Me.cbcPrevisionPagosProveedores.MostrarTextoDinamicamente = True
        Me.cbcPrevisionPagosProveedores.Name = "cbcPrevisionPagosProveedores"
        Me.cbcPrevisionPagosProveedores.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionPagosProveedores.NroItemsMostrar = 8
        Me.cbcPrevisionPagosProveedores.Size = New System.Drawing.Size(292, 22)
        Me.cbcPrevisionPagosProveedores.TabIndex = 2
        Me.cbcPrevisionPagosProveedores.Tag2 = Nothing
        '
        'cbcTransferenciaIncrementoDecrementApunteTipo
        '
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.EsDroppedDown = False
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.HeightFixed = 22
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.ItemHeight = 17
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.ItemTodosMostrar = False
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.ItemTodosTexto = "[Todos]"
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.Location = New System.Drawing.Point(1, 56)
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.MostrarTextoDinamicamente = True
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.Name = "cbcTransferenciaIncrementoDecrementApunteTipo"
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.NroItemsMostrar = 8
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.TabIndex = 4
        Me.cbcTransferenciaIncrementoDecrementApunteTipo.Tag2 = Nothing
        '
        'cbcApuntesRechazadosEntidadTipo
        '
        Me.cbcApuntesRechazadosEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcApuntesRechazadosEntidadTipo.EsDroppedDown = False
        Me.cbcApuntesRechazadosEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcApuntesRechazadosEntidadTipo.HeightFixed = 22
        Me.cbcApuntesRechazadosEntidadTipo.ItemHeight = 17
        Me.cbcApuntesRechazadosEntidadTipo.ItemTodosMostrar = False
        Me.cbcApuntesRechazadosEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcApuntesRechazadosEntidadTipo.Location = New System.Drawing.Point(1, 84)
        Me.cbcApuntesRechazadosEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcApuntesRechazadosEntidadTipo.Name = "cbcApuntesRechazadosEntidadTipo"
        Me.cbcApuntesRechazadosEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcApuntesRechazadosEntidadTipo.NroItemsMostrar = 8
        Me.cbcApuntesRechazadosEntidadTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcApuntesRechazadosEntidadTipo.TabIndex = 4
        Me.cbcApuntesRechazadosEntidadTipo.Tag2 = Nothing
        '
        'cbcApuntesRechazadosApunteTipo
        '
        Me.cbcApuntesRechazadosApunteTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcApuntesRechazadosApunteTipo.EsDroppedDown = False
        Me.cbcApuntesRechazadosApunteTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcApuntesRechazadosApunteTipo.HeightFixed = 22
        Me.cbcApuntesRechazadosApunteTipo.ItemHeight = 17
        Me.cbcApuntesRechazadosApunteTipo.ItemTodosMostrar = False
        Me.cbcApuntesRechazadosApunteTipo.ItemTodosTexto = "[Todos]"
        Me.cbcApuntesRechazadosApunteTipo.Location = New System.Drawing.Point(0, 112)
        Me.cbcApuntesRechazadosApunteTipo.MostrarTextoDinamicamente = True
        Me.cbcApuntesRechazadosApunteTipo.Name = "cbcApuntesRechazadosApunteTipo"
        Me.cbcApuntesRechazadosApunteTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcApuntesRechazadosApunteTipo.NroItemsMostrar = 8
        Me.cbcApuntesRechazadosApunteTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcApuntesRechazadosApunteTipo.TabIndex = 6
        Me.cbcApuntesRechazadosApunteTipo.Tag2 = Nothing
        '
        'dtpPrevisionCobrosFechaInicial
        '
        Me.dtpPrevisionCobrosFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpPrevisionCobrosFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpPrevisionCobrosFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpPrevisionCobrosFechaInicial.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpPrevisionCobrosFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpPrevisionCobrosFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpPrevisionCobrosFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPrevisionCobrosFechaInicial.HeightFixed = 22
        Me.dtpPrevisionCobrosFechaInicial.Location = New System.Drawing.Point(0, 0)
        Me.dtpPrevisionCobrosFechaInicial.Name = "dtpPrevisionCobrosFechaInicial"
        Me.dtpPrevisionCobrosFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpPrevisionCobrosFechaInicial.Size = New System.Drawing.Size(143, 22)
        Me.dtpPrevisionCobrosFechaInicial.TabIndex = 0
        '
        'dtpPrevisionCobrosFechaUltimo
        '
        Me.dtpPrevisionCobrosFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpPrevisionCobrosFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpPrevisionCobrosFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpPrevisionCobrosFechaUltimo.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpPrevisionCobrosFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpPrevisionCobrosFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpPrevisionCobrosFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPrevisionCobrosFechaUltimo.HeightFixed = 22
        Me.dtpPrevisionCobrosFechaUltimo.Location = New System.Drawing.Point(149, 0)
        Me.dtpPrevisionCobrosFechaUltimo.Name = "dtpPrevisionCobrosFechaUltimo"
        Me.dtpPrevisionCobrosFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpPrevisionCobrosFechaUltimo.Size = New System.Drawing.Size(143, 22)
        Me.dtpPrevisionCobrosFechaUltimo.TabIndex = 1
        '
        'dtpTransferenciaIncrementoDecrementoFechaUltimo
        '
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.HeightFixed = 22
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.Location = New System.Drawing.Point(150, 0)
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.Name = "dtpTransferenciaIncrementoDecrementoFechaUltimo"
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.Size = New System.Drawing.Size(143, 22)
        Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.TabIndex = 1
        '
        'dtpTransferenciaIncrementoDecrementoFechaInicial
        '
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.HeightFixed = 22
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.Location = New System.Drawing.Point(1, 0)
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.Name = "dtpTransferenciaIncrementoDecrementoFechaInicial"
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.Size = New System.Drawing.Size(143, 22)
        Me.dtpTransferenciaIncrementoDecrementoFechaInicial.TabIndex = 0
        '
        'dtpPrevisionPagosFechaUltimo
        '
        Me.dtpPrevisionPagosFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpPrevisionPagosFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpPrevisionPagosFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpPrevisionPagosFechaUltimo.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpPrevisionPagosFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpPrevisionPagosFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpPrevisionPagosFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPrevisionPagosFechaUltimo.HeightFixed = 22
        Me.dtpPrevisionPagosFechaUltimo.Location = New System.Drawing.Point(149, 0)
        Me.dtpPrevisionPagosFechaUltimo.Name = "dtpPrevisionPagosFechaUltimo"
        Me.dtpPrevisionPagosFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpPrevisionPagosFechaUltimo.Size = New System.Drawing.Size(143, 22)
        Me.dtpPrevisionPagosFechaUltimo.TabIndex = 1
        '
        'dtpPrevisionPagosFechaInicial
        '
        Me.dtpPrevisionPagosFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpPrevisionPagosFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpPrevisionPagosFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpPrevisionPagosFechaInicial.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpPrevisionPagosFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpPrevisionPagosFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpPrevisionPagosFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPrevisionPagosFechaInicial.HeightFixed = 22
        Me.dtpPrevisionPagosFechaInicial.Location = New System.Drawing.Point(0, 0)
        Me.dtpPrevisionPagosFechaInicial.Name = "dtpPrevisionPagosFechaInicial"
        Me.dtpPrevisionPagosFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpPrevisionPagosFechaInicial.Size = New System.Drawing.Size(143, 22)
        Me.dtpPrevisionPagosFechaInicial.TabIndex = 0
        '
        'dtpApuntesRechazadosFechaUltimo
        '
        Me.dtpApuntesRechazadosFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpApuntesRechazadosFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpApuntesRechazadosFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpApuntesRechazadosFechaUltimo.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpApuntesRechazadosFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpApuntesRechazadosFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpApuntesRechazadosFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpApuntesRechazadosFechaUltimo.HeightFixed = 22
        Me.dtpApuntesRechazadosFechaUltimo.Location = New System.Drawing.Point(149, 0)
        Me.dtpApuntesRechazadosFechaUltimo.Name = "dtpApuntesRechazadosFechaUltimo"
        Me.dtpApuntesRechazadosFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpApuntesRechazadosFechaUltimo.Size = New System.Drawing.Size(143, 22)
        Me.dtpApuntesRechazadosFechaUltimo.TabIndex = 1
        '
        'dtpApuntesRechazadosFechaInicial
        '
        Me.dtpApuntesRechazadosFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpApuntesRechazadosFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpApuntesRechazadosFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpApuntesRechazadosFechaInicial.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpApuntesRechazadosFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpApuntesRechazadosFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpApuntesRechazadosFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpApuntesRechazadosFechaInicial.HeightFixed = 22
        Me.dtpApuntesRechazadosFechaInicial.Location = New System.Drawing.Point(0, 0)
        Me.dtpApuntesRechazadosFechaInicial.Name = "dtpApuntesRechazadosFechaInicial"
        Me.dtpApuntesRechazadosFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpApuntesRechazadosFechaInicial.Size = New System.Drawing.Size(143, 22)
        Me.dtpApuntesRechazadosFechaInicial.TabIndex = 0
        '
        'cbcPrevisionPagosEstatus
        '
        Me.cbcPrevisionPagosEstatus.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionPagosEstatus.EsDroppedDown = False
        Me.cbcPrevisionPagosEstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionPagosEstatus.HeightFixed = 22
        Me.cbcPrevisionPagosEstatus.ItemHeight = 17
        Me.cbcPrevisionPagosEstatus.ItemTodosMostrar = False
        Me.cbcPrevisionPagosEstatus.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionPagosEstatus.Location = New System.Drawing.Point(0, 86)
        Me.cbcPrevisionPagosEstatus.MostrarTextoDinamicamente = True
        Me.cbcPrevisionPagosEstatus.Name = "cbcPrevisionPagosEstatus"
        Me.cbcPrevisionPagosEstatus.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionPagosEstatus.NroItemsMostrar = 8
        Me.cbcPrevisionPagosEstatus.Size = New System.Drawing.Size(143, 22)
        Me.cbcPrevisionPagosEstatus.TabIndex = 5
        Me.cbcPrevisionPagosEstatus.Tag2 = Nothing
        '
        'cbcPrevisionCobrosEstatus
        '
        Me.cbcPrevisionCobrosEstatus.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionCobrosEstatus.EsDroppedDown = False
        Me.cbcPrevisionCobrosEstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionCobrosEstatus.HeightFixed = 22
        Me.cbcPrevisionCobrosEstatus.ItemHeight = 17
        Me.cbcPrevisionCobrosEstatus.ItemTodosMostrar = False
        Me.cbcPrevisionCobrosEstatus.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionCobrosEstatus.Location = New System.Drawing.Point(0, 86)
        Me.cbcPrevisionCobrosEstatus.MostrarTextoDinamicamente = True
        Me.cbcPrevisionCobrosEstatus.Name = "cbcPrevisionCobrosEstatus"
        Me.cbcPrevisionCobrosEstatus.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionCobrosEstatus.NroItemsMostrar = 8
        Me.cbcPrevisionCobrosEstatus.Size = New System.Drawing.Size(143, 22)
        Me.cbcPrevisionCobrosEstatus.TabIndex = 5
        Me.cbcPrevisionCobrosEstatus.Tag2 = Nothing
        '
        'panPrevisionCobros
        '
        Me.panPrevisionCobros.BackColor = System.Drawing.Color.Transparent
        Me.panPrevisionCobros.Controls.Add(Me.cbcPrevisionCobrosEntidad)
        Me.panPrevisionCobros.Controls.Add(Me.cbcPrevisionCobrosEntidadTipo)
        Me.panPrevisionCobros.Controls.Add(Me.cboPrevisionCobrosIncluyeSumarioEntidades)
        Me.panPrevisionCobros.Controls.Add(Me.dtpPrevisionCobrosFechaInicial)
        Me.panPrevisionCobros.Controls.Add(Me.cbcPrevisionCobrosEstatus)
        Me.panPrevisionCobros.Controls.Add(Me.cbcPrevisionCobrosClientes)
        Me.panPrevisionCobros.Controls.Add(Me.dtpPrevisionCobrosFechaUltimo)
        Me.panPrevisionCobros.EsInicializado = False
        Me.panPrevisionCobros.Location = New System.Drawing.Point(12, 40)
        Me.panPrevisionCobros.Name = "panPrevisionCobros"
        Me.panPrevisionCobros.Size = New System.Drawing.Size(294, 156)
        Me.panPrevisionCobros.TabIndex = 1
        Me.panPrevisionCobros.Visible = False
        '
        'cbcPrevisionCobrosEntidad
        '
        Me.cbcPrevisionCobrosEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionCobrosEntidad.EsDroppedDown = False
        Me.cbcPrevisionCobrosEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionCobrosEntidad.HeightFixed = 22
        Me.cbcPrevisionCobrosEntidad.ItemHeight = 17
        Me.cbcPrevisionCobrosEntidad.ItemTodosMostrar = False
        Me.cbcPrevisionCobrosEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionCobrosEntidad.Location = New System.Drawing.Point(150, 56)
        Me.cbcPrevisionCobrosEntidad.MostrarTextoDinamicamente = True
        Me.cbcPrevisionCobrosEntidad.Name = "cbcPrevisionCobrosEntidad"
        Me.cbcPrevisionCobrosEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionCobrosEntidad.NroItemsMostrar = 8
        Me.cbcPrevisionCobrosEntidad.Size = New System.Drawing.Size(143, 22)
        Me.cbcPrevisionCobrosEntidad.TabIndex = 4
        Me.cbcPrevisionCobrosEntidad.Tag2 = Nothing
        '
        'cbcPrevisionCobrosEntidadTipo
        '
        Me.cbcPrevisionCobrosEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionCobrosEntidadTipo.EsDroppedDown = False
        Me.cbcPrevisionCobrosEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionCobrosEntidadTipo.HeightFixed = 22
        Me.cbcPrevisionCobrosEntidadTipo.ItemHeight = 17
        Me.cbcPrevisionCobrosEntidadTipo.ItemTodosMostrar = False
        Me.cbcPrevisionCobrosEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionCobrosEntidadTipo.Location = New System.Drawing.Point(1, 56)
        Me.cbcPrevisionCobrosEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcPrevisionCobrosEntidadTipo.Name = "cbcPrevisionCobrosEntidadTipo"
        Me.cbcPrevisionCobrosEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionCobrosEntidadTipo.NroItemsMostrar = 8
        Me.cbcPrevisionCobrosEntidadTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcPrevisionCobrosEntidadTipo.TabIndex = 3
        Me.cbcPrevisionCobrosEntidadTipo.Tag2 = Nothing
        '
        'cboPrevisionCobrosIncluyeSumarioEntidades
        '
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.BackColor = System.Drawing.Color.Transparent
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.EsDroppedDown = False
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.HeightFixed = 22
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.Icono = Nothing
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.ItemHeight = 17
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.Location = New System.Drawing.Point(149, 86)
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.Name = "cboPrevisionCobrosIncluyeSumarioEntidades"
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.NroItemsMostrar = 8
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.SelectedIndex = -1
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.SelectedItem = Nothing
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.Size = New System.Drawing.Size(143, 22)
        Me.cboPrevisionCobrosIncluyeSumarioEntidades.TabIndex = 6
        '
        'panPrevisionPagos
        '
        Me.panPrevisionPagos.BackColor = System.Drawing.Color.Transparent
        Me.panPrevisionPagos.Controls.Add(Me.cbcPrevisionPagosEntidad)
        Me.panPrevisionPagos.Controls.Add(Me.cbcPrevisionPagosEntidadTipo)
        Me.panPrevisionPagos.Controls.Add(Me.cboPrevisionPagosIncluyeSumarioEntidades)
        Me.panPrevisionPagos.Controls.Add(Me.dtpPrevisionPagosFechaInicial)
        Me.panPrevisionPagos.Controls.Add(Me.cbcPrevisionPagosProveedores)
        Me.panPrevisionPagos.Controls.Add(Me.cbcPrevisionPagosEstatus)
        Me.panPrevisionPagos.Controls.Add(Me.dtpPrevisionPagosFechaUltimo)
        Me.panPrevisionPagos.EsInicializado = False
        Me.panPrevisionPagos.Location = New System.Drawing.Point(312, 40)
        Me.panPrevisionPagos.Name = "panPrevisionPagos"
        Me.panPrevisionPagos.Size = New System.Drawing.Size(296, 156)
        Me.panPrevisionPagos.TabIndex = 2
        Me.panPrevisionPagos.Visible = False
        '
        'cbcPrevisionPagosEntidad
        '
        Me.cbcPrevisionPagosEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionPagosEntidad.EsDroppedDown = False
        Me.cbcPrevisionPagosEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionPagosEntidad.HeightFixed = 22
        Me.cbcPrevisionPagosEntidad.ItemHeight = 17
        Me.cbcPrevisionPagosEntidad.ItemTodosMostrar = False
        Me.cbcPrevisionPagosEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionPagosEntidad.Location = New System.Drawing.Point(150, 58)
        Me.cbcPrevisionPagosEntidad.MostrarTextoDinamicamente = True
        Me.cbcPrevisionPagosEntidad.Name = "cbcPrevisionPagosEntidad"
        Me.cbcPrevisionPagosEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionPagosEntidad.NroItemsMostrar = 8
        Me.cbcPrevisionPagosEntidad.Size = New System.Drawing.Size(143, 22)
        Me.cbcPrevisionPagosEntidad.TabIndex = 4
        Me.cbcPrevisionPagosEntidad.Tag2 = Nothing
        '
        'cbcPrevisionPagosEntidadTipo
        '
        Me.cbcPrevisionPagosEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcPrevisionPagosEntidadTipo.EsDroppedDown = False
        Me.cbcPrevisionPagosEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcPrevisionPagosEntidadTipo.HeightFixed = 22
        Me.cbcPrevisionPagosEntidadTipo.ItemHeight = 17
        Me.cbcPrevisionPagosEntidadTipo.ItemTodosMostrar = False
        Me.cbcPrevisionPagosEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcPrevisionPagosEntidadTipo.Location = New System.Drawing.Point(1, 58)
        Me.cbcPrevisionPagosEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcPrevisionPagosEntidadTipo.Name = "cbcPrevisionPagosEntidadTipo"
        Me.cbcPrevisionPagosEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcPrevisionPagosEntidadTipo.NroItemsMostrar = 8
        Me.cbcPrevisionPagosEntidadTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcPrevisionPagosEntidadTipo.TabIndex = 3
        Me.cbcPrevisionPagosEntidadTipo.Tag2 = Nothing
        '
        'cboPrevisionPagosIncluyeSumarioEntidades
        '
        Me.cboPrevisionPagosIncluyeSumarioEntidades.BackColor = System.Drawing.Color.Transparent
        Me.cboPrevisionPagosIncluyeSumarioEntidades.EsDroppedDown = False
        Me.cboPrevisionPagosIncluyeSumarioEntidades.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrevisionPagosIncluyeSumarioEntidades.HeightFixed = 22
        Me.cboPrevisionPagosIncluyeSumarioEntidades.Icono = Nothing
        Me.cboPrevisionPagosIncluyeSumarioEntidades.ItemHeight = 17
        Me.cboPrevisionPagosIncluyeSumarioEntidades.Location = New System.Drawing.Point(149, 86)
        Me.cboPrevisionPagosIncluyeSumarioEntidades.Name = "cboPrevisionPagosIncluyeSumarioEntidades"
        Me.cboPrevisionPagosIncluyeSumarioEntidades.NroItemsMostrar = 8
        Me.cboPrevisionPagosIncluyeSumarioEntidades.SelectedIndex = -1
        Me.cboPrevisionPagosIncluyeSumarioEntidades.SelectedItem = Nothing
        Me.cboPrevisionPagosIncluyeSumarioEntidades.Size = New System.Drawing.Size(143, 22)
        Me.cboPrevisionPagosIncluyeSumarioEntidades.TabIndex = 6
        '
        'panMovimientosTesoreria
        '
        Me.panMovimientosTesoreria.BackColor = System.Drawing.Color.Transparent
        Me.panMovimientosTesoreria.Controls.Add(Me.cbcMovimientosTesoreriaEntidad)
        Me.panMovimientosTesoreria.Controls.Add(Me.cbcMovimientosTesoreriaProveedores)
        Me.panMovimientosTesoreria.Controls.Add(Me.cbcMovimientosTesoreriaClientes)
        Me.panMovimientosTesoreria.Controls.Add(Me.cboMovimientosTesoreriaIncluyeSumarioEntidades)
        Me.panMovimientosTesoreria.Controls.Add(Me.dtpMovimientosTesoreriaFechaInicial)
        Me.panMovimientosTesoreria.Controls.Add(Me.dtpMovimientosTesoreriaFechaUltimo)
        Me.panMovimientosTesoreria.Controls.Add(Me.cbcMovimientosTesoreriaEstatus)
        Me.panMovimientosTesoreria.Controls.Add(Me.cbcMovimientosTesoreriaEntidadTipo)
        Me.panMovimientosTesoreria.EsInicializado = False
        Me.panMovimientosTesoreria.Location = New System.Drawing.Point(614, 40)
        Me.panMovimientosTesoreria.Name = "panMovimientosTesoreria"
        Me.panMovimientosTesoreria.Size = New System.Drawing.Size(295, 156)
        Me.panMovimientosTesoreria.TabIndex = 3
        Me.panMovimientosTesoreria.Visible = False
        '
        'cbcMovimientosTesoreriaEntidad
        '
        Me.cbcMovimientosTesoreriaEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcMovimientosTesoreriaEntidad.EsDroppedDown = False
        Me.cbcMovimientosTesoreriaEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcMovimientosTesoreriaEntidad.HeightFixed = 22
        Me.cbcMovimientosTesoreriaEntidad.ItemHeight = 17
        Me.cbcMovimientosTesoreriaEntidad.ItemTodosMostrar = False
        Me.cbcMovimientosTesoreriaEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcMovimientosTesoreriaEntidad.Location = New System.Drawing.Point(149, 86)
        Me.cbcMovimientosTesoreriaEntidad.MostrarTextoDinamicamente = True
        Me.cbcMovimientosTesoreriaEntidad.Name = "cbcMovimientosTesoreriaEntidad"
        Me.cbcMovimientosTesoreriaEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcMovimientosTesoreriaEntidad.NroItemsMostrar = 8
        Me.cbcMovimientosTesoreriaEntidad.Size = New System.Drawing.Size(143, 22)
        Me.cbcMovimientosTesoreriaEntidad.TabIndex = 5
        Me.cbcMovimientosTesoreriaEntidad.Tag2 = Nothing
        '
        'cbcMovimientosTesoreriaProveedores
        '
        Me.cbcMovimientosTesoreriaProveedores.BackColor = System.Drawing.Color.Transparent
        Me.cbcMovimientosTesoreriaProveedores.EsDroppedDown = False
        Me.cbcMovimientosTesoreriaProveedores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcMovimientosTesoreriaProveedores.HeightFixed = 22
        Me.cbcMovimientosTesoreriaProveedores.ItemHeight = 17
        Me.cbcMovimientosTesoreriaProveedores.ItemTodosMostrar = False
        Me.cbcMovimientosTesoreriaProveedores.ItemTodosTexto = "[Todos]"
        Me.cbcMovimientosTesoreriaProveedores.Location = New System.Drawing.Point(0, 56)
        Me.cbcMovimientosTesoreriaProveedores.MostrarTextoDinamicamente = True
        Me.cbcMovimientosTesoreriaProveedores.Name = "cbcMovimientosTesoreriaProveedores"
        Me.cbcMovimientosTesoreriaProveedores.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcMovimientosTesoreriaProveedores.NroItemsMostrar = 8
        Me.cbcMovimientosTesoreriaProveedores.Size = New System.Drawing.Size(292, 22)
        Me.cbcMovimientosTesoreriaProveedores.TabIndex = 3
        Me.cbcMovimientosTesoreriaProveedores.Tag2 = Nothing
        '
        'cbcMovimientosTesoreriaClientes
        '
        Me.cbcMovimientosTesoreriaClientes.BackColor = System.Drawing.Color.Transparent
        Me.cbcMovimientosTesoreriaClientes.EsDroppedDown = False
        Me.cbcMovimientosTesoreriaClientes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcMovimientosTesoreriaClientes.HeightFixed = 22
        Me.cbcMovimientosTesoreriaClientes.ItemHeight = 17
        Me.cbcMovimientosTesoreriaClientes.ItemTodosMostrar = False
        Me.cbcMovimientosTesoreriaClientes.ItemTodosTexto = "[Todos]"
        Me.cbcMovimientosTesoreriaClientes.Location = New System.Drawing.Point(0, 28)
        Me.cbcMovimientosTesoreriaClientes.MostrarTextoDinamicamente = True
        Me.cbcMovimientosTesoreriaClientes.Name = "cbcMovimientosTesoreriaClientes"
        Me.cbcMovimientosTesoreriaClientes.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcMovimientosTesoreriaClientes.NroItemsMostrar = 8
        Me.cbcMovimientosTesoreriaClientes.Size = New System.Drawing.Size(292, 22)
        Me.cbcMovimientosTesoreriaClientes.TabIndex = 2
        Me.cbcMovimientosTesoreriaClientes.Tag2 = Nothing
        '
        'cboMovimientosTesoreriaIncluyeSumarioEntidades
        '
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.BackColor = System.Drawing.Color.Transparent
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.EsDroppedDown = False
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.HeightFixed = 22
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.Icono = Nothing
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.ItemHeight = 17
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.Location = New System.Drawing.Point(149, 114)
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.Name = "cboMovimientosTesoreriaIncluyeSumarioEntidades"
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.NroItemsMostrar = 8
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.SelectedIndex = -1
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.SelectedItem = Nothing
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.Size = New System.Drawing.Size(143, 22)
        Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.TabIndex = 7
        '
        'dtpMovimientosTesoreriaFechaInicial
        '
        Me.dtpMovimientosTesoreriaFechaInicial.BackColor = System.Drawing.Color.Transparent
        Me.dtpMovimientosTesoreriaFechaInicial.CalendarioRelacionado = Nothing
        Me.dtpMovimientosTesoreriaFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpMovimientosTesoreriaFechaInicial.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpMovimientosTesoreriaFechaInicial.FechaMax = New Date(CType(0, Long))
        Me.dtpMovimientosTesoreriaFechaInicial.FechaMin = New Date(CType(0, Long))
        Me.dtpMovimientosTesoreriaFechaInicial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMovimientosTesoreriaFechaInicial.HeightFixed = 22
        Me.dtpMovimientosTesoreriaFechaInicial.Location = New System.Drawing.Point(0, 0)
        Me.dtpMovimientosTesoreriaFechaInicial.Name = "dtpMovimientosTesoreriaFechaInicial"
        Me.dtpMovimientosTesoreriaFechaInicial.SabadoEsDiaNoLaboral = True
        Me.dtpMovimientosTesoreriaFechaInicial.Size = New System.Drawing.Size(143, 22)
        Me.dtpMovimientosTesoreriaFechaInicial.TabIndex = 0
        '
        'dtpMovimientosTesoreriaFechaUltimo
        '
        Me.dtpMovimientosTesoreriaFechaUltimo.BackColor = System.Drawing.Color.Transparent
        Me.dtpMovimientosTesoreriaFechaUltimo.CalendarioRelacionado = Nothing
        Me.dtpMovimientosTesoreriaFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
        Me.dtpMovimientosTesoreriaFechaUltimo.DiaSelecionado = New Date(2011, 12, 3, 0, 0, 0, 0)
        Me.dtpMovimientosTesoreriaFechaUltimo.FechaMax = New Date(CType(0, Long))
        Me.dtpMovimientosTesoreriaFechaUltimo.FechaMin = New Date(CType(0, Long))
        Me.dtpMovimientosTesoreriaFechaUltimo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMovimientosTesoreriaFechaUltimo.HeightFixed = 22
        Me.dtpMovimientosTesoreriaFechaUltimo.Location = New System.Drawing.Point(149, 0)
        Me.dtpMovimientosTesoreriaFechaUltimo.Name = "dtpMovimientosTesoreriaFechaUltimo"
        Me.dtpMovimientosTesoreriaFechaUltimo.SabadoEsDiaNoLaboral = True
        Me.dtpMovimientosTesoreriaFechaUltimo.Size = New System.Drawing.Size(143, 22)
        Me.dtpMovimientosTesoreriaFechaUltimo.TabIndex = 1
        '
        'cbcMovimientosTesoreriaEstatus
        '
        Me.cbcMovimientosTesoreriaEstatus.BackColor = System.Drawing.Color.Transparent
        Me.cbcMovimientosTesoreriaEstatus.EsDroppedDown = False
        Me.cbcMovimientosTesoreriaEstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcMovimientosTesoreriaEstatus.HeightFixed = 22
        Me.cbcMovimientosTesoreriaEstatus.ItemHeight = 17
        Me.cbcMovimientosTesoreriaEstatus.ItemTodosMostrar = False
        Me.cbcMovimientosTesoreriaEstatus.ItemTodosTexto = "[Todos]"
        Me.cbcMovimientosTesoreriaEstatus.Location = New System.Drawing.Point(0, 114)
        Me.cbcMovimientosTesoreriaEstatus.MostrarTextoDinamicamente = True
        Me.cbcMovimientosTesoreriaEstatus.Name = "cbcMovimientosTesoreriaEstatus"
        Me.cbcMovimientosTesoreriaEstatus.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcMovimientosTesoreriaEstatus.NroItemsMostrar = 8
        Me.cbcMovimientosTesoreriaEstatus.Size = New System.Drawing.Size(143, 22)
        Me.cbcMovimientosTesoreriaEstatus.TabIndex = 6
        Me.cbcMovimientosTesoreriaEstatus.Tag2 = Nothing
        '
        'cbcMovimientosTesoreriaEntidadTipo
        '
        Me.cbcMovimientosTesoreriaEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcMovimientosTesoreriaEntidadTipo.EsDroppedDown = False
        Me.cbcMovimientosTesoreriaEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcMovimientosTesoreriaEntidadTipo.HeightFixed = 22
        Me.cbcMovimientosTesoreriaEntidadTipo.ItemHeight = 17
        Me.cbcMovimientosTesoreriaEntidadTipo.ItemTodosMostrar = False
        Me.cbcMovimientosTesoreriaEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcMovimientosTesoreriaEntidadTipo.Location = New System.Drawing.Point(0, 86)
        Me.cbcMovimientosTesoreriaEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcMovimientosTesoreriaEntidadTipo.Name = "cbcMovimientosTesoreriaEntidadTipo"
        Me.cbcMovimientosTesoreriaEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcMovimientosTesoreriaEntidadTipo.NroItemsMostrar = 8
        Me.cbcMovimientosTesoreriaEntidadTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcMovimientosTesoreriaEntidadTipo.TabIndex = 4
        Me.cbcMovimientosTesoreriaEntidadTipo.Tag2 = Nothing
        '
        'panPrevisionesTesoreria
        '
        Me.panPrevisionesTesoreria.BackColor = System.Drawing.Color.Transparent
        Me.panPrevisionesTesoreria.Controls.Add(Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades)
        Me.panPrevisionesTesoreria.Controls.Add(Me.cboPrevisionesTesoreriaIncluyeChart)
        Me.panPrevisionesTesoreria.Controls.Add(Me.cboPrevisionesTesoreriaVistaTipo)
        Me.panPrevisionesTesoreria.Controls.Add(Me.cboPrevisionesTesoreriaPeriodo)
        Me.panPrevisionesTesoreria.EsInicializado = False
        Me.panPrevisionesTesoreria.Location = New System.Drawing.Point(12, 202)
        Me.panPrevisionesTesoreria.Name = "panPrevisionesTesoreria"
        Me.panPrevisionesTesoreria.Size = New System.Drawing.Size(295, 173)
        Me.panPrevisionesTesoreria.TabIndex = 4
        Me.panPrevisionesTesoreria.Visible = False
        '
        'cboPrevisionesTesoreriaIncluyeSumarioEntidades
        '
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.BackColor = System.Drawing.Color.Transparent
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.EsDroppedDown = False
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.HeightFixed = 22
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.Icono = Nothing
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.ItemHeight = 17
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.Location = New System.Drawing.Point(149, 28)
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.Name = "cboPrevisionesTesoreriaIncluyeSumarioEntidades"
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.NroItemsMostrar = 8
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.SelectedIndex = -1
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.SelectedItem = Nothing
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.Size = New System.Drawing.Size(143, 22)
        Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.TabIndex = 2
        '
        'cboPrevisionesTesoreriaIncluyeChart
        '
        Me.cboPrevisionesTesoreriaIncluyeChart.BackColor = System.Drawing.Color.Transparent
        Me.cboPrevisionesTesoreriaIncluyeChart.EsDroppedDown = False
        Me.cboPrevisionesTesoreriaIncluyeChart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrevisionesTesoreriaIncluyeChart.HeightFixed = 22
        Me.cboPrevisionesTesoreriaIncluyeChart.Icono = Nothing
        Me.cboPrevisionesTesoreriaIncluyeChart.ItemHeight = 17
        Me.cboPrevisionesTesoreriaIncluyeChart.Location = New System.Drawing.Point(0, 56)
        Me.cboPrevisionesTesoreriaIncluyeChart.Name = "cboPrevisionesTesoreriaIncluyeChart"
        Me.cboPrevisionesTesoreriaIncluyeChart.NroItemsMostrar = 8
        Me.cboPrevisionesTesoreriaIncluyeChart.SelectedIndex = -1
        Me.cboPrevisionesTesoreriaIncluyeChart.SelectedItem = Nothing
        Me.cboPrevisionesTesoreriaIncluyeChart.Size = New System.Drawing.Size(143, 22)
        Me.cboPrevisionesTesoreriaIncluyeChart.TabIndex = 3
        '
        'cboPrevisionesTesoreriaVistaTipo
        '
        Me.cboPrevisionesTesoreriaVistaTipo.BackColor = System.Drawing.Color.Transparent
        Me.cboPrevisionesTesoreriaVistaTipo.EsDroppedDown = False
        Me.cboPrevisionesTesoreriaVistaTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrevisionesTesoreriaVistaTipo.HeightFixed = 22
        Me.cboPrevisionesTesoreriaVistaTipo.Icono = Nothing
        Me.cboPrevisionesTesoreriaVistaTipo.ItemHeight = 17
        Me.cboPrevisionesTesoreriaVistaTipo.Location = New System.Drawing.Point(0, 28)
        Me.cboPrevisionesTesoreriaVistaTipo.Name = "cboPrevisionesTesoreriaVistaTipo"
        Me.cboPrevisionesTesoreriaVistaTipo.NroItemsMostrar = 8
        Me.cboPrevisionesTesoreriaVistaTipo.SelectedIndex = -1
        Me.cboPrevisionesTesoreriaVistaTipo.SelectedItem = Nothing
        Me.cboPrevisionesTesoreriaVistaTipo.Size = New System.Drawing.Size(143, 22)
        Me.cboPrevisionesTesoreriaVistaTipo.TabIndex = 1
        '
        'cboPrevisionesTesoreriaPeriodo
        '
        Me.cboPrevisionesTesoreriaPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cboPrevisionesTesoreriaPeriodo.EsDroppedDown = False
        Me.cboPrevisionesTesoreriaPeriodo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrevisionesTesoreriaPeriodo.HeightFixed = 22
        Me.cboPrevisionesTesoreriaPeriodo.Icono = Nothing
        Me.cboPrevisionesTesoreriaPeriodo.ItemHeight = 17
        Me.cboPrevisionesTesoreriaPeriodo.Location = New System.Drawing.Point(0, 0)
        Me.cboPrevisionesTesoreriaPeriodo.Name = "cboPrevisionesTesoreriaPeriodo"
        Me.cboPrevisionesTesoreriaPeriodo.NroItemsMostrar = 8
        Me.cboPrevisionesTesoreriaPeriodo.SelectedIndex = -1
        Me.cboPrevisionesTesoreriaPeriodo.SelectedItem = Nothing
        Me.cboPrevisionesTesoreriaPeriodo.Size = New System.Drawing.Size(292, 22)
        Me.cboPrevisionesTesoreriaPeriodo.TabIndex = 0
        '
        'panApuntesRechazados
        '
        Me.panApuntesRechazados.BackColor = System.Drawing.Color.Transparent
        Me.panApuntesRechazados.Controls.Add(Me.cbcApuntesRechazadosEntidad)
        Me.panApuntesRechazados.Controls.Add(Me.cbcApuntesRechazadosProveedores)
        Me.panApuntesRechazados.Controls.Add(Me.cbcApuntesRechazadosClientes)
        Me.panApuntesRechazados.Controls.Add(Me.cboApuntesRechazadosIncluyeSumarioEntidades)
        Me.panApuntesRechazados.Controls.Add(Me.dtpApuntesRechazadosFechaInicial)
        Me.panApuntesRechazados.Controls.Add(Me.cbcApuntesRechazadosEntidadTipo)
        Me.panApuntesRechazados.Controls.Add(Me.cbcApuntesRechazadosApunteTipo)
        Me.panApuntesRechazados.Controls.Add(Me.dtpApuntesRechazadosFechaUltimo)
        Me.panApuntesRechazados.EsInicializado = False
        Me.panApuntesRechazados.Location = New System.Drawing.Point(616, 202)
        Me.panApuntesRechazados.Name = "panApuntesRechazados"
        Me.panApuntesRechazados.Size = New System.Drawing.Size(295, 173)
        Me.panApuntesRechazados.TabIndex = 6
        Me.panApuntesRechazados.Visible = False
        '
        'cbcApuntesRechazadosEntidad
        '
        Me.cbcApuntesRechazadosEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcApuntesRechazadosEntidad.EsDroppedDown = False
        Me.cbcApuntesRechazadosEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcApuntesRechazadosEntidad.HeightFixed = 22
        Me.cbcApuntesRechazadosEntidad.ItemHeight = 17
        Me.cbcApuntesRechazadosEntidad.ItemTodosMostrar = False
        Me.cbcApuntesRechazadosEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcApuntesRechazadosEntidad.Location = New System.Drawing.Point(149, 84)
        Me.cbcApuntesRechazadosEntidad.MostrarTextoDinamicamente = True
        Me.cbcApuntesRechazadosEntidad.Name = "cbcApuntesRechazadosEntidad"
        Me.cbcApuntesRechazadosEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcApuntesRechazadosEntidad.NroItemsMostrar = 8
        Me.cbcApuntesRechazadosEntidad.Size = New System.Drawing.Size(143, 22)
        Me.cbcApuntesRechazadosEntidad.TabIndex = 5
        Me.cbcApuntesRechazadosEntidad.Tag2 = Nothing
        '
        'cbcApuntesRechazadosProveedores
        '
        Me.cbcApuntesRechazadosProveedores.BackColor = System.Drawing.Color.Transparent
        Me.cbcApuntesRechazadosProveedores.EsDroppedDown = False
        Me.cbcApuntesRechazadosProveedores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcApuntesRechazadosProveedores.HeightFixed = 22
        Me.cbcApuntesRechazadosProveedores.ItemHeight = 17
        Me.cbcApuntesRechazadosProveedores.ItemTodosMostrar = False
        Me.cbcApuntesRechazadosProveedores.ItemTodosTexto = "[Todos]"
        Me.cbcApuntesRechazadosProveedores.Location = New System.Drawing.Point(1, 56)
        Me.cbcApuntesRechazadosProveedores.MostrarTextoDinamicamente = True
        Me.cbcApuntesRechazadosProveedores.Name = "cbcApuntesRechazadosProveedores"
        Me.cbcApuntesRechazadosProveedores.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcApuntesRechazadosProveedores.NroItemsMostrar = 8
        Me.cbcApuntesRechazadosProveedores.Size = New System.Drawing.Size(292, 22)
        Me.cbcApuntesRechazadosProveedores.TabIndex = 3
        Me.cbcApuntesRechazadosProveedores.Tag2 = Nothing
        '
        'cbcApuntesRechazadosClientes
        '
        Me.cbcApuntesRechazadosClientes.BackColor = System.Drawing.Color.Transparent
        Me.cbcApuntesRechazadosClientes.EsDroppedDown = False
        Me.cbcApuntesRechazadosClientes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcApuntesRechazadosClientes.HeightFixed = 22
        Me.cbcApuntesRechazadosClientes.ItemHeight = 17
        Me.cbcApuntesRechazadosClientes.ItemTodosMostrar = False
        Me.cbcApuntesRechazadosClientes.ItemTodosTexto = "[Todos]"
        Me.cbcApuntesRechazadosClientes.Location = New System.Drawing.Point(1, 28)
        Me.cbcApuntesRechazadosClientes.MostrarTextoDinamicamente = True
        Me.cbcApuntesRechazadosClientes.Name = "cbcApuntesRechazadosClientes"
        Me.cbcApuntesRechazadosClientes.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcApuntesRechazadosClientes.NroItemsMostrar = 8
        Me.cbcApuntesRechazadosClientes.Size = New System.Drawing.Size(292, 22)
        Me.cbcApuntesRechazadosClientes.TabIndex = 2
        Me.cbcApuntesRechazadosClientes.Tag2 = Nothing
        '
        'cboApuntesRechazadosIncluyeSumarioEntidades
        '
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.BackColor = System.Drawing.Color.Transparent
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.EsDroppedDown = False
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.HeightFixed = 22
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.Icono = Nothing
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.ItemHeight = 17
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.Location = New System.Drawing.Point(149, 112)
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.Name = "cboApuntesRechazadosIncluyeSumarioEntidades"
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.NroItemsMostrar = 8
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.SelectedIndex = -1
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.SelectedItem = Nothing
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.Size = New System.Drawing.Size(143, 22)
        Me.cboApuntesRechazadosIncluyeSumarioEntidades.TabIndex = 7
        '
        'panTransferenciaIncrementoDecremento
        '
        Me.panTransferenciaIncrementoDecremento.BackColor = System.Drawing.Color.Transparent
        Me.panTransferenciaIncrementoDecremento.Controls.Add(Me.cbcTransferenciaIncrementoDecrementoEntidad)
        Me.panTransferenciaIncrementoDecremento.Controls.Add(Me.cbcTransferenciaIncrementoDecrementoEntidadTipo)
        Me.panTransferenciaIncrementoDecremento.Controls.Add(Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades)
        Me.panTransferenciaIncrementoDecremento.Controls.Add(Me.dtpTransferenciaIncrementoDecrementoFechaUltimo)
        Me.panTransferenciaIncrementoDecremento.Controls.Add(Me.cbcTransferenciaIncrementoDecrementApunteTipo)
        Me.panTransferenciaIncrementoDecremento.Controls.Add(Me.dtpTransferenciaIncrementoDecrementoFechaInicial)
        Me.panTransferenciaIncrementoDecremento.EsInicializado = False
        Me.panTransferenciaIncrementoDecremento.Location = New System.Drawing.Point(313, 202)
        Me.panTransferenciaIncrementoDecremento.Name = "panTransferenciaIncrementoDecremento"
        Me.panTransferenciaIncrementoDecremento.Size = New System.Drawing.Size(295, 173)
        Me.panTransferenciaIncrementoDecremento.TabIndex = 5
        Me.panTransferenciaIncrementoDecremento.Visible = False
        '
        'cbcTransferenciaIncrementoDecrementoEntidad
        '
        Me.cbcTransferenciaIncrementoDecrementoEntidad.BackColor = System.Drawing.Color.Transparent
        Me.cbcTransferenciaIncrementoDecrementoEntidad.EsDroppedDown = False
        Me.cbcTransferenciaIncrementoDecrementoEntidad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcTransferenciaIncrementoDecrementoEntidad.HeightFixed = 22
        Me.cbcTransferenciaIncrementoDecrementoEntidad.ItemHeight = 17
        Me.cbcTransferenciaIncrementoDecrementoEntidad.ItemTodosMostrar = False
        Me.cbcTransferenciaIncrementoDecrementoEntidad.ItemTodosTexto = "[Todos]"
        Me.cbcTransferenciaIncrementoDecrementoEntidad.Location = New System.Drawing.Point(150, 28)
        Me.cbcTransferenciaIncrementoDecrementoEntidad.MostrarTextoDinamicamente = True
        Me.cbcTransferenciaIncrementoDecrementoEntidad.Name = "cbcTransferenciaIncrementoDecrementoEntidad"
        Me.cbcTransferenciaIncrementoDecrementoEntidad.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcTransferenciaIncrementoDecrementoEntidad.NroItemsMostrar = 8
        Me.cbcTransferenciaIncrementoDecrementoEntidad.Size = New System.Drawing.Size(143, 22)
        Me.cbcTransferenciaIncrementoDecrementoEntidad.TabIndex = 3
        Me.cbcTransferenciaIncrementoDecrementoEntidad.Tag2 = Nothing
        '
        'cbcTransferenciaIncrementoDecrementoEntidadTipo
        '
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.BackColor = System.Drawing.Color.Transparent
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.EsDroppedDown = False
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.HeightFixed = 22
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.ItemHeight = 17
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.ItemTodosMostrar = False
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.ItemTodosTexto = "[Todos]"
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.Location = New System.Drawing.Point(1, 28)
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.MostrarTextoDinamicamente = True
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.Name = "cbcTransferenciaIncrementoDecrementoEntidadTipo"
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.NingunItemSeleccionadoText = "(Ningun item seleccionado)"
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.NroItemsMostrar = 8
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.Size = New System.Drawing.Size(143, 22)
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.TabIndex = 2
        Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.Tag2 = Nothing
        '
        'cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades
        '
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.BackColor = System.Drawing.Color.Transparent
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.EsDroppedDown = False
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.HeightFixed = 22
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Icono = Nothing
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.ItemHeight = 17
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Location = New System.Drawing.Point(150, 56)
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Name = "cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades"
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.NroItemsMostrar = 8
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.SelectedIndex = -1
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.SelectedItem = Nothing
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Size = New System.Drawing.Size(143, 22)
        Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.TabIndex = 5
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
        Me.panEntidadesSumarial.Location = New System.Drawing.Point(12, 381)
        Me.panEntidadesSumarial.Name = "panEntidadesSumarial"
        Me.panEntidadesSumarial.Size = New System.Drawing.Size(295, 173)
        Me.panEntidadesSumarial.TabIndex = 7
        Me.panEntidadesSumarial.Visible = False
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
        Me.dtpEntidadesSumarialFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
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
        Me.dtpEntidadesSumarialFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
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
        Me.panEntidadesDetallado.Location = New System.Drawing.Point(314, 381)
        Me.panEntidadesDetallado.Name = "panEntidadesDetallado"
        Me.panEntidadesDetallado.Size = New System.Drawing.Size(295, 173)
        Me.panEntidadesDetallado.TabIndex = 8
        Me.panEntidadesDetallado.Visible = False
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
        Me.dtpEntidadesDetalladoFechaInicial.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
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
        Me.dtpEntidadesDetalladoFechaUltimo.CalendarioTipo = MimeNix.GTComboBoxCalendario.enCalendarioRelacionadoTipo.None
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
        'frmReporteTesoreria
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(918, 587)
        Me.Controls.Add(Me.panEntidadesDetallado)
        Me.Controls.Add(Me.panEntidadesSumarial)
        Me.Controls.Add(Me.panTransferenciaIncrementoDecremento)
        Me.Controls.Add(Me.panApuntesRechazados)
        Me.Controls.Add(Me.panPrevisionesTesoreria)
        Me.Controls.Add(Me.panMovimientosTesoreria)
        Me.Controls.Add(Me.panPrevisionPagos)
        Me.Controls.Add(Me.panPrevisionCobros)
        Me.Controls.Add(Me.cboReportesTesoreria)
        Me.Controls.Add(Me.cboOrientacion)
        Me.Controls.Add(Me.cboColoresNegativos)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "frmReporteTesoreria"
        Me.Controls.SetChildIndex(Me.cboColoresNegativos, 0)
        Me.Controls.SetChildIndex(Me.cboOrientacion, 0)
        Me.Controls.SetChildIndex(Me.cboReportesTesoreria, 0)
        Me.Controls.SetChildIndex(Me.panPrevisionCobros, 0)
        Me.Controls.SetChildIndex(Me.panPrevisionPagos, 0)
        Me.Controls.SetChildIndex(Me.panMovimientosTesoreria, 0)
        Me.Controls.SetChildIndex(Me.panPrevisionesTesoreria, 0)
        Me.Controls.SetChildIndex(Me.panApuntesRechazados, 0)
        Me.Controls.SetChildIndex(Me.panTransferenciaIncrementoDecremento, 0)
        Me.Controls.SetChildIndex(Me.panEntidadesSumarial, 0)
        Me.Controls.SetChildIndex(Me.panEntidadesDetallado, 0)
        Me.panPrevisionCobros.ResumeLayout(False)
        Me.panPrevisionPagos.ResumeLayout(False)
        Me.panMovimientosTesoreria.ResumeLayout(False)
        Me.panPrevisionesTesoreria.ResumeLayout(False)
        Me.panApuntesRechazados.ResumeLayout(False)
        Me.panTransferenciaIncrementoDecremento.ResumeLayout(False)
        Me.panEntidadesSumarial.ResumeLayout(False)
        Me.panEntidadesDetallado.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

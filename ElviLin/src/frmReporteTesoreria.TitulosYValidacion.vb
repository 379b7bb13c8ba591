' Gives the treasury report form its control captions and its validation entries. One method
' writes a localized caption onto each filter control of every report panel, and the other
' registers a validator object for the same controls. Both methods walk the panels in the same
' order and reuse the same numeric text ids, so a caption and its validator normally share one id,
' as cboReportesTesoreria does with 66406. Panel controls are captioned through their own panel's
' PanelBackgroundPaint, while the report selector, orientation and negative-colours combos use the
' form-level PantallaBackgroundPaint. Adding or removing a filter control means touching both
' methods.
#Region "Imports"

Option Explicit On
Option Strict On

Imports AccesoCapaDatos.Clases
Imports AccesoCapaDatos.Procedimientos

Imports MitaVo

Imports ValComboBox = QuameDor.CampoValidacionComboBox
Imports ValFechaComboBox = QuameDor.CampoValidacionComboBoxCalendario
Imports ValCheckComboBox = QuameDor.CampoValidacionComboBoxCheck
Imports ValAuditComboBox = QuameDor.CampoValidacionComboBoxAudit
Imports ValDropDownListComboBox = QuameDor.CampoValidacionComboBoxDropDownList
Imports ValAsuntoAreaComboBox = QuameDor.CampoValidacionComboBoxAsuntoArea
Imports ValUltraComboEditor = QuameDor.CampoValidacionComboBoxUltraCombo
Imports ValEntidadTipo = QuameDor.CampoValidacionEntidadTipo
Imports ValEntidadOrigenSubTipo = QuameDor.CampoValidacionEntidadOrigenSubTipo
Imports ValFacturaClienteSubTipo = QuameDor.CampoValidacionFacturaClienteSubTipo
Imports ValFacturaProveedorSubTipo = QuameDor.CampoValidacionFacturaProveedorSubTipo

Imports DorraVik
Imports DorraVik.PaintBackgroundBase
Imports DorraVik.BackgroundSkinBase

#End Region

Partial Public Class frmReporteTesoreria
    Inherits frmBase

#Region "Métodos Generador de Código"

    ''' <summary>
    ''' Each caption comes from SoporteDeIdiomas.TomarTexto with a numeric id rather than a literal
    ''' string, so the label follows the active language; the same id is passed for the matching
    ''' control in InicializarValidacion.
    ''' </summary>
    Private Sub InicializarCamposTitulos()

        'cboReportesTesoreria
        PantallaBackgroundPaint.LlevarTextoTitulo(cboReportesTesoreria, SoporteDeIdiomas.TomarTexto(66406), True)

        'Prevision de cobros
        panPrevisionCobros.PanelBackgroundPaint.LlevarTextoTitulo(dtpPrevisionCobrosFechaInicial, SoporteDeIdiomas.TomarTexto(12010))
        ' Date pickers are captioned without the trailing True argument that every combo box below
        ' passes, and that split holds in every panel that has date fields.
        panPrevisionCobros.PanelBackgroundPaint.LlevarTextoTitulo(dtpPrevisionCobrosFechaUltimo, SoporteDeIdiomas.TomarTexto(12011))
        ' cbcPrevisionCobrosClientes (10010) has no counterpart in the payment panel, which puts
        ' cbcPrevisionPagosProveedores with id 10011 in the same position.
        panPrevisionCobros.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionCobrosClientes, SoporteDeIdiomas.TomarTexto(10010), True)
        ' Entity type (12049) is captioned before entity (12018) in every panel that has both, and
        ' the validators later are registered in that same order.
        panPrevisionCobros.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionCobrosEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        panPrevisionCobros.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionCobrosEntidad, SoporteDeIdiomas.TomarTexto(12018), True)
        panPrevisionCobros.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionCobrosEstatus, SoporteDeIdiomas.TomarTexto(12025), True)
        ' Id 66407 is shared by the IncluyeSumarioEntidades combo of six panels, so editing that
        ' text entry changes the caption in all of them at once.
        panPrevisionCobros.PanelBackgroundPaint.LlevarTextoTitulo(cboPrevisionCobrosIncluyeSumarioEntidades, SoporteDeIdiomas.TomarTexto(66407), True)

        'Prevision de pago
        panPrevisionPagos.PanelBackgroundPaint.LlevarTextoTitulo(dtpPrevisionPagosFechaInicial, SoporteDeIdiomas.TomarTexto(12010))
        ' The payment panel mirrors the collection panel control for control, reusing ids 12010,
        ' 12011, 12049, 12018, 12025 and 66407 and differing only in its party combo.
        panPrevisionPagos.PanelBackgroundPaint.LlevarTextoTitulo(dtpPrevisionPagosFechaUltimo, SoporteDeIdiomas.TomarTexto(12011))
        panPrevisionPagos.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionPagosProveedores, SoporteDeIdiomas.TomarTexto(10011), True)
        panPrevisionPagos.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionPagosEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        panPrevisionPagos.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionPagosEntidad, SoporteDeIdiomas.TomarTexto(12018), True)
        panPrevisionPagos.PanelBackgroundPaint.LlevarTextoTitulo(cbcPrevisionPagosEstatus, SoporteDeIdiomas.TomarTexto(12025), True)
        panPrevisionPagos.PanelBackgroundPaint.LlevarTextoTitulo(cboPrevisionPagosIncluyeSumarioEntidades, SoporteDeIdiomas.TomarTexto(66407), True)

        'Movimientos de Tesoreria
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(dtpMovimientosTesoreriaFechaInicial, SoporteDeIdiomas.TomarTexto(12010))
        ' The movements panel is the first to carry both party filters, 10010 and 10011, in a
        ' single panel.
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(dtpMovimientosTesoreriaFechaUltimo, SoporteDeIdiomas.TomarTexto(12011))
        ' Both party combos here get validators with a trailing False below, unlike the single
        ' party combo of each forecast panel.
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cbcMovimientosTesoreriaClientes, SoporteDeIdiomas.TomarTexto(10010), True)
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cbcMovimientosTesoreriaProveedores, SoporteDeIdiomas.TomarTexto(10011), True)
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cbcMovimientosTesoreriaEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cbcMovimientosTesoreriaEntidad, SoporteDeIdiomas.TomarTexto(12018), True)
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cbcMovimientosTesoreriaEstatus, SoporteDeIdiomas.TomarTexto(12025), True)
        panMovimientosTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cboMovimientosTesoreriaIncluyeSumarioEntidades, SoporteDeIdiomas.TomarTexto(66407), True)

        'Previsiones Tesoreria
        panPrevisionesTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cboPrevisionesTesoreriaPeriodo, SoporteDeIdiomas.TomarTexto(12006), True)
        ' VistaTipo (66400) and IncluyeChart (66405) appear only here and in
        ' panEntidadesDetallado, both next to a period combo captioned with 12006 instead of date
        ' pickers.
        panPrevisionesTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cboPrevisionesTesoreriaVistaTipo, SoporteDeIdiomas.TomarTexto(66400), True)
        panPrevisionesTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cboPrevisionesTesoreriaIncluyeSumarioEntidades, SoporteDeIdiomas.TomarTexto(66407), True)
        panPrevisionesTesoreria.PanelBackgroundPaint.LlevarTextoTitulo(cboPrevisionesTesoreriaIncluyeChart, SoporteDeIdiomas.TomarTexto(66405), True)

        'Transferencia, Incremento, Decremento
        panTransferenciaIncrementoDecremento.PanelBackgroundPaint.LlevarTextoTitulo(dtpTransferenciaIncrementoDecrementoFechaInicial, SoporteDeIdiomas.TomarTexto(12010))
        panTransferenciaIncrementoDecremento.PanelBackgroundPaint.LlevarTextoTitulo(dtpTransferenciaIncrementoDecrementoFechaUltimo, SoporteDeIdiomas.TomarTexto(12011))
        panTransferenciaIncrementoDecremento.PanelBackgroundPaint.LlevarTextoTitulo(cbcTransferenciaIncrementoDecrementoEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        panTransferenciaIncrementoDecremento.PanelBackgroundPaint.LlevarTextoTitulo(cbcTransferenciaIncrementoDecrementoEntidad, SoporteDeIdiomas.TomarTexto(12018), True)
        ' The apunte-type filter is captioned with 12023, an id used only here and in
        ' panApuntesRechazados.
        panTransferenciaIncrementoDecremento.PanelBackgroundPaint.LlevarTextoTitulo(cbcTransferenciaIncrementoDecrementApunteTipo, SoporteDeIdiomas.TomarTexto(12023), True)
        panTransferenciaIncrementoDecremento.PanelBackgroundPaint.LlevarTextoTitulo(cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades, SoporteDeIdiomas.TomarTexto(66407), True)

        'Apuntes Rechazados
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(dtpApuntesRechazadosFechaInicial, SoporteDeIdiomas.TomarTexto(12010))
        ' Same layout as the movements panel, with the status filter (12025) replaced by the
        ' apunte-type filter (12023).
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(dtpApuntesRechazadosFechaUltimo, SoporteDeIdiomas.TomarTexto(12011))
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(cbcApuntesRechazadosClientes, SoporteDeIdiomas.TomarTexto(10010), True)
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(cbcApuntesRechazadosProveedores, SoporteDeIdiomas.TomarTexto(10011), True)
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(cbcApuntesRechazadosEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(cbcApuntesRechazadosEntidad, SoporteDeIdiomas.TomarTexto(12018), True)
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(cbcApuntesRechazadosApunteTipo, SoporteDeIdiomas.TomarTexto(12023), True)
        panApuntesRechazados.PanelBackgroundPaint.LlevarTextoTitulo(cboApuntesRechazadosIncluyeSumarioEntidades, SoporteDeIdiomas.TomarTexto(66407), True)

        'Entidades Sumarial
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesSumarialPeriodo, SoporteDeIdiomas.TomarTexto(12006), True)
        ' These date pickers get String.Empty instead of a TomarTexto id, so the period combo just
        ' above is the only captioned time filter in this panel; their validators still carry
        ' 12010 and 12011.
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaInicial, String.Empty)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaUltimo, String.Empty)
        ' Both party filters sit in this panel, and, like the movements and rejected panels, both
        ' are validated with a trailing False.
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialClientes, SoporteDeIdiomas.TomarTexto(10010), True)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialProveedores, SoporteDeIdiomas.TomarTexto(10011), True)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesSumarialEntidad, SoporteDeIdiomas.TomarTexto(12018), True)

        'Entidades Detallado
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesDetalladoPeriodo, SoporteDeIdiomas.TomarTexto(12006), True)
        ' Same empty-caption treatment for the date pickers as in panEntidadesSumarial.
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaInicial, String.Empty)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesDetalladoFechaUltimo, String.Empty)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoClientes, SoporteDeIdiomas.TomarTexto(10010), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoProveedores, SoporteDeIdiomas.TomarTexto(10011), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cbcEntidadesDetalladoEntidad, SoporteDeIdiomas.TomarTexto(12018), True)
        ' panEntidadesDetallado extends the panEntidadesSumarial layout with VistaTipo and
        ' IncluyeChart; neither Entidades panel has an IncluyeSumarioEntidades combo.
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesDetalladoVistaTipo, SoporteDeIdiomas.TomarTexto(66400), True)
        panEntidadesDetallado.PanelBackgroundPaint.LlevarTextoTitulo(cboEntidadesDetalladoIncluyeChart, SoporteDeIdiomas.TomarTexto(66405), True)

        'Orientacion
        PantallaBackgroundPaint.LlevarTextoTitulo(cboOrientacion, SoporteDeIdiomas.TomarTexto(66403), True)
        'ColoresNegativos
        PantallaBackgroundPaint.LlevarTextoTitulo(cboColoresNegativos, SoporteDeIdiomas.TomarTexto(66404), True)


    End Sub

#End Region

#Region "Métodos Generador de Código"

    ''' <summary>
    ''' Each CampoValidacionAgregar call gives the form a validator built from the form itself, the
    ''' shared errProveedor, one control and the text id of its caption. The validator class follows
    ''' the control prefix: ValFechaComboBox for every dtp date picker, ValCheckComboBox for every
    ''' cbc check combo and ValDropDownListComboBox for every cbo drop-down.
    ''' </summary>
    Private Sub InicializarValidacion()


        'cboReportesTesoreria
        Me.CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboReportesTesoreria, 66406))
        'Prevision de cobros
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpPrevisionCobrosFechaInicial, 12010))
        ' Registration follows the same panel order and control order as InicializarCamposTitulos,
        ' so the two methods can be compared entry by entry when a field is added or removed.
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpPrevisionCobrosFechaUltimo, 12011))
        ' Built without the trailing False, as is the payment panel's single party combo. Every
        ' Clientes or Proveedores combo in a panel that has both passes False.
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionCobrosClientes, 10010))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionCobrosEntidadTipo, 12049))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionCobrosEntidad, 12018))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionCobrosEstatus, 12025))
        ' Passes a trailing False, which among the IncluyeSumarioEntidades combos only this one
        ' and the payment panel's do; the other four use the constructor without it.
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboPrevisionCobrosIncluyeSumarioEntidades, 66407, False))

        'Prevision de pago
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpPrevisionPagosFechaInicial, 12010))
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpPrevisionPagosFechaUltimo, 12011))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionPagosProveedores, 10011))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionPagosEntidadTipo, 12049))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionPagosEntidad, 12018))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcPrevisionPagosEstatus, 12025))
        ' Same trailing False as the collection panel's IncluyeSumarioEntidades combo.
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboPrevisionPagosIncluyeSumarioEntidades, 66407, False))

        'Movimientos de Tesoreria
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpMovimientosTesoreriaFechaInicial, 12010))
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpMovimientosTesoreriaFechaUltimo, 12011))
        ' Both party combos take a trailing False, as the Clientes and Proveedores combos of the
        ' rejected, Sumarial and Detallado panels do; every other check combo in the form is built
        ' without it.
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcMovimientosTesoreriaClientes, 10010, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcMovimientosTesoreriaProveedores, 10011, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcMovimientosTesoreriaEntidadTipo, 12049))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcMovimientosTesoreriaEntidad, 12018))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcMovimientosTesoreriaEstatus, 12025))
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboMovimientosTesoreriaIncluyeSumarioEntidades, 66407))


        'Previsiones Tesoreria
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboPrevisionesTesoreriaPeriodo, 12006))
        ' Every control in this panel is a drop-down, so all four validators are
        ' ValDropDownListComboBox and the panel registers no date validators.
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboPrevisionesTesoreriaVistaTipo, 66400))
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboPrevisionesTesoreriaIncluyeSumarioEntidades, 66407))
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboPrevisionesTesoreriaIncluyeChart, 66405))

        'Transferencia, Incremento, Decremento
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpTransferenciaIncrementoDecrementoFechaInicial, 12010))
        ' The date pair uses 12010 and 12011, as in every panel that has date pickers.
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpTransferenciaIncrementoDecrementoFechaUltimo, 12011))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcTransferenciaIncrementoDecrementoEntidadTipo, 12049))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcTransferenciaIncrementoDecrementoEntidad, 12018))
        ' Id 12023 appears again for the rejected panel's apunte-type validator.
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcTransferenciaIncrementoDecrementApunteTipo, 12023))
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades, 66407))

        'Apuntes Rechazados
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpApuntesRechazadosFechaInicial, 12010))
        ' Registration mirrors the movements panel, with the apunte-type validator (12023) taking
        ' the place of status (12025).
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpApuntesRechazadosFechaUltimo, 12011))
        ' Trailing False again on both party combos, as in the movements panel.
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcApuntesRechazadosClientes, 10010, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcApuntesRechazadosProveedores, 10011, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcApuntesRechazadosEntidadTipo, 12049))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcApuntesRechazadosEntidad, 12018))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcApuntesRechazadosApunteTipo, 12023))
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboApuntesRechazadosIncluyeSumarioEntidades, 66407))

        'Entidades Sumarial
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboEntidadesSumarialPeriodo, 12006))
        ' These validators pass 12010 and 12011 even though the matching pickers were captioned
        ' with String.Empty, so this is the only place these pickers are tied to a text entry.
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpEntidadesSumarialFechaInicial, 12010))
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpEntidadesSumarialFechaUltimo, 12011))
        ' The party combos follow the same trailing-False rule as the other panels that hold both.
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesSumarialClientes, 10010, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesSumarialProveedores, 10011, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesSumarialEntidadTipo, 12049))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesSumarialEntidad, 12018))

        'Entidades Detallado
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboEntidadesDetalladoPeriodo, 12006))
        ' Same pairing as the Sumarial panel: validator ids 12010 and 12011 on pickers captioned
        ' with String.Empty.
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpEntidadesDetalladoFechaInicial, 12010))
        CampoValidacionAgregar(New ValFechaComboBox(Me, errProveedor, dtpEntidadesDetalladoFechaUltimo, 12011))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesDetalladoClientes, 10010, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesDetalladoProveedores, 10011, False))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesDetalladoEntidadTipo, 12049))
        CampoValidacionAgregar(New ValCheckComboBox(Me, errProveedor, cbcEntidadesDetalladoEntidad, 12018))
        ' VistaTipo and IncluyeChart are registered with the same ids (66400, 66405) as the
        ' previsiones panel, keeping captions and validators matched across the two panels.
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboEntidadesDetalladoVistaTipo, 66400))
        CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, cboEntidadesDetalladoIncluyeChart, 66405))

        'Orientacion
        Me.CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, Me.cboOrientacion, 66403))
        'ColoresNegativos
        Me.CampoValidacionAgregar(New ValDropDownListComboBox(Me, errProveedor, Me.cboColoresNegativos, 66404))

    End Sub

#End Region

End Class

' Builds the notifications report: it loads the company's apuntes that have notifications, keeps
' those in the chosen periods, and turns them into a DataSet whose shape comes from an XML schema
' file. CrearReporteNotificaciones is the public entry point. It calls
' ManejarReporteNotificacionDataset, which fills one heading row, one detail row per apunte and
' one totals row. The result is then handed to a ReportManager with a vertical or horizontal
' layout and rendered. Every money cell is a ValorConColor, so the layout gets the value, its
' formatted text and a colour together.
Imports System.IO
Imports System.Drawing
Imports System.Data.OleDb
Imports PerpetuumSoft.Reporting.Components
Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.Data
Imports PerpetuumSoft.Reporting.Inflater
Imports PerpetuumSoft.Reporting.Export
Imports PerpetuumSoft.Reporting.Rendering
Imports PerpetuumSoft.Framework.Drawing
Imports RalvoNia
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MitaVo.SoporteDeIdiomas

''' <summary>
''' Has only shared members and constants. The string constants must match the table and column
''' names in the schema file, or the row assignments below throw at run time.
''' </summary>
Public Class ReporteNotificaciones
    Private Const RNDS_Notificacion As String = "dsNotificacion"  ' NOMBRE DEL DATASET

    'Tables y Columnas de Textos
    Private Const RNT_Texto As String = "Texto"

    'Tables y Columns de Datos
    Private Const RNT_Notificacion As String = "Notificacion"
    ''' <summary>
    ''' This table gets exactly one row, written by AgregarNotificacionesTotales after all detail
    ''' rows exist.
    ''' </summary>
    Private Const RNT_NotificacionesTotales As String = "NotificacionesTotales"

    ' Tables y Columns de los Textos de los Totales
    Private Const RNI_TextoFecha As String = "TextoFecha"
    ''' <summary>
    ''' Columns of the single row that AgregarReporteTextos adds to the Texto table, holding the
    ''' heading captions.
    ''' </summary>
    Private Const RNI_TextoTipoApunte As String = "TextoTipoApunte"
    Private Const RNI_TextoEntidad As String = "TextoEntidad"
    Private Const RNI_TextoConcepto As String = "TextoConcepto"
    Private Const RNI_TextoClienteProveedor As String = "TextoClienteProveedor"
    Private Const RNI_TextoNroDoc As String = "TextoNroDoc"
    Private Const RNI_TextoSaldo As String = "TextoSaldo"
    Private Const RNI_TextoEstatus As String = "TextoEstatus"
    Private Const RNI_TextoCobros As String = "TextoCobros"
    Private Const RNI_TextoPagos As String = "TextoPagos"
    Private Const RNI_TextoBanco As String = "TextoBanco"
    Private Const RNI_TextoCaja As String = "TextoCaja"
    Private Const RNI_TextoTotal As String = "TextoTotal"

    ' Columns de los datos del apunte
    Private Const RNI_IDApunte As String = "IDApunte"
    ''' <summary>
    ''' Columns of the Notificacion table, one row per apunte. Saldo receives a ValorConColor object
    ''' rather than a plain number.
    ''' </summary>
    Private Const RNI_Fecha As String = "Fecha"
    Private Const RNI_TipoApunte As String = "TipoApunte"
    Private Const RNI_Entidad As String = "Entidad"
    Private Const RNI_Concepto As String = "Concepto"
    Private Const RNI_ClienteProveedor As String = "ClienteProveedor"
    Private Const RNI_NroDoc As String = "NroDoc"
    Private Const RNI_Saldo As String = "Saldo"
    Private Const RNI_Estatus As String = "Estatus"

    'Datos de los Totales
    Private Const RNI_CobrosNotificacionesTotales As String = "Cobros"
    ''' <summary>
    ''' Columns of the totals row. Pagos is stored negated, and Total is Cobros minus Pagos.
    ''' </summary>
    Private Const RNI_PagosNotificacionesTotales As String = "Pagos"
    Private Const RNI_BancoNotificacionesTotales As String = "Banco"
    Private Const RNI_CajaNotificacionesTotales As String = "Caja"
    Private Const RNI_TotalNotificacionesTotales As String = "Total"

    'Propiedades del reporte de Notificaciones
    Private Shared _strFilePath As String = System.Windows.Forms.Application.StartupPath & "\RepDef"

    ''' <summary>
    ''' Base names without extension. The two layouts are passed to CrearReportSlot; the data model
    ''' gets ".xml" appended and is read from _strFilePath.
    ''' </summary>
    Private Shared _strReporteNotificacionesVerticalNombreDeArchivo As String = "ReporteNotificacionesVertical"
    Private Shared _strReporteNotificacionesHorizontalNombreDeArchivo As String = "ReporteNotificacionesHorizontal"
    Private Shared _strReporteNotificacionesModeloDeDatosNombreDeArchivo As String = "ReporteNotificacionesModeloDeDatos"
    ''' <summary>
    ''' Sets the two ByRef outputs to the report title and the current time, builds the data, and
    ''' returns the rendered slot. Any failure is rethrown as a new Exception carrying the original
    ''' message and inner exception. bEsVertical picks both the orientation flag for
    ''' CrearReporteGeneral and which layout file is loaded. bColoresNegativos only changes how
    ''' negative amounts are coloured.
    ''' </summary>
    Public Shared Function CrearReporteNotificaciones(ByVal lsPeriodo As List(Of SimpleItemCheckList), ByRef strNombreDeReporte As String, ByRef dtFechaDeReporte As Date, ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean) As ReportSlot

        Dim rptManager As ReportManager = Nothing
        Dim rptSlot As ReportSlot = Nothing
        Dim ds As DataSet = Nothing
        Dim dicParametros As Dictionary(Of String, String) = Nothing
        Dim strParamPeriod As String = String.Empty
        Try
            strNombreDeReporte = TomarTexto(52200) 'Notificaciones
            dtFechaDeReporte = DateTime.Now
            dicParametros = New Dictionary(Of String, String)
            ' The one report parameter lists the chosen periods' names joined by commas; for
            ' example, items named A and B give "A, B".
            dicParametros.Add(TomarTexto(12006), ColeccionarPeriodosSeleccionados(lsPeriodo))
            ds = ManejarReporteNotificacionDataset(lsPeriodo, bColoresNegativos)

            ' The fourth argument tells the general report whether the detail table came out
            ' empty. That is why the dataset must be built before this call.
            rptManager = AuydaDeReportes.CrearReporteGeneral( _
            strNombreDeReporte, _
            dtFechaDeReporte, _
            CBool(ds.Tables(RNT_Notificacion).Rows.Count = 0), _
            dicParametros, _
            SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, _
            SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, _
            False, _
            bEsVertical)

            If bEsVertical Then
                rptSlot = AuydaDeReportes.CrearReportSlot(_strReporteNotificacionesVerticalNombreDeArchivo, "RepDetalles")
            Else
                rptSlot = AuydaDeReportes.CrearReportSlot(_strReporteNotificacionesHorizontalNombreDeArchivo, "RepDetalles")
            End If

            ' The slot and its data source must both be in the manager before RenderDocument runs.
            rptManager.Reports.Add(rptSlot)
            rptManager.DataSources.Add(RNDS_Notificacion, ds)
            ' Item(0) is rendered and returned, so this is rptSlot only while CrearReporteGeneral
            ' leaves the Reports collection empty.
            rptManager.Reports.Item(0).RenderDocument()

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
        Return rptManager.Reports.Item(0)
    End Function
    ''' <summary>
    ''' Joins the NombreItem of each item in list order with ", ". An empty list yields an empty
    ''' string.
    ''' </summary>
    Private Shared Function ColeccionarPeriodosSeleccionados(ByVal lsPeriodo As List(Of SimpleItemCheckList)) As String
        Dim strTexto As String = String.Empty
        Dim item As SimpleItemCheckList = Nothing
        For Each item In lsPeriodo
            If strTexto.Length = 0 Then
                strTexto = item.NombreItem
            Else
                strTexto &= ", " & item.NombreItem
            End If
        Next item
        Return strTexto
    End Function
    ''' <summary>
    ''' Builds the whole report DataSet. First it loads every apunte with notifications for the
    ''' company, then it turns each selected period into a start/end pair and filters the apuntes to
    ''' those pairs. For each remaining apunte it adds up the totals and writes a detail row; at the
    ''' end it writes the totals row. The four running totals live only in this method and are
    ''' passed to AgregarNotificacionesTotales at the end.
    ''' </summary>
    Private Shared Function ManejarReporteNotificacionDataset(ByVal lsPeriodo As List(Of SimpleItemCheckList), _
                                                              ByVal bColoresNegativos As Boolean) As DataSet

        Dim ds As DataSet = Nothing
        Dim strTipoApunte As String = String.Empty
        Dim strClienteOProv As String = String.Empty
        Dim strEstatus As String = String.Empty
        Dim strEntidad As String = String.Empty
        Dim dSaldo As Double = 0.0
        Dim strFecha As String = String.Empty
        Dim itemPeriodo As SimpleItemCheckList = Nothing
        Dim apunte As ApunteEntity = Nothing
        Dim intApunte As Integer = -1
        Dim dtFechaInicio As Date = Nothing
        Dim dtFechaFinal As Date = Nothing
        Dim lsApuntes As List(Of Integer) = Nothing
        Dim empresa As EmpresaEntity = Nothing
        Dim apuntes As ApunteCollection = Nothing

        'Totales
        Dim dBancoNotificacionesTotales As Double = 0.0
        Dim dCajaNotificacionesTotales As Double = 0.0
        Dim dCobrosNotificacionesTotales As Double = 0.0
        Dim dPagosNotificacionesTotales As Double = 0.0

        Dim lsPeriodos As New List(Of SoporteNotificaciones.FechasPeriod)


        ' The company is kept for its FechaPeriodoInicialEmpresa, which is needed to work out
        ' where each period ends.
        empresa = SistemaPreferencias.EmpresaSeleccionada.Empresa

        ' Traemos todos Los Apuntes con notificaciones
        apuntes = SoporteNotificaciones.ObtenerApuntesConNotificaciones(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)

        ' Creamos EL dataset y lo cargamos con el archivo xml que tiene la estructura
        ds = New DataSet()
        ' Reads the structure from StartupPath\RepDef\ReporteNotificacionesModeloDeDatos.xml. A
        ' missing file, or a schema without the Texto, Notificacion and NotificacionesTotales
        ' tables and their columns, makes the later row code throw.
        ds.ReadXmlSchema(Path.Combine(_strFilePath, _strReporteNotificacionesModeloDeDatosNombreDeArchivo) & ".xml")

        dBancoNotificacionesTotales = 0.0
        dCajaNotificacionesTotales = 0.0
        dCobrosNotificacionesTotales = 0.0
        dPagosNotificacionesTotales = 0.0

        ' The heading row is added before any detail, so Texto has its row even when no apunte
        ' qualifies.
        AgregarReporteTextos(ds)

        For Each itemPeriodo In lsPeriodo
            ' ItemTag must hold something CDate can convert; it gives the period's first day. The
            ' last day comes from ObtenerPeriodoUltimoDia, relative to the company's initial
            ' period date.
            dtFechaInicio = CDate(itemPeriodo.ItemTag)
            dtFechaFinal = PeriodoInfo.ObtenerPeriodoUltimoDia(dtFechaInicio, empresa.FechaPeriodoInicialEmpresa)
            lsPeriodos.Add(New SoporteNotificaciones.FechasPeriod(dtFechaInicio, dtFechaFinal))
        Next itemPeriodo

        ' Returns integers that are used below as indexes into the same apuntes collection, so the
        ' list only makes sense paired with that instance.
        lsApuntes = SoporteNotificaciones.ObtenerApuntesConNotificaciones(apuntes, lsPeriodos)

        For Each intApunte In lsApuntes
            apunte = apuntes(intApunte)
            'Cobros y Pagos sin filtro
            Select Case apunte.IdapunteTipo
                Case enumApunteTipo.Pago
                    dPagosNotificacionesTotales += apunte.SaldoApunte
                    Select Case apunte.EntidadDestino.IdentidadTipo
                        Case enDBEntidadTipo.Banco
                            dBancoNotificacionesTotales -= apunte.SaldoApunte
                        Case enDBEntidadTipo.Caja
                            dCajaNotificacionesTotales -= apunte.SaldoApunte
                    End Select
                Case enumApunteTipo.Cobro
                    dCobrosNotificacionesTotales += apunte.SaldoApunte
                    Select Case apunte.EntidadDestino.IdentidadTipo
                        Case enDBEntidadTipo.Banco
                            dBancoNotificacionesTotales += apunte.SaldoApunte
                        Case enDBEntidadTipo.Caja
                            dCajaNotificacionesTotales += apunte.SaldoApunte
                    End Select
            End Select

            ' Label for the apunte type, looked up through TomarTexto; only Pago and Cobro have a
            ' caption.
            Select Case apunte.IdapunteTipo
                Case enumApunteTipo.Pago
                    strTipoApunte = TomarTexto(1040)
                Case enumApunteTipo.Cobro
                    strTipoApunte = TomarTexto(1041)
            End Select

            strEntidad = apunte.EntidadDestino.NombreEntidad

            ' Only the Abierto and Parcial statuses are mapped to a caption here.
            Select Case apunte.IdapunteEstatus
                Case enumApunteEstatus.Abierto
                    strEstatus = TomarTexto(17950)
                Case enumApunteEstatus.Parcial
                    strEstatus = TomarTexto(17953)
            End Select

            strFecha = CalendarioInfo.ObtenerFechaCorto(apunte.FechaApunte)

            ' A Cobro shows its Cliente's name and a Pago shows its Proveedor's name, so each type
            ' relies on that related entity being loaded.
            If apunte.IdapunteTipo = enumApunteTipo.Cobro Then
                strClienteOProv = apunte.Cliente.NombreCliente
            ElseIf apunte.IdapunteTipo = enumApunteTipo.Pago Then
                strClienteOProv = apunte.Proveedor.NombreProveedor
            End If

            ' Row balances are signed by type: a Cobro with SaldoApunte 250 shows 250, and a Pago
            ' with 100 shows -100.
            Select Case apunte.IdapunteTipo
                Case enumApunteTipo.Cobro
                    dSaldo = apunte.SaldoApunte
                Case enumApunteTipo.Pago
                    dSaldo = -apunte.SaldoApunte
            End Select

            strFecha = CalendarioInfo.ObtenerFechaCorto(apunte.FechaApunte)

            ' Every apunte in lsApuntes produces exactly one detail row, in the order the filter
            ' returned them.
            AgregarNotificacion(ds, apunte, strFecha, strTipoApunte, strEntidad, strEstatus, strClienteOProv, dSaldo, bColoresNegativos)
        Next intApunte

        ' Totals are written once, after the loop. With no apuntes, every total is 0 and is shown
        ' in black.
        AgregarNotificacionesTotales(ds, dBancoNotificacionesTotales, dCajaNotificacionesTotales, dCobrosNotificacionesTotales, dPagosNotificacionesTotales, bColoresNegativos)

        Return ds
    End Function
    ''' <summary>
    ''' Fills the single caption row, one TomarTexto lookup per heading column.
    ''' </summary>
    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)
        Dim drTextos As DataRow = Nothing

        drTextos = ds.Tables(RNT_Texto).NewRow()

        drTextos(RNI_TextoFecha) = TomarTexto(12016) 'Fecha
        drTextos(RNI_TextoTipoApunte) = TomarTexto(12023) 'Tipo Apunte
        drTextos(RNI_TextoEntidad) = TomarTexto(12018)
        drTextos(RNI_TextoConcepto) = TomarTexto(12024)
        drTextos(RNI_TextoClienteProveedor) = TomarTexto(12021)
        drTextos(RNI_TextoNroDoc) = TomarTexto(12027)
        drTextos(RNI_TextoSaldo) = TomarTexto(12026)
        drTextos(RNI_TextoEstatus) = TomarTexto(12025)
        drTextos(RNI_TextoCobros) = TomarTexto(12002)
        drTextos(RNI_TextoPagos) = TomarTexto(12001)
        drTextos(RNI_TextoBanco) = TomarTexto(10014)
        drTextos(RNI_TextoCaja) = TomarTexto(10015)
        drTextos(RNI_TextoTotal) = TomarTexto(12029)

        ds.Tables(RNT_Texto).Rows.Add(drTextos)
    End Sub
    ''' <summary>
    ''' Copies the apunte's identifier, concept and invoice number directly. All other fields come
    ''' already formatted from the caller, and the balance is wrapped with its money text and
    ''' colour.
    ''' </summary>
    Private Shared Sub AgregarNotificacion(ByRef ds As DataSet, ByVal apunte As ApunteEntity, ByVal strFecha As String, ByVal strTipoApunte As String, ByVal strEntidad As String, ByVal strEstatus As String, ByVal strClienteOProv As String, ByVal dSaldo As Double, ByVal bColoresNegativos As Boolean)
        Dim Row As DataRow = Nothing
        Dim vaacDatos As Double = 0.0
        Dim oUsuarioConectado As UsuarioConectado = Nothing

        oUsuarioConectado = SistemaPreferencias.UsuarioConectado
        Row = ds.Tables(RNT_Notificacion).NewRow

        Row(RNI_IDApunte) = apunte.Idapunte
        Row(RNI_Fecha) = strFecha
        Row(RNI_TipoApunte) = strTipoApunte
        Row(RNI_Entidad) = strEntidad
        Row(RNI_Concepto) = apunte.ConceptoApunte
        Row(RNI_ClienteProveedor) = strClienteOProv
        Row(RNI_NroDoc) = apunte.FacturaApunte

        vaacDatos = dSaldo
        ' The user's negative-amount colour is used only when the value is below zero and the flag
        ' is on. Zero and positive values, or any value when the flag is off, are black.
        If vaacDatos < 0.0 And bColoresNegativos = True Then
            Row(RNI_Saldo) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), oUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            Row(RNI_Saldo) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), Color.Black)
        End If

        Row(RNI_Estatus) = strEstatus
        ds.Tables(RNT_Notificacion).Rows.Add(Row)
    End Sub
    ''' <summary>
    ''' Writes the single totals row, applying to each total the same colouring rule as the detail
    ''' balances.
    ''' </summary>
    Private Shared Sub AgregarNotificacionesTotales(ByRef ds As DataSet, ByVal dBancoNotificacionesTotales As Double, ByVal dCajaNotificacionesTotales As Double, ByVal dCobrosNotificacionesTotales As Double, ByVal dPagosNotificacionesTotales As Double, ByVal bColoresNegativos As Boolean)
        Dim Row As DataRow = Nothing
        Dim vaacDatos As Double = 0.0
        Dim oUsuarioConectado As UsuarioConectado = Nothing

        oUsuarioConectado = SistemaPreferencias.UsuarioConectado
        Row = ds.Tables(RNT_NotificacionesTotales).NewRow

        vaacDatos = dCobrosNotificacionesTotales
        If vaacDatos < 0.0 And bColoresNegativos = True Then
            Row(RNI_CobrosNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), oUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            Row(RNI_CobrosNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), Color.Black)
        End If

        ' Pagos is accumulated as a positive sum but shown negated, matching the negative sign
        ' used on Pago detail rows.
        vaacDatos = -dPagosNotificacionesTotales
        If vaacDatos < 0.0 And bColoresNegativos = True Then
            Row(RNI_PagosNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), oUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            Row(RNI_PagosNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), Color.Black)
        End If

        vaacDatos = dBancoNotificacionesTotales
        If vaacDatos < 0.0 And bColoresNegativos = True Then
            Row(RNI_BancoNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), oUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            Row(RNI_BancoNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), Color.Black)
        End If

        vaacDatos = dCajaNotificacionesTotales
        If vaacDatos < 0.0 And bColoresNegativos = True Then
            Row(RNI_CajaNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), oUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            Row(RNI_CajaNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), Color.Black)
        End If

        ' Total is Cobros minus Pagos. With a 250 Cobro and a 100 Pago it is 150, which equals the
        ' sum of the Saldo column because only Cobro and Pago amounts are added to the totals.
        vaacDatos = dCobrosNotificacionesTotales - dPagosNotificacionesTotales
        If vaacDatos < 0.0 And bColoresNegativos = True Then
            Row(RNI_TotalNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), oUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            Row(RNI_TotalNotificacionesTotales) = New ValorConColor(vaacDatos, PresentacionNumeros.GetDoubleAsMoneyString(vaacDatos), Color.Black)
        End If

        ds.Tables(RNT_NotificacionesTotales).Rows.Add(Row)
    End Sub

End Class

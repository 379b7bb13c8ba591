' Builds a rendered report of transfers and income/expense adjustments (apuntes) for the selected
' company over a date range, filtered by entity types, entities and apunte types.
' CrearReporteTransferenciaIncrementoDecremento collects the filter values for the header. It then
' has ManejarReporteTransferenciaIncrementoDecrementoDataset fill a DataSet whose tables come from
' an XML schema: one caption row, one configuration row, one detail row per apunte and,
' optionally, one summary row per entity. Those summary rows use totals gathered in a dictionary
' from ObtenerEntidadesPorSumario. The DataSet is registered under a fixed data source name, and a
' vertical or horizontal layout slot is rendered against it. The company, the connected user and
' the definition folder come from shared state, and ValorConColor carries each amount as a number,
' formatted text and text fill.
Imports PerpetuumSoft.Reporting
Imports PerpetuumSoft.Reporting.Components
Imports PerpetuumSoft.Reporting.Chart
Imports PerpetuumSoft.Framework.Drawing

Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses

Imports GTAccesoCapaDatosSoporte
Imports System.Collections.Generic
Imports RalvoNia
Imports System.IO
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlroVio
Imports GTAyudaDeIconos
Imports MitaVo

Public Class ReporteTransferenciaIncrementoDecremento

#Region "Capa Visual"

#Region "Definiciones Capa Visual"

#Region "Definiciones Reporte"

    ''' <summary>
    ''' Name under which the DataSet is registered with the report manager; the layout slot must
    ''' look up data under this same name.
    ''' </summary>
    Private Const RTIDDS_TransferenciaIncrementoDecremento As String = "dsTransferenciaIncrementoDecremento"

    ''' <summary>
    ''' The Texto table holds exactly one row of localized captions, filled by AgregarReporteTextos.
    ''' </summary>
    Private Const RTIDT_Texto As String = "Texto"
    ''' <summary>
    ''' The Configuracion table holds exactly one row, carrying the summary flag written by
    ''' AgregarConfiguracion.
    ''' </summary>
    Private Const RART_Configuracion As String = "Configuracion"


    ''' <summary>
    ''' Detail table with one row per apunte; its row count also decides the "no data" flag passed
    ''' to CrearReporteGeneral.
    ''' </summary>
    Private Const RTIDT_TransferenciaIncrementoDecremento As String = "TransferenciaIncrementoDecremento"
    ''' <summary>
    ''' Summary table with one row per entity in the summary dictionary; it stays empty when the
    ''' summary is not requested.
    ''' </summary>
    Private Const RART_EntidadSumario As String = "EntidadSumario"


    ''' <summary>
    ''' Caption column names in the Texto table; each receives one localized string, so they must
    ''' match the columns in the schema file.
    ''' </summary>
    Private Const RARI_TextoTransferenciaIncrementoDecrement As String = "TextoTransferenciaIncrementoDecrement"
    Private Const RTIDI_TextoFecha As String = "TextoFecha"
    Private Const RTIDI_TextoConcepto As String = "TextoConcepto"
    Private Const RTIDI_TextoApunteTipo As String = "TextoApunteTipo"
    Private Const RTIDI_TextoEntidadTipo As String = "TextoEntidadTipo"
    Private Const RTIDI_TextoEntidades As String = "TextoEntidades"
    Private Const RTIDI_TextoSaldo As String = "TextoSaldo"
    Private Const RARI_TextoEntidadesSumario As String = "TextoEntidadesSumario"
    Private Const RARI_TextoNro As String = "TextoNro"
    Private Const RARI_TextoTipo As String = "TextoTipo"
    Private Const RARI_TextoNombre As String = "TextoNombre"
    Private Const RARI_TextoTransferencias As String = "TextoTransferencias"
    Private Const RARI_TextoAjustes As String = "TextoAjustes"
    Private Const RARI_TextoTotal As String = "TextoTotal"

    ''' <summary>
    ''' Detail column names written by AgregarApunte.
    ''' </summary>
    Private Const RTIDI_Fecha As String = "Fecha"
    Private Const RTIDI_Concepto As String = "Concepto"
    Private Const RTIDI_ApunteTipo As String = "ApunteTipo"
    Private Const RTIDI_EntidadTipo As String = "EntidadTipo"
    Private Const RTIDI_Entidades As String = "Entidades"
    Private Const RTIDI_Saldo As String = "Saldo"

    ''' <summary>
    ''' Summary column names written by AgregarEntidadSumario, except IncluyeSumarioEntidades, which
    ''' belongs to the Configuracion table.
    ''' </summary>
    Private Const RARI_IDEntidad As String = "IDEntidad"
    Private Const RARI_Nro As String = "Nro"
    Private Const RARI_EntidadTipo As String = "EntidadTipo"
    Private Const RARI_Nombre As String = "Nombre"
    Private Const RARI_Transferencias As String = "Transferencias"
    Private Const RARI_Ajustes As String = "Ajustes"
    Private Const RARI_Total As String = "Total"
    Private Const RARI_IncluyeSumarioEntidades As String = "IncluyeSumarioEntidades"

    ''' <summary>
    ''' Definition folder, resolved from the executable's startup folder when the class's shared
    ''' fields are first initialized; the schema file is read from here.
    ''' </summary>
    Private Shared _strFilePath As String = Application.StartupPath + "\RepDef"
    ''' <summary>
    ''' Layout name used when bEsVertical is True; the next field is used otherwise.
    ''' </summary>
    Private Shared _strReporteTransferenciaIncrementoDecrementoVerticalNombreDeArchivo As String = "ReporteTransferenciaIncrementoDecrementoVertical"
    Private Shared _strReporteTransferenciaIncrementoDecrementoHorizontalNombreDeArchivo As String = "ReporteTransferenciaIncrementoDecrementoHorizontal"
    ''' <summary>
    ''' Base name of the schema file; ".xml" is appended when it is read.
    ''' </summary>
    Private Shared _strReporteTransferenciaIncrementoDecrementoModeloDeDatosNombreDeArchivo As String = "ReporteTransferenciaIncrementoDecrementoModeloDeDatos"

#End Region

#End Region

#Region "Construir Reporte Visual"

    ''' <summary>
    ''' Builds the DataSet, creates the report manager with the header, adds the chosen layout slot,
    ''' renders it and returns that slot. The ByRef parameters are outputs: strNombreDeReporte
    ''' receives the localized title and dtFechaDeReporte the current time, both before any data is
    ''' read.
    ''' </summary>
    Public Shared Function CrearReporteTransferenciaIncrementoDecremento(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList), _
                                                            ByVal lsApunteTipo As List(Of SimpleItemCheckList), ByRef strNombreDeReporte As String, ByRef dtFechaDeReporte As Date, ByVal bIncluyeSumarioEntidades As Boolean, _
                                                            ByVal bEsVertical As Boolean, ByVal bColoresNegativos As Boolean) As PerpetuumSoft.Reporting.Components.ReportSlot

        Dim rm As PerpetuumSoft.Reporting.Components.ReportManager = Nothing
        Dim repTransferenciaIncDec As ReportSlot = Nothing
        Dim ds As DataSet = Nothing
        Dim dicFechas As Dictionary(Of String, String) = Nothing
        Dim strPeriodo As String = String.Empty

        Try
            'La fecha y la hora del reporte se inicializa con la fecha y la hora actual del sistema
            strNombreDeReporte = SoporteDeIdiomas.TomarTexto(66204)
            dtFechaDeReporte = Date.Now

            ' Despite its name, the dictionary holds every header filter line (caption to value),
            ' not only dates; keys are localized captions, and Dictionary.Add throws on a repeated
            ' key.
            dicFechas = New Dictionary(Of String, String)

            ' A range is shown only when the last date is strictly later; for equal dates, or a
            ' last date before the initial one, only the initial date appears.
            If dtFechaUltimo > dtFechaInicial Then
                dicFechas.Add(SoporteDeIdiomas.TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial) & " - " & CalendarioInfo.ObtenerFechaCorto(dtFechaUltimo))
            Else
                dicFechas.Add(SoporteDeIdiomas.TomarTexto(12016), CalendarioInfo.ObtenerFechaCorto(dtFechaInicial))
            End If

            dicFechas.Add(SoporteDeIdiomas.TomarTexto(12049), AuydaDeReportes.ColeccionarEntidadTiposSeleccionados(lsEntidadTipo))
            dicFechas.Add(SoporteDeIdiomas.TomarTexto(12018), AuydaDeReportes.ColeccionarEntidadesSeleccionados(lsEntidad))
            ' Uses the local helper, which gives a bracketed text when the list is Nothing, while
            ' entity types and entities use the shared helpers.
            dicFechas.Add(SoporteDeIdiomas.TomarTexto(12023), ColeccionarApunteTipoSeleccionados(lsApunteTipo))

            ' The DataSet must exist before the manager is created, because its detail row count
            ' feeds the "no data" argument on the next line.
            ds = ManejarReporteTransferenciaIncrementoDecrementoDataset(dtFechaInicial, dtFechaUltimo, lsEntidadTipo, lsEntidad, lsApunteTipo, bIncluyeSumarioEntidades, bColoresNegativos)
            ' The third argument is True when no apunte rows were added; summary rows are not
            ' counted, so a report with only summary entities still counts as empty.
            rm = AuydaDeReportes.CrearReporteGeneral(strNombreDeReporte, dtFechaDeReporte, (ds.Tables(RTIDT_TransferenciaIncrementoDecremento).Rows.Count = 0), dicFechas, SistemaPreferencias.EmpresaSeleccionada.Empresa.NombreEmpresa, SistemaPreferencias.EmpresaSeleccionada.EmpresaLogo, False, bEsVertical)

            ' The orientation flag picks the layout file here and is also passed to
            ' CrearReporteGeneral, so the header and the details use the same orientation.
            If bEsVertical Then
                repTransferenciaIncDec = AuydaDeReportes.CrearReportSlot(_strReporteTransferenciaIncrementoDecrementoVerticalNombreDeArchivo, "RepDetalles")
            Else
                repTransferenciaIncDec = AuydaDeReportes.CrearReportSlot(_strReporteTransferenciaIncrementoDecrementoHorizontalNombreDeArchivo, "RepDetalles")
            End If

            ' The slot and the data source are both added before rendering, because rendering
            ' reads the DataSet by the registered name.
            rm.Reports.Add(repTransferenciaIncDec)
            rm.DataSources.Add(RTIDDS_TransferenciaIncrementoDecremento, ds)

            ' Renders the first report in the manager's list; the same index is what the method
            ' returns.
            rm.Reports(0).RenderDocument()

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)

        End Try

        Return rm.Reports(0)

    End Function

    ''' <summary>
    ''' Joins the NombreItem of each selected apunte type with ", "; for items "A" and "B" the
    ''' result is "A, B". A Nothing list gives a bracketed localized text, and an empty list gives
    ''' an empty string.
    ''' </summary>
    Private Shared Function ColeccionarApunteTipoSeleccionados(ByVal lsApunteTipo As List(Of SimpleItemCheckList)) As String
        Dim strApunteTipo As String = String.Empty
        Dim itemApunteTipo As SimpleItemCheckList = Nothing

        If lsApunteTipo Is Nothing Then
            strApunteTipo = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Else
            For Each itemApunteTipo In lsApunteTipo
                ' The length test stands in for "first item": if the first name is empty, the
                ' string stays empty and the next name is added without a leading separator.
                If strApunteTipo.Length = 0 Then
                    strApunteTipo = itemApunteTipo.NombreItem
                Else
                    strApunteTipo = strApunteTipo & ", " & itemApunteTipo.NombreItem
                End If
            Next
        End If

        Return strApunteTipo
    End Function

    ''' <summary>
    ''' The order matters: reading the schema creates the tables, so every Agregar call that uses
    ''' NewRow depends on it. Captions and configuration are added before the data, details as the
    ''' apuntes are read, and summary rows only after all apuntes have been totalled.
    ''' </summary>
    Private Shared Function ManejarReporteTransferenciaIncrementoDecrementoDataset(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList), _
            ByVal lsApunteTipo As List(Of SimpleItemCheckList), ByVal bIncluyeSumarioEntidades As Boolean, ByVal bColoresNegativos As Boolean) As DataSet

        Dim ds As DataSet = Nothing
        Dim apunte As ApunteEntity = Nothing
        Dim apuntes As ApunteCollection = Nothing
        Dim dicEntidadesSumario As Dictionary(Of Integer, EntidadParaReporte) = Nothing

        ds = New DataSet
        ' ReadXmlSchema only builds tables and columns, with no rows; if the file is missing, the
        ' exception reaches the caller's Catch and is rethrown there.
        ds.ReadXmlSchema(Path.Combine(_strFilePath, _strReporteTransferenciaIncrementoDecrementoModeloDeDatosNombreDeArchivo) + ".xml")

        Call AgregarReporteTextos(ds)
        Call AgregarConfiguracion(ds, bIncluyeSumarioEntidades)

        ' Buscar los Apuntes
        apuntes = ObtenerApuntes(dtFechaInicial, dtFechaUltimo, lsEntidadTipo, lsEntidad, lsApunteTipo)

        ' Buscar la Entidades por Sumario
        If bIncluyeSumarioEntidades Then
            ' When the summary is off, the dictionary stays Nothing; the AndAlso in the loop keeps
            ' it from being touched in that case.
            dicEntidadesSumario = ObtenerEntidadesPorSumario(lsEntidadTipo, lsEntidad)
        End If

        ' Buscamos la lista de Apunte
        For Each apunte In apuntes
            ' Every apunte gets a detail row, whether or not any of its entities appear in the
            ' summary dictionary.
            Call AgregarApunte(ds, apunte, bColoresNegativos)

            ' Calculamos Entidades por Sumario
            If bIncluyeSumarioEntidades AndAlso dicEntidadesSumario.ContainsKey(apunte.IdentidadDestino) Then
                ' A transfer moves its amount from origin to destination: a transfer of 100 from A
                ' to B gives A.Transferencia -100 and B.Transferencia +100. An income adjustment
                ' of 40 adds 40 to the destination's Ajuste, and an expense adjustment of 30
                ' subtracts 30. Other types change nothing.
                Select Case apunte.IdapunteTipo
                    Case enDBApunteTipo.TRANSFERENCIA
                        dicEntidadesSumario(apunte.IdentidadOrigen.Value).Transferencia -= apunte.SaldoApunte
                        dicEntidadesSumario(apunte.IdentidadDestino).Transferencia += apunte.SaldoApunte
                    Case enDBApunteTipo.AJUSTE_INGRESO
                        dicEntidadesSumario(apunte.IdentidadDestino).Ajuste += apunte.SaldoApunte
                    Case enDBApunteTipo.AJUSTE_GASTO
                        dicEntidadesSumario(apunte.IdentidadDestino).Ajuste -= apunte.SaldoApunte
                End Select
            End If
        Next

        ' Alimentar el DataSet 
        If bIncluyeSumarioEntidades Then
            ' Writes one summary row for each entity collected by ObtenerEntidadesPorSumario,
            ' including entities that had no apunte in the range.
            For Each entidadSumario As EntidadParaReporte In dicEntidadesSumario.Values
                Call AgregarEntidadSumario(ds, entidadSumario, bColoresNegativos)
            Next
        End If

        Return ds

    End Function

    ''' <summary>
    ''' Turns the three check lists into ID lists and queries the apuntes of the selected company in
    ''' the date range. A Nothing entity type or entity list is passed on as Nothing, while an empty
    ''' list is passed as an empty list.
    ''' </summary>
    Private Shared Function ObtenerApuntes(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date, ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList), _
            ByVal lsTipo As List(Of SimpleItemCheckList)) As ApunteCollection

        Dim colApuntes As ApunteCollection = Nothing

        ' Observar que empresa esta elegida. 
        ' La lista de entidad tipo, esta cargada 
        ' La lista de Entidades, esta cargada 
        Dim objSimpleItemCheckList As SimpleItemCheckList
        Dim listTipo As List(Of enDBApunteTipo)
        Dim listEntidad As List(Of Integer)
        Dim listEntidadTipo As List(Of enDBEntidadTipo) = Nothing

        listEntidad = Nothing
        listTipo = Nothing
        objSimpleItemCheckList = Nothing

        If Not lsEntidadTipo Is Nothing Then
            listEntidadTipo = New List(Of enDBEntidadTipo)
            For Each objSimpleItemCheckList In lsEntidadTipo
                ' ItemID goes into the enum list through implicit conversion, so any IDs in the
                ' check list must be valid enDBEntidadTipo values.
                listEntidadTipo.Add(objSimpleItemCheckList.ItemID)
            Next
        Else
            listEntidadTipo = Nothing
        End If

        If Not lsEntidad Is Nothing Then
            listEntidad = New List(Of Integer)
            For Each objSimpleItemCheckList In lsEntidad
                listEntidad.Add(objSimpleItemCheckList.ItemID)
            Next
        End If

        ' Lista de Tipos de Apuntes
        listTipo = New List(Of enDBApunteTipo)
        If Not lsTipo Is Nothing Then
            For Each objSimpleItemCheckList In lsTipo
                listTipo.Add(objSimpleItemCheckList.ItemID)
            Next
        Else
            ' The defaults are the three types this report handles, the same three cased in the
            ' summary arithmetic and in AgregarApunte.
            listTipo.Add(enDBApunteTipo.AJUSTE_INGRESO)
            listTipo.Add(enDBApunteTipo.AJUSTE_GASTO)
            listTipo.Add(enDBApunteTipo.TRANSFERENCIA)
        End If

        ' The company ID comes from the global preferences, not from a parameter, so the report
        ' always reflects the company selected at call time.
        colApuntes = SoporteApunte.ObtenerApuntesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, dtFechaInicial, dtFechaUltimo, _
                                                                   listTipo, listEntidadTipo, listEntidad, Nothing, Nothing, Nothing)

        Return colApuntes

    End Function

    ''' <summary>
    ''' Returns the entities to total, keyed by Identidad. With selected types, it runs one query
    ''' per type, filtered by the entity ID list. With none, it queries Prestador and then Caja.
    ''' Inactive names are bracketed, and Dictionary.Add throws if two queries return the same
    ''' Identidad.
    ''' </summary>
    Private Shared Function ObtenerEntidadesPorSumario(ByVal lsEntidadTipo As List(Of SimpleItemCheckList), ByVal lsEntidad As List(Of SimpleItemCheckList)) _
                                                       As Dictionary(Of Integer, EntidadParaReporte)

        Dim dicEntidadesSumario As Dictionary(Of Integer, EntidadParaReporte) = Nothing

        ' Prestador entities get the first label and Caja entities the second; the same two-way
        ' mapping is repeated in all three loops below.
        Dim strPrestador As String = String.Empty
        Dim strCliente As String = String.Empty

        Dim listEntidad As List(Of Integer) = Nothing
        Dim entidadCollection As EntidadCollection = Nothing
        Dim objSimpleItemCheckList As SimpleItemCheckList = Nothing
        Dim vieEntidadesTipo As EntidadEntity
        Dim strEntidadTipo As String = String.Empty

        ' El formulario de selección de parametros se encargó de seleccionar las entidades tipos
        ' Y dejó un listado con las Entidades seleccionadas

        If Not lsEntidad Is Nothing Then
            ' When no entities are selected, listEntidad stays Nothing and is passed that way to
            ' every query.
            listEntidad = New List(Of Integer)
            For Each objSimpleItemCheckList In lsEntidad
                listEntidad.Add(objSimpleItemCheckList.ItemID)
            Next
        End If

        strPrestador = SoporteDeIdiomas.TomarTexto(10014)
        strCliente = SoporteDeIdiomas.TomarTexto(10015)

        dicEntidadesSumario = New Dictionary(Of Integer, EntidadParaReporte)

        If Not lsEntidadTipo Is Nothing Then
            For Each objSimpleItemCheckList In lsEntidadTipo

                entidadCollection = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, objSimpleItemCheckList.ItemID, _
                                                                                 listEntidad, True, True)

                For Each vieEntidadesTipo In entidadCollection
                    ' There is no Case Else, so a type other than Prestador or Caja keeps
                    ' the label of the previous entity, or the empty string for the first one.
                    Select Case vieEntidadesTipo.IdentidadTipo
                        Case enDBEntidadTipo.Prestador
                            strEntidadTipo = strPrestador
                        Case enDBEntidadTipo.Caja
                            strEntidadTipo = strCliente
                    End Select

                    ' Inactive entities keep their row but show "[Name]", the same bracketing
                    ' AgregarApunte uses in the detail rows.
                    If vieEntidadesTipo.EsActivoEntidad Then
                        dicEntidadesSumario.Add(vieEntidadesTipo.Identidad, New EntidadParaReporte(vieEntidadesTipo.Identidad, vieEntidadesTipo.SecuenciaEntidad, _
                                                                 strEntidadTipo, vieEntidadesTipo.NombreEntidad))
                    Else
                        dicEntidadesSumario.Add(vieEntidadesTipo.Identidad, New EntidadParaReporte(vieEntidadesTipo.Identidad, vieEntidadesTipo.SecuenciaEntidad, _
                                                                 strEntidadTipo, "[" + vieEntidadesTipo.NombreEntidad + "]"))
                    End If
                Next
            Next

        Else
            ' With no type selection, only Prestador and Caja entities are summarized, Prestador
            ' first, so their summary rows come out in that order.
            entidadCollection = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Prestador, listEntidad, True, True)

            Dim entidad As EntidadEntity
            For Each entidad In entidadCollection
                Select Case entidad.IdentidadTipo
                    Case enDBEntidadTipo.Prestador
                        strEntidadTipo = strPrestador
                    Case enDBEntidadTipo.Caja
                        strEntidadTipo = strCliente
                End Select

                If entidad.EsActivoEntidad Then
                    dicEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, _
                                                             strEntidadTipo, entidad.NombreEntidad))
                Else
                    dicEntidadesSumario.Add(entidad.Identidad, New EntidadParaReporte(entidad.Identidad, entidad.SecuenciaEntidad, _
                                                             strEntidadTipo, "[" + entidad.NombreEntidad + "]"))
                End If
            Next

            ' Reuses entidadCollection for the Caja query; the Prestador results have already been
            ' copied into the dictionary.
            entidadCollection = SoporteEntidades.ObtenerEntidadesParaReporte(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Caja, listEntidad, True, True)

            Dim entidadVieEntidadesTipo As EntidadEntity
            For Each entidadVieEntidadesTipo In entidadCollection
                Select Case entidadVieEntidadesTipo.IdentidadTipo
                    Case enDBEntidadTipo.Prestador
                        strEntidadTipo = strPrestador
                    Case enDBEntidadTipo.Caja
                        strEntidadTipo = strCliente
                End Select

                If entidadVieEntidadesTipo.EsActivoEntidad Then
                    dicEntidadesSumario.Add(entidadVieEntidadesTipo.Identidad, New EntidadParaReporte(entidadVieEntidadesTipo.Identidad, entidadVieEntidadesTipo.SecuenciaEntidad, _
                                                             strEntidadTipo, entidadVieEntidadesTipo.NombreEntidad))
                Else
                    dicEntidadesSumario.Add(entidadVieEntidadesTipo.Identidad, New EntidadParaReporte(entidadVieEntidadesTipo.Identidad, entidadVieEntidadesTipo.SecuenciaEntidad, _
                                                             strEntidadTipo, "[" + entidadVieEntidadesTipo.NombreEntidad + "]"))
                End If
            Next
        End If

        Return dicEntidadesSumario

    End Function

    ''' <summary>
    ''' Fills the single caption row; the report reads its headings from this row. IDs 12016, 12023
    ''' and 12049 are the same ones used as header keys, so column headings and filter labels match.
    ''' </summary>
    Private Shared Sub AgregarReporteTextos(ByRef ds As DataSet)

        Dim dataRowTexto As DataRow = ds.Tables(RTIDT_Texto).NewRow()
        dataRowTexto.Item(RARI_TextoTransferenciaIncrementoDecrement) = SoporteDeIdiomas.TomarTexto(66413)
        dataRowTexto.Item(RTIDI_TextoFecha) = SoporteDeIdiomas.TomarTexto(12016)
        dataRowTexto.Item(RTIDI_TextoApunteTipo) = SoporteDeIdiomas.TomarTexto(12023)
        dataRowTexto.Item(RTIDI_TextoConcepto) = SoporteDeIdiomas.TomarTexto(12024)
        dataRowTexto.Item(RTIDI_TextoEntidadTipo) = SoporteDeIdiomas.TomarTexto(12049)
        dataRowTexto.Item(RTIDI_TextoEntidades) = SoporteDeIdiomas.TomarTexto(10033)
        dataRowTexto.Item(RTIDI_TextoSaldo) = SoporteDeIdiomas.TomarTexto(12026)
        dataRowTexto.Item(RARI_TextoEntidadesSumario) = SoporteDeIdiomas.TomarTexto(66408)
        dataRowTexto.Item(RARI_TextoNro) = SoporteDeIdiomas.TomarTexto(10030)
        dataRowTexto.Item(RARI_TextoTipo) = SoporteDeIdiomas.TomarTexto(12017)
        dataRowTexto.Item(RARI_TextoNombre) = SoporteDeIdiomas.TomarTexto(12015)
        dataRowTexto.Item(RARI_TextoTransferencias) = SoporteDeIdiomas.TomarTexto(10031)
        dataRowTexto.Item(RARI_TextoAjustes) = SoporteDeIdiomas.TomarTexto(10032)
        dataRowTexto.Item(RARI_TextoTotal) = SoporteDeIdiomas.TomarTexto(12029)
        ds.Tables(RTIDT_Texto).Rows.Add(dataRowTexto)

    End Sub

    ''' <summary>
    ''' Stores the summary flag in a one-row table, so the layout can read from the data whether the
    ''' summary section applies.
    ''' </summary>
    Private Shared Sub AgregarConfiguracion(ByRef ds As DataSet, ByVal bIncluyeSumarioEntidades As Boolean)

        Dim dataRowConfiguracion As DataRow = ds.Tables(RART_Configuracion).NewRow()
        dataRowConfiguracion.Item(RARI_IncluyeSumarioEntidades) = bIncluyeSumarioEntidades
        ds.Tables(RART_Configuracion).Rows.Add(dataRowConfiguracion)

    End Sub

    ''' <summary>
    ''' Adds one detail row: short date, concept, localized type, an entity-type or direction label,
    ''' entity names and a signed amount wrapped in ValorConColor. Only the three known apunte types
    ''' fill the type and amount columns; any other type leaves the type column unset and the amount
    ''' at 0.
    ''' </summary>
    Private Shared Sub AgregarApunte(ByRef ds As DataSet, ByVal apunte As ApunteEntity, ByVal bColoresNegativos As Boolean)

        Dim dataRowApunte As DataRow = Nothing

        ' Campos Muestra
        Dim objEmpresa As EmpresaEntity = Nothing
        Dim strSigno As String = String.Empty
        Dim dSaldo As Double = 0
        Dim strNombrePrestador As String = String.Empty
        Dim strNombreCliente As String = String.Empty
        Dim strNombre As String = String.Empty
        ' Only transfers replace this default with the icon looked up below; adjustments never
        ' read it.
        Dim eIcon As enIconIDTipo = enIconIDTipo.apunte_Transfererencia
        Dim objUsuarioConectado As UsuarioConectado = Nothing

        objEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa
        objUsuarioConectado = SistemaPreferencias.UsuarioConectado

        dataRowApunte = ds.Tables(RTIDT_TransferenciaIncrementoDecremento).NewRow()
        dataRowApunte(RTIDI_Fecha) = CalendarioInfo.ObtenerFechaCorto((apunte.FechaApunte))

        dataRowApunte(RTIDI_Concepto) = apunte.ConceptoApunte

        ' Transfers take their label from the apunte type's own language ID, while the two
        ' adjustment types use fixed text IDs.
        Select Case apunte.IdapunteTipo
            Case enDBApunteTipo.TRANSFERENCIA
                dataRowApunte(RTIDI_ApunteTipo) = SoporteDeIdiomas.TomarTexto(apunte.ApunteTipo.IdidiomaApunteTipo)
            Case enDBApunteTipo.AJUSTE_INGRESO
                dataRowApunte(RTIDI_ApunteTipo) = SoporteDeIdiomas.TomarTexto(10034)
            Case enDBApunteTipo.AJUSTE_GASTO
                dataRowApunte(RTIDI_ApunteTipo) = SoporteDeIdiomas.TomarTexto(10035)
        End Select

        If apunte.IdapunteTipo = enDBApunteTipo.TRANSFERENCIA Then
            ' The direction label follows the icon the grid would show; an icon outside the four
            ' listed cases leaves strSigno empty, so the column shows nothing.
            eIcon = IconoParaGrid.ObtenerIconoIDTipoParaApunte(apunte)

            Select Case eIcon
                Case enIconIDTipo.apunte_AjusteIngreso
                    strSigno = SoporteDeIdiomas.TomarTexto(10026)
                Case enIconIDTipo.entidad_Banco
                    strSigno = SoporteDeIdiomas.TomarTexto(1021)
                Case enIconIDTipo.entidad_TarjetaCredito
                    strSigno = SoporteDeIdiomas.TomarTexto(1023)
                Case enIconIDTipo.entidad_Cobrador
                    strSigno = SoporteDeIdiomas.TomarTexto(1027)
            End Select

            ' The column name is written out here but must stay equal to RTIDI_EntidadTipo.
            ' Transfers show their direction (strSigno, from the icon above); adjustments show
            ' the destination's type.
            dataRowApunte("EntidadTipo") = strSigno

            ' The origin is shown left of "->" and the destination right, each bracketed if
            ' inactive; an active A sending to an inactive B shows "A->[B]".
            If (apunte.EntidadOrigen.EsActivoEntidad) Then
                strNombreCliente = apunte.EntidadOrigen.NombreEntidad
            Else
                strNombreCliente = "[" + apunte.EntidadOrigen.NombreEntidad + "]"
            End If

            If (apunte.EntidadDestino.EsActivoEntidad) Then
                strNombrePrestador = apunte.EntidadDestino.NombreEntidad
            Else
                strNombrePrestador = "[" + apunte.EntidadDestino.NombreEntidad + "]"
            End If

            dataRowApunte(RTIDI_Entidades) = strNombreCliente + "->" + strNombrePrestador

        Else
            ' Adjustments involve only a destination, so the row shows that entity's localized
            ' type and its name alone.
            dataRowApunte(RTIDI_EntidadTipo) = SoporteDeIdiomas.TomarTexto(apunte.EntidadDestino.EntidadTipo.IdidiomaEntidadTipo)

            If (apunte.EntidadDestino.EsActivoEntidad) Then
                dataRowApunte(RTIDI_Entidades) = apunte.EntidadDestino.NombreEntidad
            Else
                dataRowApunte(RTIDI_Entidades) = "[" + apunte.EntidadDestino.NombreEntidad + "]"
            End If

        End If


        ' Expense adjustments are negated so they read as outflows: an expense of 50 is stored as
        ' -50, and an income of 50 as 50. Transfers stay positive here, with direction conveyed by
        ' the label.
        Select Case apunte.IdapunteTipo
            Case enDBApunteTipo.TRANSFERENCIA, enDBApunteTipo.AJUSTE_INGRESO
                dSaldo = apunte.SaldoApunte
            Case enDBApunteTipo.AJUSTE_GASTO
                dSaldo = -apunte.SaldoApunte
        End Select

        ' Only a strictly negative amount takes the user's negative colour, and only when
        ' colouring is requested; zero and positive amounts are always black.
        If (dSaldo < 0 And bColoresNegativos) Then
            dataRowApunte(RTIDI_Saldo) = New ValorConColor(dSaldo, PresentacionNumeros.GetDoubleAsMoneyString(dSaldo), objUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            dataRowApunte(RTIDI_Saldo) = New ValorConColor(dSaldo, PresentacionNumeros.GetDoubleAsMoneyString(dSaldo), Color.Black)
        End If

        ds.Tables(RTIDT_TransferenciaIncrementoDecremento).Rows.Add(dataRowApunte)

    End Sub

    ''' <summary>
    ''' Adds one summary row for an entity: its number, type label, name, the transfer total, the
    ''' adjustment total and their sum, each coloured by the same negative rule as the detail
    ''' amounts.
    ''' </summary>
    Private Shared Sub AgregarEntidadSumario(ByRef ds As DataSet, ByVal entidadSumario As EntidadParaReporte, ByVal bColoresNegativos As Boolean)

        Dim dataRowEntidadSumario As DataRow = Nothing
        Dim objUsuarioConectado As UsuarioConectado = Nothing

        objUsuarioConectado = SistemaPreferencias.UsuarioConectado

        dataRowEntidadSumario = ds.Tables(RART_EntidadSumario).NewRow()

        dataRowEntidadSumario(RARI_IDEntidad) = entidadSumario.EntidadID
        ' A number of 0 or less shows as "-": Nro 12 prints "12", and Nro 0 prints "-".
        If entidadSumario.Nro > 0 Then
            dataRowEntidadSumario(RARI_Nro) = entidadSumario.Nro.ToString()
        Else
            dataRowEntidadSumario(RARI_Nro) = "-"
        End If

        ' The literal is the same string as RARI_EntidadTipo, so renaming the column requires
        ' changing both.
        dataRowEntidadSumario("EntidadTipo") = entidadSumario.EntidadTipo
        dataRowEntidadSumario(RARI_Nombre) = entidadSumario.Nombre
        ' Example: Transferencia -100 and Ajuste 30 give a coloured transfer cell, a black
        ' adjustment cell and a total of -70, coloured when bColoresNegativos is True.
        If entidadSumario.Transferencia < 0 And bColoresNegativos Then
            dataRowEntidadSumario(RARI_Transferencias) = New ValorConColor(entidadSumario.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia), objUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            dataRowEntidadSumario(RARI_Transferencias) = New ValorConColor(entidadSumario.Transferencia, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia), Color.Black)
        End If

        If entidadSumario.Ajuste < 0 And bColoresNegativos Then
            dataRowEntidadSumario(RARI_Ajustes) = New ValorConColor(entidadSumario.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Ajuste), objUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            dataRowEntidadSumario(RARI_Ajustes) = New ValorConColor(entidadSumario.Ajuste, PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Ajuste), Color.Black)
        End If

        ' The Total column is Transferencia + Ajuste of the summary entry, coloured by the same rule
        ' as the other amounts.
        If (entidadSumario.Transferencia + entidadSumario.Ajuste) < 0 And bColoresNegativos Then
            dataRowEntidadSumario(RARI_Total) = New ValorConColor((entidadSumario.Transferencia + entidadSumario.Ajuste), PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia + entidadSumario.Ajuste), objUsuarioConectado.ColorParaRemanentesNegativos)
        Else
            dataRowEntidadSumario(RARI_Total) = New ValorConColor((entidadSumario.Transferencia + entidadSumario.Ajuste), PresentacionNumeros.GetDoubleAsMoneyString(entidadSumario.Transferencia + entidadSumario.Ajuste), Color.Black)
        End If

        ds.Tables(RART_EntidadSumario).Rows.Add(dataRowEntidadSumario)
    End Sub

#End Region

#End Region

End Class

''' <summary>
''' Holds one amount for the report in three forms: the raw number, its formatted money text and a
''' text fill built from a colour. It is set only in the constructor and exposed through read-only
''' properties.
''' </summary>
Public Class ValorConColor
    Private _dValorChart As Double = 0
    Private _strValor As String = String.Empty
    Private _textFill As SolidFill = Nothing

    Public Sub New(ByVal dValorChart As Double, ByVal strValor As String, ByVal colorTexto As Color)
        _dValorChart = dValorChart
        _strValor = strValor
        ' The fill is built once per value from the given colour, so every cell shows the colour
        ' chosen when its row was added.
        _textFill = New SolidFill(colorTexto)
    End Sub

    ''' <summary>
    ''' The unformatted number, kept alongside the formatted text so numeric uses do not need to
    ''' parse Valor.
    ''' </summary>
    Public ReadOnly Property ValorChart() As Double
        Get
            Return _dValorChart
        End Get
    End Property

    Public ReadOnly Property Valor() As String
        Get
            Return _strValor
        End Get
    End Property

    Public ReadOnly Property TextFill() As SolidFill
        Get
            Return _textFill
        End Get
    End Property

End Class

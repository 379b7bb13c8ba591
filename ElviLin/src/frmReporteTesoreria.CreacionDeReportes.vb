' Builds six treasury reports from the filters on this form. Each report has its own handler, and
' every handler follows the same sequence. It reads the check-list and combo controls into plain
' values and creates a wait form. It passes both to a report-specific worker object, starts a new
' System.Threading.Thread on that worker's IniciarThread, and blocks on the wait form's modal
' dialog. Once the dialog returns, the worker's BaseThreadExitoso decides between a modal
' frmReporteVistaPrevia built from the worker's ReportSlot, NombreDeReporte and FechaDeReporte, or
' an error box. The nested worker class at the end declares only private fields here.
Imports CysaTo
Imports QuameDor
Imports RalvoNia
Imports GTAyudaDeIconos
Imports MimeNix
Imports DorraVik
Imports GTExportarImportar
Imports MitaVo.SoporteDeIdiomas
Imports GTReportes

Partial Public Class frmReporteTesoreria
    Inherits frmBase

    ''' <summary>
    ''' Builds the treasury movements report and returns True only when the worker reports success
    ''' and no exception reaches the Catch. It returns False after the error box on either failure
    ''' path. The orientation and negative-colour combos at the end of the constructor call are
    ''' shared by all six handlers, so changing them changes every report.
    ''' </summary>
    Private Function ManejarCrearReporteMovimientoDeTesoreria() As Boolean
        Dim bRet As Boolean = True

        Dim frmVistaPrevia As frmReporteVistaPrevia = Nothing

        Dim lsClientes As List(Of SimpleItemCheckList) = Nothing

        Dim lsProveedores As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidadesTipo As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidades As List(Of SimpleItemCheckList) = Nothing
        Dim lsEstatus As List(Of SimpleItemCheckList) = Nothing

        Dim frmEspera As frmEspera = Nothing
        Dim frmThreadCrearReporte As ThreadCrearReporteMovimientoDeTesoreria = Nothing

        Dim strMsjExcepcion As String = String.Empty
        Dim threadCrearReporte As System.Threading.Thread = Nothing

        ' Everything up to the preview is inside this Try. A failure while reading a control,
        ' building the worker, starting the thread or showing a form is routed to the Catch, and
        ' the Finally still disposes whatever forms were created.
        Try
            ' Each filter list stays Nothing when the control's all-item is selected, and
            ' otherwise takes the control's CheckedItems. For example, with all clients selected
            ' and two suppliers checked, lsClientes is Nothing and lsProveedores holds those two
            ' items. The worker therefore receives Nothing, not the full list, for the all case.
            If Me.cbcMovimientosTesoreriaClientes.ItemTodosMostrarSelecionada = True Then
                lsClientes = Nothing
            Else
                lsClientes = Me.cbcMovimientosTesoreriaClientes.CheckedItems
            End If

            If Me.cbcMovimientosTesoreriaProveedores.ItemTodosMostrarSelecionada = True Then
                lsProveedores = Nothing
            Else
                lsProveedores = Me.cbcMovimientosTesoreriaProveedores.CheckedItems
            End If

            If Me.cbcMovimientosTesoreriaEstatus.ItemTodosMostrarSelecionada = True Then
                lsEstatus = Nothing
            Else
                lsEstatus = Me.cbcMovimientosTesoreriaEstatus.CheckedItems
            End If

            If Me.cbcMovimientosTesoreriaEntidadTipo.ItemTodosMostrarSelecionada = True Then
                lsEntidadesTipo = Nothing
            Else
                lsEntidadesTipo = Me.cbcMovimientosTesoreriaEntidadTipo.CheckedItems
            End If

            If Me.cbcMovimientosTesoreriaEntidad.ItemTodosMostrarSelecionada = True Then
                lsEntidades = Nothing
            Else
                lsEntidades = Me.cbcMovimientosTesoreriaEntidad.CheckedItems
            End If

            '-02- Levantamos el datasource
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(66001))

            ' Every filter value is captured on the UI thread before the worker thread exists. The
            ' worker then gets plain values and lists instead of reading controls itself. If a
            ' combo has no SelectedItem, reading ItemTag throws here, before any thread is
            ' started, and the Catch shows the error.
            frmThreadCrearReporte = New ThreadCrearReporteMovimientoDeTesoreria(frmEspera, _
                                                                                Me.dtpMovimientosTesoreriaFechaInicial.DiaSelecionado, _
                                                                                Me.dtpMovimientosTesoreriaFechaUltimo.DiaSelecionado, _
                                                                                lsClientes, _
                                                                                lsProveedores, _
                                                                                lsEstatus, _
                                                                                lsEntidadesTipo, _
                                                                                lsEntidades, _
                                                                                Me.cboMovimientosTesoreriaIncluyeSumarioEntidades.SelectedItem.ItemTag, _
                                                                                Me.cboOrientacion.SelectedItem.ItemTag, _
                                                                                Me.cboColoresNegativos.SelectedItem.ItemTag)

            'NO DEBE PODER SER CARGADA POR OTRO THREAD MIENTRAS ESTE EN USO
            'instanciamos el thread de la pantalla
            threadCrearReporte = New System.Threading.Thread(AddressOf frmThreadCrearReporte.IniciarThread)
            ' Start must come before ShowDialog, because ShowDialog does not return until the wait
            ' form is closed. If the order were swapped, the work would not begin until the user
            ' dismissed the dialog.
            threadCrearReporte.Start()

            'mostramos el mensaje de espera
            frmEspera.ShowDialog(Me)

            'chequeamos si fue exitoso
            If frmThreadCrearReporte.BaseThreadExitoso = True Then
                ' BaseThreadExitoso, ReportSlot, NombreDeReporte and FechaDeReporte are read only
                ' after ShowDialog has returned. Code that reads them earlier would run while the
                ' worker thread may still be writing them.
                frmVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, _
                                                            frmThreadCrearReporte.ReportSlot, _
                                                            frmThreadCrearReporte.NombreDeReporte, _
                                                            frmThreadCrearReporte.FechaDeReporte)

                ' The preview is modal too, so this handler does not return until the user closes
                ' it. The Finally then disposes it.
                frmVistaPrevia.ShowDialog(Me)
            Else
                'Sacarle el mensaje de error
                strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & frmThreadCrearReporte.MsjError
                ' MsjError from the worker is prefixed with two line breaks and passed as the
                ' argument of text 67601, so the worker's text appears on its own lines under the
                ' standard error wording. The three empty strings fill the remaining parameters of
                ' MostrarMensajeModal.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                ' A worker-reported failure still finishes normally through the Finally. Only the
                ' return value tells the caller that no preview was shown.
                bRet = False
            End If

        Catch ex As Exception
            ' Exceptions raised on this thread are reported with the same 67601 text as worker
            ' failures. The detail comes from ObtenerUltimoInnerExptionMsj instead of MsjError.
            ' Exceptions thrown inside IniciarThread run on the other thread and are not caught
            ' here.
            strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            bRet = False

        Finally
            'destruimos el thread
            threadCrearReporte = Nothing
            ' Clearing these references only drops the locals. It neither stops nor waits for the
            ' worker thread.
            frmThreadCrearReporte = Nothing

            'cerramos el mensaje de centellio
            If frmEspera IsNot Nothing Then
                ' Each Dispose sits in its own empty Try/Catch, so an error disposing the wait
                ' form cannot skip disposing the preview or replace the Boolean already decided.
                ' The wait form exists on every path that got past CrearMensajeEspera.
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

            'dispose a la forma
            If frmVistaPrevia IsNot Nothing Then
                ' frmVistaPrevia is still Nothing on the error paths and when the Catch fired
                ' before the preview was built, so this block only acts after a successful run.
                Try
                    frmVistaPrevia.Dispose()
                    frmVistaPrevia = Nothing
                Catch
                End Try
            End If
        End Try

        'retornamos
        Return bRet

    End Function

    ''' <summary>
    ''' Builds the treasury forecast report. It has no check-list filters and no date range. The
    ''' worker gets the period and view-type combos' whole SelectedItem objects, not their ItemTag,
    ''' alongside the chart and entity-summary flags and the shared orientation and colour options.
    ''' The return value follows the same rule as the movements handler.
    ''' </summary>
    Private Function ManejarCrearReportePrevisionesDeTesoreria() As Boolean
        Dim bRet As Boolean = True

        Dim frmVistaPrevia As frmReporteVistaPrevia = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim frmThreadCrearReporte As ThreadCrearReportePrevisionesDeTesoreria = Nothing

        Dim strMsjExcepcion As String = String.Empty
        Dim threadCrearReporte As System.Threading.Thread = Nothing

        ' The wait form is created first because the worker constructor takes it as its first
        ' argument. A missing SelectedItem on any of the ItemTag combos throws inside this Try,
        ' before the thread starts.
        Try
            'mostramos el mensaje de espera
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(66004))

            'creamos el thread
            frmThreadCrearReporte = New ThreadCrearReportePrevisionesDeTesoreria(frmEspera, _
                                                                                 Me.cboPrevisionesTesoreriaPeriodo.SelectedItem, _
                                                                                 Me.cboPrevisionesTesoreriaVistaTipo.SelectedItem, _
                                                                                 Me.cboPrevisionesTesoreriaIncluyeChart.SelectedItem.ItemTag, _
                                                                                 Me.cboPrevisionesTesoreriaIncluyeSumarioEntidades.SelectedItem.ItemTag, _
                                                                                 Me.cboOrientacion.SelectedItem.ItemTag, _
                                                                                 Me.cboColoresNegativos.SelectedItem.ItemTag)

            'NO DEBE PODER SER CARGADA POR OTRO THREAD MIENTRAS ESTE EN USO
            'instanciamos el thread de la pantalla
            threadCrearReporte = New System.Threading.Thread(AddressOf frmThreadCrearReporte.IniciarThread)
            ' The thread is started ahead of the blocking ShowDialog so the forecast is built
            ' while the wait dialog is on screen.
            threadCrearReporte.Start()

            'mostramos el mensaje de espera
            frmEspera.ShowDialog(Me)

            'chequeamos si fue exitoso
            If frmThreadCrearReporte.BaseThreadExitoso = True Then
                ' Reached only after the wait dialog has closed. The preview is opened in the same
                ' ReporteTesoreria mode that every handler in this file uses.
                frmVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, _
                                                            frmThreadCrearReporte.ReportSlot, _
                                                            frmThreadCrearReporte.NombreDeReporte, _
                                                            frmThreadCrearReporte.FechaDeReporte)

                ' Blocks until the user closes the preview. Disposal is left to the Finally.
                frmVistaPrevia.ShowDialog(Me)
            Else
                'Sacarle el mensaje de error
                strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & frmThreadCrearReporte.MsjError
                ' Two line breaks separate the standard 67601 wording from the worker's MsjError.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                ' False here means the worker ran but reported failure. This differs from the
                ' Catch below, where the failure happened on the UI thread.
                bRet = False
            End If

        Catch ex As Exception
            ' Same reporting as the worker-failure branch, but the detail text is taken from the
            ' caught exception through ObtenerUltimoInnerExptionMsj.
            strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            ' Setting bRet here means the caller sees False whether the exception came from a
            ' control read, the worker constructor, Thread.Start or a dialog.
            bRet = False
        Finally
            'destruimos el thread
            threadCrearReporte = Nothing
            ' Only the local references are released. The thread object is not joined.
            frmThreadCrearReporte = Nothing

            'cerramos el mensaje de centellio
            If frmEspera IsNot Nothing Then
                ' Disposal errors are swallowed so cleanup never throws out of the Finally and
                ' hides the return value.
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

            'dispose a la forma
            If frmVistaPrevia IsNot Nothing Then
                ' Non-Nothing only when the success branch built the preview.
                Try
                    frmVistaPrevia.Dispose()
                    frmVistaPrevia = Nothing
                Catch
                End Try
            End If
        End Try

        'retornamos
        Return bRet

    End Function

    ''' <summary>
    ''' Builds the report of transfers, increments and decrements for a date range. It filters by
    ''' entity type, entity and entry type. It returns True only when the worker succeeds and
    ''' nothing throws on this thread.
    ''' </summary>
    Private Function ManejarCrearReporteTransferenciaIncrementoDecremento() As Boolean
        Dim bRet As Boolean = True

        Dim frmVistaPrevia As frmReporteVistaPrevia = Nothing
        Dim lsEntidadesTipo As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidades As List(Of SimpleItemCheckList) = Nothing
        Dim lsApunteTipo As List(Of SimpleItemCheckList) = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim frmThreadCrearReporte As ThreadCrearReporteTransferenciaIncrementoDecremento = Nothing

        Dim strMsjExcepcion As String = String.Empty
        Dim threadCrearReporte As System.Threading.Thread = Nothing

        Try
            ' The two entity-related lists use the all-item rule: Nothing when all is selected,
            ' otherwise the checked items. For example, three checked entity types are passed as a
            ' three-item list.
            If Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.ItemTodosMostrarSelecionada = True Then
                lsEntidadesTipo = Nothing
            Else
                lsEntidadesTipo = Me.cbcTransferenciaIncrementoDecrementoEntidadTipo.CheckedItems
            End If

            If Me.cbcTransferenciaIncrementoDecrementoEntidad.ItemTodosMostrarSelecionada = True Then
                lsEntidades = Nothing
            Else
                lsEntidades = Me.cbcTransferenciaIncrementoDecrementoEntidad.CheckedItems
            End If

            lsApunteTipo = Me.cbcTransferenciaIncrementoDecrementApunteTipo.CheckedItems

            '-02- Levantamos el datasource
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(66005))
            ' The first-day and last-day pickers supply the range as DiaSelecionado values. The
            ' entity-summary flag and the two shared layout options are read from ItemTag.
            frmThreadCrearReporte = New ThreadCrearReporteTransferenciaIncrementoDecremento(frmEspera, _
                                                                                            Me.dtpTransferenciaIncrementoDecrementoFechaInicial.DiaSelecionado, _
                                                                                            Me.dtpTransferenciaIncrementoDecrementoFechaUltimo.DiaSelecionado, _
                                                                                            lsEntidadesTipo, _
                                                                                            lsEntidades, _
                                                                                            lsApunteTipo, _
                                                                                            Me.cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.SelectedItem.ItemTag, _
                                                                                            Me.cboOrientacion.SelectedItem.ItemTag, _
                                                                                            Me.cboColoresNegativos.SelectedItem.ItemTag)

            'NO DEBE PODER SER CARGADA POR OTRO THREAD MIENTRAS ESTE EN USO
            'instanciamos el thread de la pantalla
            threadCrearReporte = New System.Threading.Thread(AddressOf frmThreadCrearReporte.IniciarThread)
            ' The worker thread runs while the UI thread sits in the wait dialog on the next step.
            threadCrearReporte.Start()

            'mostramos el mensaje de espera
            frmEspera.ShowDialog(Me)

            'chequeamos si fue exitoso
            If frmThreadCrearReporte.BaseThreadExitoso = True Then
                ' The worker's outputs are read only after the wait form has closed, so the
                ' preview receives the slot, name and date as they stand at that point.
                frmVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, _
                                                            frmThreadCrearReporte.ReportSlot, _
                                                            frmThreadCrearReporte.NombreDeReporte, _
                                                            frmThreadCrearReporte.FechaDeReporte)

                frmVistaPrevia.ShowDialog(Me)
            Else
                'Sacarle el mensaje de error
                strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & frmThreadCrearReporte.MsjError
                ' On failure, the worker's MsjError is shown under text 67601 after two blank-line
                ' separators.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                bRet = False
            End If

        Catch ex As Exception
            ' The exception path reports through the same 67601 message, with the text extracted
            ' from ex.
            strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            bRet = False
        Finally
            'destruimos el thread
            threadCrearReporte = Nothing
            ' Dropping the reference does not wait for the worker thread. The wait dialog having
            ' returned is the only sequencing shown here.
            frmThreadCrearReporte = Nothing

            'cerramos el mensaje de centellio
            If frmEspera IsNot Nothing Then
                ' The wait form is disposed in every outcome once it was created. Any exception
                ' from Dispose is discarded.
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

            'dispose a la forma
            If frmVistaPrevia IsNot Nothing Then
                Try
                    frmVistaPrevia.Dispose()
                    frmVistaPrevia = Nothing
                Catch
                End Try
            End If
        End Try

        'retornamos
        Return bRet

    End Function

    Partial Private Class ThreadCrearReportePrevisionPagos
        Inherits BaseThread

#Region "Declaracion de Propiedades"
        ''' <summary>
        ''' Private state of this BaseThread-derived class: the wait form, supplier, entity-type,
        ''' entity and status lists of SimpleItemCheckList, and a PerpetuumSoft report slot. Being
        ''' private, these fields are reachable only from members of this class.
        ''' </summary>
        Private _frmEspera As frmEspera
        Private _lsProveedor As List(Of SimpleItemCheckList)
        Private _lsEntidadTipo As List(Of SimpleItemCheckList)
        Private _lsEntidad As List(Of SimpleItemCheckList)
        Private _lsEstatus As List(Of SimpleItemCheckList)

        Private _reportSlot As PerpetuumSoft.Reporting.Components.ReportSlot
#End Region

    End Class

    ''' <summary>
    ''' Builds the rejected-entries report. It has the most check-list filters of any handler in
    ''' this file: clients, suppliers, entity type, entity and entry type, all following the
    ''' all-item rule. It returns False after showing an error box on either failure path.
    ''' </summary>
    Private Function ManejarCrearReporteApuntesRechazados() As Boolean
        Dim bRet As Boolean = True

        Dim frmVistaPrevia As frmReporteVistaPrevia = Nothing

        Dim lsClientes As List(Of SimpleItemCheckList) = Nothing

        Dim lsProveedores As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidadTipo As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidad As List(Of SimpleItemCheckList) = Nothing
        Dim lsApunteTipo As List(Of SimpleItemCheckList) = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim frmThreadCrearReporte As ThreadCrearReporteApuntesRechazados = Nothing

        Dim strMsjExcepcion As String = String.Empty
        Dim threadCrearReporte As System.Threading.Thread = Nothing

        Try
            ' Each of the five lists is decided independently. For example, all clients selected
            ' plus one entry type checked gives lsClientes Nothing and lsApunteTipo a one-item
            ' list.
            If Me.cbcApuntesRechazadosClientes.ItemTodosMostrarSelecionada = True Then
                lsClientes = Nothing
            Else
                lsClientes = Me.cbcApuntesRechazadosClientes.CheckedItems
            End If

            If Me.cbcApuntesRechazadosProveedores.ItemTodosMostrarSelecionada = True Then
                lsProveedores = Nothing
            Else
                lsProveedores = Me.cbcApuntesRechazadosProveedores.CheckedItems
            End If

            If Me.cbcApuntesRechazadosEntidadTipo.ItemTodosMostrarSelecionada = True Then
                lsEntidadTipo = Nothing
            Else
                lsEntidadTipo = Me.cbcApuntesRechazadosEntidadTipo.CheckedItems
            End If

            If Me.cbcApuntesRechazadosEntidad.ItemTodosMostrarSelecionada = True Then
                lsEntidad = Nothing
            Else
                lsEntidad = Me.cbcApuntesRechazadosEntidad.CheckedItems
            End If

            ' Here the entry-type list also becomes Nothing when its all-item is selected, the
            ' same as the other four filters in this handler.
            If Me.cbcApuntesRechazadosApunteTipo.ItemTodosMostrarSelecionada = True Then
                lsApunteTipo = Nothing
            Else
                lsApunteTipo = Me.cbcApuntesRechazadosApunteTipo.CheckedItems
            End If

            '-02- Levantamos el datasource
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(66006))

            ' The constructor argument order is positional. The dates come first, then clients,
            ' suppliers, entity type, entity and entry type, and finally the three ItemTag flags.
            ' Swapping two lists of the same type would still compile but would filter on the
            ' wrong field.
            frmThreadCrearReporte = New ThreadCrearReporteApuntesRechazados(frmEspera, _
                                                             Me.dtpApuntesRechazadosFechaInicial.DiaSelecionado, _
                                                             Me.dtpApuntesRechazadosFechaUltimo.DiaSelecionado, _
                                                             lsClientes, _
                                                             lsProveedores, _
                                                             lsEntidadTipo, _
                                                             lsEntidad, _
                                                             lsApunteTipo, _
                                                             Me.cboApuntesRechazadosIncluyeSumarioEntidades.SelectedItem.ItemTag, _
                                                             Me.cboOrientacion.SelectedItem.ItemTag, _
                                                             Me.cboColoresNegativos.SelectedItem.ItemTag)

            'NO DEBE PODER SER CARGADA POR OTRO THREAD MIENTRAS ESTE EN USO
            'instanciamos el thread de la pantalla
            threadCrearReporte = New System.Threading.Thread(AddressOf frmThreadCrearReporte.IniciarThread)
            ' Started before the modal wait dialog, because that call blocks this thread.
            threadCrearReporte.Start()

            'mostramos el mensaje de espera
            frmEspera.ShowDialog(Me)

            'chequeamos si fue exitoso
            If frmThreadCrearReporte.BaseThreadExitoso = True Then
                ' The success flag and outputs are consulted only once the wait dialog has been
                ' closed.
                frmVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, _
                                                            frmThreadCrearReporte.ReportSlot, _
                                                            frmThreadCrearReporte.NombreDeReporte, _
                                                            frmThreadCrearReporte.FechaDeReporte)

                frmVistaPrevia.ShowDialog(Me)
            Else
                'Sacarle el mensaje de error
                strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & frmThreadCrearReporte.MsjError
                ' Shows the worker's MsjError on its own lines beneath text 67601, with OK as the
                ' only button.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                bRet = False
            End If

        Catch ex As Exception
            ' An exception on the UI thread produces the same dialog, fed from the exception
            ' instead of from the worker.
            strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            bRet = False

        Finally
            'destruimos el thread
            threadCrearReporte = Nothing
            ' Releases the local references only. The worker object may still be referenced by its
            ' thread.
            frmThreadCrearReporte = Nothing

            'cerramos el mensaje de centellio
            If frmEspera IsNot Nothing Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

            'dispose a la forma
            If frmVistaPrevia IsNot Nothing Then
                ' The preview exists only on the success path. Disposing it inside its own Try
                ' keeps a failure here from affecting the returned value.
                Try
                    frmVistaPrevia.Dispose()
                    frmVistaPrevia = Nothing
                Catch
                End Try
            End If
        End Try

        'retornamos
        Return bRet

    End Function

    ''' <summary>
    ''' Builds the summary entity report. Unlike the movements report, it passes the period combo's
    ''' whole SelectedItem together with the first and last dates. Its filters are clients,
    ''' suppliers, entity type and entity. It has no entity-summary flag, only the shared
    ''' orientation and colour options.
    ''' </summary>
    Private Function ManejarCrearReporteEntidadesSumarial() As Boolean
        Dim bRet As Boolean = True

        Dim frmVistaPrevia As frmReporteVistaPrevia = Nothing

        Dim lsClientes As List(Of SimpleItemCheckList) = Nothing

        Dim lsProveedores As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidadesTipo As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidades As List(Of SimpleItemCheckList) = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim frmThreadCrearReporte As ThreadCrearReporteEntidadesSumarial = Nothing

        Dim strMsjExcepcion As String = String.Empty
        Dim threadCrearReporte As System.Threading.Thread = Nothing

        Try
            ' Same all-item rule as the other handlers. For example, an entity type list with
            ' nothing but the all-item selected is passed as Nothing, not as an empty list.
            If Me.cbcEntidadesSumarialClientes.ItemTodosMostrarSelecionada = True Then
                lsClientes = Nothing
            Else
                lsClientes = Me.cbcEntidadesSumarialClientes.CheckedItems
            End If

            If Me.cbcEntidadesSumarialProveedores.ItemTodosMostrarSelecionada = True Then
                lsProveedores = Nothing
            Else
                lsProveedores = Me.cbcEntidadesSumarialProveedores.CheckedItems
            End If

            If Me.cbcEntidadesSumarialEntidadTipo.ItemTodosMostrarSelecionada = True Then
                lsEntidadesTipo = Nothing
            Else
                lsEntidadesTipo = Me.cbcEntidadesSumarialEntidadTipo.CheckedItems
            End If

            If Me.cbcEntidadesSumarialEntidad.ItemTodosMostrarSelecionada = True Then
                lsEntidades = Nothing
            Else
                lsEntidades = Me.cbcEntidadesSumarialEntidad.CheckedItems
            End If

            '-02- Levantamos el datasource
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(66010))

            ' Clients and suppliers share one source line here, but they remain separate
            ' positional arguments to the worker constructor.
            frmThreadCrearReporte = New ThreadCrearReporteEntidadesSumarial(frmEspera, _
                                                                         Me.cboEntidadesSumarialPeriodo.SelectedItem, _
                                                                         Me.dtpEntidadesSumarialFechaInicial.DiaSelecionado, _
                                                                         Me.dtpEntidadesSumarialFechaUltimo.DiaSelecionado, _
                                                                         lsClientes, lsProveedores, _
                                                                         lsEntidadesTipo, _
                                                                         lsEntidades, _
                                                                         Me.cboOrientacion.SelectedItem.ItemTag, _
                                                                         Me.cboColoresNegativos.SelectedItem.ItemTag)

            'NO DEBE PODER SER CARGADA POR OTRO THREAD MIENTRAS ESTE EN USO
            'instanciamos el thread de la pantalla
            threadCrearReporte = New System.Threading.Thread(AddressOf frmThreadCrearReporte.IniciarThread)
            ' Launches the worker and then falls through to the blocking wait dialog.
            threadCrearReporte.Start()

            'mostramos el mensaje de espera
            frmEspera.ShowDialog(Me)

            'chequeamos si fue exitoso
            If frmThreadCrearReporte.BaseThreadExitoso = True Then
                ' Built only when the worker flagged success. The preview takes ownership of the
                ' display until the user closes it.
                frmVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, _
                                                            frmThreadCrearReporte.ReportSlot, _
                                                            frmThreadCrearReporte.NombreDeReporte, _
                                                            frmThreadCrearReporte.FechaDeReporte)

                frmVistaPrevia.ShowDialog(Me)
            Else
                'Sacarle el mensaje de error
                strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & frmThreadCrearReporte.MsjError
                ' Worker failure: the worker's MsjError is shown beneath text 67601 after two line
                ' breaks, and bRet is set to False.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                bRet = False
            End If

        Catch ex As Exception
            ' Exceptions thrown on this thread are reported through the same 67601 box, with
            ' detail taken from the exception.
            strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            bRet = False
        Finally
            'destruimos el thread
            threadCrearReporte = Nothing
            frmThreadCrearReporte = Nothing

            'cerramos el mensaje de centellio
            If frmEspera IsNot Nothing Then
                ' Cleanup of the wait form runs even when the Catch already showed an error.
                ' Errors from Dispose are ignored.
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

            'dispose a la forma
            If frmVistaPrevia IsNot Nothing Then
                Try
                    frmVistaPrevia.Dispose()
                    frmVistaPrevia = Nothing
                Catch
                End Try
            End If
        End Try

        'retornamos
        Return bRet

    End Function

    ''' <summary>
    ''' Builds the detailed entity report. It combines the period combo's SelectedItem, a date
    ''' range, the four entity-related filter lists and the view-type combo's SelectedItem. It takes
    ''' the chart flag from ItemTag, as the forecast report does. It returns True only on worker
    ''' success with no exception here.
    ''' </summary>
    Private Function ManejarCrearReporteEntidadesDetallado() As Boolean
        Dim bRet As Boolean = True

        Dim frmVistaPrevia As frmReporteVistaPrevia = Nothing

        Dim lsClientes As List(Of SimpleItemCheckList) = Nothing

        Dim lsProveedores As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidadesTipo As List(Of SimpleItemCheckList) = Nothing
        Dim lsEntidades As List(Of SimpleItemCheckList) = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim frmThreadCrearReporte As ThreadCrearReporteEntidadesDetallado = Nothing

        Dim strMsjExcepcion As String = String.Empty
        Dim threadCrearReporte As System.Threading.Thread = Nothing

        Try
            ' The four lists follow the all-item rule. A control with specific items checked
            ' passes exactly its CheckedItems.
            If Me.cbcEntidadesDetalladoClientes.ItemTodosMostrarSelecionada = True Then
                lsClientes = Nothing
            Else
                lsClientes = Me.cbcEntidadesDetalladoClientes.CheckedItems
            End If

            If Me.cbcEntidadesDetalladoProveedores.ItemTodosMostrarSelecionada = True Then
                lsProveedores = Nothing
            Else
                lsProveedores = Me.cbcEntidadesDetalladoProveedores.CheckedItems
            End If

            If Me.cbcEntidadesDetalladoEntidadTipo.ItemTodosMostrarSelecionada = True Then
                lsEntidadesTipo = Nothing
            Else
                lsEntidadesTipo = Me.cbcEntidadesDetalladoEntidadTipo.CheckedItems
            End If

            If Me.cbcEntidadesDetalladoEntidad.ItemTodosMostrarSelecionada = True Then
                lsEntidades = Nothing
            Else
                lsEntidades = Me.cbcEntidadesDetalladoEntidad.CheckedItems
            End If

            '-02- Levantamos el datasource
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(66011))
            ' Twelve positional arguments. Both whole SelectedItem objects (period and view type)
            ' sit among the ItemTag values, so the argument order must match the worker
            ' constructor exactly.
            frmThreadCrearReporte = New ThreadCrearReporteEntidadesDetallado(frmEspera, _
                                                                             Me.cboEntidadesDetalladoPeriodo.SelectedItem, _
                                                                             Me.dtpEntidadesDetalladoFechaInicial.DiaSelecionado, _
                                                                             Me.dtpEntidadesDetalladoFechaUltimo.DiaSelecionado, _
                                                                             lsClientes, _
                                                                             lsProveedores, _
                                                                             lsEntidadesTipo, _
                                                                             lsEntidades, _
                                                                             Me.cboEntidadesDetalladoVistaTipo.SelectedItem, _
                                                                             Me.cboEntidadesDetalladoIncluyeChart.SelectedItem.ItemTag, _
                                                                             Me.cboOrientacion.SelectedItem.ItemTag, _
                                                                             Me.cboColoresNegativos.SelectedItem.ItemTag)

            'NO DEBE PODER SER CARGADA POR OTRO THREAD MIENTRAS ESTE EN USO
            'instanciamos el thread de la pantalla
            threadCrearReporte = New System.Threading.Thread(AddressOf frmThreadCrearReporte.IniciarThread)
            ' The worker runs on its own thread while this thread waits inside ShowDialog on the
            ' wait form.
            threadCrearReporte.Start()

            'mostramos el mensaje de espera
            frmEspera.ShowDialog(Me)

            'chequeamos si fue exitoso
            If frmThreadCrearReporte.BaseThreadExitoso = True Then
                ' Reached after the wait dialog closes and the worker reported success. The
                ' preview is built from the worker's slot, name and date.
                frmVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteTesoreria, _
                                                            frmThreadCrearReporte.ReportSlot, _
                                                            frmThreadCrearReporte.NombreDeReporte, _
                                                            frmThreadCrearReporte.FechaDeReporte)

                frmVistaPrevia.ShowDialog(Me)
            Else
                'Sacarle el mensaje de error
                strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & frmThreadCrearReporte.MsjError
                ' Worker failure path: the worker's MsjError is shown in the standard 67601 box
                ' with two leading line breaks.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                bRet = False
            End If

        Catch ex As Exception
            ' Same 67601 box, fed from the caught exception through ObtenerUltimoInnerExptionMsj.
            strMsjExcepcion = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                           TomarTextoConArgs(67601, strMsjExcepcion), _
                                           frmMsgBox.enMsgBoxTipo.Error, _
                                           frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            bRet = False
        Finally
            'destruimos el thread
            threadCrearReporte = Nothing
            ' These assignments release locals only. Neither the worker nor its thread is stopped.
            frmThreadCrearReporte = Nothing

            'cerramos el mensaje de centellio
            If frmEspera IsNot Nothing Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

            'dispose a la forma
            If frmVistaPrevia IsNot Nothing Then
                ' Disposes the preview only when it was created, and ignores any error so that
                ' bRet is still returned.
                Try
                    frmVistaPrevia.Dispose()
                    frmVistaPrevia = Nothing
                Catch
                End Try
            End If
        End Try

        'retornamos
        Return bRet

    End Function

End Class

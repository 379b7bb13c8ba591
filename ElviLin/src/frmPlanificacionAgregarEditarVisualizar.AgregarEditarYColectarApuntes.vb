' Turns the plan form's fields into a PlanEntity and a set of ApunteEntity rows, then saves them
' on a worker thread while a modal wait form is shown. Agregar and Editar both call LlevarPlan
' first, then one of the ColectarApuntes methods, unless _bApuntesColectar says the apuntes were
' already collected. The ColectarApuntes methods fill the shared dictionaries, keyed by
' NroVezPlanApunte, and _lsApunteCambiarParaVisializar. The save threads read those dictionaries.
' For an edit, the collector compares each generated apunte with _dicApunteOriginal to decide
' whether it is added, changed, deleted or left alone.
Imports GTAccesoCapaDatosSoporte
Imports MitaVo
Imports TelsaTra.DALNENIAAyudaError
Imports CysaTo.EntityClasses
Imports RalvoNia
Imports RalvoNia.CalendarioInfo
Imports AlroVio.PresentacionNumeros
Imports AlroVio.SistemaPreferencias

Partial Public Class frmPlanificacionAgregarEditarVisualizar
    Inherits ElviLin.frmBase

#Region "Declaración de Variables"

    #End region 'Declaración de Variables

#Region "Metodos Generales para Accion Aceptar"


    ''' <summary>
    ''' Copies the current control values into _plan, creating the entity on first use, so that both
    ''' Agregar and Editar send an up-to-date plan to their thread.
    ''' </summary>
    Private Sub LlevarPlan()

        Dim bConceptoLibre As Boolean = False

        bConceptoLibre = AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto

        ' An existing _plan keeps its identity (Editar later reads _plan.Idplan); only a missing
        ' one is created here.
        If _plan Is Nothing Then
            _plan = New PlanEntity
        End If

        _plan.FechaInicialPlan = dtpFechaInicial.DiaSelecionado
        ' The flag is stored inverted: a checked box means a fixed number of apuntes
        ' (_iApuntesEnPlan), so the plan is indefinite only when it is unchecked.
        _plan.PeriodicosIndefinidosPlan = Not ucePlanPeriodicosIndefinidos.Checked
        _plan.FechaUltimoPlan = dtpFechaUltimo.DiaSelecionado
        _plan.NroApuntesPlan = _iApuntesEnPlan
        _plan.IdplanFrecuenciaTipo = cboTipoDePlan.SelectedItem.ItemID
        ' Only plan type 9 keeps the free text typed in txtFrequencia; any other type clears it to
        ' Nothing so stale text is not saved.
        If cboTipoDePlan.SelectedItem.ItemID = 9 Then
            _plan.InformacionAdicionalPlan = txtFrequencia.Text.Trim
        Else
            _plan.InformacionAdicionalPlan = Nothing
        End If
        _plan.IdapunteTipo = cboTipoDeApunte.SelectedItem.ItemID

        ' The company parameter picks the concept source: the typed text of cbeConcepto when free
        ' text is allowed, otherwise the NombreItem of the item selected in cboConcepto.
        If bConceptoLibre Then
            _plan.ConceptoPlan = cbeConcepto.Text.Trim
        Else
            _plan.ConceptoPlan = cboConcepto.SelectedItem.NombreItem
        End If

        ' Declared and never assigned, so it is an empty Nullable; assigning it clears the id
        ' instead of storing 0.
        Dim nullID As Nullable(Of Integer)

        ' Apunte type 2 links the client and clears the provider, type 1 does the opposite, and a
        ' missing selection clears both. Any other type leaves both ids as they already were on
        ' _plan.
        If (cboTipoDeApunte.SelectedItem.ItemID = 2) Then
            If Not cboClienteProveedor.SelectedItem Is Nothing Then
                _plan.Idcliente = cboClienteProveedor.SelectedItem.ItemID
            Else
                _plan.Idcliente = nullID
            End If

            _plan.Idproveedor = nullID
        ElseIf cboTipoDeApunte.SelectedItem.ItemID = 1 Then
            If Not cboClienteProveedor.SelectedItem Is Nothing Then
                _plan.Idproveedor = cboClienteProveedor.SelectedItem.ItemID
            Else
                _plan.Idproveedor = nullID
            End If

            _plan.Idcliente = nullID
        End If

        _plan.IdentidadDestino = cboEntidadDestino.SelectedItem.ItemID
        ' Saldo and percentage are parsed from the trimmed text with GetStringAsDouble, the same
        ' parser the collectors use, so plan and apuntes agree.
        _plan.SaldoDefaultPlan = GetStringAsDouble(txtSaldoApuntes.Text.Trim)
        _plan.PorcentajePlan = GetStringAsDouble(txtPorcentaje.Text.Trim)
        _plan.FacturaApuntePlan = txtFactura.Text.Trim
        _plan.NotasPlan = txtNotas.Text.Trim

    End Sub

    ''' <summary>
    ''' Saves a new plan and returns True on success. On failure it shows message 16006 with the
    ''' error text, clears EstaActualizadoLog and returns False.
    ''' </summary>
    Private Function Agregar() As Boolean

        Dim bDataSaldoGuardado As Boolean = False

        Dim msjError As String = String.Empty
        Dim apunteInicioActualizado As ApunteEntity = Nothing
        Dim apunteCambiarPorInicial As ApunteCambiar = Nothing

        Dim sifk As frmEspera = Nothing
        Dim hiloAgregarPlan As ThreadAgregarPlan = Nothing
        Dim tAgregarPlan As Threading.Thread = Nothing

        bDataSaldoGuardado = True

        LlevarPlan()


        ' Collection is skipped when _bApuntesColectar is already set, so the dictionaries built
        ' earlier are reused rather than rebuilt.
        If Not _bApuntesColectar Then
            ColectarApuntesParaPlanNuevo()
        End If

        Try

            ' When the plan starts from an existing apunte (_apunteInicial), that row is updated
            ' as number 1 of the plan rather than inserted again.
            If Not _apunteInicial Is Nothing Then
                ' Takes the first generated apunte as the source of new values; if no apunte was
                ' generated the lookup throws, and the Catch below reports it.
                apunteInicioActualizado = _dicApunteParaVisualizar(1)

                Dim fechaApunteNoActual As Date = Nothing
                Dim tipoApunteNoActual As enDBApunteTipo = -1
                Dim estatusApunteNoActual As enDBApunteEstatus = -1
                Dim entidadIDNoActual As Integer = -1
                Dim saldoApunteNoActual As Double = 0
                Dim facturaApunteNoActual As String = String.Empty
                Dim conceptoApunteNoActual As String = String.Empty
                Dim clienteIDNoActual As Nullable(Of Integer) = Nothing
                Dim provvedorIDNoActual As Nullable(Of Integer) = Nothing

                ' The old values are saved before being overwritten, so the ApunteCambiar below
                ' can carry both states for the change log.
                fechaApunteNoActual = _apunteInicial.FechaApunte
                tipoApunteNoActual = _apunteInicial.IdapunteTipo
                estatusApunteNoActual = _apunteInicial.IdapunteEstatus
                entidadIDNoActual = _apunteInicial.IdentidadDestino
                saldoApunteNoActual = _apunteInicial.SaldoApunte
                facturaApunteNoActual = _apunteInicial.FacturaApunte
                conceptoApunteNoActual = _apunteInicial.ConceptoApunte

                clienteIDNoActual = _apunteInicial.Idcliente
                provvedorIDNoActual = _apunteInicial.Idproveedor

                _apunteInicial.FechaApunte = apunteInicioActualizado.FechaApunte
                _apunteInicial.IdapunteTipo = apunteInicioActualizado.IdapunteTipo
                _apunteInicial.IdapunteEstatus = apunteInicioActualizado.IdapunteEstatus
                _apunteInicial.IdentidadDestino = apunteInicioActualizado.IdentidadDestino
                _apunteInicial.ConceptoApunte = apunteInicioActualizado.ConceptoApunte
                _apunteInicial.Idcliente = apunteInicioActualizado.Idcliente
                _apunteInicial.Idproveedor = apunteInicioActualizado.Idproveedor
                _apunteInicial.SaldoApunte = apunteInicioActualizado.SaldoApunte
                _apunteInicial.FacturaApunte = apunteInicioActualizado.FacturaApunte
                _apunteInicial.EsCambiarSaldoApunte = apunteInicioActualizado.EsCambiarSaldoApunte
                _apunteInicial.NroVezPlanApunte = 1

                ' Key 1 matches NroVezPlanApunte, which was just forced to 1.
                _dicApunteParaCambiar.Add(1, New ApunteCambiar(_apunteInicial, fechaApunteNoActual, tipoApunteNoActual, estatusApunteNoActual, entidadIDNoActual, saldoApunteNoActual, facturaApunteNoActual, conceptoApunteNoActual, clienteIDNoActual, provvedorIDNoActual))

                ' Removing key 1 keeps the thread from inserting a second copy of the first apunte
                ' next to the updated _apunteInicial.
                _dicApunteParaVisualizar.Remove(1)

            End If

            ' The wait form is created before the thread starts and is passed to it.
            sifk = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(58008))
            hiloAgregarPlan = New ThreadAgregarPlan(sifk, _plan, AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                        _dicApunteParaVisualizar, _dicApunteParaCambiar, _
                                                        AddressOf ManejarChangeLogAgregarApunte, _
                                                        AddressOf ManejarChangeLogCambiarApunte, _
                                                        AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeApuntes)

            tAgregarPlan = New Threading.Thread(AddressOf hiloAgregarPlan.IniciarThread)
            tAgregarPlan.Start()
            ' ShowDialog blocks here until the wait form closes, so BaseThreadExitoso and MsjError
            ' are read only after that point.
            sifk.ShowDialog(Me)

            If Not hiloAgregarPlan.BaseThreadExitoso Then
                msjError = Environment.NewLine & Environment.NewLine & hiloAgregarPlan.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(16006, msjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
                bDataSaldoGuardado = False
                EstaActualizadoLog = False

                ' Comparison operators in VB group left to right, so this is (_apunteInicial Is
                ' Nothing) = False: the form is forced dirty only when an existing apunte was
                ' being converted.
                ForceIsDirty = _apunteInicial Is Nothing = False
                Exit Try
            End If

            bDataSaldoGuardado = True

        Catch ex As Exception
            msjError = Environment.NewLine & Environment.NewLine & ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(16006, msjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
            bDataSaldoGuardado = False
            EstaActualizadoLog = False

            ForceIsDirty = _apunteInicial Is Nothing = False
        Finally
            ' The wait form is always disposed, whether the save succeeded, failed or threw. An
            ' exception from Dispose is swallowed so it cannot hide the result.
            tAgregarPlan = Nothing
            hiloAgregarPlan = Nothing
            If Not sifk Is Nothing Then
                Try
                    sifk.Dispose()
                    sifk = Nothing
                Catch ex As Exception

                End Try
            End If
        End Try

        ' This stays True only when the Try reaches its final assignment; both failure paths set
        ' it to False.
        Return bDataSaldoGuardado
    End Function

    ''' <summary>
    ''' Saves the edits to an existing plan on a ThreadEditarPlan and returns True on success. On
    ''' failure it shows message 16007 and returns False, with the same flag handling as Agregar.
    ''' </summary>
    Private Function Editar() As Boolean

        Dim bDataSaldoGuardado As Boolean = False

        Dim apunteOriginal As ApunteEntity = Nothing
        Dim apunteCambiarActual As ApunteCambiar = Nothing
        Dim apunteEditado As ApunteEntity = Nothing

        Dim msjError As String = String.Empty
        Dim sifk As frmEspera = Nothing
        Dim hiloEditarPlan As ThreadEditarPlan = Nothing
        Dim tEditarPlan As Threading.Thread = Nothing

        bDataSaldoGuardado = True

        LlevarPlan()

        If Not _bApuntesColectar Then
            ColectarApuntesParaPlanEditar()
        End If

        'Cargar apuntes para cambiar
        For Each apunteCambiarActual In _dicApunteParaCambiar.Values
            ' An apunte is swapped only when it is not already one of the loaded entities and an
            ' original with the same number exists. Because the swap stores the original object, a
            ' second call finds it through ContainsValue and skips it.
            If Not _dicApunteOriginal.ContainsValue(apunteCambiarActual.Apunte) And _dicApunteOriginal.ContainsKey(apunteCambiarActual.Apunte.NroVezPlanApunte) Then
                apunteOriginal = _dicApunteOriginal(apunteCambiarActual.Apunte.NroVezPlanApunte)

                apunteEditado = apunteCambiarActual.Apunte
                ' Only date, status, saldo, destination, invoice, concept and EsCambiarSaldoApunte
                ' are copied. Type, client, provider and notes keep the loaded values, and from
                ' here on _dicApunteOriginal holds the edited values.
                apunteOriginal.FechaApunte = apunteEditado.FechaApunte
                apunteOriginal.IdapunteEstatus = apunteEditado.IdapunteEstatus

                apunteOriginal.SaldoApunte = apunteEditado.SaldoApunte
                apunteOriginal.IdentidadDestino = apunteEditado.IdentidadDestino
                apunteOriginal.FacturaApunte = apunteEditado.FacturaApunte
                apunteOriginal.ConceptoApunte = apunteEditado.ConceptoApunte
                apunteOriginal.EsCambiarSaldoApunte = apunteEditado.EsCambiarSaldoApunte

                ' The thread receives the loaded entity, which keeps the fields the collector
                ' never set on its new ApunteEntity (such as Idplan), instead of that partial
                ' copy.
                apunteCambiarActual.Apunte = apunteOriginal
            End If
        Next

        Try
            ' The worker gets the add, change and delete dictionaries, a change-log callback for
            ' each, and the company's two log parameters.
            sifk = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(58009))
            hiloEditarPlan = New ThreadEditarPlan(sifk, _plan, _
                                                        _dicApunteParaAgregar, _dicApunteParaCambiar, _dicApunteParaEliminar, _
                                                        AddressOf ManejarChangeLogAgregarApunte, _
                                                        AddressOf ManejarChangeLogCambiarApunte, _
                                                        AddressOf ManejarChangeLogEliminarApunte, _
                                                        AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeApuntes, _
                                                        AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsMantenerLogParaItemEliminados)

            tEditarPlan = New Threading.Thread(AddressOf hiloEditarPlan.IniciarThread)
            tEditarPlan.Start()
            sifk.ShowDialog(Me)

            If Not hiloEditarPlan.BaseThreadExitoso Then
                msjError = Environment.NewLine & Environment.NewLine & hiloEditarPlan.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(16007, msjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
                bDataSaldoGuardado = False
                EstaActualizadoLog = False

                ' As in Agregar, the form is marked dirty on failure only when _apunteInicial is
                ' set.
                ForceIsDirty = _apunteInicial Is Nothing = False
                Exit Try
            End If

            bDataSaldoGuardado = True

        Catch ex As Exception
            msjError = Environment.NewLine & Environment.NewLine & ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(16007, msjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
            bDataSaldoGuardado = False
            EstaActualizadoLog = False

            ForceIsDirty = _apunteInicial Is Nothing = False
        Finally
            tEditarPlan = Nothing
            hiloEditarPlan = Nothing
            If Not sifk Is Nothing Then
                Try
                    sifk.Dispose()
                    sifk = Nothing
                Catch ex As Exception

                End Try
            End If
        End Try

        Return bDataSaldoGuardado

    End Function

#End Region 'Metodos/Funciones Generales para Accion Aceptar

#Region "Colectar Apuntes"

    ''' <summary>
    ''' Builds every apunte of a new plan into _dicApunteParaVisualizar, numbered from 1. Dates come
    ''' from ObtenerSiguenteFecha, and the saldo grows each time the year changes.
    ''' </summary>
    Private Sub ColectarApuntesParaPlanNuevo()
        Dim apuntePlaneado As ApunteEntity = Nothing

        Dim bTodosMostrarMensajeFechaNoEsLaborable As Boolean = False
        Dim bTodosMostarApuntesInLaboral As Boolean = False

        Dim ultimoApunteIDGenerado As Integer = -1
        Dim saldoActual As Double = -1.0
        Dim fechaRegresarAoActual As Date
        Dim fechaApunteNoActual As Date
        Dim anoFechaPrincipal As Integer = -1
        Dim fechaUltimoPlan As Date
        Dim porcientoActual As Double = -1.0

        Dim counterCambiarApunte As ApunteCambiar = Nothing

        Dim bConceptoLibre As Boolean = False
        Dim sistemaPref As AlroVio.EmpresaSeleccionada = Nothing
        sistemaPref = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        bConceptoLibre = sistemaPref.ParametroConceptoPermiteLibreTexto

        ' Fresh collections each time, so a repeated call does not fail on duplicate keys.
        _dicApunteParaVisualizar = New Dictionary(Of Integer, ApunteEntity)
        _dicApunteParaCambiar = New Dictionary(Of Integer, ApunteCambiar)
        _lsApunteCambiarParaVisializar = New List(Of Integer)

        saldoActual = AlroVio.PresentacionNumeros.GetStringAsDouble(txtSaldoApuntes.Text.Trim)
        fechaRegresarAoActual = dtpFechaInicial.DiaSelecionado
        ' The loop's upper date bound comes from the company's last possible period, not from
        ' dtpFechaUltimo.
        fechaUltimoPlan = sistemaPref.FechaUltimoPeriodoPosibleUltimoDia
        fechaApunteNoActual = fechaRegresarAoActual
        anoFechaPrincipal = fechaApunteNoActual.Year
        ' Both branches start by keeping dates unchanged. The company parameter only decides
        ' whether the non-working-day question may still be asked (False means not asked yet).
        If sistemaPref.ParametroRecibirMensajeEnDiasNoLaborables Then
            bTodosMostrarMensajeFechaNoEsLaborable = False
            bTodosMostarApuntesInLaboral = True
        Else
            bTodosMostrarMensajeFechaNoEsLaborable = True
            bTodosMostarApuntesInLaboral = True
        End If

        porcientoActual = AlroVio.PresentacionNumeros.GetStringAsDouble(txtPorcentaje.Text.Trim)

        ultimoApunteIDGenerado = 1

        ' With the box checked and _iApuntesEnPlan = 3, numbers 1 to 3 are built unless a date
        ' passes fechaUltimoPlan first. With it unchecked, generation stops only at that date.
        While ((ucePlanPeriodicosIndefinidos.Checked And ultimoApunteIDGenerado <= _iApuntesEnPlan) Or Not (ucePlanPeriodicosIndefinidos.Checked)) _
                        And fechaApunteNoActual <= fechaUltimoPlan
            apuntePlaneado = New ApunteEntity()

            'Apunte Datos Agregados Por Plan
            apuntePlaneado.EsCambiarSaldoApunte = False 'Estatus que se modifica a partir de DB.
            apuntePlaneado.NroVezPlanApunte = ultimoApunteIDGenerado

            ' The question is asked at most once, at the first non-working date. Its answer also
            ' applies to the current apunte, because the date is assigned after it.
            If Not bTodosMostrarMensajeFechaNoEsLaborable Then
                If sistemaPref.EsDiaNoLaborable(fechaApunteNoActual) Then
                    bTodosMostrarMensajeFechaNoEsLaborable = True
                    Dim result As enResultadoDePantalla = enResultadoDePantalla.Nada

                    result = AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTexto(59605), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo)
                    If result = enResultadoDePantalla.Si Then
                        bTodosMostarApuntesInLaboral = False
                    Else
                        bTodosMostarApuntesInLaboral = True
                    End If
                End If
            End If

            If bTodosMostarApuntesInLaboral Then
                apuntePlaneado.FechaApunte = fechaApunteNoActual
            Else
                ' After a Sí answer, a non-working date is replaced by
                ' ObtenerProximoDiaNoLaborable, clamped to fechaUltimoPlan, and its number is
                ' listed only if the stored date really moved.
                If sistemaPref.EsDiaNoLaborable(fechaApunteNoActual) Then
                    apuntePlaneado.FechaApunte = ObtenerProximoDiaNoLaborable(fechaApunteNoActual)

                    If apuntePlaneado.FechaApunte <= fechaUltimoPlan Then
                        _lsApunteCambiarParaVisializar.Add(apuntePlaneado.NroVezPlanApunte)
                    Else
                        apuntePlaneado.FechaApunte = fechaUltimoPlan
                        If fechaUltimoPlan <> fechaApunteNoActual Then
                            _lsApunteCambiarParaVisializar.Add(apuntePlaneado.NroVezPlanApunte)
                        End If
                    End If

                Else
                    apuntePlaneado.FechaApunte = fechaApunteNoActual
                End If

            End If

            apuntePlaneado.IdapunteTipo = cboTipoDeApunte.SelectedItem.ItemID
            apuntePlaneado.IdentidadDestino = cboEntidadDestino.SelectedItem.ItemID

            ' IdapunteStatus 1 is the initial planned status for every generated apunte.
            apuntePlaneado.IdapunteEstatus = 1 'Le establezco la Planificación, por defecto se tiene que modificar a partir de la DB

            ' Same client/provider rule as in LlevarPlan; for types other than 1 and 2 neither id
            ' is set.
            If cboTipoDeApunte.SelectedItem.ItemID = 2 Then
                If Not cboClienteProveedor.SelectedItem Is Nothing Then
                    apuntePlaneado.Idcliente = cboClienteProveedor.SelectedItem.ItemID
                Else
                    apuntePlaneado.Idcliente = Nothing
                End If

                apuntePlaneado.Idproveedor = Nothing
            ElseIf cboTipoDeApunte.SelectedItem.ItemID = 1 Then
                If Not cboClienteProveedor.SelectedItem Is Nothing Then
                    apuntePlaneado.Idproveedor = cboClienteProveedor.SelectedItem.ItemID
                Else
                    apuntePlaneado.Idproveedor = Nothing
                End If

                apuntePlaneado.Idcliente = Nothing
            End If

            If bConceptoLibre Then
                apuntePlaneado.ConceptoApunte = cbeConcepto.Text.Trim
            Else
                apuntePlaneado.ConceptoApunte = cboConcepto.SelectedItem.NombreItem
            End If
            apuntePlaneado.SaldoApunte = saldoActual
            apuntePlaneado.FacturaApunte = txtFactura.Text.Trim
            apuntePlaneado.NotasApunte = txtNotas.Text.Trim

            ' NroVezPlanApunte rises by one each pass, so keys never collide.
            _dicApunteParaVisualizar.Add(apuntePlaneado.NroVezPlanApunte, apuntePlaneado)

            ultimoApunteIDGenerado += 1
            ' Each date is computed from the start date and the apunte number, not from the
            ' previous apunte, so moving one date off a non-working day does not shift later ones.
            fechaApunteNoActual = ObtenerSiguenteFecha(fechaRegresarAoActual, ultimoApunteIDGenerado)

            ' The percentage compounds once per year change. Example: saldo 1000 and 5% on a
            ' monthly plan starting in November gives 1000 for November and December, 1050 from
            ' the next January and 1102.5 a year later. A gap that crosses two years still applies
            ' it only once.
            If fechaApunteNoActual.Year <> anoFechaPrincipal Then
                anoFechaPrincipal = fechaApunteNoActual.Year
                saldoActual = saldoActual + ((saldoActual * porcientoActual) / 100)
            End If
        End While

    End Sub

    ''' <summary>
    ''' Rebuilds the schedule of an edited plan and sorts each number against _dicApunteOriginal.
    ''' Existing numbers may become changes, new numbers become additions, and originals not
    ''' regenerated become deletions.
    ''' </summary>
    Private Sub ColectarApuntesParaPlanEditar()
        Dim apunteActual As ApunteEntity = Nothing
        Dim apunteCambiar As ApunteCambiar = Nothing
        Dim apunteOriginal As ApunteEntity = Nothing

        Dim bApunteOriginalNoEspasado As Boolean = False
        Dim bValorsCambiados As Boolean = False

        Dim saldoValorOriginal As Boolean = False
        Dim porcentajeValorOriginal As Boolean = False
        Dim destinoValorOriginal As Boolean = False
        Dim facturaValorOriginal As Boolean = False
        Dim conceptoValorOriginal As Boolean = False

        Dim entidadValorOriginalID As Integer = -1

        Dim facturaValorOriginalString As String = String.Empty
        Dim conceptoValorOriginalString As String = String.Empty

        Dim bTodosMostrarMensajeFechaNoEsLaborable As Boolean = False
        Dim resultMsjPrincipalPantalla As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim bTodosMostarApuntesInLaboral As Boolean = False


        Dim idNuevoEntero As Integer = -1
        Dim saldoActual As Double = -1.0
        Dim fechaRegresarAoActual As Date
        Dim fechaApunteNoActual As Date
        Dim anoFechaPrincipal As Integer = -1
        Dim fechaUltimoPlan As Date
        Dim porcientoActual As Double = -1.0

        Dim bConceptoLibre As Boolean = False

        Dim sistemaPref As AlroVio.EmpresaSeleccionada = Nothing
        sistemaPref = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        bConceptoLibre = sistemaPref.ParametroConceptoPermiteLibreTexto

        _dicApunteParaVisualizar = New Dictionary(Of Integer, ApunteEntity)
        _dicApunteParaAgregar = New Dictionary(Of Integer, ApunteEntity)
        _dicApunteParaEliminar = New Dictionary(Of Integer, ApunteEntity)
        _dicApunteParaCambiar = New Dictionary(Of Integer, ApunteCambiar)
        _lsApunteCambiarParaVisializar = New List(Of Integer)

        ' These Boolean flags from the form's default indexer gate each field: when one is False,
        ' the stored value of every existing apunte is kept for that field.
        saldoValorOriginal = Me(txtSaldoApuntes)
        porcentajeValorOriginal = Me(txtPorcentaje)
        destinoValorOriginal = Me(cboEntidadDestino)
        facturaValorOriginal = Me(txtFactura)
        If bConceptoLibre Then
            conceptoValorOriginal = Me(cbeConcepto)
        Else
            conceptoValorOriginal = Me(cboConcepto)
        End If

        ' The values from CampoValidacionValorOriginal are compared with each stored apunte. Only
        ' apuntes still equal to them receive the new value, so apuntes given their own value keep
        ' it.
        entidadValorOriginalID = CType(Me.CampoValidacionValorOriginal(cboEntidadDestino), SimpleItem).ItemID

        facturaValorOriginalString = Me.CampoValidacionValorOriginal(txtFactura)
        If bConceptoLibre Then
            conceptoValorOriginalString = Me.CampoValidacionValorOriginal(cbeConcepto)
        Else
            conceptoValorOriginalString = CType(Me.CampoValidacionValorOriginal(cboConcepto), SimpleItem).NombreItem
        End If

        saldoActual = AlroVio.PresentacionNumeros.GetStringAsDouble(txtSaldoApuntes.Text.Trim)
        fechaRegresarAoActual = dtpFechaInicial.DiaSelecionado
        fechaUltimoPlan = sistemaPref.FechaUltimoPeriodoPosibleUltimoDia
        fechaApunteNoActual = fechaRegresarAoActual
        anoFechaPrincipal = fechaApunteNoActual.Year
        porcientoActual = AlroVio.PresentacionNumeros.GetStringAsDouble(txtPorcentaje.Text.Trim)
        ' Same loop bounds and date rule as for a new plan, but the computed date is used only for
        ' numbers that do not exist yet.
        idNuevoEntero = 1

        While ((ucePlanPeriodicosIndefinidos.Checked And idNuevoEntero <= _iApuntesEnPlan) Or Not (ucePlanPeriodicosIndefinidos.Checked)) _
                        And fechaApunteNoActual <= fechaUltimoPlan

            apunteActual = New ApunteEntity

            ' Existing apuntes keep their number, type, status, date and EsCambiarSaldoApunte, so
            ' changing the start date or frequency does not move them.
            If _dicApunteOriginal.ContainsKey(idNuevoEntero) Then
                apunteOriginal = _dicApunteOriginal(idNuevoEntero)

                ' Holds the new entity together with the stored date, type, status, destination,
                ' saldo and invoice, which are the before values for the change log.
                apunteCambiar = New ApunteCambiar(apunteActual, apunteOriginal.FechaApunte, apunteOriginal.IdapunteTipo, apunteOriginal.IdapunteEstatus, apunteOriginal.IdentidadDestino, apunteOriginal.SaldoApunte, apunteOriginal.FacturaApunte)
                ' Apuntes with status CambiarApunte or Completada keep their saldo and
                ' destination. Invoice and concept below are still updated for them.
                bApunteOriginalNoEspasado = apunteOriginal.IdapunteEstatus = enDBApunteEstatus.CambiarApunte Or apunteOriginal.IdapunteEstatus = enDBApunteEstatus.Completada

                bValorsCambiados = False

                apunteActual.NroVezPlanApunte = idNuevoEntero
                apunteActual.IdapunteTipo = apunteOriginal.IdapunteTipo
                apunteActual.IdapunteEstatus = apunteOriginal.IdapunteEstatus
                apunteActual.FechaApunte = apunteOriginal.FechaApunte
                apunteActual.EsCambiarSaldoApunte = apunteOriginal.EsCambiarSaldoApunte

                If bApunteOriginalNoEspasado Then
                    apunteActual.SaldoApunte = apunteOriginal.SaldoApunte
                    apunteActual.IdentidadDestino = apunteOriginal.IdentidadDestino

                Else 'Cambiar Destino y Saldo 
                    ' A changed saldo or percentage overwrites the saldo only when the apunte is
                    ' not flagged EsCambiarSaldoApunte and the year-compounded saldoActual
                    ' differs, so a new percentage alone changes later years.
                    If (saldoValorOriginal Or porcentajeValorOriginal) And Not apunteOriginal.EsCambiarSaldoApunte Then
                        If saldoActual <> apunteOriginal.SaldoApunte Then
                            apunteActual.SaldoApunte = saldoActual
                            bValorsCambiados = True
                        Else
                            apunteActual.SaldoApunte = apunteOriginal.SaldoApunte
                        End If
                    Else
                        apunteActual.SaldoApunte = apunteOriginal.SaldoApunte
                    End If


                    ' The destination is replaced when the flag is set and the apunte still has
                    ' the value returned for cboEntidadDestino. That match alone marks the apunte
                    ' as changed.
                    If destinoValorOriginal Then
                        If apunteOriginal.IdentidadDestino = entidadValorOriginalID Then
                            apunteActual.IdentidadDestino = Me.cboEntidadDestino.SelectedItem.ItemID
                            bValorsCambiados = True
                        Else
                            apunteActual.IdentidadDestino = apunteOriginal.IdentidadDestino
                        End If
                    Else
                        apunteActual.IdentidadDestino = apunteOriginal.IdentidadDestino
                    End If

                End If

                If facturaValorOriginal Then
                    If apunteOriginal.FacturaApunte = facturaValorOriginalString Then
                        apunteActual.FacturaApunte = txtFactura.Text.Trim
                        bValorsCambiados = True
                    Else
                        apunteActual.FacturaApunte = apunteOriginal.FacturaApunte
                    End If
                Else
                    apunteActual.FacturaApunte = apunteOriginal.FacturaApunte
                End If

                If conceptoValorOriginal Then
                    If apunteOriginal.ConceptoApunte = conceptoValorOriginalString Then
                        If bConceptoLibre Then
                            apunteActual.ConceptoApunte = cbeConcepto.Text.Trim
                        Else
                            apunteActual.ConceptoApunte = cboConcepto.SelectedItem.NombreItem
                        End If
                        bValorsCambiados = True
                    Else
                        apunteActual.ConceptoApunte = apunteOriginal.ConceptoApunte
                    End If
                Else
                    apunteActual.ConceptoApunte = apunteOriginal.ConceptoApunte
                End If


                ' Only changed apuntes go to the change dictionary; unchanged ones are still shown
                ' but not saved.
                If bValorsCambiados Then
                    _dicApunteParaCambiar.Add(apunteActual.NroVezPlanApunte, apunteCambiar)
                    _lsApunteCambiarParaVisializar.Add(apunteActual.NroVezPlanApunte)
                End If
            Else

                ' A number not in the original plan is built as a new apunte, following the same
                ' rules as ColectarApuntesParaPlanNuevo.
                apunteActual.EsCambiarSaldoApunte = False 'Estatus que se modifica a partir de DB.
                apunteActual.NroVezPlanApunte = idNuevoEntero

                ' Unlike the new-plan path, this question is always possible and uses text 59606.
                ' Until it is answered, working dates fall through to the unchanged-date branch,
                ' so bTodosMostarApuntesInLaboral starting False has no effect.
                If Not bTodosMostrarMensajeFechaNoEsLaborable Then
                    If sistemaPref.EsDiaNoLaborable(fechaApunteNoActual) Then
                        bTodosMostrarMensajeFechaNoEsLaborable = True
                        resultMsjPrincipalPantalla = AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTexto(59606), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo)

                        If resultMsjPrincipalPantalla = enResultadoDePantalla.Si Then
                            bTodosMostarApuntesInLaboral = False
                        Else
                            bTodosMostarApuntesInLaboral = True
                        End If
                    End If
                End If

                If bTodosMostarApuntesInLaboral Then
                    apunteActual.FechaApunte = fechaApunteNoActual
                Else
                    If sistemaPref.EsDiaNoLaborable(fechaApunteNoActual) Then
                        apunteActual.FechaApunte = ObtenerProximoDiaNoLaborable(fechaApunteNoActual)

                        If apunteActual.FechaApunte <= fechaUltimoPlan Then
                            _lsApunteCambiarParaVisializar.Add(apunteActual.NroVezPlanApunte)
                        Else
                            apunteActual.FechaApunte = fechaUltimoPlan
                            If fechaUltimoPlan <> fechaApunteNoActual Then
                                _lsApunteCambiarParaVisializar.Add(apunteActual.NroVezPlanApunte)
                            End If
                        End If
                    Else
                        apunteActual.FechaApunte = fechaApunteNoActual
                    End If
                End If

                apunteActual.IdapunteTipo = cboTipoDeApunte.SelectedItem.ItemID
                apunteActual.IdentidadDestino = cboEntidadDestino.SelectedItem.ItemID

                apunteActual.IdapunteEstatus = 1 'Le establezco la Planificación, por defecto se tiene que modificar a partir de la DB

                If cboTipoDeApunte.SelectedItem.ItemID = 2 Then
                    If Not cboClienteProveedor.SelectedItem Is Nothing Then
                        apunteActual.Idcliente = cboClienteProveedor.SelectedItem.ItemID
                    Else
                        apunteActual.Idcliente = Nothing
                    End If

                    apunteActual.Idproveedor = Nothing
                ElseIf cboTipoDeApunte.SelectedItem.ItemID = 1 Then
                    If Not cboClienteProveedor.SelectedItem Is Nothing Then
                        apunteActual.Idproveedor = cboClienteProveedor.SelectedItem.ItemID
                    Else
                        apunteActual.Idproveedor = Nothing
                    End If

                    apunteActual.Idcliente = Nothing
                End If

                If bConceptoLibre Then
                    apunteActual.ConceptoApunte = cbeConcepto.Text.Trim
                Else
                    apunteActual.ConceptoApunte = cboConcepto.SelectedItem.NombreItem
                End If

                apunteActual.SaldoApunte = saldoActual
                apunteActual.FacturaApunte = txtFactura.Text.Trim
                apunteActual.NotasApunte = txtNotas.Text.Trim
                ' New apuntes are tied to the existing plan's id, because the edit thread does not
                ' receive the plan with them as Agregar's does.
                apunteActual.Idplan = _plan.Idplan

                _dicApunteParaAgregar.Add(apunteActual.NroVezPlanApunte, apunteActual)
                ' Every added apunte is listed for display, not only the ones whose date was
                ' moved.
                _lsApunteCambiarParaVisializar.Add(apunteActual.NroVezPlanApunte)
            End If

            ' Every generated number, whether new, changed or untouched, ends up in
            ' _dicApunteParaVisualizar, which drives the delete pass below.
            _dicApunteParaVisualizar.Add(apunteActual.NroVezPlanApunte, apunteActual)
            idNuevoEntero += 1
            fechaApunteNoActual = ObtenerSiguenteFecha(fechaRegresarAoActual, idNuevoEntero)

            If fechaApunteNoActual.Year <> anoFechaPrincipal Then
                anoFechaPrincipal = fechaApunteNoActual.Year
                saldoActual = saldoActual + ((saldoActual * porcientoActual) / 100)
            End If
        End While

        ' Originals whose number was not regenerated are deleted. Example: a plan of 12 apuntes
        ' cut to a fixed count of 8 puts numbers 9 to 12 here.
        For Each apunteActual In _dicApunteOriginal.Values
            If Not _dicApunteParaVisualizar.ContainsKey(apunteActual.NroVezPlanApunte) Then
                _dicApunteParaEliminar.Add(apunteActual.NroVezPlanApunte, apunteActual)
            End If
        Next

    End Sub

#End Region 'Colectar Apuntes

End Class

' Sets, for each toolbar tool of the treasury desktop, whether the user may see it, whether it is
' enabled, its tooltip and the reason it is disabled, and runs the matching action when a tool is
' clicked. The enabled state depends on the user's permissions, the closed-period check, the
' active row of _grdTesoreriaDiaria (whose Tag holds an ApunteEntity), the current notebook view
' and whether a plug-in window is open. Each action opens one child form in _frmActualPantalla,
' records what it is doing in _actualPantallaAccion, hooks the form's FormClosed event and sends
' enCDS.Updating True. When the form closes, _FormClosed reads the recorded action and runs the
' matching follow-up, which reads results from the still-live form and refreshes grids or sends
' notifications. It then disposes the form and sends Updating False.
#Region "Options"

Option Explicit On
Option Strict On

#End Region

#Region "Imports"

Imports QuameDor
Imports DorraVik
Imports MimeNix
Imports CysaTo
Imports AlroVio
Imports ElviLin
Imports GTReportes
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports System.Windows.Forms

#End Region

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region "Constants"

#End Region

#Region "Variables"

#End Region

#Region "Herramientas"

    ''' <summary>
    ''' Each tool block sets four shared locals (permission flag, a Permite* property used as the
    ''' enabled flag, tooltip and disabled reason) and passes them with the tool name and a shortcut
    ''' key to the base overload. The locals are reused between blocks, so both branches of every
    ''' block must assign all four before that call, or values from the previous tool leak into the
    ''' next one.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        Dim blnAbleApunteTipoSource As Boolean
        Dim blnHabilitarComando As Boolean = False
        Dim blnComandoTieneTooltipState As Boolean = False
        Dim SelecApunte As CysaTo.EntityClasses.ApunteEntity = Nothing
        Dim blnPeriodoCerrado As Boolean = False
        Dim blnTienePermiso As Boolean = False
        Dim strToolTip As String = String.Empty
        Dim strTooltipMotivoNoHabilitado As String = String.Empty
        Dim usuarioC As AlroVio.UsuarioConectado = Nothing


        ' While hidden or loading, nothing is recomputed and the tools keep their last state.
        If Me.EsVisible = False Or Me.IsLoading = True Then Exit Sub

        usuarioC = AlroVio.SistemaPreferencias.UsuarioConectado

        ' The grid having rows and having an active row are tracked separately, so the disabled
        ' reason can tell an empty grid (14001) from a grid with no row selected (14002).
        blnHabilitarComando = _grdTesoreriaDiaria.Rows.Count > 0
        blnComandoTieneTooltipState = Not _grdTesoreriaDiaria.ActiveRow Is Nothing
        If blnComandoTieneTooltipState Then
            ' CType assumes the active row's Tag is an ApunteEntity. A Tag of another type throws,
            ' and a Tag of Nothing leaves SelecApunte Nothing, which the type check below treats
            ' as allowed.
            SelecApunte = CType(_grdTesoreriaDiaria.ActiveRow.Tag, CysaTo.EntityClasses.ApunteEntity)
        End If

        ' Computed once from the current period's first day, the company id and the company's
        ' initial period date. The edit, delete and view blocks all reuse it.
        blnPeriodoCerrado = RalvoNia.PeriodoInfo.EsPeriodoCerrado(AlroVio.SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia, AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.FechaPeriodoInicialEmpresa)

        '----------------------- Planificacion Agrgar
        If (usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.PLAP_Agregar) _
                       Or usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.VREP_Visualizar)) Then

            ' Either permission is enough to show planning add. Its only enabling condition is
            ' that no plug-in window is open.
            blnTienePermiso = True

            Me.PermiteAgregarAlternativas = Not Me.PlugInPantallaAbierta

            strToolTip = SoporteDeIdiomas.TomarTexto(11003)
            strTooltipMotivoNoHabilitado = String.Empty
            If Me.PlugInPantallaAbierta = True Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If
        Else
            blnTienePermiso = False
            Me.PermiteAgregarAlternativas = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If
        ' The base overload receives the tool name, permission, enabled flag, both texts and the
        ' F9 shortcut.
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioPlanificacionAgregar, blnTienePermiso, _
        Me.PermiteAgregarAlternativas, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F9)

        '----------------------- Apunte Agregar
        If (usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_Agregar) _
                       Or usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_PrevisionAgregar)) Then

            blnTienePermiso = True

            Me.PermiteAgregar = Not Me.PlugInPantallaAbierta

            strToolTip = SoporteDeIdiomas.TomarTexto(36200)
            strTooltipMotivoNoHabilitado = String.Empty
            If Me.PlugInPantallaAbierta = True Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If
        Else
            blnTienePermiso = False
            Me.PermiteAgregar = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioApuntesAgregar, blnTienePermiso, Me.PermiteAgregar, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F3)

        '----------------------- Apunte Buscar
        blnTienePermiso = True

        Me.PermiteBuscar = Not Me.PlugInPantallaAbierta

        strToolTip = SoporteDeIdiomas.TomarTexto(36201)
        strTooltipMotivoNoHabilitado = String.Empty
        If Me.PlugInPantallaAbierta = True Then
            strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual 
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioApuntesBuscar, blnTienePermiso, Me.PermiteBuscar, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F5)

        '----------------------- Apunte Editar
        If SelecApunte IsNot Nothing Then
            ' For these three apunte types, edit and delete also require MTC_Editar. Other types,
            ' and the case with no selected apunte, pass this check.
            Select Case SelecApunte.IdapunteTipo
                Case enApunteTipo.EntregadoFondo, enApunteTipo.PrestamoAEmpleados, enApunteTipo.TraspasoBancoACaja
                    blnAbleApunteTipoSource = usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.MTC_Editar)
                Case Else
                    blnAbleApunteTipoSource = True
            End Select
        Else
            blnAbleApunteTipoSource = True
        End If


        ' Edit is permitted only if three things hold: the period is open or the user has
        ' APUN_PCEditarEliminarAntes, the type check passed, and the user has APUN_Agregar. For
        ' example, a closed period without the override drops into the Else branch, and the tool
        ' gets no permission and empty texts.
        If (blnPeriodoCerrado = False Or usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_PCEditarEliminarAntes) = True) _
                        And blnAbleApunteTipoSource = True _
                        And usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_Agregar) Then

            blnTienePermiso = True

            ' Once permitted, the tool is enabled only with rows present, an active row, the daily
            ' view showing and no plug-in window open.
            Me.PermiteEditar = Not Me.PlugInPantallaAbierta And blnHabilitarComando And blnComandoTieneTooltipState _
                               And _actualVista = enCurrentNotebookView.TesoreriaDiaria
            strToolTip = SoporteDeIdiomas.TomarTexto(11002)
            strTooltipMotivoNoHabilitado = String.Empty

            ' The first failing condition decides the reason, in this order: view, empty grid, no
            ' active row, open window. For example, the weekly view with rows and a selection
            ' gives text 37200.
            If _actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(37200)
            ElseIf Not blnHabilitarComando Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnComandoTieneTooltipState Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If
        Else
            blnTienePermiso = False
            Me.PermiteEditar = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioApuntesEditar, blnTienePermiso, Me.PermiteEditar, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F2)

        '----------------------- Apunte Eliminar
        If usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_Agregar) Then

            blnTienePermiso = True

            ' Unlike edit, delete folds the period and type checks into the enabled flag rather
            ' than the permission. A user with APUN_Agregar therefore still sees the tool,
            ' disabled with a specific reason.
            Me.PermiteEliminar = Not Me.PlugInPantallaAbierta And blnHabilitarComando And blnComandoTieneTooltipState _
                                 And _actualVista = enCurrentNotebookView.TesoreriaDiaria And blnAbleApunteTipoSource _
                                 And (blnPeriodoCerrado = False Or usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_PCEditarEliminarAntes) = True)

            strToolTip = SoporteDeIdiomas.TomarTexto(36202)
            strTooltipMotivoNoHabilitado = String.Empty

            If _actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(37200)
            ElseIf blnPeriodoCerrado = True And usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_PCEditarEliminarAntes) = False Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(37202)
            ElseIf blnAbleApunteTipoSource = False Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(37201)
            ElseIf Not blnHabilitarComando Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnComandoTieneTooltipState Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If
        Else
            blnTienePermiso = False
            Me.PermiteEliminar = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioApuntesEliminar, blnTienePermiso, Me.PermiteEliminar, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F4)

        '----------------------- Apunte Logs Visualizar
        If usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.CDBO_VisualizarLogs) _
        And AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeApuntes = True Then

            blnTienePermiso = True

            Me.PermiteVisualizarLogs = Not Me.PlugInPantallaAbierta And blnHabilitarComando And blnComandoTieneTooltipState
            strToolTip = SoporteDeIdiomas.TomarTexto(36203)
            strTooltipMotivoNoHabilitado = String.Empty

            If Not blnHabilitarComando Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnComandoTieneTooltipState Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If
        Else
            blnTienePermiso = False
            Me.PermiteVisualizarLogs = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioApuntesVisualizarLogs, blnTienePermiso, Me.PermiteVisualizarLogs, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F7)


        '----------------------- Apunte Visualizar
        If blnPeriodoCerrado = True And usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_PCEditarEliminarAntes) = False _
           Or blnAbleApunteTipoSource = False _
           Or Not usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.MTC_Visualizar) Then

            blnTienePermiso = True

            ' The enabled flag here does not include the current view. The view affects only which
            ' reason text is chosen below.
            Me.PermiteVisualizar = Not Me.PlugInPantallaAbierta And blnHabilitarComando And blnComandoTieneTooltipState
            strToolTip = SoporteDeIdiomas.TomarTexto(36204)
            strTooltipMotivoNoHabilitado = String.Empty

            If _actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                ' strTooltipMotivoNoHabilitado was just set to String.Empty, so appending gives
                ' the same text as assigning.
                strTooltipMotivoNoHabilitado &= SoporteDeIdiomas.TomarTexto(37200)
            ElseIf Not blnHabilitarComando Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnComandoTieneTooltipState Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If
        Else
            blnTienePermiso = False
            Me.PermiteVisualizar = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioApuntesVisualizar, blnTienePermiso, Me.PermiteVisualizar, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F2)

        'Reporte Apuntes
        If usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.RAPU_Visualizar) Then
            blnTienePermiso = True
            Me.PermiteReporte = Not Me.PlugInPantallaAbierta

            strToolTip = SoporteDeIdiomas.TomarTexto(36205)
            strTooltipMotivoNoHabilitado = String.Empty

            If Me.PlugInPantallaAbierta = True Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If

        Else
            blnTienePermiso = False
            Me.PermiteReporte = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If

        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioReporteApuntes, blnTienePermiso, Me.PermiteReporte, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F6)

        '----------------------- Apunte Importar
        If usuarioC.UsuarioTienePermisos(enDBUsuarioPermiso.APUN_Importar) Then
            blnTienePermiso = True

            Me.PermiteImportar = Not Me.PlugInPantallaAbierta

            strToolTip = SoporteDeIdiomas.TomarTexto(36210)
            strTooltipMotivoNoHabilitado = String.Empty
            If Me.PlugInPantallaAbierta = True Then
                strTooltipMotivoNoHabilitado = SoporteDeIdiomas.TomarTexto(14000) 'Debe cerrarse la ventana actual
            End If
        Else
            blnTienePermiso = False
            Me.PermiteImportar = False
            strToolTip = String.Empty
            strTooltipMotivoNoHabilitado = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_EscritorioApuntesImportar, blnTienePermiso, Me.PermiteImportar, strToolTip, strTooltipMotivoNoHabilitado, Shortcut.F10)


    End Sub

    ''' <summary>
    ''' Routes a clicked tool name to its handler. Names not listed are ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta
            Case HER_EscritorioApuntesAgregar
                Me.ManejarApunteAgregar()

            Case HER_EscritorioApuntesEditar
                Me.ManejarApunteEditar()

            Case HER_EscritorioApuntesBuscar
                Me.ManejarApunteBuscar()

            Case HER_EscritorioApuntesEliminar
                Me.ManejarApunteEliminar()

            Case HER_EscritorioApuntesVisualizar
                Me.ManejarApunteVisualizar()

            Case HER_EscritorioPlanificacionAgregar
                Me.ManejarPlanificacionAgregar()

            Case HER_EscritorioApuntesVisualizarLogs
                Me.ManejarApuntesVisualizarLogs()

            Case HER_EscritorioReporteApuntes
                Me.ManejarReporteApuntes()

            Case HER_EscritorioApuntesImportar
                Me.ManejarApuntesImportar()
        End Select

    End Sub


#End Region

#Region "Manejo de Acciones"

    ''' <summary>
    ''' Every handler follows this pattern. Show(Me) is non-modal and returns at once, so recording
    ''' the action and attaching FormClosed afterwards still happens before the user can close the
    ''' form.
    ''' </summary>
    Private Sub ManejarPlanificacionAgregar()

        _frmActualPantalla = New frmPlanificacionAgregarEditarVisualizar()
        _frmActualPantalla.Show(Me)

        _actualPantallaAccion = enActualPantallaAccion.AgregarPlanificacion

        AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
        _CDSEnviar(enCDS.Updating, True, True)

    End Sub

    Private Sub ManejarApunteAgregar()

        ' A new apunte is opened in add mode, preset to the day currently selected in the control.
        _frmActualPantalla = New frmApunteAgregarEditarVisualizar(DorraVik.IBackgroundSkinBase.enModoPantalla.Agregar, _dtActualSelecionadaDia)
        _frmActualPantalla.Show(Me)

        _actualPantallaAccion = enActualPantallaAccion.AgregarApunte

        AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
        _CDSEnviar(enCDS.Updating, True, True)

    End Sub

    Private Sub ManejarApunteBuscar()

        ' Passes _dicCriterioBusqueda, the control's dictionary of search criteria, to the search
        ' form.
        _frmActualPantalla = New frmApunteBuscar(_dicCriterioBusqueda)
        _frmActualPantalla.Show(Me)

        _actualPantallaAccion = enActualPantallaAccion.BuscarApunte

        AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
        _CDSEnviar(enCDS.Updating, True, True)

    End Sub

    Private Sub ManejarApunteEditar()

        ' Without an active row nothing opens and no Updating notification is sent.
        If Not _grdTesoreriaDiaria.ActiveRow Is Nothing Then
            Dim SelecApunte As CysaTo.EntityClasses.ApunteEntity = Nothing

            SelecApunte = CType(_grdTesoreriaDiaria.ActiveRow.Tag, CysaTo.EntityClasses.ApunteEntity)

            _frmActualPantalla = New frmApunteAgregarEditarVisualizar(DorraVik.IBackgroundSkinBase.enModoPantalla.Editar, SelecApunte)
            ' The form's Tag carries whether the apunte had a notification when editing started.
            ' FormClosedAgregarEditarApunte reads it back after closing. Add mode never sets Tag,
            ' so the flag stays False there.
            _frmActualPantalla.Tag = RalvoNia.PeriodoInfo.ApunteTieneNotificacion(SelecApunte)
            _frmActualPantalla.Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.EditarApunte

            AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
            _CDSEnviar(enCDS.Updating, True, True)
        End If

    End Sub

    Private Sub ManejarApunteEliminar()
        Dim SelecApunte As CysaTo.EntityClasses.ApunteEntity = Nothing
        Dim strMensaje As String = String.Empty

        ' One of three dialogs is chosen. Every branch assigns _frmActualPantalla before the
        ' shared handler and notification at the end run.
        If Not _grdTesoreriaDiaria.ActiveRow Is Nothing Then
            SelecApunte = CType(_grdTesoreriaDiaria.ActiveRow.Tag, CysaTo.EntityClasses.ApunteEntity)

            ' A non-null Idplan means the apunte belongs to a plan. A pending one only gets a
            ' warning, and action Nada means _FormClosed runs no follow-up.
            If SelecApunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) = False Then

                If SelecApunte.IdapunteEstatus = enDBApunteEstatus.Pendiente Then
                    strMensaje = SoporteDeIdiomas.TomarTexto(37607) 'El apunte no puede ser eliminado debido a que es una previsión.
                    _frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(36202), strMensaje, _
                              frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.Aceptar)
                    _frmActualPantalla.Show(Me)

                    _actualPantallaAccion = enActualPantallaAccion.Nada

                ElseIf AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeApuntes = True Then
                    strMensaje = SoporteDeIdiomas.TomarTexto(37608) 'Su selección eliminará el apunte, incluyendo los apuntes 
                    'periódicos y planes asociados. Esta opción afectará los saldos 
                    'existentes según las fechas de los apuntes afectados. ¿Desea continuar?
                    _frmActualPantalla = New frmConfirmacionYRazon(SoporteDeIdiomas.TomarTexto(36202), strMensaje, _
                              frmConfirmacionYRazon.enConfirmacionYRazonTipo.EliminacionConLogs)
                    ' The entity travels in the dialog's Tag so the deletion follow-up can find
                    ' which apunte to delete after the dialog closes.
                    _frmActualPantalla.Tag = SelecApunte
                    _frmActualPantalla.Show(Me)

                    _actualPantallaAccion = enActualPantallaAccion.EliminarApunte
                Else
                    strMensaje = SoporteDeIdiomas.TomarTexto(37616)
                    _frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(36202), strMensaje, _
                              frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo)
                    _frmActualPantalla.Tag = SelecApunte
                    _frmActualPantalla.Show(Me)

                    _actualPantallaAccion = enActualPantallaAccion.EliminarApunte
                End If

            Else 'Eliminamos el apunte, porque no forma parte de un plan
                ' An apunte outside any plan gets a Yes/No question that names its trimmed
                ' concept.
                strMensaje = SoporteDeIdiomas.TomarTextoConArgs(37601, SelecApunte.ConceptoApunte.Trim) 'El apunte "&1" será eliminado. ¿Desea continuar?
                _frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(36202), strMensaje, _
                          frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo)
                _frmActualPantalla.Tag = SelecApunte
                _frmActualPantalla.Show(Me)

                _actualPantallaAccion = enActualPantallaAccion.EliminarApunte
            End If


            ' Attached after any of the three dialogs, including the warning, so the dialog is
            ' always disposed and Updating False is always sent.
            AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
            _CDSEnviar(enCDS.Updating, True, True)
        End If

    End Sub

    Private Sub ManejarApunteVisualizar()

        If Not _grdTesoreriaDiaria.ActiveRow Is Nothing Then
            ' The selected apunte opens read-only. _FormClosed has no follow-up for this action,
            ' so closing only disposes the form.
            _frmActualPantalla = New frmApunteAgregarEditarVisualizar(DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar, _
            CType(_grdTesoreriaDiaria.ActiveRow.Tag, CysaTo.EntityClasses.ApunteEntity))
            _frmActualPantalla.Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.VisualizarApunte

            AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
            _CDSEnviar(enCDS.Updating, True, True)
        End If

    End Sub

    Private Sub ManejarApuntesVisualizarLogs()
        If Not _grdTesoreriaDiaria.ActiveRow Is Nothing Then

            ' Shows change logs of area Apunte for the selected apunte's Idapunte. Like viewing,
            ' it has no close follow-up.
            _frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.Apunte, CType(_grdTesoreriaDiaria.ActiveRow.Tag, CysaTo.EntityClasses.ApunteEntity).Idapunte, True)

            _frmActualPantalla.Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.VisualizarApunteLogs

            AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
            _CDSEnviar(enCDS.Updating, True, True)

        End If
    End Sub

    Private Sub ManejarReporteApuntes()

        ' When _bfeTuwL is False, only a warning is shown and the action is Nada. The window
        ' bookkeeping below still runs.
        If _bfeTuwL = False Then
            _frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(80200), _
                        SoporteDeIdiomas.TomarTexto(81615) & " " & SoporteDeIdiomas.TomarTexto(81622), _
                        frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.Aceptar)
            _frmActualPantalla.Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.Nada
        Else

            ' CType between enums keeps the numeric value, so the notebook view values must match
            ' frmReporteTesoreria.enVistaTipo value for value.
            _frmActualPantalla = New frmReporteTesoreria(CType(_actualVista, frmReporteTesoreria.enVistaTipo), AlroVio.SistemaPreferencias.ActualPeriodo)
            _frmActualPantalla.Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.Reporte
        End If

        AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
        _CDSEnviar(enCDS.Updating, True, True)

    End Sub

    Private Sub ManejarApuntesImportar()

        _frmActualPantalla = New frmImportarGenerel

        _frmActualPantalla.Show(Me)

        _actualPantallaAccion = enActualPantallaAccion.ImportarApunte

        AddHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)
        _CDSEnviar(enCDS.Updating, True, True)

    End Sub

    ''' <summary>
    ''' Follow-ups run before Dispose because they read results such as ResultadoDePantalla, Apunte
    ''' and Tag from the closed form. Actions without a case (view, logs, report, Nada) skip
    ''' straight to disposal and the Updating False notification.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        RemoveHandler _frmActualPantalla.FormClosed, New FormClosedEventHandler(AddressOf _FormClosed)

        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.AgregarApunte, enActualPantallaAccion.EditarApunte
                FormClosedAgregarEditarApunte()

            Case enActualPantallaAccion.BuscarApunte
                FormClosedBuscarApunte()

            Case enActualPantallaAccion.EliminarApunte
                FormClosedEliminarApunte()

            Case enActualPantallaAccion.AgregarPlanificacion
                FormClosedAgregarPlanificacion()

            Case enActualPantallaAccion.ImportarApunte
                FormClosedImportarApunte()

        End Select

        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing

        _CDSEnviar(enCDS.Updating, False, True)

    End Sub

    Private Sub FormClosedAgregarPlanificacion()

        Dim FormSelectLoadedOPTPlanifcacionPrevision As frmPlanificacionAgregarEditarVisualizar = Nothing

        ' Reached only for AgregarPlanificacion, so the recorded form is always a planning form
        ' and the cast holds.
        FormSelectLoadedOPTPlanifcacionPrevision = CType(_frmActualPantalla, frmPlanificacionAgregarEditarVisualizar)

        ' Only a successful add refreshes: the grids are reloaded with -1 instead of an apunte id,
        ' the daily apunte and plan notifications are sent with the new plan's Idplan, and plan
        ' logs are refreshed if the form wrote a log.
        If FormSelectLoadedOPTPlanifcacionPrevision.ResultadoDePantalla = enResultadoDePantalla.Agregado Then

            ActualizarDataDelGrids(True, -1)
            _CDSEnviar(AlroVio.enCDS.UpdatingApuntesDeTesorieriaDiaria, False, True)
            _CDSEnviar(AlroVio.enCDS.Plan, FormSelectLoadedOPTPlanifcacionPrevision.Plan.Idplan, False)
            If FormSelectLoadedOPTPlanifcacionPrevision.EstaActualizadoLog Then
                'Refresh el CDS de logs
                _CDSEnviar(AlroVio.enCDS.Logs, enDBChangeLogArea.Plan, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by add and edit. _actualPantallaAccion, still set, tells the two cases apart.
    ''' </summary>
    Private Sub FormClosedAgregarEditarApunte()
        Dim apunteSeleccionado As CysaTo.EntityClasses.ApunteEntity = Nothing


        Dim SelectLoadendForm As frmApunteAgregarEditarVisualizar = Nothing
        Dim FormResultado As enResultadoDePantalla = enResultadoDePantalla.Aceptado

        Dim blnLogsExists As Boolean = False
        Dim blnNotifyExists As Boolean = False

        ' Despite its name, this holds the selected company. It supplies the company id and
        ' initial period date for the period caption below.
        Dim usuarioConectado = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        SelectLoadendForm = CType(_frmActualPantalla, frmApunteAgregarEditarVisualizar)

        ' The apunte refresh runs only when something was added or changed. The plan, concept,
        ' client and provider notifications further down run in every case.
        If SelectLoadendForm.ResultadoDePantalla = enResultadoDePantalla.Agregado _
           Or SelectLoadendForm.EsCambiadoApunte = True Then

            apunteSeleccionado = SelectLoadendForm.Apunte

            ' The Tag is set only in edit mode, so after an add blnLogsExists stays False.
            If SelectLoadendForm.Tag IsNot Nothing Then
                blnLogsExists = CBool(SelectLoadendForm.Tag)
            End If

            blnNotifyExists = RalvoNia.PeriodoInfo.ApunteTieneNotificacion(apunteSeleccionado)

            If _actualPantallaAccion = enActualPantallaAccion.AgregarApunte Then

                ' An added apunte dated outside the current period moves the control to that
                ' date's period. Example: period from the 1st to the 31st of a month and an apunte
                ' dated the 3rd of the next month leads to ManejarCambiarFechaConCheckPeriodo with
                ' that date. The daily view is then forced, the new row selected and the grid
                ' focused.
                If apunteSeleccionado.FechaApunte < AlroVio.SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia _
                   Or apunteSeleccionado.FechaApunte > AlroVio.SistemaPreferencias.ActualPeriodo.FechaPeriodoUltimoDia Then

                    Select Case _actualPantallaAccion
                        Case enActualPantallaAccion.AgregarApunte
                            ManejarCambiarFechaConCheckPeriodo(apunteSeleccionado.FechaApunte, True)
                            If _actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                                _vistaOnButtonClicked(btnNotebookViewTesoreriaDiaria)
                            End If
                            SelecionarApunteGridTesoreriaDiaria(apunteSeleccionado)
                            _grdTesoreriaDiaria.Focus()
                    End Select

                Else
                    'Seleccionamos el apunte del agregado
                    If apunteSeleccionado.FechaApunte <> _dtActualSelecionadaDia Then

                        ManejarCambiarDiaActivo(apunteSeleccionado.FechaApunte, False, True)
                        If _actualVista = enCurrentNotebookView.Semanales _
                        Or _actualVista = enCurrentNotebookView.Meses Then
                            ManejarCambiarDiaActivo(apunteSeleccionado.FechaApunte, False, True)
                        End If
                    End If
                    ActualizarDataDelGrids(True, apunteSeleccionado.Idapunte)
                End If
            Else
                ' After an edit, the grids are reloaded with -1 instead of a particular apunte id.
                ActualizarDataDelGrids(True, -1)
            End If

            ' Recomputes the period caption from the same three values used by the closed-period
            ' check.
            _fondoDeControl.LlevarTexto(TEXTO_Periodo, RalvoNia.PeriodoInfo.ObtenerPeriodoPresentacionIncluirEsBorrado(AlroVio.SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia, usuarioConectado.Empresa.Idempresa, usuarioConectado.Empresa.FechaPeriodoInicialEmpresa))

            _CDSEnviar(AlroVio.enCDS.UpdatingApuntesDeTesorieriaDiaria, Nothing, False)

            ' The Apunte notification is sent if the apunte had a notification when editing
            ' started or has one now.
            If blnLogsExists Or blnNotifyExists Then
                _CDSEnviar(AlroVio.enCDS.Apunte, Nothing, True)
            End If

            If SelectLoadendForm.EstaActualizadoLog Then
                'Refresh el CDS de logs
                _CDSEnviar(AlroVio.enCDS.Logs, enDBChangeLogArea.Apunte, True)
            End If
        End If

        ' Plans, concepts, clients and providers created from inside the apunte form are announced
        ' with their ids, even when the apunte itself was neither added nor changed.
        If SelectLoadendForm.EsAgregadoPlanificacione Then

            If SelectLoadendForm.EstaActualizadoLog Then
                'Refresh el CDS de logs para planes
                _CDSEnviar(AlroVio.enCDS.Logs, enDBChangeLogArea.Plan, True)
            End If
            _CDSEnviar(AlroVio.enCDS.Plan, SelectLoadendForm.AgregadoPlanificacioneID, False)
        End If

        If SelectLoadendForm.EsAgregadoConceptos Then
            _CDSEnviar(AlroVio.enCDS.TiposDeApunteAlternativo, Nothing, False)
        End If

        If SelectLoadendForm.EsAgregadoClientes Then
            _CDSEnviar(AlroVio.enCDS.Cliente, SelectLoadendForm.AgregadoClienteID, False)
        End If

        If SelectLoadendForm.EsAgregadoProveedores Then
            _CDSEnviar(AlroVio.enCDS.Proveedor, SelectLoadendForm.AgregadoProveedorID, False)
        End If


    End Sub

#End Region

End Class

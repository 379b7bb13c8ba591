Partial Class frmAplicacion
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonCambiarEmpresa")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonAbout")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonDesconnectar")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonSalir")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonBBDDRespaldo")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonBBDDRestauracion")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonSalir")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonCambiarEmpresa")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonDesconnectar")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonAbout")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonBBDDRestauracion")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRibbonBBDDRespaldo")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmExplorerContents")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnHiddenTop")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesAgregar")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesEditar")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesVisualizar")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesEliminar")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesBuscar")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesVisualizarLogs")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioPlanificacionAgregar")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioReporteApuntes")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConsolidacionDeTesoreriasReporte")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnNotificacionesReporte")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesAgregar")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesEditar")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesVisualizar")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesEliminar")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesBuscar")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesVisualizarLogs")
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnPlanificacionesMostrarEliminados", "")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPeriodosReposicionar")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesAgregar")
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesEditar")
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesVisualizar")
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesEliminar")
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesBuscar")
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesImportar")
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesVisualizarLogs")
        Dim StateButtonTool2 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnClientesMostrarEliminados", "")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresAgregar")
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresEditar")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresVisualizar")
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresEliminar")
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresBuscar")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresImportar")
        Dim StateButtonTool3 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnProveedoresMostrarEliminados", "")
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresVisualizarLogs")
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesAlarmasReporte")
        Dim ButtonTool46 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesApuntesReporte")
        Dim ButtonTool47 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesConsolidacionDeTesoreriasReporte")
        Dim ButtonTool48 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesNotificacionesReporte")
        Dim ButtonTool49 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnLogsVisualizarLogs")
        Dim ButtonTool50 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnLogsVisualizarDetallesLog")
        Dim ButtonTool51 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasAgregar")
        Dim ButtonTool52 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasEditar")
        Dim ButtonTool53 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasVisualizar")
        Dim ButtonTool54 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasEliminar")
        Dim ButtonTool55 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasVisualizarLogs")
        Dim ButtonTool56 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresaExportar")
        Dim ButtonTool57 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresaImportar")
        Dim ButtonTool58 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesAgregar")
        Dim ButtonTool59 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesEditar")
        Dim ButtonTool60 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesVisualizar")
        Dim ButtonTool61 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesEliminar")
        Dim ButtonTool62 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesVisualizarLogs")
        Dim StateButtonTool4 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnEntidadesMostrarActivos", "")
        Dim ButtonTool63 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesReporte")
        Dim ButtonTool64 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosAgregar")
        Dim ButtonTool65 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosEditar")
        Dim ButtonTool66 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosEliminar")
        Dim ButtonTool67 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosVisualizar")
        Dim ButtonTool68 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosVisualizarLogs")
        Dim StateButtonTool5 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnConceptosMostrarActivos", "")
        Dim ButtonTool69 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasAgregar")
        Dim ButtonTool70 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasEditar")
        Dim ButtonTool71 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasVisualizar")
        Dim ButtonTool72 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasEliminar")
        Dim ButtonTool73 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasReporte")
        Dim ButtonTool74 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesAgregar")
        Dim ButtonTool75 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesEditar")
        Dim ButtonTool76 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesVisualizar")
        Dim ButtonTool77 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesEliminar")
        Dim ButtonTool78 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DiasNoLaborablesVisualizarLogs")
        Dim ButtonTool79 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosAgregar")
        Dim ButtonTool80 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosEditar")
        Dim ButtonTool81 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosVisualizar")
        Dim ButtonTool82 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosEliminar")
        Dim ButtonTool83 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosBuscar")
        Dim ButtonTool84 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosVisualizarLogs")
        Dim StateButtonTool6 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnUsuariosMostrarEliminados", "")
        Dim ButtonTool85 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosAgregar")
        Dim ButtonTool86 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosEditar")
        Dim ButtonTool87 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosVisualizar")
        Dim ButtonTool88 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosEliminar")
        Dim StateButtonTool7 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnGruposUsuariosMostrarEliminados", "")
        Dim ButtonTool89 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuariosAgregar")
        Dim ButtonTool90 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuariosEditar")
        Dim ButtonTool91 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuariosEliminar")
        Dim ButtonTool92 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuarioVisualizarLogs")
        Dim StateButtonTool8 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnCamposDeUsuariosMostrarEliminados", "")
        Dim ButtonTool93 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnMisPreferenciasEditarUsuarioConectado")
        Dim ButtonTool94 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPreferenciasDeSistemaEditarPreferencias")
        Dim ButtonTool95 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPreferenciasDeSistemaHacerPruebaEmail")
        Dim ButtonTool96 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesImportar")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool97 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioPlanificacionAgregar")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool98 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesAgregar")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool99 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesEditar")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool100 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesBuscar")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool101 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesAgregar")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool102 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesEliminar")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool103 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesEditar")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool104 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesAgregar")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool105 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesEliminar")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool106 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesEditar")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool107 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresAgregar")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool108 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresEliminar")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool109 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresEditar")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool110 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresBuscar")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool111 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasAgregar")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool112 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasEliminar")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool113 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasEditar")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool114 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosAgregar")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool115 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosEliminar")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool116 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosEditar")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool117 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosVisualizar")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool118 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosAgregar")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool119 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosEliminar")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool120 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosEditar")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool121 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuariosAgregar")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool122 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuariosEliminar")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool123 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuariosEditar")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool124 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesAgregar")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool125 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesEliminar")
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool126 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesEditar")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool127 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioCambiarPeriodo")
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool128 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesVisualizar")
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool129 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesEliminar")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool130 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesBuscar")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool131 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesVisualizar")
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool132 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPeriodosReposicionar")
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool133 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesVisualizar")
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool134 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesBuscar")
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool135 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresVisualizar")
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool136 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasAgregar")
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool137 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasEditar")
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool138 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasVisualizar")
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool139 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasEliminar")
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool140 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasVisualizar")
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool141 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDiasNoLaborablesVisualizar")
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool142 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosBuscar")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool143 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnGruposUsuariosVisualizar")
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool144 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnHiddenTop")
        Dim StateButtonTool9 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnGruposUsuariosMostrarEliminados", "")
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool10 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnProveedoresMostrarEliminados", "")
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool11 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnCamposDeUsuariosMostrarEliminados", "")
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool12 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnClientesMostrarEliminados", "")
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool13 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnPlanificacionesMostrarEliminados", "")
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool14 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnUsuariosMostrarEliminados", "")
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool145 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesImportar")
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool146 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresImportar")
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool147 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnLogsVisualizarLogs")
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool148 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesVisualizarLogs")
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool149 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnClientesVisualizarLogs")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool150 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnProveedoresVisualizarLogs")
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool151 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCamposDeUsuarioVisualizarLogs")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool152 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresasVisualizarLogs")
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool153 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUsuariosVisualizarLogs")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool154 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPlanificacionesVisualizarLogs")
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool155 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DiasNoLaborablesVisualizarLogs")
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool156 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioReporteApuntes")
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool157 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesApuntesReporte")
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool158 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConsolidacionDeTesoreriasReporte")
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool159 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesConsolidacionDeTesoreriasReporte")
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool160 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnNotificacionesReporte")
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool161 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesNotificacionesReporte")
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool162 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAlarmasReporte")
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool163 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReportesAlarmasReporte")
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool164 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnMisPreferenciasEditarUsuarioConectado")
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool165 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPreferenciasDeSistemaEditarPreferencias")
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool166 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnLogsVisualizarDetallesLog")
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool167 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPreferenciasDeSistemaHacerPruebaEmail")
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool168 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosAgregar")
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool169 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosEditar")
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool170 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosEliminar")
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool171 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosVisualizar")
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool172 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesAgregar")
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool173 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesEditar")
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool174 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesEliminar")
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool175 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesVisualizar")
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool176 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesVisualizarLogs")
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool15 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnEntidadesMostrarActivos", "")
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool16 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnConceptosMostrarActivos", "")
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool177 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnConceptosVisualizarLogs")
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool178 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEntidadesReporte")
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool179 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresaImportar")
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool180 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEmpresaExportar")
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool181 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEscritorioApuntesImportar")
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAplicacion))
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem19 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Me.ssMain = New System.Windows.Forms.StatusStrip()
        Me.tsslEstatusDeSistema = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me._frmAplicacion_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmRibbon = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmAplicacion_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmAplicacion_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.tmrWindowsStateHack = New System.Windows.Forms.Timer(Me.components)
        Me.panRight = New MimeNix.DALNENIAPanelDoubleBuffered()
        Me.panRightPlugIn = New MimeNix.DALNENIAPanelDoubleBuffered()
        Me.panRightTools = New MimeNix.DALNENIAPanelDoubleBuffered()
        Me.UltraToolbarsDockArea11 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmExplorerContents = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.UltraToolbarsDockArea12 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea7 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea8 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea3 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea4 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panExplorerTools_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panExplorerTools_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panRightTools_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panRightTools_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea9 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea10 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea5 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea6 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panExplorerTools_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panRightTools_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._panRightTools_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.ctrlHeader = New MimeNix.GTPlugInHeader()
        Me.panHorizontalSplitter = New MimeNix.GTPanelSplitter()
        Me.panLeft = New MimeNix.DALNENIAPanelDoubleBuffered()
        Me.uebMain = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.panLeftVerticalSplitter = New MimeNix.DALNENIAPanelDoubleBuffered()
        Me.ctrlExpTopBar = New MimeNix.GTAreaHorizontalMinimizeMaximize()
        CType(Me.utmRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panRight.SuspendLayout()
        Me.panRightTools.SuspendLayout()
        CType(Me.utmExplorerContents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panLeft.SuspendLayout()
        CType(Me.uebMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssMain
        '
        Me.ssMain.AllowMerge = False
        Me.ssMain.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ssMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ssMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ssMain.Location = New System.Drawing.Point(0, 576)
        Me.ssMain.MinimumSize = New System.Drawing.Size(0, 24)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(1180, 24)
        Me.ssMain.TabIndex = 1
        '
        'tsslEstatusDeSistema
        '
        Me.tsslEstatusDeSistema.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.tsslEstatusDeSistema.Name = "tsslEstatusDeSistema"
        Me.tsslEstatusDeSistema.Size = New System.Drawing.Size(124, 19)
        Me.tsslEstatusDeSistema.Text = "Sistema Completado"
        '
        'ttMain
        '
        Me.ttMain.IsBalloon = True
        '
        '_frmAplicacion_Toolbars_Dock_Area_Left
        '
        Me._frmAplicacion_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAplicacion_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmAplicacion_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmAplicacion_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAplicacion_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._frmAplicacion_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 51)
        Me._frmAplicacion_Toolbars_Dock_Area_Left.Name = "_frmAplicacion_Toolbars_Dock_Area_Left"
        Me._frmAplicacion_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(4, 525)
        Me._frmAplicacion_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmRibbon
        '
        'utmRibbon
        '
        Appearance1.FontData.Name = "default"
        Me.utmRibbon.Appearance = Appearance1
        Me.utmRibbon.DesignerFlags = 1
        Me.utmRibbon.DockWithinContainer = Me
        Me.utmRibbon.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmRibbon.FormDisplayStyle = Infragistics.Win.UltraWinToolbars.FormDisplayStyle.Standard
        Me.utmRibbon.ImageSizeSmall = New System.Drawing.Size(24, 24)
        Me.utmRibbon.LockToolbars = True
        Me.utmRibbon.Office2007UICompatibility = False
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaLeft.MaxWidth = 200
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaLeft.MinWidth = 200
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        ButtonTool3.InstanceProps.IsFirstInGroup = True
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaLeft.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4})
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaLeft.Settings.UseLargeImages = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.MaxWidth = 200
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.MinWidth = 200
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool5, ButtonTool6})
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.Settings.LabelDisplayStyle = Infragistics.Win.UltraWinToolbars.LabelMenuDisplayStyle.Header
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.Settings.ShowIconArea = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmRibbon.Ribbon.ApplicationMenu.ToolAreaRight.Settings.UseLargeImages = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmRibbon.Ribbon.ApplicationMenuButtonImage = My.Resources.Resources.GestionTesoreriaRibbon
        Me.utmRibbon.Ribbon.Caption = "Gestion Tesoreria- Version 1.0.0"
        Me.utmRibbon.Ribbon.IsMinimized = True
        Me.utmRibbon.Ribbon.Visible = True
        Me.utmRibbon.ShowFullMenusDelay = 500
        Me.utmRibbon.ShowQuickCustomizeButton = False
        Me.utmRibbon.ToolbarSettings.ToolSpacing = -2
        Appearance2.Image = My.Resources.Resources.Salir
        ButtonTool7.SharedProps.AppearancesLarge.Appearance = Appearance2
        Appearance3.Image = My.Resources.Resources.Salir
        ButtonTool7.SharedProps.AppearancesSmall.Appearance = Appearance3
        ButtonTool7.SharedProps.Caption = "Salir"
        ButtonTool7.SharedProps.DescriptionOnMenu = "Salir del Sistema."
        ButtonTool7.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool7.SharedProps.ShowInCustomizer = False
        Appearance4.Image = My.Resources.Resources.EmpresaCambiar
        ButtonTool8.SharedProps.AppearancesLarge.Appearance = Appearance4
        Appearance5.Image = My.Resources.Resources.EmpresaCambiar
        ButtonTool8.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool8.SharedProps.Caption = "Cambiar Empresa"
        ButtonTool8.SharedProps.DescriptionOnMenu = "Conectar otra empresa."
        ButtonTool8.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool8.SharedProps.ShowInCustomizer = False
        Appearance6.Image = My.Resources.Resources.UsuarioLogout
        ButtonTool9.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool9.SharedProps.Caption = "Desconectar"
        ButtonTool9.SharedProps.DescriptionOnMenu = "Cambiar el actual usuario conectado."
        ButtonTool9.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ButtonTool9.SharedProps.ShowInCustomizer = False
        Appearance7.Image = My.Resources.Resources.GestionTesoreria
        ButtonTool10.SharedProps.AppearancesLarge.Appearance = Appearance7
        Appearance8.Image = My.Resources.Resources.GestionTesoreria
        ButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance8
        ButtonTool10.SharedProps.Caption = "About"
        ButtonTool10.SharedProps.DescriptionOnMenu = "Informacion y licencia del Sistema"
        ButtonTool10.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ButtonTool10.SharedProps.ShowInCustomizer = False
        Appearance9.Image = My.Resources.Resources.BaseDeDatosRestauracion
        ButtonTool11.SharedProps.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = My.Resources.Resources.BaseDeDatosRestauracion
        ButtonTool11.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool11.SharedProps.Caption = "Restauracion "
        ButtonTool11.SharedProps.DescriptionOnMenu = "Conectar otra empresa."
        ButtonTool11.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Appearance11.Image = My.Resources.Resources.BaseDeDatosBackup
        ButtonTool12.SharedProps.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = My.Resources.Resources.BaseDeDatosBackup
        ButtonTool12.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool12.SharedProps.Caption = "Respaldo"
        ButtonTool12.SharedProps.DescriptionOnMenu = "Conectar otra empresa."
        ButtonTool12.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Me.utmRibbon.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool12})
        '
        '_frmAplicacion_Toolbars_Dock_Area_Right
        '
        Me._frmAplicacion_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAplicacion_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmAplicacion_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmAplicacion_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAplicacion_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._frmAplicacion_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1176, 51)
        Me._frmAplicacion_Toolbars_Dock_Area_Right.Name = "_frmAplicacion_Toolbars_Dock_Area_Right"
        Me._frmAplicacion_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(4, 525)
        Me._frmAplicacion_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmRibbon
        '
        '_frmAplicacion_Toolbars_Dock_Area_Top
        '
        Me._frmAplicacion_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAplicacion_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmAplicacion_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmAplicacion_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAplicacion_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmAplicacion_Toolbars_Dock_Area_Top.Name = "_frmAplicacion_Toolbars_Dock_Area_Top"
        Me._frmAplicacion_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1180, 51)
        Me._frmAplicacion_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmRibbon
        '
        '_frmAplicacion_Toolbars_Dock_Area_Bottom
        '
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 576)
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.Name = "_frmAplicacion_Toolbars_Dock_Area_Bottom"
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1180, 0)
        Me._frmAplicacion_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmRibbon
        '
        'tmrWindowsStateHack
        '
        Me.tmrWindowsStateHack.Interval = 20
        '
        'panRight
        '
        Me.panRight.BackColor = System.Drawing.Color.Transparent
        Me.panRight.Controls.Add(Me.panRightPlugIn)
        Me.panRight.Controls.Add(Me.panRightTools)
        Me.panRight.Controls.Add(Me.ctrlHeader)
        Me.panRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panRight.EsInicializado = False
        Me.panRight.Location = New System.Drawing.Point(239, 51)
        Me.panRight.Name = "panRight"
        Me.panRight.Size = New System.Drawing.Size(937, 525)
        Me.panRight.TabIndex = 10
        '
        'panRightPlugIn
        '
        Me.panRightPlugIn.BackColor = System.Drawing.Color.Transparent
        Me.panRightPlugIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.panRightPlugIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panRightPlugIn.EsInicializado = False
        Me.panRightPlugIn.Location = New System.Drawing.Point(36, 85)
        Me.panRightPlugIn.Name = "panRightPlugIn"
        Me.panRightPlugIn.Size = New System.Drawing.Size(901, 440)
        Me.panRightPlugIn.TabIndex = 2
        '
        'panRightTools
        '
        Me.panRightTools.BackColor = System.Drawing.Color.Transparent
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea11)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea12)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea7)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea8)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea3)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea4)
        Me.panRightTools.Controls.Add(Me._panExplorerTools_Toolbars_Dock_Area_Left)
        Me.panRightTools.Controls.Add(Me._panExplorerTools_Toolbars_Dock_Area_Right)
        Me.panRightTools.Controls.Add(Me._panRightTools_Toolbars_Dock_Area_Left)
        Me.panRightTools.Controls.Add(Me._panRightTools_Toolbars_Dock_Area_Right)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea9)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea10)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea5)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea6)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea1)
        Me.panRightTools.Controls.Add(Me.UltraToolbarsDockArea2)
        Me.panRightTools.Controls.Add(Me._panExplorerTools_Toolbars_Dock_Area_Top)
        Me.panRightTools.Controls.Add(Me._panExplorerTools_Toolbars_Dock_Area_Bottom)
        Me.panRightTools.Controls.Add(Me._panRightTools_Toolbars_Dock_Area_Top)
        Me.panRightTools.Controls.Add(Me._panRightTools_Toolbars_Dock_Area_Bottom)
        Me.panRightTools.Cursor = System.Windows.Forms.Cursors.Default
        Me.panRightTools.Dock = System.Windows.Forms.DockStyle.Left
        Me.panRightTools.EsInicializado = False
        Me.panRightTools.Location = New System.Drawing.Point(0, 85)
        Me.panRightTools.Name = "panRightTools"
        Me.panRightTools.Size = New System.Drawing.Size(36, 440)
        Me.panRightTools.TabIndex = 1
        '
        'UltraToolbarsDockArea11
        '
        Me.UltraToolbarsDockArea11.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea11.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea11.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea11.Location = New System.Drawing.Point(144, 0)
        Me.UltraToolbarsDockArea11.Name = "UltraToolbarsDockArea11"
        Me.UltraToolbarsDockArea11.Size = New System.Drawing.Size(36, 440)
        Me.UltraToolbarsDockArea11.ToolbarsManager = Me.utmExplorerContents
        '
        'utmExplorerContents
        '
        Me.utmExplorerContents.AlwaysShowMenusExpanded = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmExplorerContents.DesignerFlags = 1
        Me.utmExplorerContents.DockWithinContainer = Me.panRightTools
        Me.utmExplorerContents.ImageSizeSmall = New System.Drawing.Size(24, 24)
        Me.utmExplorerContents.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.FloatingLocation = New System.Drawing.Point(404, 328)
        UltraToolbar1.FloatingSize = New System.Drawing.Size(51, 1189)
        ButtonTool20.InstanceProps.IsFirstInGroup = True
        ButtonTool21.InstanceProps.IsFirstInGroup = True
        ButtonTool56.InstanceProps.IsFirstInGroup = True
        ButtonTool63.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool17, ButtonTool18, ButtonTool19, ButtonTool20, ButtonTool21, ButtonTool22, ButtonTool23, ButtonTool24, ButtonTool25, ButtonTool26, ButtonTool27, ButtonTool28, ButtonTool29, StateButtonTool1, ButtonTool30, ButtonTool31, ButtonTool32, ButtonTool33, ButtonTool34, ButtonTool35, ButtonTool36, ButtonTool37, StateButtonTool2, ButtonTool38, ButtonTool39, ButtonTool40, ButtonTool41, ButtonTool42, ButtonTool43, StateButtonTool3, ButtonTool44, ButtonTool45, ButtonTool46, ButtonTool47, ButtonTool48, ButtonTool49, ButtonTool50, ButtonTool51, ButtonTool52, ButtonTool53, ButtonTool54, ButtonTool55, ButtonTool56, ButtonTool57, ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool61, ButtonTool62, StateButtonTool4, ButtonTool63, ButtonTool64, ButtonTool65, ButtonTool66, ButtonTool67, ButtonTool68, StateButtonTool5, ButtonTool69, ButtonTool70, ButtonTool71, ButtonTool72, ButtonTool73, ButtonTool74, ButtonTool75, ButtonTool76, ButtonTool77, ButtonTool78, ButtonTool79, ButtonTool80, ButtonTool81, ButtonTool82, ButtonTool83, ButtonTool84, StateButtonTool6, ButtonTool85, ButtonTool86, ButtonTool87, ButtonTool88, StateButtonTool7, ButtonTool89, ButtonTool90, ButtonTool91, ButtonTool92, StateButtonTool8, ButtonTool93, ButtonTool94, ButtonTool95, ButtonTool96})
        Appearance13.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance13.BackColor2 = System.Drawing.Color.CornflowerBlue
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        UltraToolbar1.Settings.PressedAppearance = Appearance13
        UltraToolbar1.Text = "utmExplorerContents"
        Me.utmExplorerContents.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmExplorerContents.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmExplorerContents.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmExplorerContents.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmExplorerContents.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmExplorerContents.ToolbarSettings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmExplorerContents.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmExplorerContents.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance14.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.utmExplorerContents.ToolbarSettings.Appearance = Appearance14
        Me.utmExplorerContents.ToolbarSettings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
        Me.utmExplorerContents.ToolbarSettings.CaptionPlacement = Infragistics.Win.TextPlacement.LeftOfImage
        Me.utmExplorerContents.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmExplorerContents.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Me.utmExplorerContents.ToolbarSettings.PaddingBottom = 0
        Me.utmExplorerContents.ToolbarSettings.PaddingLeft = 0
        Me.utmExplorerContents.ToolbarSettings.PaddingRight = 0
        Me.utmExplorerContents.ToolbarSettings.PaddingTop = 0
        Appearance15.BackColor = System.Drawing.Color.Red
        Appearance15.BackColor2 = System.Drawing.Color.Blue
        Appearance15.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.utmExplorerContents.ToolbarSettings.PressedAppearance = Appearance15
        Me.utmExplorerContents.ToolbarSettings.ToolDisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.DefaultForToolType
        Me.utmExplorerContents.ToolbarSettings.ToolSpacing = 0
        Me.utmExplorerContents.ToolbarSettings.UseLargeImages = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.Image = My.Resources.Resources.PlanificacionAgregar
        ButtonTool97.SharedProps.AppearancesSmall.Appearance = Appearance16
        Appearance17.Image = My.Resources.Resources.ApunteAgregar
        ButtonTool98.SharedProps.AppearancesSmall.Appearance = Appearance17
        Appearance18.Image = My.Resources.Resources.ApunteEditar
        ButtonTool99.SharedProps.AppearancesSmall.Appearance = Appearance18
        Appearance19.Image = My.Resources.Resources.PlanificacionBuscar
        ButtonTool100.SharedProps.AppearancesSmall.Appearance = Appearance19
        Appearance20.Image = My.Resources.Resources.PlanificacionAgregar
        ButtonTool101.SharedProps.AppearancesSmall.Appearance = Appearance20
        Appearance21.Image = My.Resources.Resources.PlanificacionEliminar
        ButtonTool102.SharedProps.AppearancesSmall.Appearance = Appearance21
        Appearance22.Image = My.Resources.Resources.PlanificacionEditar
        ButtonTool103.SharedProps.AppearancesSmall.Appearance = Appearance22
        Appearance23.Image = My.Resources.Resources.ClienteAgregar
        ButtonTool104.SharedProps.AppearancesSmall.Appearance = Appearance23
        Appearance24.Image = My.Resources.Resources.ClienteEliminar
        ButtonTool105.SharedProps.AppearancesSmall.Appearance = Appearance24
        Appearance25.Image = My.Resources.Resources.ClienteEditar
        ButtonTool106.SharedProps.AppearancesSmall.Appearance = Appearance25
        Appearance26.Image = My.Resources.Resources.ProveedorAgregar
        ButtonTool107.SharedProps.AppearancesSmall.Appearance = Appearance26
        Appearance27.Image = My.Resources.Resources.ProveedorEliminar
        ButtonTool108.SharedProps.AppearancesSmall.Appearance = Appearance27
        Appearance28.Image = My.Resources.Resources.ProveedorEditar
        ButtonTool109.SharedProps.AppearancesSmall.Appearance = Appearance28
        Appearance29.Image = My.Resources.Resources.ProveedorBuscar
        ButtonTool110.SharedProps.AppearancesSmall.Appearance = Appearance29
        Appearance30.Image = My.Resources.Resources.AlarmasAgregar
        ButtonTool111.SharedProps.AppearancesSmall.Appearance = Appearance30
        Appearance31.Image = My.Resources.Resources.AlarmasEliminar
        ButtonTool112.SharedProps.AppearancesSmall.Appearance = Appearance31
        Appearance32.Image = My.Resources.Resources.AlarmasEditar
        ButtonTool113.SharedProps.AppearancesSmall.Appearance = Appearance32
        Appearance33.Image = My.Resources.Resources.UsuarioAgregar
        ButtonTool114.SharedProps.AppearancesSmall.Appearance = Appearance33
        Appearance34.Image = My.Resources.Resources.UsuarioEliminar
        ButtonTool115.SharedProps.AppearancesSmall.Appearance = Appearance34
        Appearance35.Image = My.Resources.Resources.UsuarioEditar
        ButtonTool116.SharedProps.AppearancesSmall.Appearance = Appearance35
        Appearance36.Image = My.Resources.Resources.UsuarioVisualizar
        ButtonTool117.SharedProps.AppearancesSmall.Appearance = Appearance36
        Appearance37.Image = My.Resources.Resources.GruposUsuariosAgregar
        ButtonTool118.SharedProps.AppearancesSmall.Appearance = Appearance37
        Appearance38.Image = My.Resources.Resources.GruposUsuariosEliminar
        ButtonTool119.SharedProps.AppearancesSmall.Appearance = Appearance38
        Appearance39.Image = My.Resources.Resources.GruposUsuariosEditar
        ButtonTool120.SharedProps.AppearancesSmall.Appearance = Appearance39
        Appearance40.Image = My.Resources.Resources.CamposDeUsariosAgregar
        ButtonTool121.SharedProps.AppearancesSmall.Appearance = Appearance40
        Appearance41.Image = My.Resources.Resources.CamposDeUsariosEliminar
        ButtonTool122.SharedProps.AppearancesSmall.Appearance = Appearance41
        Appearance42.Image = My.Resources.Resources.CamposDeUsariosEditar
        ButtonTool123.SharedProps.AppearancesSmall.Appearance = Appearance42
        Appearance43.Image = My.Resources.Resources.DiasNoLaborablesAgregar
        ButtonTool124.SharedProps.AppearancesSmall.Appearance = Appearance43
        Appearance44.Image = My.Resources.Resources.DiasNoLaborablesEliminar
        ButtonTool125.SharedProps.AppearancesSmall.Appearance = Appearance44
        Appearance45.Image = My.Resources.Resources.DiasNoLaborablesEditar
        ButtonTool126.SharedProps.AppearancesSmall.Appearance = Appearance45
        Appearance46.Image = My.Resources.Resources.PeriodoCambiar
        ButtonTool127.SharedProps.AppearancesSmall.Appearance = Appearance46
        Appearance47.Image = My.Resources.Resources.ApunteVisualizar
        ButtonTool128.SharedProps.AppearancesSmall.Appearance = Appearance47
        Appearance48.Image = My.Resources.Resources.ApunteEliminar
        ButtonTool129.SharedProps.AppearancesSmall.Appearance = Appearance48
        Appearance49.Image = My.Resources.Resources.ApunteBuscar
        ButtonTool130.SharedProps.AppearancesSmall.Appearance = Appearance49
        Appearance50.Image = My.Resources.Resources.PlanificacionVisualizar
        ButtonTool131.SharedProps.AppearancesSmall.Appearance = Appearance50
        Appearance51.Image = My.Resources.Resources.PeriodoReposicionar
        ButtonTool132.SharedProps.AppearancesSmall.Appearance = Appearance51
        Appearance52.Image = My.Resources.Resources.ClienteVisualizar
        ButtonTool133.SharedProps.AppearancesSmall.Appearance = Appearance52
        Appearance53.Image = My.Resources.Resources.ClienteBuscar
        ButtonTool134.SharedProps.AppearancesSmall.Appearance = Appearance53
        Appearance54.Image = My.Resources.Resources.ProveedorVisualizar
        ButtonTool135.SharedProps.AppearancesSmall.Appearance = Appearance54
        Appearance55.Image = My.Resources.Resources.EmpresaAgregar
        ButtonTool136.SharedProps.AppearancesSmall.Appearance = Appearance55
        Appearance56.Image = My.Resources.Resources.EmpresaEditar
        ButtonTool137.SharedProps.AppearancesSmall.Appearance = Appearance56
        Appearance57.Image = My.Resources.Resources.EmpresaVisualizar
        ButtonTool138.SharedProps.AppearancesSmall.Appearance = Appearance57
        ButtonTool138.SharedProps.ToolTipText = "Visualizar una empresa seleccionada."
        Appearance58.Image = My.Resources.Resources.EmpresaEliminar
        ButtonTool139.SharedProps.AppearancesSmall.Appearance = Appearance58
        Appearance59.Image = My.Resources.Resources.AlarmasVisualizar
        ButtonTool140.SharedProps.AppearancesSmall.Appearance = Appearance59
        Appearance60.Image = My.Resources.Resources.DiasNoLaborablesVisualizar
        ButtonTool141.SharedProps.AppearancesSmall.Appearance = Appearance60
        Appearance61.Image = My.Resources.Resources.UsuarioBuscar
        ButtonTool142.SharedProps.AppearancesSmall.Appearance = Appearance61
        Appearance62.Image = My.Resources.Resources.GruposUsuariosVisualizar
        ButtonTool143.SharedProps.AppearancesSmall.Appearance = Appearance62
        ButtonTool144.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool144.SharedProps.Enabled = False
        Appearance63.Image = My.Resources.Resources.MostrarEliminados
        StateButtonTool9.SharedProps.AppearancesSmall.Appearance = Appearance63
        Appearance64.Image = My.Resources.Resources.MostrarEliminados
        StateButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance64
        Appearance65.Image = My.Resources.Resources.MostrarEliminados
        StateButtonTool11.SharedProps.AppearancesSmall.Appearance = Appearance65
        Appearance66.Image = My.Resources.Resources.MostrarEliminados
        StateButtonTool12.SharedProps.AppearancesSmall.Appearance = Appearance66
        Appearance67.Image = My.Resources.Resources.MostrarEliminados
        StateButtonTool13.SharedProps.AppearancesSmall.Appearance = Appearance67
        Appearance68.Image = My.Resources.Resources.MostrarEliminados
        StateButtonTool14.SharedProps.AppearancesSmall.Appearance = Appearance68
        Appearance69.Image = My.Resources.Resources.ClienteImportacion
        ButtonTool145.SharedProps.AppearancesSmall.Appearance = Appearance69
        Appearance70.Image = My.Resources.Resources.ProveedorImportacion
        ButtonTool146.SharedProps.AppearancesSmall.Appearance = Appearance70
        Appearance71.Image = My.Resources.Resources.LogsLista
        ButtonTool147.SharedProps.AppearancesSmall.Appearance = Appearance71
        Appearance72.Image = My.Resources.Resources.LogsLista
        ButtonTool148.SharedProps.AppearancesSmall.Appearance = Appearance72
        Appearance73.Image = My.Resources.Resources.LogsLista
        ButtonTool149.SharedProps.AppearancesSmall.Appearance = Appearance73
        ButtonTool149.SharedProps.Caption = "btnClientesVisualizarLogs"
        Appearance74.Image = My.Resources.Resources.LogsLista
        ButtonTool150.SharedProps.AppearancesSmall.Appearance = Appearance74
        Appearance75.Image = My.Resources.Resources.LogsLista
        ButtonTool151.SharedProps.AppearancesSmall.Appearance = Appearance75
        Appearance76.Image = My.Resources.Resources.LogsLista
        ButtonTool152.SharedProps.AppearancesSmall.Appearance = Appearance76
        Appearance77.Image = My.Resources.Resources.LogsLista
        ButtonTool153.SharedProps.AppearancesSmall.Appearance = Appearance77
        Appearance78.Image = My.Resources.Resources.LogsLista
        ButtonTool154.SharedProps.AppearancesSmall.Appearance = Appearance78
        Appearance79.Image = My.Resources.Resources.LogsLista
        ButtonTool155.SharedProps.AppearancesSmall.Appearance = Appearance79
        Appearance80.Image = My.Resources.Resources.ReportesApuntes
        ButtonTool156.SharedProps.AppearancesSmall.Appearance = Appearance80
        Appearance81.Image = My.Resources.Resources.ReportesApuntes
        ButtonTool157.SharedProps.AppearancesSmall.Appearance = Appearance81
        Appearance82.Image = My.Resources.Resources.ReportesConsolidacionDeTesorerias
        ButtonTool158.SharedProps.AppearancesSmall.Appearance = Appearance82
        Appearance83.Image = My.Resources.Resources.ReportesConsolidacionDeTesorerias
        ButtonTool159.SharedProps.AppearancesSmall.Appearance = Appearance83
        Appearance84.Image = My.Resources.Resources.ReportesNotificaciones
        ButtonTool160.SharedProps.AppearancesSmall.Appearance = Appearance84
        Appearance85.Image = My.Resources.Resources.ReportesNotificaciones
        ButtonTool161.SharedProps.AppearancesSmall.Appearance = Appearance85
        Appearance86.Image = My.Resources.Resources.ReportesAlarmas
        ButtonTool162.SharedProps.AppearancesSmall.Appearance = Appearance86
        Appearance87.Image = My.Resources.Resources.ReportesAlarmas
        ButtonTool163.SharedProps.AppearancesSmall.Appearance = Appearance87
        Appearance88.Image = My.Resources.Resources.UsuarioConectadoEditar
        ButtonTool164.SharedProps.AppearancesSmall.Appearance = Appearance88
        Appearance89.Image = My.Resources.Resources.PreferenciasDelSistemaEditar
        ButtonTool165.SharedProps.AppearancesSmall.Appearance = Appearance89
        Appearance90.Image = My.Resources.Resources.LogsDetalles
        ButtonTool166.SharedProps.AppearancesSmall.Appearance = Appearance90
        Appearance91.Image = My.Resources.Resources.Email
        ButtonTool167.SharedProps.AppearancesSmall.Appearance = Appearance91
        Appearance92.Image = My.Resources.Resources.ConceptoAgregar
        ButtonTool168.SharedProps.AppearancesSmall.Appearance = Appearance92
        Appearance93.Image = My.Resources.Resources.ConceptoEditar
        ButtonTool169.SharedProps.AppearancesSmall.Appearance = Appearance93
        Appearance94.Image = My.Resources.Resources.ConceptoEliminar
        ButtonTool170.SharedProps.AppearancesSmall.Appearance = Appearance94
        Appearance95.Image = My.Resources.Resources.ConceptoVisualizar
        ButtonTool171.SharedProps.AppearancesSmall.Appearance = Appearance95
        Appearance96.Image = My.Resources.Resources.EntidadAgregar
        ButtonTool172.SharedProps.AppearancesSmall.Appearance = Appearance96
        Appearance97.Image = My.Resources.Resources.EntidadEditar
        ButtonTool173.SharedProps.AppearancesSmall.Appearance = Appearance97
        Appearance98.Image = My.Resources.Resources.EntidadEliminar
        ButtonTool174.SharedProps.AppearancesSmall.Appearance = Appearance98
        Appearance99.Image = My.Resources.Resources.EntidadVisualizar
        ButtonTool175.SharedProps.AppearancesSmall.Appearance = Appearance99
        Appearance100.Image = My.Resources.Resources.LogsLista
        ButtonTool176.SharedProps.AppearancesSmall.Appearance = Appearance100
        Appearance101.Image = My.Resources.Resources.MostrarInactivos
        StateButtonTool15.SharedProps.AppearancesSmall.Appearance = Appearance101
        Appearance102.Image = My.Resources.Resources.MostrarInactivos
        StateButtonTool16.SharedProps.AppearancesSmall.Appearance = Appearance102
        Appearance103.Image = My.Resources.Resources.LogsLista
        ButtonTool177.SharedProps.AppearancesSmall.Appearance = Appearance103
        Appearance104.Image = My.Resources.Resources.ReportesEntidades
        ButtonTool178.SharedProps.AppearancesSmall.Appearance = Appearance104
        Appearance105.Image = My.Resources.Resources.EmpresaImportar
        ButtonTool179.SharedProps.AppearancesSmall.Appearance = Appearance105
        Appearance106.Image = My.Resources.Resources.EmpresaExportar
        ButtonTool180.SharedProps.AppearancesSmall.Appearance = Appearance106
        Appearance107.Image = My.Resources.Resources.ApunteImportacion
        ButtonTool181.SharedProps.AppearancesSmall.Appearance = Appearance107
        Me.utmExplorerContents.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool97, ButtonTool98, ButtonTool99, ButtonTool100, ButtonTool101, ButtonTool102, ButtonTool103, ButtonTool104, ButtonTool105, ButtonTool106, ButtonTool107, ButtonTool108, ButtonTool109, ButtonTool110, ButtonTool111, ButtonTool112, ButtonTool113, ButtonTool114, ButtonTool115, ButtonTool116, ButtonTool117, ButtonTool118, ButtonTool119, ButtonTool120, ButtonTool121, ButtonTool122, ButtonTool123, ButtonTool124, ButtonTool125, ButtonTool126, ButtonTool127, ButtonTool128, ButtonTool129, ButtonTool130, ButtonTool131, ButtonTool132, ButtonTool133, ButtonTool134, ButtonTool135, ButtonTool136, ButtonTool137, ButtonTool138, ButtonTool139, ButtonTool140, ButtonTool141, ButtonTool142, ButtonTool143, ButtonTool144, StateButtonTool9, StateButtonTool10, StateButtonTool11, StateButtonTool12, StateButtonTool13, StateButtonTool14, ButtonTool145, ButtonTool146, ButtonTool147, ButtonTool148, ButtonTool149, ButtonTool150, ButtonTool151, ButtonTool152, ButtonTool153, ButtonTool154, ButtonTool155, ButtonTool156, ButtonTool157, ButtonTool158, ButtonTool159, ButtonTool160, ButtonTool161, ButtonTool162, ButtonTool163, ButtonTool164, ButtonTool165, ButtonTool166, ButtonTool167, ButtonTool168, ButtonTool169, ButtonTool170, ButtonTool171, ButtonTool172, ButtonTool173, ButtonTool174, ButtonTool175, ButtonTool176, StateButtonTool15, StateButtonTool16, ButtonTool177, ButtonTool178, ButtonTool179, ButtonTool180, ButtonTool181})
        '
        'UltraToolbarsDockArea12
        '
        Me.UltraToolbarsDockArea12.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea12.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea12.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea12.Location = New System.Drawing.Point(36, 0)
        Me.UltraToolbarsDockArea12.Name = "UltraToolbarsDockArea12"
        Me.UltraToolbarsDockArea12.Size = New System.Drawing.Size(0, 440)
        Me.UltraToolbarsDockArea12.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea7
        '
        Me.UltraToolbarsDockArea7.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea7.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea7.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea7.Location = New System.Drawing.Point(108, 0)
        Me.UltraToolbarsDockArea7.Name = "UltraToolbarsDockArea7"
        Me.UltraToolbarsDockArea7.Size = New System.Drawing.Size(36, 440)
        Me.UltraToolbarsDockArea7.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea8
        '
        Me.UltraToolbarsDockArea8.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea8.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea8.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea8.Location = New System.Drawing.Point(36, 0)
        Me.UltraToolbarsDockArea8.Name = "UltraToolbarsDockArea8"
        Me.UltraToolbarsDockArea8.Size = New System.Drawing.Size(0, 440)
        Me.UltraToolbarsDockArea8.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea3
        '
        Me.UltraToolbarsDockArea3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea3.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea3.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea3.Location = New System.Drawing.Point(72, 0)
        Me.UltraToolbarsDockArea3.Name = "UltraToolbarsDockArea3"
        Me.UltraToolbarsDockArea3.Size = New System.Drawing.Size(36, 440)
        Me.UltraToolbarsDockArea3.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea4
        '
        Me.UltraToolbarsDockArea4.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea4.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea4.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea4.Location = New System.Drawing.Point(36, 0)
        Me.UltraToolbarsDockArea4.Name = "UltraToolbarsDockArea4"
        Me.UltraToolbarsDockArea4.Size = New System.Drawing.Size(0, 440)
        Me.UltraToolbarsDockArea4.ToolbarsManager = Me.utmExplorerContents
        '
        '_panExplorerTools_Toolbars_Dock_Area_Left
        '
        Me._panExplorerTools_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panExplorerTools_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.Transparent
        Me._panExplorerTools_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._panExplorerTools_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panExplorerTools_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(36, 0)
        Me._panExplorerTools_Toolbars_Dock_Area_Left.Name = "_panExplorerTools_Toolbars_Dock_Area_Left"
        Me._panExplorerTools_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(36, 440)
        Me._panExplorerTools_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmExplorerContents
        '
        '_panExplorerTools_Toolbars_Dock_Area_Right
        '
        Me._panExplorerTools_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panExplorerTools_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.Transparent
        Me._panExplorerTools_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._panExplorerTools_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panExplorerTools_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(36, 0)
        Me._panExplorerTools_Toolbars_Dock_Area_Right.Name = "_panExplorerTools_Toolbars_Dock_Area_Right"
        Me._panExplorerTools_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 440)
        Me._panExplorerTools_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmExplorerContents
        '
        '_panRightTools_Toolbars_Dock_Area_Left
        '
        Me._panRightTools_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panRightTools_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.Transparent
        Me._panRightTools_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._panRightTools_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panRightTools_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._panRightTools_Toolbars_Dock_Area_Left.Name = "_panRightTools_Toolbars_Dock_Area_Left"
        Me._panRightTools_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(36, 440)
        Me._panRightTools_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmExplorerContents
        '
        '_panRightTools_Toolbars_Dock_Area_Right
        '
        Me._panRightTools_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panRightTools_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.Transparent
        Me._panRightTools_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._panRightTools_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panRightTools_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(36, 0)
        Me._panRightTools_Toolbars_Dock_Area_Right.Name = "_panRightTools_Toolbars_Dock_Area_Right"
        Me._panRightTools_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 440)
        Me._panRightTools_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea9
        '
        Me.UltraToolbarsDockArea9.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea9.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea9.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.UltraToolbarsDockArea9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea9.Location = New System.Drawing.Point(0, 0)
        Me.UltraToolbarsDockArea9.Name = "UltraToolbarsDockArea9"
        Me.UltraToolbarsDockArea9.Size = New System.Drawing.Size(36, 0)
        Me.UltraToolbarsDockArea9.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea10
        '
        Me.UltraToolbarsDockArea10.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea10.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea10.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea10.Location = New System.Drawing.Point(0, 440)
        Me.UltraToolbarsDockArea10.Name = "UltraToolbarsDockArea10"
        Me.UltraToolbarsDockArea10.Size = New System.Drawing.Size(36, 0)
        Me.UltraToolbarsDockArea10.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea5
        '
        Me.UltraToolbarsDockArea5.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea5.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea5.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.UltraToolbarsDockArea5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea5.Location = New System.Drawing.Point(0, 0)
        Me.UltraToolbarsDockArea5.Name = "UltraToolbarsDockArea5"
        Me.UltraToolbarsDockArea5.Size = New System.Drawing.Size(36, 0)
        Me.UltraToolbarsDockArea5.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea6
        '
        Me.UltraToolbarsDockArea6.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea6.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea6.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea6.Location = New System.Drawing.Point(0, 440)
        Me.UltraToolbarsDockArea6.Name = "UltraToolbarsDockArea6"
        Me.UltraToolbarsDockArea6.Size = New System.Drawing.Size(36, 0)
        Me.UltraToolbarsDockArea6.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea1
        '
        Me.UltraToolbarsDockArea1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea1.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.UltraToolbarsDockArea1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea1.Location = New System.Drawing.Point(0, 0)
        Me.UltraToolbarsDockArea1.Name = "UltraToolbarsDockArea1"
        Me.UltraToolbarsDockArea1.Size = New System.Drawing.Size(36, 0)
        Me.UltraToolbarsDockArea1.ToolbarsManager = Me.utmExplorerContents
        '
        'UltraToolbarsDockArea2
        '
        Me.UltraToolbarsDockArea2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea2.BackColor = System.Drawing.Color.Transparent
        Me.UltraToolbarsDockArea2.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea2.Location = New System.Drawing.Point(0, 440)
        Me.UltraToolbarsDockArea2.Name = "UltraToolbarsDockArea2"
        Me.UltraToolbarsDockArea2.Size = New System.Drawing.Size(36, 0)
        Me.UltraToolbarsDockArea2.ToolbarsManager = Me.utmExplorerContents
        '
        '_panExplorerTools_Toolbars_Dock_Area_Top
        '
        Me._panExplorerTools_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panExplorerTools_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.Transparent
        Me._panExplorerTools_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._panExplorerTools_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panExplorerTools_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._panExplorerTools_Toolbars_Dock_Area_Top.Name = "_panExplorerTools_Toolbars_Dock_Area_Top"
        Me._panExplorerTools_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(36, 0)
        Me._panExplorerTools_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmExplorerContents
        '
        '_panExplorerTools_Toolbars_Dock_Area_Bottom
        '
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.Transparent
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 440)
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.Name = "_panExplorerTools_Toolbars_Dock_Area_Bottom"
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(36, 0)
        Me._panExplorerTools_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmExplorerContents
        '
        '_panRightTools_Toolbars_Dock_Area_Top
        '
        Me._panRightTools_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panRightTools_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.Transparent
        Me._panRightTools_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._panRightTools_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panRightTools_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._panRightTools_Toolbars_Dock_Area_Top.Name = "_panRightTools_Toolbars_Dock_Area_Top"
        Me._panRightTools_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(36, 0)
        Me._panRightTools_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmExplorerContents
        '
        '_panRightTools_Toolbars_Dock_Area_Bottom
        '
        Me._panRightTools_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._panRightTools_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.Transparent
        Me._panRightTools_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._panRightTools_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._panRightTools_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 440)
        Me._panRightTools_Toolbars_Dock_Area_Bottom.Name = "_panRightTools_Toolbars_Dock_Area_Bottom"
        Me._panRightTools_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(36, 0)
        Me._panRightTools_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmExplorerContents
        '
        'ctrlHeader
        '
        Me.ctrlHeader.BackColor = System.Drawing.Color.Transparent
        Me.ctrlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrlHeader.DrawBottomLine = True
        Me.ctrlHeader.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold)
        Me.ctrlHeader.HeaderImageLarge = My.Resources.Resources.GestionTesoreria_48x48
        Me.ctrlHeader.HeaderImageSmall = CType(resources.GetObject("ctrlHeader.HeaderImageSmall"), System.Drawing.Image)
        Me.ctrlHeader.HeaderName = "Label1"
        Me.ctrlHeader.HooverCursor = System.Windows.Forms.Cursors.Hand
        Me.ctrlHeader.Location = New System.Drawing.Point(0, 0)
        Me.ctrlHeader.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.ctrlHeader.Name = "ctrlHeader"
        Me.ctrlHeader.Size = New System.Drawing.Size(937, 85)
        Me.ctrlHeader.TabIndex = 0
        '
        'panHorizontalSplitter
        '
        Me.panHorizontalSplitter.BackColor = System.Drawing.Color.Transparent
        Me.panHorizontalSplitter.Dock = System.Windows.Forms.DockStyle.Left
        Me.panHorizontalSplitter.EsInicializado = False
        Me.panHorizontalSplitter.Location = New System.Drawing.Point(234, 51)
        Me.panHorizontalSplitter.Name = "panHorizontalSplitter"
        Me.panHorizontalSplitter.PanelWidth = 5
        Me.panHorizontalSplitter.Size = New System.Drawing.Size(5, 525)
        Me.panHorizontalSplitter.TabIndex = 0
        '
        'panLeft
        '
        Me.panLeft.BackColor = System.Drawing.Color.Transparent
        Me.panLeft.Controls.Add(Me.uebMain)
        Me.panLeft.Controls.Add(Me.panLeftVerticalSplitter)
        Me.panLeft.Controls.Add(Me.ctrlExpTopBar)
        Me.panLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.panLeft.EsInicializado = False
        Me.panLeft.Location = New System.Drawing.Point(4, 51)
        Me.panLeft.Name = "panLeft"
        Me.panLeft.Size = New System.Drawing.Size(230, 525)
        Me.panLeft.TabIndex = 8
        '
        'uebMain
        '
        Appearance108.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance108.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance108.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.uebMain.Appearance = Appearance108
        Me.uebMain.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.uebMain.ColumnCount = 2
        Me.uebMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uebMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraExplorerBarGroup1.Expanded = False
        UltraExplorerBarItem1.Key = "mnuMiTesoreriaEscritorio"
        Appearance109.Image = My.Resources.Resources.Escritorio
        UltraExplorerBarItem1.Settings.AppearancesSmall.Appearance = Appearance109
        UltraExplorerBarItem1.Text = "Escritorio"
        UltraExplorerBarItem1.ToolTipText = "Manejo de los apuntes."
        UltraExplorerBarItem2.Key = "mnuMiTesoreriaConsolidacionDeTesorerias"
        Appearance110.Image = My.Resources.Resources.ConsolidacionDeTesorerias
        UltraExplorerBarItem2.Settings.AppearancesSmall.Appearance = Appearance110
        UltraExplorerBarItem2.Text = "Consilidacion de Tesorerias"
        UltraExplorerBarItem2.ToolTipText = "XXX"
        UltraExplorerBarItem3.Key = "mnuMiTesoreriaPlanificaciones"
        Appearance111.Image = My.Resources.Resources.Planificacion
        UltraExplorerBarItem3.Settings.AppearancesSmall.Appearance = Appearance111
        UltraExplorerBarItem3.Text = "Planificaciones"
        UltraExplorerBarItem3.ToolTipText = "Manejo de las planificaciones."
        UltraExplorerBarItem4.Key = "mnuMiTesoreriaNotificaciones"
        Appearance112.Image = My.Resources.Resources.Notificacion
        UltraExplorerBarItem4.Settings.AppearancesSmall.Appearance = Appearance112
        UltraExplorerBarItem4.Text = "Notificaciones"
        UltraExplorerBarItem4.ToolTipText = "Visualizar los apuntes con notificacion."
        UltraExplorerBarItem5.Key = "mnuMiTesoreriaPeriodos"
        Appearance113.Image = My.Resources.Resources.Periodo
        UltraExplorerBarItem5.Settings.AppearancesSmall.Appearance = Appearance113
        UltraExplorerBarItem5.Text = "Periodos"
        UltraExplorerBarItem5.ToolTipText = "Manejo de los periodos."
        UltraExplorerBarItem6.Key = "mnuMiTesoreriaClientes"
        Appearance114.Image = My.Resources.Resources.Cliente
        UltraExplorerBarItem6.Settings.AppearancesSmall.Appearance = Appearance114
        UltraExplorerBarItem6.Text = "Clientes"
        UltraExplorerBarItem6.ToolTipText = "Manejo de los clientes."
        UltraExplorerBarItem7.Key = "mnuMiTesoreriaProveedores"
        Appearance115.Image = My.Resources.Resources.Proveedor
        UltraExplorerBarItem7.Settings.AppearancesSmall.Appearance = Appearance115
        UltraExplorerBarItem7.Text = "Proveedores"
        UltraExplorerBarItem7.ToolTipText = "Manejo de los proveedores."
        UltraExplorerBarItem8.Key = "mnuMiTesoreriaLogs"
        Appearance116.Image = My.Resources.Resources.Logs
        UltraExplorerBarItem8.Settings.AppearancesSmall.Appearance = Appearance116
        UltraExplorerBarItem8.Text = "Logs"
        UltraExplorerBarItem8.ToolTipText = "Visualizacion de los cambios manuales en el sistema. Ejemplo: Disponibilidad Band" & _
            "aria."
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2, UltraExplorerBarItem3, UltraExplorerBarItem4, UltraExplorerBarItem5, UltraExplorerBarItem6, UltraExplorerBarItem7, UltraExplorerBarItem8})
        UltraExplorerBarGroup1.Key = "mnuMiTesoreria"
        Appearance117.Image = My.Resources.Resources.MiTesoreria
        UltraExplorerBarGroup1.Settings.AppearancesLarge.HeaderAppearance = Appearance117
        UltraExplorerBarGroup1.Text = "Mi Tesoreria"
        UltraExplorerBarGroup1.ToolTipText = "Manejo de tesoreria."
        UltraExplorerBarItem9.Key = "mnuConfiguracionEmpresas"
        Appearance118.Image = My.Resources.Resources.Empresa
        UltraExplorerBarItem9.Settings.AppearancesSmall.Appearance = Appearance118
        UltraExplorerBarItem9.Text = "Empresas"
        UltraExplorerBarItem9.ToolTipText = "Manejo de las empresas."
        UltraExplorerBarItem10.Checked = True
        UltraExplorerBarItem10.Key = "mnuConfiguracionEntidades"
        Appearance119.Image = My.Resources.Resources.Entidad
        UltraExplorerBarItem10.Settings.AppearancesSmall.Appearance = Appearance119
        UltraExplorerBarItem10.Text = "Entidades"
        UltraExplorerBarItem10.ToolTipText = "Manejo de las entidades."
        UltraExplorerBarItem11.Key = "mnuConfiguracionConceptos"
        Appearance120.Image = My.Resources.Resources.Conceptos
        UltraExplorerBarItem11.Settings.AppearancesSmall.Appearance = Appearance120
        UltraExplorerBarItem11.Text = "Conceptos"
        UltraExplorerBarItem11.ToolTipText = "Manejo de los conceptos."
        UltraExplorerBarItem12.Key = "mnuConfiguracionAlarmas"
        Appearance121.Image = My.Resources.Resources.Alarmas
        UltraExplorerBarItem12.Settings.AppearancesSmall.Appearance = Appearance121
        UltraExplorerBarItem12.Text = "Alarmas"
        UltraExplorerBarItem12.ToolTipText = "Manejo de las alarmas."
        UltraExplorerBarItem13.Key = "mnuConfiguracionDiasNoLaborables"
        Appearance122.Image = My.Resources.Resources.DiasNoLaborables
        UltraExplorerBarItem13.Settings.AppearancesSmall.Appearance = Appearance122
        UltraExplorerBarItem13.Text = "Dias no Laborables"
        UltraExplorerBarItem13.ToolTipText = "Manejo de los dias no  laborables. "
        UltraExplorerBarItem14.Key = "mnuConfiguracionUsuarios"
        Appearance123.Image = My.Resources.Resources.Usuario
        UltraExplorerBarItem14.Settings.AppearancesSmall.Appearance = Appearance123
        UltraExplorerBarItem14.Text = "Usuarios"
        UltraExplorerBarItem14.ToolTipText = "Manejo de los usuarios. "
        UltraExplorerBarItem15.Key = "mnuConfiguracionGruposUsuarios"
        Appearance124.Image = My.Resources.Resources.GruposUsuarios
        UltraExplorerBarItem15.Settings.AppearancesSmall.Appearance = Appearance124
        UltraExplorerBarItem15.Text = "Grupos Usuarios"
        UltraExplorerBarItem15.ToolTipText = "Manejo de los grupos de usuarios. "
        UltraExplorerBarItem16.Key = "mnuConfiguracionCamposDeUsuarios"
        Appearance125.Image = My.Resources.Resources.CamposDeUsarios
        UltraExplorerBarItem16.Settings.AppearancesSmall.Appearance = Appearance125
        UltraExplorerBarItem16.Text = "Campos de Usuarios"
        UltraExplorerBarItem16.ToolTipText = "Manejo de los campos configurables por el usuario. "
        UltraExplorerBarItem17.Key = "mnuConfiguracionMisPreferencias"
        Appearance126.Image = My.Resources.Resources.MisPreferencias
        UltraExplorerBarItem17.Settings.AppearancesSmall.Appearance = Appearance126
        UltraExplorerBarItem17.Text = "Mis Preferencias"
        UltraExplorerBarItem17.ToolTipText = "Preferencias por usuario conectado."
        UltraExplorerBarItem18.Key = "mnuConfiguracionPreferenciasDelSistema"
        Appearance127.Image = My.Resources.Resources.PreferenciasDelSistema
        UltraExplorerBarItem18.Settings.AppearancesSmall.Appearance = Appearance127
        UltraExplorerBarItem18.Text = "Preferencias del Sistema"
        UltraExplorerBarItem18.ToolTipText = "Preferencias por sistema y por la actual empresa seleccionada."
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem9, UltraExplorerBarItem10, UltraExplorerBarItem11, UltraExplorerBarItem12, UltraExplorerBarItem13, UltraExplorerBarItem14, UltraExplorerBarItem15, UltraExplorerBarItem16, UltraExplorerBarItem17, UltraExplorerBarItem18})
        UltraExplorerBarGroup2.Key = "mnuConfiguracion"
        Appearance128.Image = My.Resources.Resources.Conifiguracion
        UltraExplorerBarGroup2.Settings.AppearancesLarge.HeaderAppearance = Appearance128
        UltraExplorerBarGroup2.Text = "Configuracion"
        UltraExplorerBarGroup2.ToolTipText = "Manejo de configuraciones al sistema."
        UltraExplorerBarGroup3.Expanded = False
        UltraExplorerBarItem19.Key = "mnuSoporteSoporteEmail"
        Appearance129.Image = My.Resources.Resources.SoporteEmail
        UltraExplorerBarItem19.Settings.AppearancesSmall.Appearance = Appearance129
        UltraExplorerBarItem19.Text = "Soporte Email"
        UltraExplorerBarItem19.ToolTipText = "Manejo de correos electronicos por solicitud de soporte tecnico. "
        UltraExplorerBarItem20.Key = "mnuSoporteSoporteOtros"
        Appearance130.Image = My.Resources.Resources.SoporteOtros
        UltraExplorerBarItem20.Settings.AppearancesSmall.Appearance = Appearance130
        UltraExplorerBarItem20.Text = "Soporte Otros"
        UltraExplorerBarItem20.ToolTipText = "Ayuda online y foro. "
        UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem19, UltraExplorerBarItem20})
        UltraExplorerBarGroup3.Key = "mnuSoporte"
        Appearance131.Image = My.Resources.Resources.Soporte
        UltraExplorerBarGroup3.Settings.AppearancesLarge.HeaderAppearance = Appearance131
        UltraExplorerBarGroup3.Text = "Soporte"
        UltraExplorerBarGroup3.ToolTipText = "Solicitud de soporte."
        Me.uebMain.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup3})
        Me.uebMain.GroupSettings.AllowDrag = Infragistics.Win.DefaultableBoolean.[False]
        Me.uebMain.GroupSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Me.uebMain.GroupSettings.AllowItemDrop = Infragistics.Win.DefaultableBoolean.[False]
        Me.uebMain.GroupSettings.AllowItemUncheck = Infragistics.Win.DefaultableBoolean.[False]
        Appearance132.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Appearance132.BackColor2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Appearance132.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.uebMain.GroupSettings.AppearancesLarge.ActiveHeaderAppearance = Appearance132
        Appearance133.FontData.BoldAsString = "True"
        Appearance133.FontData.ItalicAsString = "False"
        Appearance133.FontData.Name = "Arial"
        Appearance133.FontData.SizeInPoints = 10.0!
        Appearance133.FontData.StrikeoutAsString = "False"
        Appearance133.FontData.UnderlineAsString = "False"
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderAppearance = Appearance133
        Appearance134.BorderColor = System.Drawing.Color.Blue
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderHotTrackAppearance = Appearance134
        Me.uebMain.GroupSettings.HeaderVisible = Infragistics.Win.DefaultableBoolean.[True]
        Me.uebMain.GroupSettings.ItemSort = Infragistics.Win.UltraWinExplorerBar.ItemSortType.Descending
        Me.uebMain.GroupSettings.NavigationAllowHide = Infragistics.Win.DefaultableBoolean.[False]
        Me.uebMain.GroupSettings.ShowExpansionIndicator = Infragistics.Win.DefaultableBoolean.[True]
        Me.uebMain.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.uebMain.ImageSizeSmall = New System.Drawing.Size(24, 24)
        Me.uebMain.ItemSettings.AllowDragCopy = Infragistics.Win.UltraWinExplorerBar.ItemDragStyle.None
        Me.uebMain.ItemSettings.AllowDragMove = Infragistics.Win.UltraWinExplorerBar.ItemDragStyle.None
        Me.uebMain.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.[False]
        Appearance135.FontData.ItalicAsString = "False"
        Me.uebMain.ItemSettings.AppearancesLarge.Appearance = Appearance135
        Appearance136.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Appearance136.BackColor2 = System.Drawing.Color.FromArgb(255, 128, 0)
        Appearance136.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance136.BorderColor = System.Drawing.Color.Transparent
        Me.uebMain.ItemSettings.AppearancesSmall.ActiveAppearance = Appearance136
        Appearance137.BackColor = System.Drawing.Color.Transparent
        Appearance137.BackColor2 = System.Drawing.Color.Transparent
        Appearance137.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.uebMain.ItemSettings.AppearancesSmall.Appearance = Appearance137
        Appearance138.BackColor = System.Drawing.Color.White
        Appearance138.BackColor2 = System.Drawing.Color.FromArgb(253, 163, 83)
        Appearance138.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.uebMain.ItemSettings.AppearancesSmall.HotTrackAppearance = Appearance138
        Me.uebMain.ItemSettings.HotTrackBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.uebMain.ItemSettings.HotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.uebMain.ItemSettings.HotTrackStyle = Infragistics.Win.UltraWinExplorerBar.ItemHotTrackStyle.HighlightEntireItem
        Me.uebMain.ItemSettings.Indent = 2
        Me.uebMain.ItemSettings.ShowToolTips = Infragistics.Win.DefaultableBoolean.[True]
        Me.uebMain.Location = New System.Drawing.Point(0, 33)
        Me.uebMain.Name = "uebMain"
        Me.uebMain.NavigationAllowGroupReorder = False
        Me.uebMain.NavigationCurrentGroupAreaHeaderVisible = False
        Appearance139.BackColor = System.Drawing.Color.Transparent
        Appearance139.BackColor2 = System.Drawing.Color.Transparent
        Me.uebMain.NavigationOverflowButtonAreaAppearance = Appearance139
        Appearance140.BackColor = System.Drawing.Color.Transparent
        Appearance140.BackColor2 = System.Drawing.Color.Transparent
        Me.uebMain.NavigationSplitterAppearance = Appearance140
        ScrollBarLook1.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.uebMain.ScrollBarLook = ScrollBarLook1
        Me.uebMain.ShowDefaultContextMenu = False
        Me.uebMain.Size = New System.Drawing.Size(230, 492)
        Me.uebMain.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane
        Me.uebMain.TabIndex = 1
        Me.uebMain.UseAppStyling = False
        Me.uebMain.UseLargeGroupHeaderImages = Infragistics.Win.DefaultableBoolean.[True]
        Me.uebMain.UseLargeNavigationOverflowButtonImages = True
        Me.uebMain.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.uebMain.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2007
        '
        'panLeftVerticalSplitter
        '
        Me.panLeftVerticalSplitter.BackColor = System.Drawing.Color.Transparent
        Me.panLeftVerticalSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.panLeftVerticalSplitter.EsInicializado = False
        Me.panLeftVerticalSplitter.Location = New System.Drawing.Point(0, 31)
        Me.panLeftVerticalSplitter.MaximumSize = New System.Drawing.Size(0, 2)
        Me.panLeftVerticalSplitter.Name = "panLeftVerticalSplitter"
        Me.panLeftVerticalSplitter.Size = New System.Drawing.Size(230, 2)
        Me.panLeftVerticalSplitter.TabIndex = 2
        '
        'ctrlExpTopBar
        '
        Me.ctrlExpTopBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.ctrlExpTopBar.DrawBottomLine = True
        Me.ctrlExpTopBar.HooverCursor = System.Windows.Forms.Cursors.Hand
        Me.ctrlExpTopBar.IsOrientatedLeft = True
        Me.ctrlExpTopBar.Location = New System.Drawing.Point(0, 0)
        Me.ctrlExpTopBar.Name = "ctrlExpTopBar"
        Me.ctrlExpTopBar.Size = New System.Drawing.Size(230, 31)
        Me.ctrlExpTopBar.TabIndex = 0
        '
        'frmAplicacion
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1180, 600)
        Me.Controls.Add(Me.panRight)
        Me.Controls.Add(Me.panHorizontalSplitter)
        Me.Controls.Add(Me.panLeft)
        Me.Controls.Add(Me._frmAplicacion_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmAplicacion_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmAplicacion_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmAplicacion_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.ssMain)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmAplicacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestion Tesoreria - Version 1.0.0"
        CType(Me.utmRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panRight.ResumeLayout(False)
        Me.panRightTools.ResumeLayout(False)
        CType(Me.utmExplorerContents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panLeft.ResumeLayout(False)
        CType(Me.uebMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

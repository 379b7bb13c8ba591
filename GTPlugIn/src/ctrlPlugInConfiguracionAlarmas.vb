Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid
Imports AlroVio
Imports GTAccesoCapaDatosSoporte
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports RalvoNia
Imports DorraVik
Imports GTAyudaDeIconos
Imports ElviLin
Imports GTReportes
Imports TelsaTra
Imports MitaVo
Imports PerpetuumSoft.Reporting.Components
Imports SD.LLBLGen.Pro.ORMSupportClasses

Public Class ctrlPlugInConfiguracionAlarmas
    Inherits ctrlPlugInBase

#Region " Enumeraciones Privadas"

    Private Enum enActualPantallaAccion As Integer

        Nada = 0
        Agregar = 1
        Editar = 2
        Visualizar = 3
        Eliminar = 4
        Reporte = 5

    End Enum

#End Region

#Region " Constantes y Variables Privadas"

    Private Const HER_AlarmasAgregar As String = "btnAlarmasAgregar"
    Private Const HER_AlarmasEditar As String = "btnAlarmasEditar"
    Private Const HER_AlarmasEliminar As String = "btnAlarmasEliminar"
    Private Const HER_AlarmasVisualizar As String = "btnAlarmasVisualizar"
    Private Const HER_AlarmasReporte As String = "btnAlarmasReporte"

    Private _grdAlarmas As UltraWinGrid.UltraGrid = Nothing
    Private _selectorColumnaAlarmas As SelectorColumna = Nothing

    Private Const COL_SimboloAlarma As String = "colSimboloAlarma"
    Private Const COL_SimboloGrupoAlarma As String = "colSimboloGrupoAlarma"
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_Nivel As String = "colNivel"
    Private Const COL_Entidades As String = "colEntidades"
    Private Const COL_Notas As String = "colNotas"

    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    Private _bAlarmasHabilitadas As Boolean = False
    Private _rowUltimoActivo As UltraWinGrid.UltraGridRow = Nothing
    Private _frmActualPantalla As Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region

#Region " Metodos Generador de Windows Forms"


#End Region

#Region " Metodos Creadores y Destructores"

    ''' <summary>
    ''' InicializarGrids must run before InicializarEventosDeControles, because AddHandler needs the
    ''' grid it creates. EsInicializar is set last so that row activation is ignored until setup is
    ''' complete.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Dock aplicado al control
        Me.Dock = DockStyle.Fill

        ' Inicializacion de las herramientas del control
        InicializarHerramientas()

        ' Inicialización del fondo del control.
        InicializarFondoDeControl()

        ' Inicialización de los titulos del control.
        InicializarTitulos()

        ' Inicialización del los CDS
        InicializarCDS()

        ' Inicialización de parte de los controles contenidos en el control
        InicializarGrids()
        InicializarControles()
        InicializarEventosDeControles()

        ' Loading is Done
        EsInicializar = True

    End Sub

#End Region

#Region " Metodos de Inicializacion de Controles Privados"

    ''' <summary>
    ''' These keys are the tool names that HerramientaActivada and
    ''' ActualizarHabilitacionYTooltipsParaHerramientas compare against.
    ''' </summary>
    Private Sub InicializarHerramientas()

        ' Publicar las herramientas que ofrece el control.

        ' Alarmas
        _lsToolbarElementKey.Add(HER_AlarmasAgregar)
        _lsToolbarElementKey.Add(HER_AlarmasEditar)
        _lsToolbarElementKey.Add(HER_AlarmasEliminar)
        _lsToolbarElementKey.Add(HER_AlarmasVisualizar)
        _lsToolbarElementKey.Add(HER_AlarmasReporte)

    End Sub

    Private Sub InicializarFondoDeControl()

        _fondoDeControl = New BackgroundSkinPlugIn
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        Me.ControlBackgroundPaint = _fondoDeControl

    End Sub

    Private Sub InicializarTitulos()

        Me.HeaderImageLarge = My.Resources.Alarmas_48x48
        Me.HeaderImageSmall = My.Resources.Alarmas_16x16

    End Sub

    Private Sub InicializarCDS()

        AgregarCDS(enCDS.Idioma, New CDSEscribo(AddressOf _CDS_ActIdioma))
        AgregarCDS(enCDS.UsuarioConectado, New CDSEscribo(AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar))
        AgregarCDS(enCDS.EmpresaCambio, New CDSEscribo(AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar))
        AgregarCDS(enCDS.PlugInPantallaAbierta, New CDSEscribo(AddressOf _CDS_ActPlugInPantallaAbierta))
        AgregarCDS(enCDS.LlevarGrids, New CDSEscribo(AddressOf _CDS_LlevarGrids))
        AgregarCDS(enCDS.PlugInUsuarioModificoPermisos, New CDSEscribo(AddressOf _CDS_ModUsuarioActPermisos))
        AgregarCDS(enCDS.PlugInRecibirPresentacionNumeros, New CDSEscribo(AddressOf _CDS_ModPresentacionMoneda))
        AgregarCDS(enCDS.PlugInRecivirPresentacionVisual, New CDSEscribo(AddressOf _CDS_ModUsuarioActPresentacionVisual))
        AgregarCDS(enCDS.CambioDiaYPeriodoContable, New CDSEscribo(AddressOf _CDS_ActAL_ActDiaNuevo))
        AgregarCDS(enCDS.CambioDeHoraCuartoDeHora, New CDSEscribo(AddressOf _CDS_ActAL_ActDiaNuevo))

    End Sub

    Private Sub InicializarGrids()

        ' Inicializar el grid
        _grdAlarmas = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdAlarmas", 0, 53, 0)
        ' Clearing the active-row text colour lets the per-cell colours set in
        ' _gridBeforeRowActivate show on the active row.
        _grdAlarmas.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Nothing

        ' Crear el Selector de Columnas de Datos
        _selectorColumnaAlarmas = New SelectorColumna(_grdAlarmas)

        ' Definimos las Columnas.
        InicializarGridColumnasAlarmas()

        ' Agregamos el grid que estamos usando a la Maquina de Actualizaciones del Grid.
        AgregarGridWatch(_grdAlarmas)

    End Sub

    Private Sub InicializarControles()

    End Sub

    Private Sub InicializarEventosDeControles()

        ' Eventos del Grid [Alarmas]
        AddHandler _grdAlarmas.BeforeRowActivate, AddressOf _gridBeforeRowActivate
        AddHandler _grdAlarmas.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler _grdAlarmas.KeyDown, AddressOf _gridAlarmasKeyDown

        AddHandler _grdAlarmas.DoubleClickRow, AddressOf _gridDoubleClickRow

    End Sub

    ''' <summary>
    ''' Reads group IDs from cell Tags, so it must run after the grid data is loaded.
    ''' _CDS_LlevarGrids loads the data first.
    ''' </summary>
    Private Sub LlevarTexto()

        Dim row As UltraWinGrid.UltraGridRow = Nothing

#Region " Llevar Texto - GRILLA : Alarmas "

        ' Titulo del Grid
        Me.HeaderName = SoporteDeIdiomas.TomarTexto(4210)

        ' Titulo del Grid
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_SimboloAlarma).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(21400)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_SimboloGrupoAlarma).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(21404)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.Caption = SoporteDeIdiomas.TomarTexto(12015)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(21401)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Nivel).Header.Caption = SoporteDeIdiomas.TomarTexto(20401)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Nivel).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(21402)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Entidades).Header.Caption = SoporteDeIdiomas.TomarTexto(12059)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Entidades).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(21405)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Notas).Header.Caption = SoporteDeIdiomas.TomarTexto(12014)
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Notas).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(21403)

        For Each row In _grdAlarmas.Rows
            row.Cells(COL_SimboloGrupoAlarma).ToolTipText = SoporteDeIdiomas.TomarTextoConArgs(20403, CInt(row.Cells(COL_SimboloGrupoAlarma).Tag).ToString())
        Next
        
        ' Selector de Columnas
        _selectorColumnaAlarmas.LlevatTexto(COL_Nombre, SoporteDeIdiomas.TomarTexto(12015))
        _selectorColumnaAlarmas.LlevatTexto(COL_Nivel, SoporteDeIdiomas.TomarTexto(20401))
        _selectorColumnaAlarmas.LlevatTexto(COL_Entidades, SoporteDeIdiomas.TomarTexto(12059))
        _selectorColumnaAlarmas.LlevatTexto(COL_Notas, SoporteDeIdiomas.TomarTexto(12014))

#End Region

    End Sub

    ''' <summary>
    ''' Reads every row Tag as an AlarmaEntity. It is a no-op for rows on an empty grid but fails on
    ''' rows not added by ActualizarDataDelGridAlarmas.
    ''' </summary>
    Private Sub LlevarEstiloTexto()

        Dim ugcActualColumn As UltraGridColumn = Nothing
        Dim iImageWidthAndHeigth As Integer = -1
        Dim row As UltraWinGrid.UltraGridRow = Nothing

#Region " Llevar Texto - GRILLA : Alarmas "

        ' Obtenemos la Altura de cada cabecera.
        iImageWidthAndHeigth = -1

        ' Activa la Altura elegida por el Usuario Conectado para el grid.
        GridSkinBase.LlevarGridAltura(_grdAlarmas)

        ' Obtenemos la Altura de cada cabecera.
        iImageWidthAndHeigth = SchemaFuente.GridAlturaCabecera()

        ' Cuadro de la Alarma
        ugcActualColumn = _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_SimboloAlarma)
        ' MinWidth and MaxWidth are changed in an order that never leaves MinWidth above MaxWidth.
        ' Shrinking from 35 to 24 lowers the minimum first; growing from 35 to 40 raises the
        ' maximum first. The icon columns end up fixed at the header height.
        If ugcActualColumn.Width > iImageWidthAndHeigth Then
            ugcActualColumn.MinWidth = iImageWidthAndHeigth
            ugcActualColumn.MaxWidth = iImageWidthAndHeigth
            ugcActualColumn.Width = iImageWidthAndHeigth
        Else
            ugcActualColumn.MaxWidth = iImageWidthAndHeigth
            ugcActualColumn.MinWidth = iImageWidthAndHeigth
            ugcActualColumn.Width = iImageWidthAndHeigth
        End If

        ' Obtengo el Simbolo desde lo Almacenado en las entidades de Alarmas

        Select Case SistemaPreferencias.UsuarioConectado.AlturaDeLaFila

            Case enAlturaDeLaFila.Angosta

                ugcActualColumn.Header.Appearance.Image = My.Resources.Alarmas_18x18

                For Each row In _grdAlarmas.Rows
                    row.Cells(COL_SimboloAlarma).Value = GetImageResourceByName(CType(row.Tag, AlarmaEntity).AlarmaIcon.NombreBajoAlarmaIcon)
                Next

            Case enAlturaDeLaFila.Media
                ugcActualColumn.Header.Appearance.Image = My.Resources.Alarmas_21x21

                For Each row In _grdAlarmas.Rows
                    row.Cells(COL_SimboloAlarma).Value = GetImageResourceByName(CType(row.Tag, AlarmaEntity).AlarmaIcon.NombreMedioAlarmaIcon)
                Next

            Case enAlturaDeLaFila.Alta
                ugcActualColumn.Header.Appearance.Image = My.Resources.Alarmas_24x24

                For Each row In _grdAlarmas.Rows
                    row.Cells(COL_SimboloAlarma).Value = GetImageResourceByName(CType(row.Tag, AlarmaEntity).AlarmaIcon.NombreAltoAlarmaIcon)
                Next

        End Select

        ' Simbolo de la Grupo de la Alarma
        ugcActualColumn = _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_SimboloGrupoAlarma)
        If ugcActualColumn.Width > iImageWidthAndHeigth Then
            ugcActualColumn.MinWidth = iImageWidthAndHeigth
            ugcActualColumn.MaxWidth = iImageWidthAndHeigth
            ugcActualColumn.Width = iImageWidthAndHeigth
        Else
            ugcActualColumn.MaxWidth = iImageWidthAndHeigth
            ugcActualColumn.MinWidth = iImageWidthAndHeigth
            ugcActualColumn.Width = iImageWidthAndHeigth
        End If
        
        ' Tomamos el Simbolo desde la Clase Auxiliar definida para los Iconos
        ugcActualColumn.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaAlarmaGrupoCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        ' Cargamos el Grid con Datos
        For Each row In _grdAlarmas.Rows
            row.Cells(COL_SimboloGrupoAlarma).Value = IconoParaGrid.ObtenerIconoParaAlarmaGrupo(CInt(row.Cells(COL_SimboloGrupoAlarma).Tag), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
        Next
#End Region

        Me.Invalidate()

    End Sub

#End Region

#Region " Metodos de los CDS Privados"

    Private Sub _CDS_LlevarGrids(ByVal data As Object)

        ' Cargar los Datos en los diferentes grids del control.
        ActualizarDataDelGridAlarmas(True)

        ' Actualizar el Texto de el control.
        LlevarTexto()

    End Sub

    Private Sub _CDS_ActIdioma(ByVal data As Object)

        ' Actualizar el Texto de el control.
        LlevarTexto()

    End Sub

    ''' <summary>
    ''' The enabled state is cached in _bAlarmasHabilitadas and recomputed on day, period and
    ''' quarter-hour changes, on user login and on company change. The report tool reads the cache
    ''' instead of querying each time.
    ''' </summary>
    Private Sub _CDS_ActAL_ActDiaNuevo(ByVal data As Object)

        ' Actualizar el estado de alarmaslanzadas
        _bAlarmasHabilitadas = VerificarAlarmasHabilitadas()

    End Sub

    ''' <summary>
    ''' Reloads without reselection, then reapplies both text and style, because the alarms and the
    ''' user's settings may all differ.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)

        _bAlarmasHabilitadas = VerificarAlarmasHabilitadas()

        ' Cargar los Datos en los diferentes grids del control.
        ActualizarDataDelGridAlarmas(False)

        ' Actualizar el Texto de el control.
        LlevarTexto()
        LlevarEstiloTexto()

    End Sub

    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)

        ' Actualizamos el Valor de la Variable que se nos está informando
        PlugInPantallaAbierta = CBool(data)

        ' Actualizamos las Herramientas.
        ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)

        ' Actualizamos las Herramientas.
        ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    ''' <summary>
    ''' Level text is formatted at load time, so a change in number presentation needs a full
    ''' reload. The active row is kept.
    ''' </summary>
    Private Sub _CDS_ModPresentacionMoneda(ByVal data As Object)

        ' Refrescar los datos del Grid
        ActualizarDataDelGridAlarmas(True)

    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)

        ' Llevar Estilos al Grid
        LlevarEstiloTexto()

    End Sub

#End Region

#Region " Metodos de Herramientas Publicas y Privadas"

    ''' <summary>
    ''' Each tool gets four values: whether the user holds the permission, whether it is enabled
    ''' now, the permission tooltip, and the reason it is disabled. The reason follows a fixed
    ''' priority: no rows, then no active row, then another screen already open.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        Dim bTemp As Boolean = False
        Dim bActualDatoVaciOk As Boolean = False
        Dim bActualFilaActivaOk As Boolean = False
        Dim strPermisoParaTooltip As String = String.Empty
        Dim strColorEstadoParaTooltip As String = String.Empty
        Dim usActual As AlroVio.UsuarioConectado = Nothing

#Region " Obtencion de Datos Necesarios "

        ' Si no estamos Visibles para el usuario o cargando no estimamos el estado de los comandos.
        If Not Me.EsVisible Or (IsLoading) Then Exit Sub

        ' Obtención del Usuario Conectado.
        usActual = SistemaPreferencias.UsuarioConectado

#End Region

        ' Verificamos si podemos trabajar con Datos Vacios
        bActualDatoVaciOk = _grdAlarmas.Rows.Count > 0

        ' Verificamos si hay una fila activa
        bActualFilaActivaOk = Not _grdAlarmas.ActiveRow Is Nothing
        
        'Agrego Alarmas
        If usActual.UsuarioTienePermisos(enDBUsuarioPermiso.Agregar) Or usActual.UsuarioTienePermisos(enDBUsuarioPermiso.ConfiguracionDeAlarmas) Then
            bTemp = True
            Me.PermiteAgregar = Not PlugInPantallaAbierta
            strPermisoParaTooltip = SoporteDeIdiomas.TomarTexto(20200)
            strColorEstadoParaTooltip = String.Empty
            If PlugInPantallaAbierta Then strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14000)
        Else
            bTemp = False
            Me.PermiteAgregar = False
            strPermisoParaTooltip = String.Empty
            strColorEstadoParaTooltip = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_AlarmasAgregar, bTemp, Me.PermiteAgregar, strPermisoParaTooltip, strColorEstadoParaTooltip, Shortcut.F3)


        'Edito Alarmas
        If usActual.UsuarioTienePermisos(enDBUsuarioPermiso.Agregar) Then
            bTemp = True
            Me.PermiteEditar = Not PlugInPantallaAbierta And bActualDatoVaciOk And bActualFilaActivaOk
            strPermisoParaTooltip = SoporteDeIdiomas.TomarTexto(20201)
            strColorEstadoParaTooltip = String.Empty

            If Not bActualDatoVaciOk Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bActualFilaActivaOk Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bTemp = False
            Me.PermiteEditar = False
            strPermisoParaTooltip = String.Empty
            strColorEstadoParaTooltip = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_AlarmasEditar, bTemp, Me.PermiteEditar, strPermisoParaTooltip, strColorEstadoParaTooltip, Shortcut.F2)

        ' habilito/deshabilito los comandos comunes ELIMINAR en alarmas.
        If usActual.UsuarioTienePermisos(enDBUsuarioPermiso.Agregar) Then
            bTemp = True

            Me.PermiteEliminar = Not PlugInPantallaAbierta And bActualDatoVaciOk And bActualFilaActivaOk
            strPermisoParaTooltip = SoporteDeIdiomas.TomarTexto(20202)
            strColorEstadoParaTooltip = String.Empty

            If Not bActualDatoVaciOk Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bActualFilaActivaOk Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bTemp = False
            Me.PermiteEliminar = False
            strPermisoParaTooltip = String.Empty
            strColorEstadoParaTooltip = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_AlarmasEliminar, bTemp, Me.PermiteEliminar, strPermisoParaTooltip, strColorEstadoParaTooltip, Shortcut.F4)


        'fijarse si se puede ver
        If Not usActual.UsuarioTienePermisos(enDBUsuarioPermiso.Agregar) Then

            bTemp = True
            Me.PermiteVisualizar = Not PlugInPantallaAbierta And bActualDatoVaciOk And bActualFilaActivaOk
            strPermisoParaTooltip = SoporteDeIdiomas.TomarTexto(20203)
            strColorEstadoParaTooltip = String.Empty

            If Not bActualDatoVaciOk Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bActualFilaActivaOk Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bTemp = False
            Me.PermiteVisualizar = False
            strPermisoParaTooltip = String.Empty
            strColorEstadoParaTooltip = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_AlarmasVisualizar, bTemp, Me.PermiteVisualizar, strPermisoParaTooltip, strColorEstadoParaTooltip, Shortcut.F2)


        If usActual.UsuarioTienePermisos(enDBUsuarioPermiso.VerReportes) Then
            bTemp = True
            Me.PermiteReporte = Not PlugInPantallaAbierta
            strPermisoParaTooltip = SoporteDeIdiomas.TomarTexto(20204)
            strColorEstadoParaTooltip = String.Empty
            If PlugInPantallaAbierta Then strColorEstadoParaTooltip = SoporteDeIdiomas.TomarTexto(14000)

        Else
            bTemp = False
            Me.PermiteReporte = False
            strPermisoParaTooltip = String.Empty
            strColorEstadoParaTooltip = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_AlarmasReporte, bTemp, Me.PermiteReporte, strPermisoParaTooltip, strColorEstadoParaTooltip, Shortcut.F6)

    End Sub

    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta

            Case HER_AlarmasAgregar
                ManejarAlarmasAgregar()

            Case HER_AlarmasEditar
                ManejarAlarmasEditar()

            Case HER_AlarmasEliminar
                ManejarAlarmasEliminar()

            Case HER_AlarmasVisualizar
                ManejarAlarmasVisualizar()

            Case HER_AlarmasReporte
                ManejarAlarmasReporte()

        End Select

    End Sub

#End Region

#Region " Metodos Privados"


#Region " Manejo de las Opciones de la Herramientas"

    ''' <summary>
    ''' Every opener follows the same order: show the screen, record the action for _FormClosed,
    ''' hook FormClosed, then announce that a screen is open.
    ''' </summary>
    Private Sub ManejarAlarmasAgregar()

        Me._frmActualPantalla = New frmAlarmaAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar)

        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        _CDSEnviar(enCDS.PlugInPantallaAbierta, CObj(True), True)

    End Sub

    Private Sub ManejarAlarmasEditar()
        If _grdAlarmas.ActiveRow IsNot Nothing Then

            Me._frmActualPantalla = New frmAlarmaAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Modificar, CType(_grdAlarmas.ActiveRow.Tag, AlarmaEntity))

            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Editar

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            _CDSEnviar(enCDS.PlugInPantallaAbierta, CObj(True), True)
        End If
    End Sub

    Private Sub ManejarAlarmasEliminar()

        ' Datos para Eliminar...
        Dim AlarmaEnt As AlarmaEntity = Nothing
        Dim strAyudaMsg As String = String.Empty

        If _grdAlarmas.ActiveRow IsNot Nothing Then

            ' Origen de datos para la eliminación.
            AlarmaEnt = CType(_grdAlarmas.ActiveRow.Tag, AlarmaEntity)
            strAyudaMsg = SoporteDeIdiomas.TomarTextoConArgs(21600, AlarmaEnt.NombreAlarma.Trim())

            ' The alarm travels in the message box Tag so that FormClosedEliminarAlarma knows what
            ' to delete once the user confirms.
            Me._frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(20202), strAyudaMsg, frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.YesNo)
            Me._frmActualPantalla.Tag = AlarmaEnt

            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            _CDSEnviar(enCDS.PlugInPantallaAbierta, CObj(True), True)

        End If

    End Sub

    Private Sub ManejarAlarmasVisualizar()
        If _grdAlarmas.ActiveRow IsNot Nothing Then

            Me._frmActualPantalla = New frmAlarmaAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Visualizar, CType(_grdAlarmas.ActiveRow.Tag, AlarmaEntity))

            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Visualizar

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            _CDSEnviar(enCDS.PlugInPantallaAbierta, CObj(True), True)
        End If
    End Sub

    Private Sub ManejarAlarmasReporte()
        Dim bOkParaReporte As Boolean
        Dim PSrpt As ReportSlot = Nothing
        Dim strCriteriosDelReporte As String = String.Empty
        Dim dtmHorayFechaDesdeElRegistroDeConsultaColectado As Date = New Date()
        bOkParaReporte = True
        Dim strMsgNoSeGeneroReporteError As String = String.Empty

        ' When alarms are not enabled, an information box is opened as a tracked screen with
        ' action Nada. Closing it then only disposes it and clears PlugInPantallaAbierta.
        If Not _bAlarmasHabilitadas Then
            _frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(80200), SoporteDeIdiomas.TomarTexto(81615) + " " + SoporteDeIdiomas.TomarTexto(81622), frmMsgBox.enMsgBoxTipo.Informacion, frmMsgBox.enMsgBoxBotones.Aceptar)
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed
            _CDSEnviar(enCDS.PlugInPantallaAbierta, CObj(True), True)

        Else

#Region " Creando el Reporte... "

            ' If report creation throws, the innermost exception message is shown after two blank
            ' lines. No preview opens and PlugInPantallaAbierta stays unchanged.
            Try

                ' Generar Reporte
                PSrpt = ReporteAlarmas.CrearReporteAlarmas(Me.ParentForm, strCriteriosDelReporte, dtmHorayFechaDesdeElRegistroDeConsultaColectado)

            Catch ex As Exception

                ' Armar el mensaje para el usuario en pantalla.
                strMsgNoSeGeneroReporteError = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(67601, strMsgNoSeGeneroReporteError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Aceptar, "", "", "")

                bOkParaReporte = False

            End Try

#End Region

            ' Finalmente generado el reporte visualizarlo...
            If bOkParaReporte Then
                Me._frmActualPantalla = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.VistaPrevia, PSrpt, strCriteriosDelReporte, dtmHorayFechaDesdeElRegistroDeConsultaColectado)
                Me._frmActualPantalla.Show(Me)
                Me._actualPantallaAccion = enActualPantallaAccion.Reporte

                AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

                _CDSEnviar(enCDS.PlugInPantallaAbierta, CObj(True), True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only one child screen is tracked at a time in _frmActualPantalla. PlugInPantallaAbierta
    ''' disables the tools, keys and double click, which prevents a second screen from overwriting
    ''' the first before it closes.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

        ' Removemos el hook...
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf _FormClosed

        ' The dispatch reads the result, entity and Tag from the closing screen, so it must run
        ' before Dispose. View and report screens have nothing to apply.
        Select Case Me._actualPantallaAccion

            Case enActualPantallaAccion.Agregar
                FormClosedAgregarEditarAlarma()

            Case enActualPantallaAccion.Editar
                FormClosedAgregarEditarAlarma()


            Case enActualPantallaAccion.Eliminar
                FormClosedEliminarAlarma()

        End Select

        ' Maneja la variable Pantalla.

        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing

        ' Actualizamos la variable del PlugInPantallaAbierta.
        _CDSEnviar(enCDS.PlugInPantallaAbierta, CObj(False), True)

    End Sub

    Private Sub FormClosedAgregarEditarAlarma()

        Dim frmergAlarmaModif As frmAlarmaAgregarEditarVisualizar = Nothing

        frmergAlarmaModif = CType(Me._frmActualPantalla, frmAlarmaAgregarEditarVisualizar)

        ' La Alarma fue grabada??
        If frmergAlarmaModif.ResultadoDePantalla = enResultadoDePantalla.Sucess Then

            ' Quedo una alarma como protagonista?

            If frmergAlarmaModif.Alarma IsNot Nothing Then

                ' Reresco la grilla conservando la activa
                ActualizarDataDelGridAlarmas(True, frmergAlarmaModif.Alarma.Idalarma)

            Else

                ' Se elimino quedando la grilla vacia.
                ActualizarDataDelGridAlarmas(False)

            End If

            'Informo que algo cambio en la entidad
            _CDSEnviar(enCDS.EntidadCambio, Nothing, True)

        End If


    End Sub

    Private Sub FormClosedEliminarAlarma()

        ' Datos para eliminar...
        Dim AlarmaEnt As AlarmaEntity = Nothing
        Dim strMsgSupportError As String = String.Empty

        ' Si resulta Si eliminamos...del front end
        If CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then

            ' Recuperamos los datos de eliminación.
            AlarmaEnt = CType(Me._frmActualPantalla.Tag, AlarmaEntity)

            Try
                SoporteAlarmas.EliminarAlarma(AlarmaEnt)
                ActualizarDataDelGridAlarmas(False)
                'Informamos del cambio de entidad
                _CDSEnviar(enCDS.EntidadCambio, Nothing, True)


            Catch ex As Exception

                strMsgSupportError = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                ' No eliminamos nada del fron end porque hubo una exepción.
                ' Mensaje que informa error al eliminar.
                Call AyudaPantalla.MostrarMensajeModal(Me, SoporteDeIdiomas.TomarTexto(20202), SoporteDeIdiomas.TomarTextoConArgs(21601, strMsgSupportError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Aceptar, "", "", "")

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Moves the highlight colours by hand: the previous active row goes back to black and the new
    ''' one turns white. A negative level keeps the user's colour for negative remainders in both
    ''' states.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As UltraWinGrid.RowEventArgs)

        Dim row As UltraWinGrid.UltraGridRow = Nothing
        Dim usActual As UsuarioConectado = Nothing

        ' EsInicializar is set only at the end of the constructor, so activations raised while the
        ' columns are built are ignored.
        If Not EsInicializar Then Exit Sub

        usActual = SistemaPreferencias.UsuarioConectado

        Try

            ' Desmarcamos la fila activa actual
            If _rowUltimoActivo IsNot Nothing Then

                row = _rowUltimoActivo

                ' The remembered row may no longer belong to the grid after a reload; a failure
                ' here must not stop the new row from being marked.
                Try
                    ' Desactivar la fila marcada y limpiar los posibles colores de sus celdas
                    row.Cells(COL_Nombre).Appearance.ForeColor = Color.Black
                    row.Cells(COL_Notas).Appearance.ForeColor = Color.Black
                    row.Cells(COL_Entidades).Appearance.ForeColor = Color.Black
                    row.Cells(COL_Nivel).Appearance.ForeColor = CType(IIf(CType(row.Cells(COL_Nivel).Tag, Double) >= 0, Color.Black, usActual.ColorParaRemanentesNegativos), System.Drawing.Color)
                Catch ex As Exception
                End Try

            End If

            ' Activamos la nueva...
            If e.Row IsNot Nothing Then

                row = e.Row

                ' LLevar en Memoria la Fila Activa.
                _rowUltimoActivo = row

                ' Activar la fila marcada y limpiar los posibles colores de sus celdas
                row.Cells(COL_Nombre).Appearance.ForeColor = Color.White
                row.Cells(COL_Notas).Appearance.ForeColor = Color.White
                row.Cells(COL_Entidades).Appearance.ForeColor = Color.White
                row.Cells(COL_Nivel).Appearance.ForeColor = CType(IIf(CType(row.Cells(COL_Nivel).Tag, Double) >= 0, Color.White, usActual.ColorParaRemanentesNegativos), System.Drawing.Color)

            Else

                ' No activo ninguna fila...
                _rowUltimoActivo = Nothing

            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)

        ' Actualizar la habilitación de los comandos en el control
        ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    Private Sub _gridAlarmasKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Si no existe ninguna pantalla de proyecto dependiente del control permitimos el acceso
        If PlugInPantallaAbierta Then Exit Sub

        ' No manejo ninguna variante de seguidas de Control, Alt o Shift
        If e.Modifiers <> Keys.None Then Exit Sub

        Select Case e.KeyCode

            Case Keys.Enter
                ' Enter prefers editing and falls back to viewing, matching the double-click
                ' behaviour below.
                If PermiteEditar Then

                    ' Ejecutamos las acciones para iniciar la edición de la alarma...
                    ManejarAlarmasEditar()
                ElseIf PermiteVisualizar Then
                    ' Ejecutamos las acciones para visualizar la alarma...
                    ManejarAlarmasVisualizar()
                End If

            Case Keys.Delete
                If PermiteEliminar Then
                    ' Ejecutamos las acciones para iniciar la eliminación de la alarma...
                    ManejarAlarmasEliminar()
                End If

        End Select

    End Sub

    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)

        ' Si no existe ninguna pantalla de proyecto dependiente del control permitimos el acceso
        If PlugInPantallaAbierta Then Exit Sub

        ' The same rule as Enter: edit when allowed, otherwise view.
        If PermiteEditar Then
            ' Ejecutamos las acciones para iniciar la edición de la alarma...
            ManejarAlarmasEditar()
        ElseIf Me.PermiteVisualizar Then
            ManejarAlarmasVisualizar()

        End If

    End Sub

#End Region

#Region " Manejo de los Datos en Pantalla "

#Region " Aquí el Inicializar de las Columnas para el Grid de Alarmas."


    Private Sub InicializarGridColumnasAlarmas()

        Dim ugb As UltraGridBand = _grdAlarmas.DisplayLayout.Bands(0)
        Dim uds As UltraWinDataSource.UltraDataSource = Nothing
        Dim ugc As UltraWinGrid.UltraGridColumn = Nothing

        ' IsLoading suppresses tool recomputation while the columns are rebuilt.
        Me.IsLoading = True

        ' The selector is recreated so that a repeated call does not register the same columns
        ' twice.
        _selectorColumnaAlarmas.Clear()
        _selectorColumnaAlarmas = New SelectorColumna(_grdAlarmas)

        ' Desactivo cualquier banda que estubiera activada que no estoy usando en el control
        uds = New UltraWinDataSource.UltraDataSource
        _grdAlarmas.DataSource = uds

        ' BeginInit and EndInit are paired, and EndInit runs in reverse order at the end of this
        ' method.
        CType(_grdAlarmas, ISupportInitialize).BeginInit() : CType(uds, ISupportInitialize).BeginInit()

        ' Agregamos las Columnas de Datos al DataSource...
        uds.Band.Columns.Add(COL_SimboloAlarma, GetType(Drawing.Bitmap))
        uds.Band.Columns.Add(COL_SimboloGrupoAlarma, GetType(Drawing.Bitmap))
        uds.Band.Columns.Add(COL_Nombre, GetType(String))
        ' Nivel is stored as preformatted text, which is why sorting relies on the Double Tag.
        uds.Band.Columns.Add(COL_Nivel, GetType(String))
        uds.Band.Columns.Add(COL_Entidades, GetType(String))
        uds.Band.Columns.Add(COL_Notas, GetType(String))

        ' Aquí comienza el armado de las columnas y parte de las celdas de cada fila.
        ' Aquí va la primer columna sin cabecera

        ' Simbolo de la Alarma
        ugc = New UltraWinGrid.UltraGridColumn(COL_SimboloAlarma)
        ugc.CellAppearance.ImageHAlign = HAlign.Center
        ugc.Header.Appearance.ImageHAlign = HAlign.Center
        ugc.Header.Appearance.Image = Nothing
        ugc.Header.Caption = String.Empty
        ugc.Header.Appearance.ImageAlpha = Alpha.Transparent
        ugc.CellAppearance.ImageAlpha = Alpha.Transparent
        ugc.Header.VisiblePosition = 0
        ugc.LockedWidth = True
        ' The fixed width of 35 is only the initial value. LlevarEstiloTexto later resizes the
        ' icon columns to the header height.
        ugc.Width = 35
        ugc.MaxWidth = 35
        ugc.MinWidth = 35
        ' Esta columna no es Reseleccionable
        ugb.Columns.AddRange(New Object() {ugc})

        ' Simbolo de la Grupo de la Alarma
        ugc = New UltraWinGrid.UltraGridColumn(COL_SimboloGrupoAlarma)
        ugc.CellAppearance.ImageHAlign = HAlign.Center
        ugc.Header.Appearance.ImageHAlign = HAlign.Center
        ugc.Header.Appearance.Image = Nothing
        ugc.Header.Caption = String.Empty
        ugc.Header.Appearance.ImageAlpha = Alpha.Transparent
        ugc.CellAppearance.ImageAlpha = Alpha.Transparent
        ugc.Header.VisiblePosition = 1
        ugc.LockedWidth = True
        ugc.Width = 35
        ugc.MaxWidth = 35
        ugc.MinWidth = 35
        ' Esta columna no es Reseleccionable
        ugb.Columns.AddRange(New Object() {ugc})

#Region " COL_Nombre ------------------------------------------------------"

        ' Nombre
        ugc = New UltraWinGrid.UltraGridColumn(COL_Nombre)
        ugc.Header.VisiblePosition = 2

        ' Alineacíon a la Izquierda
        ugc.Header.Appearance.TextHAlign = HAlign.Left
        ugc.CellAppearance.TextHAlign = HAlign.Left

        ' Ancho Incial
        ugc.Width = 100
        ugc.MinWidth = 20

        ' Esta columna no es Reseleccionable
        ugb.Columns.AddRange(New Object() {ugc})

        ' Esta Columna se ocultara/mostrara si la seleccionar
        _selectorColumnaAlarmas.AddGridColumnToSelector(ugc.Key, String.Empty)

        ' Color de Tip Flotante al hacer scroll.
        _grdAlarmas.DisplayLayout.Bands(0).ScrollTipField = ugc.Key

#End Region

        ' Nivel 
        ugc = New UltraWinGrid.UltraGridColumn(COL_Nivel)
        ugc.Header.VisiblePosition = 3

        ' Alineacíon a la Derecha
        ugc.Header.Appearance.TextHAlign = HAlign.Right
        ugc.CellAppearance.TextHAlign = HAlign.Right

        ' Ancho Incial
        ugc.Width = 110
        ugc.MinWidth = 50
        ugc.MaxWidth = 110

        ' Esta columna no es Reseleccionable
        ugb.Columns.AddRange(New Object() {ugc})

        ' Esta Columna se ocultara/mostrara si la seleccionar
        _selectorColumnaAlarmas.AddGridColumnToSelector(ugc.Key, String.Empty)

        ' Entidades
        ugc = New UltraWinGrid.UltraGridColumn(COL_Entidades)
        ugc.Header.VisiblePosition = 4

        ' Alineacíon a la Izquierda
        ugc.Header.Appearance.TextHAlign = HAlign.Left
        ugc.CellAppearance.TextHAlign = HAlign.Left

        ' Ancho Incial
        ugc.Width = 100
        ugc.MinWidth = 20

        ' Esta columna no es Reseleccionable
        ugb.Columns.AddRange(New Object() {ugc})

        ' Esta Columna se ocultara/mostrara si la seleccionar
        _selectorColumnaAlarmas.AddGridColumnToSelector(ugc.Key, String.Empty)

        ' Color de Tip Flotante al hacer scroll.
        _grdAlarmas.DisplayLayout.Bands(0).ScrollTipField = ugc.Key

        ' Notas 
        ugc = New UltraWinGrid.UltraGridColumn(COL_Notas)
        ugc.Header.VisiblePosition = 5

        ' Alineacíon a la Izquierda
        ugc.Header.Appearance.TextHAlign = HAlign.Left
        ugc.CellAppearance.TextHAlign = HAlign.Left

        ' Ancho Inicial
        ugc.Width = 100
        ugc.MinWidth = 20

        ' Esta columna no es Reseleccionable
        ugb.Columns.AddRange(New Object() {ugc})

        ' Esta Columna se ocultara/mostrara si la seleccionar
        _selectorColumnaAlarmas.AddGridColumnToSelector(ugc.Key, String.Empty)

        CType(uds, ISupportInitialize).EndInit() : CType(_grdAlarmas, ISupportInitialize).EndInit()

        Me.IsLoading = False

    End Sub

#End Region

    Private Sub ActualizarDataDelGridAlarmas(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

        ' Origen de datos
        Dim AlarmaCol As AlarmaCollection = Nothing
        Dim Alarmaent As AlarmaEntity = Nothing
        Dim row As UltraWinGrid.UltraGridRow = Nothing
        Dim sistPref As AlroVio.EmpresaSeleccionada = Nothing
        Dim empEnt As EmpresaEntity = Nothing

        ' Filas a procesar
        Dim rowAlarmas(5) As Object
        Dim rowAlarmaEnMemoria As UltraWinGrid.UltraGridRow = Nothing

        Dim usConectado As UsuarioConectado = Nothing
        Dim usEnt As UsuarioEntity = Nothing

        ' IsLoading makes ActualizarHabilitacionYTooltipsParaHerramientas return early, so
        ' activation changes during the reload don't recompute the tools row by row. They are
        ' recomputed once after the flag is cleared.
        Me.IsLoading = True

        ' When the caller passes no ID (-1) and asks to keep the active row, the ID comes from the
        ' row active before the reload. An explicit ID wins, so after saving alarm 7 the caller
        ' passes 7 and row 7 becomes active even if another row was active.
        If bEvitarReseleccionarActivo AndAlso _grdAlarmas.ActiveRow IsNot Nothing Then
            If iActivoItemID < 0 Then
                iActivoItemID = CType(_grdAlarmas.ActiveRow.Tag, AlarmaEntity).Idalarma()
            End If
        End If

        ' Información de la empresa seleccionada.
        sistPref = SistemaPreferencias.EmpresaSeleccionada
        empEnt = SistemaPreferencias.EmpresaSeleccionada.Empresa
        usConectado = SistemaPreferencias.UsuarioConectado
        usEnt = SistemaPreferencias.UsuarioConectado.Usuario

        ' Obtengo la información necesaria...
        AlarmaCol = SoporteAlarmas.ObtenerAlarmas(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
        

        ' Bloqueo el Relayout visual del grid.
        _grdAlarmas.BeginUpdate()

        ' Elimino las Filas anteriores...
        CType(_grdAlarmas.DataSource, UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' The icon cells hold bitmaps and the level cell holds formatted money text, so sorting
        ' uses the cell Tags set during loading (integer IDs, and the raw Double level). A new
        ' cell type must also get a Tag before it can sort by this scheme.
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_SimboloAlarma).SortComparer = New SortParaIntegerTag()
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_SimboloGrupoAlarma).SortComparer = New SortParaIntegerTag()
        _grdAlarmas.DisplayLayout.Bands(0).Columns(COL_Nivel).SortComparer = New SortParaDoubleTag()

        ' Agrego las filas con la información
        For Each Alarmaent In AlarmaCol

            ' Agregamos el Simbolo de la Alarma
            Select Case SistemaPreferencias.UsuarioConectado.AlturaDeLaFila

                Case enAlturaDeLaFila.Angosta
                    rowAlarmas(0) = GetImageResourceByName(Alarmaent.AlarmaIcon.NombreBajoAlarmaIcon)

                Case enAlturaDeLaFila.Media
                    rowAlarmas(0) = GetImageResourceByName(Alarmaent.AlarmaIcon.NombreMedioAlarmaIcon)

                Case enAlturaDeLaFila.Alta
                    rowAlarmas(0) = GetImageResourceByName(Alarmaent.AlarmaIcon.NombreAltoAlarmaIcon)

            End Select

            ' Agregamos el Simbolo de la Grupo de la Alarma
            rowAlarmas(1) = IconoParaGrid.ObtenerIconoParaAlarmaGrupo(Alarmaent.IdalarmaGrupo, usConectado.AlturaDeLaFila, 2)

            ' Agregamos el Nombre de la Alarma
            rowAlarmas(2) = Alarmaent.NombreAlarma

            ' Agregamos el Nivel de la Alarma
            rowAlarmas(3) = PresentacionNumeros.GetDoubleAsMoneyString(Alarmaent.NivelAlarma)

            ' Informamos a que tipo de Entidad se aplica
            Select Case Alarmaent.IdalarmaTipo
                Case 1
                    rowAlarmas(4) = SoporteDeIdiomas.TomarTexto(1401)

                Case 2
                    rowAlarmas(4) = SoporteDeIdiomas.TomarTexto(1402)

                Case 3
                    rowAlarmas(4) = SoporteDeIdiomas.TomarTexto(1403)

                Case 4
                    ' Agregamos el Nombre de las Entidades que invocan a la Alarma
                    rowAlarmas(4) = SoporteAlarmas.ObtenerEntidadesPorAlarmaString(Alarmaent.Idalarma)

            End Select

            ' Nota
            If Alarmaent.TestCurrentFieldValueForNull(AlarmaFieldIndex.NotasAlarma) OrElse Alarmaent.NotasAlarma.Length = 0 Then
                rowAlarmas(5) = "-"
            Else
                rowAlarmas(5) = Alarmaent.NotasAlarma
            End If

            ' Cargo la fila
            CType(_grdAlarmas.DataSource, UltraWinDataSource.UltraDataSource).Rows.Add(rowAlarmas)

            ' Agrego la información asociada a la última fila entrada...
            rowAlarmaEnMemoria = _grdAlarmas.Rows(_grdAlarmas.Rows.Count - 1)

            ' Agrego la referencia al objeto asociado y a las celdas utilizadas para el posterior ordenamiento
            rowAlarmaEnMemoria.Tag = Alarmaent
            ' These Tags drive sorting and recolouring elsewhere. The Nivel Tag must stay a Double
            ' because the row activation handler converts it back to Double, and LlevarTexto and
            ' LlevarEstiloTexto read the group Tag with CInt.
            rowAlarmaEnMemoria.Cells(COL_SimboloAlarma).Tag = Alarmaent.IdalarmaIcon()
            rowAlarmaEnMemoria.Cells(COL_SimboloGrupoAlarma).Tag = Alarmaent.IdalarmaGrupo()
            rowAlarmaEnMemoria.Cells(COL_Entidades).Tag = Alarmaent.IdalarmaTipo()
            rowAlarmaEnMemoria.Cells(COL_Nivel).Tag = Alarmaent.NivelAlarma()
            ' The level colour at load matches what _gridBeforeRowActivate restores when a row is
            ' deactivated.
            rowAlarmaEnMemoria.Cells(COL_Nivel).Appearance.ForeColor = CType(IIf(Alarmaent.NivelAlarma >= 0, Color.Black, usConectado.ColorParaRemanentesNegativos), System.Drawing.Color)

            ' Matching is by alarm ID because the entities are fetched again on each reload, so
            ' the old row objects cannot be matched.
            If Alarmaent.Idalarma = iActivoItemID Then
                ' Identifico el elemento activo.
                row = rowAlarmaEnMemoria
            End If

        Next

        ' Libero el layout, recalculando las posiciones de las filas
        _grdAlarmas.EndUpdate()

#Region "Lineas Nuevas "

        ' Setting the indicator to None and back to the same direction makes the grid sort the
        ' newly loaded rows again by the column and direction the user had already chosen. Without
        ' this, reloaded rows keep insertion order while the header still shows a sort arrow.
        If _grdAlarmas.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then


            Dim currentColumn As UltraGridColumn = _grdAlarmas.DisplayLayout.Bands(0).SortedColumns(0)
            Dim currentDirection As SortIndicator = _grdAlarmas.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator

            currentColumn.SortIndicator = SortIndicator.None
            currentColumn.SortIndicator = currentDirection

        End If

#End Region

        ' Reselecciono la fila activa SOLO sino se solicito evitar activar la fila
        If row IsNot Nothing Then

            ' Activo la fila seleccionada...
            _grdAlarmas.ActiveRow = row

        ElseIf _grdAlarmas.Rows.Count > 0 Then

            _grdAlarmas.ActiveRow = _grdAlarmas.Rows(0)

        End If

        Me.IsLoading = False

        ' Actualizamos las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas()
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Returns True only when the stored value can be reproduced. It derives a date from the saved
    ''' value (info record 5), recomputes a value from the base value (record 4), the key and that
    ''' date, and requires the result to equal the saved value. A missing saved value gives False.
    ''' </summary>
    Private Function VerificarAlarmasHabilitadas() As Boolean

        Dim strClave As String = String.Empty
        Dim bResultado As Boolean = True
        Dim strValorBase As String = String.Empty
        Dim strValorGuardado As String = String.Empty
        Dim dtmFecha As Date
        Dim strValorCalculado As String = String.Empty

        ' si el lapso está vacio no chequeo nada
        strValorGuardado = ObtenerValorInfoSistema(5)
        strValorBase = ObtenerValorInfoSistema(4)

        If strValorGuardado.Length > 0 Then

            If strValorGuardado.Length = 0 Or strValorBase.Length = 0 Then
                bResultado = False
            Else

                strClave = SistemaPreferencias.FX

                ' armar la fecha
                Lccre.DcrCV(strValorGuardado, dtmFecha)

                ' comparar lo que leímos de la base con lo que habría que tener
                Lccre.EcrCV(strValorBase, strClave, dtmFecha, strValorCalculado)

                If strValorCalculado <> strValorGuardado Then
                    bResultado = False
                Else
                    bResultado = True
                End If
            End If
        Else
            bResultado = False
        End If

        Return bResultado

    End Function

    ''' <summary>
    ''' Returns the value only when exactly one record has the given ID. Zero or several matches
    ''' give an empty string, which VerificarAlarmasHabilitadas treats as not enabled.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal iIdInfoSistema As Integer) As String

        Dim InfoSistemaC As InfoSistemaCollection = Nothing
        Dim predicadoInfoSitemas As IPredicateExpression = Nothing

        ' Creamos el predicado que nos garantiza que solo carguemos el registro de información del sistema solicitado
        predicadoInfoSitemas = New PredicateExpression()
        predicadoInfoSitemas.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, iIdInfoSistema))

        ' Creamos la colección que contendra la información y la cargamos utilizando el predicado
        InfoSistemaC = New InfoSistemaCollection()
        InfoSistemaC.GetMulti(predicadoInfoSitemas)

        ' si hay un valor devuelvo el valor que encontré
        If InfoSistemaC.Count = 1 Then
            Return InfoSistemaC(0).ValorInfoSistema
        End If

        ' si llegue hasta acá es que no encontré nada; devuelvo vacio
        Return String.Empty

    End Function

#End Region


#End Region

End Class

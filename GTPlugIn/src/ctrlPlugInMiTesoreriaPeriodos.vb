#Region " Imports propios "

Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports GTAyudaDeIconos
Imports GTAyudaDeIconos.IconoParaGrid
Imports RalvoNia.CalendarioInfo
Imports RalvoNia.PeriodoInfo
Imports RalvoNia
Imports AlroVio
Imports GTAccesoCapaDatosSoporte
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports MitaVo.SoporteDeIdiomas
Imports DorraVik.GridSkinBase
Imports DorraVik
Imports MimeNix
Imports ElviLin
Imports ElviLin.AyudaPantalla
Imports ElviLin.frmMsgBox

#End Region

''' <summary>
''' Lists one row per accounting year of the selected company, with notification icon, name, start,
''' last day and status. It reloads on user, company, period and notification changes.
''' </summary>
Public Class ctrlPlugInMiTesoreriaPeriodos
    Inherits GTPlugIn.ctrlPlugInBase


    '/// Literales para las herramientas
    Private Const HER_ReposicionarPeriodo As String = "btnPeriodosReposicionar"

    '/// Objetos, como controles o similar
    Private _grdPeriodos As UltraGrid = Nothing
    Private _selectorColumnaPeriodos As SelectorColumna = Nothing

    '/// Literales para las columnas
    Private Const COL_Notificacion As String = "colNotificacion"
    ''' <summary>
    ''' Each key is shared by the data source, the grid band and the column selector, so all three
    ''' must use the same value.
    ''' </summary>
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_FechaInicio As String = "colFechaInicio"
    Private Const COL_FechaUltimo As String = "colFechaUltimo"
    Private Const COL_Estatus As String = "colEstatus"

    '/// Variable para el fondo de control
    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing

    '/// Variable para manejar la pantalla actual
    Private _frmActualPantalla As Form = Nothing
    ''' <summary>
    ''' Decides which closing step _FormClosed runs. The form it refers to is held in
    ''' _frmActualPantalla.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

    '/// Enumerador
    Private Enum enActualPantallaAccion As Integer
        ''' <summary>
        ''' No screen is open, so _FormClosed runs no closing step.
        ''' </summary>
        Nada = 0            '/// No hay ninguna pantalla abierta ahora mismo
        ''' <summary>
        ''' The reposition screen is open; closing it runs FormClosedReposicionarPeriodo.
        ''' </summary>
        Reposicionar = 1    '/// Reposicionando el periodo
    End Enum


    '/// MANEJO DEL CONTROL

    Public Sub New()

        '/// Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        '/// INICIALIZACIÓN PARA LA FUNCIONALIDAD ESPECIFICA DEL CONTROL
        '/// Hacer el control grande, y dibujar al fondo del mismo del lado superior izquierdo
        Me.Dock = DockStyle.Fill

        '/// Inicializar el arreglo de HERRAMIENTAS
        Call InicializarHerramientas()

        '/// Inicializar el fondo de control
        Call InicializarFondoDeControl()

        '/// INICIALIZACIÓN DE USO GENERAL
        '/// Inicializar los titulos del control
        Call InicializarTitulos()

        '/// Iniciar los sistema de comunicación
        Call InicializarCDS()

        '/// Inicializar grids
        Call InicializarGrids()

        '/// Inicializar controles
        Call InicializarControles()

        '/// Inicializar eventos sobre los controles
        Call InicializarEventosDeControles()

        '/// INICIALIZADO EL PLUGIN :: EXTREMADAMENTE NECESARIO
        EsInicializar = True

    End Sub


    '/// Inicializar Herramientas
    Private Sub InicializarHerramientas()

        '/// Añadirmos el arreglo de herramientas solo las que queremos usar
        _lsToolbarElementKey.Add(HER_ReposicionarPeriodo)

    End Sub

    '/// Fondo del control
    Private Sub InicializarFondoDeControl()

        '/// Cargar la imagen del control
        _fondoDeControl = New BackgroundSkinPlugIn

        '/// Hay proporcionalidad con el fondo del control. 
        '/// En este caso en concreto se expande a lo ancho y alto del control
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)

        '/// Pasarle el skin al control, para que lo pinte
        Me.ControlBackgroundPaint = _fondoDeControl

    End Sub

    '/// Inicializar Titulos
    Private Sub InicializarTitulos()

        Me.HeaderImageLarge = My.Resources.Periodo_48x48
        Me.HeaderImageSmall = My.Resources.Periodo_16x16

    End Sub


    '/// SISTEMA DE COMUNICACIÓN ENTRE VENTANAS

    '/// Inicializar el sistema de CDS
    Private Sub InicializarCDS()

        '/// Avisos de Básico
        '/// Aviso de Cambio de usuario conectado
        Me.AgregarCDS(enCDS.ModUsuarioNuevoConectado, AddressOf _CDS_ActUsuarioConectado)
        '/// Aviso de Cambio de Idioma
        Me.AgregarCDS(enCDS.ModIdiomaNuevo, AddressOf _CDS_ActIdioma)
        '/// Aviso de llevar el GRID
        Me.AgregarCDS(enCDS.ReGeneraElGrid, AddressOf _CDS_LlevarGrid)
        '/// Aviso de plugin esta en una pantalla abierta
        Me.AgregarCDS(enCDS.PluginEstaEnUnaPantallaAbierta, AddressOf _CDS_ActPlugInPantallaAbierta)

        '/// Avisos de Notificaciones
        '/// Aviso de Cambio en las notificaciones
        Me.AgregarCDS(enCDS.MiTesoreriaNotificacionesCambia, AddressOf _CDS_ModNotificaciones)
        '/// Aviso de Cambio en los periodos
        Me.AgregarCDS(enCDS.MiTesoreriaPeriodosCambia, AddressOf _CDS_LlevarGrid)
        '/// Aviso de Cambio en la empresa seleccionada
        Me.AgregarCDS(enCDS.ModEmpresaSeleccionada, AddressOf _CDS_LlevarGrid)

        '/// Avisos de Preferencias
        '/// Aviso de Cambio Preferencias Usuario Conectado Global
        Me.AgregarCDS(enCDS.ModUsuarioPermisos, AddressOf _CDS_ModUsuarioActPermisos)
        '/// Aviso de Cambio Preferencias Usuario Conectado Global
        Me.AgregarCDS(enCDS.ModUsuarioPresentacionVisual, AddressOf _CDS_ModUsuarioActPresentacionVisual)

    End Sub

    '/// INICIALIZAR LOS GRIDS
    Private Sub InicializarGrids()

        '/// Iniciar el grid de periodos
        _grdPeriodos = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdPeriodos", 0, 53, 0)
        ' InicializarGridColumnasPeriodos calls Clear on this selector before replacing it, so it
        ' must already exist when that method runs.
        _selectorColumnaPeriodos = New SelectorColumna(_grdPeriodos)
        Call InicializarGridColumnasPeriodos()

        '/// Meterlo a control de los grid
        Call Me.AgregarGridWatch(_grdPeriodos)

    End Sub

    '/// INICIALIZAR LOS CONTROLES
    Private Sub InicializarControles()

    End Sub

    '/// INICIALIZAR LOS EVENTOS DE LOS CONTROLES TALES COMO BOTONES.....
    Private Sub InicializarEventosDeControles()

        '/// Grid de Periodos
        AddHandler _grdPeriodos.AfterRowActivate, AddressOf _gridAfterRowActivate
        ' Enter with no modifiers and a double-click both open the active period's notifications.
        AddHandler _grdPeriodos.KeyDown, AddressOf _gridPeriodosKeyDown
        AddHandler _grdPeriodos.DoubleClickRow, AddressOf _gridDoubleClickRow

    End Sub


    '/// PARA LLEVAR TEXTO

    '/// Procedimiento que vale para llevar los textos a los labels, tabs, grids, etc...
    Private Sub LlevarTexto()

        '/// Variables para manejar el wizard de la práctica.
        Dim oActivoRow As UltraGridRow = Nothing

        '/// Variables para ese método
        Dim dtAno As Date = New Date
        Dim dtPeriodoUltimoDia As Date = New Date
        ' Set per row from the notification cell Tag.
        Dim iNumNotificaciones As Integer = -1
        Dim iIdEmpresa As Integer = -1
        Dim dtFechaInicialEmpresa As Date = New Date

        '/// Cargar el título de la cabecera
        HeaderName = TomarTexto(4204) '/// Mis Periodos

        '/// Cabeceras de las columnas del grid de Periodos
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Notificacion).Header.Caption = String.Empty
        ' The caption stays empty because the header shows an icon; the tooltip carries the
        ' meaning.
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Notificacion).Header.ToolTipText = TomarTexto(53401)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.Caption = TomarTexto(12015)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.ToolTipText = TomarTexto(55400)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_FechaInicio).Header.Caption = TomarTexto(12010)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_FechaInicio).Header.ToolTipText = TomarTexto(55401)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_FechaUltimo).Header.Caption = TomarTexto(12011)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_FechaUltimo).Header.ToolTipText = TomarTexto(55402)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Estatus).Header.Caption = TomarTexto(12025)
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Estatus).Header.ToolTipText = TomarTexto(55403)

        '/// Los selectores de Columna
        _selectorColumnaPeriodos.LlevatTexto(COL_Nombre, TomarTexto(12015))
        ' The notification column has no selector entry, matching the columns registered in
        ' InicializarGridColumnasPeriodos.
        _selectorColumnaPeriodos.LlevatTexto(COL_FechaInicio, TomarTexto(12010))
        _selectorColumnaPeriodos.LlevatTexto(COL_FechaUltimo, TomarTexto(12011))
        _selectorColumnaPeriodos.LlevatTexto(COL_Estatus, TomarTexto(12025))

        '/// Sacar el idempresa de Sistema Preferencias
        iIdEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa
        ' Read once before the loop and reused by EsPeriodoCerrado for every row.
        dtFechaInicialEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa.FechaPeriodoInicialEmpresa

        '/// CADA FILA
        For Each oActivoRow In _grdPeriodos.Rows

            '/// Tomar la fecha de inicio del periodo
            dtAno = oActivoRow.Tag

            '/// Numero de notificaciones que existen para ese año
            iNumNotificaciones = CType(oActivoRow.Cells(COL_Notificacion).Tag, Integer)
            ' The count comes from the cell Tag set on reload and is never negative, so only zero,
            ' one or more are handled. Zero and many each have their own text, and exactly one
            ' uses the singular text.
            Select Case iNumNotificaciones

                '/// No hay notificaciones
                Case 0
                    '/// Mostrar el texto correspondiente
                    oActivoRow.Cells(COL_Notificacion).ToolTipText = TomarTexto(15005)

                    '/// Hay notificaciones
                Case Is > 0

                    '/// Hay mas de una notificación
                    If iNumNotificaciones > 1 Then
                        '/// Mostrar el texto correspondiente
                        oActivoRow.Cells(COL_Notificacion).ToolTipText = TomarTextoConArgs(55404, iNumNotificaciones.ToString)
                    Else
                        '/// Mostrar el texto correspondiente
                        oActivoRow.Cells(COL_Notificacion).ToolTipText = TomarTextoConArgs(55405, iNumNotificaciones.ToString)
                    End If

            End Select

            '/// Nombre del periodo
            oActivoRow.Cells(COL_Nombre).Value = ObtenerPeriodoPresentacionCorto(dtAno, False)

            '/// Fecha de Inicio y último día del periodo
            '/// Fecha de inicio
            oActivoRow.Cells(COL_FechaInicio).Value = ObtenerFechaCorto(dtAno)
            oActivoRow.Cells(COL_FechaInicio).ToolTipText = ObtenerFechaLargo(dtAno)

            '/// Tomar el último día del periodo
            dtPeriodoUltimoDia = oActivoRow.Cells(COL_FechaUltimo).Tag
            ' The Tag holds the period's last day as a Date; the Value only shows it as text.
            oActivoRow.Cells(COL_FechaUltimo).Value = ObtenerFechaCorto(dtPeriodoUltimoDia)
            oActivoRow.Cells(COL_FechaUltimo).ToolTipText = ObtenerFechaLargo(dtPeriodoUltimoDia)

            '/// Comprobar el periodo, para ver si No se tienen que Contabilizar
            If EsPeriodoCerrado(dtAno, iIdEmpresa, dtFechaInicialEmpresa) Then
                ' Closed periods show this status with an explanatory tooltip.
                oActivoRow.Cells(COL_Estatus).Value = TomarTexto(10008)
                oActivoRow.Cells(COL_Estatus).ToolTipText = TomarTexto(55406)
            Else
                ' Open periods clear any tooltip left from a previous pass.
                oActivoRow.Cells(COL_Estatus).Value = TomarTexto(54600)
                oActivoRow.Cells(COL_Estatus).ToolTipText = String.Empty
            End If

        Next

    End Sub

    '/// Para llevar el Estilo Aspecto
    Private Sub LlevarEstiloTexto()

        '/// Columna Generica
        Dim oColumna As UltraGridColumn = Nothing
        ' Set to the header height below, and used as the notification column's fixed width.
        Dim iAcho As Integer = -1
        Dim orwActivoRow As UltraGridRow = Nothing

        '/// Iniciar variables
        iAcho = -1

        '/// Llevar el alto de fila al grid
        LlevarGridAltura(_grdPeriodos)

        '/// Tomar el ACHO de las columnas del Grid
        iAcho = SchemaFuente.GridAlturaCabecera

        '/// La columna de Notificación
        oColumna = _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Notificacion)
        ' Both branches set the same width, but the order differs so that MinWidth never exceeds
        ' MaxWidth at any step. When shrinking, for example from 35 to a header height of 24,
        ' MinWidth drops first; when growing, MaxWidth rises first.
        If oColumna.Width > iAcho Then
            oColumna.MinWidth = iAcho
            oColumna.MaxWidth = iAcho
            oColumna.Width = iAcho
        Else
            oColumna.MaxWidth = iAcho
            oColumna.MinWidth = iAcho
            oColumna.Width = iAcho
        End If
        ' The header icon follows the user's row height, like the cell icons below.
        oColumna.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaNotificacionSimbolCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        '/// Rellenar las filas
        For Each orwActivoRow In _grdPeriodos.Rows

            '/// NOTIFICACION
            orwActivoRow.Cells(COL_Notificacion).Value = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(CInt(orwActivoRow.Cells(COL_Notificacion).Tag), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        Next

        '/// Repintar el control
        Me.Invalidate()

    End Sub


    '/// FUNCIONES POR EVENTOS

    '/// PLUGIN
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        ' Only texts change with the language; the data is not reloaded.
        Call LlevarTexto()
    End Sub

    ''' <summary>
    ''' A new user may have different data, language and row height, so data, text and style are all
    ''' reloaded.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)

        '/// Actualizar los datos del grid
        Call ActualizarDataDelGridPeriodos(False)

        '/// Llevar el texto de los elementos
        Call LlevarTexto()

        '/// Cargar el estilo
        Call LlevarEstiloTexto()

    End Sub

    ''' <summary>
    ''' Shared by grid regeneration, period changes and company changes. Passing False leaves no
    ''' remembered date, so the first row becomes active after the reload.
    ''' </summary>
    Private Sub _CDS_LlevarGrid(ByVal data As Object)

        '/// Actualizar los datos del grid
        Call ActualizarDataDelGridPeriodos(False)

        '/// Llevar el texto de los elementos
        Call LlevarTexto()

    End Sub

    ''' <summary>
    ''' data must convert to Boolean; True means a screen opened from a plugin is open.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)

        '/// La propiedad dice si se puede editar o no
        PlugInPantallaAbierta = CBool(data)

        '/// Actualizar Herramientas y controles
        Call ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    '/// NOTIFICACIONES
    Private Sub _CDS_ModNotificaciones(ByVal data As Object)

        '/// Actualizar los datos del grid
        Call ActualizarDataDelGridPeriodos(True)

        '/// Actualizar el texto
        Call LlevarTexto()

    End Sub

    '/// PERMISOS Y PREFERENCIAS
    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)

        '/// Actualizar Herramientas y controles
        Call ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    ''' <summary>
    ''' Only appearance depends on presentation preferences, so the data is not reloaded.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Call LlevarEstiloTexto()
    End Sub

    '/// Actuliar las herramientas
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        '/// Guarda si se habilita y aparece visible.
        Dim bVisible As Boolean = False
        Dim strToolTipText As String = String.Empty
        Dim strToolTipDesHabilitado As String = String.Empty
        Dim oUsuarioConectado As UsuarioConectado = Nothing

        '/// Versión corregida y ampliada
        '/// 1. Actualizar  si es Visible, si esta cargando, y si esta habilitado o Deshabilitado el botón
        '/// 2. Si le das permisos, que le salga el botón habilitado y se pueda editar el grid.
        '/// 3. Si no se le dan los permisos, el botón aparece pero deshabilitado

        '/// Si el Plugin no esta visible, y esta cargando.....
        If EsVisible = False Or IsLoading = True Then Return

        '/// Sacar el objeto usuario conectado
        oUsuarioConectado = SistemaPreferencias.UsuarioConectado

        '/// Si tiene permisos para gestionar los periodos
        '/// Hay permiso de acceso
        If oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.MiTesoreriaPeriodosAccesoAdmin) Then

            '/// Saber si es visible
            bVisible = True

            '/// El grid y los elementos
            '/// Poder editar es contrario a si la pantalla esta abierta o no
            Me.PermiteEditar = Not PlugInPantallaAbierta

            '/// Textos de la herramienta
            strToolTipText = TomarTexto(54200)
            strToolTipDesHabilitado = String.Empty
            ' The disabled tooltip is only filled when an open screen is what blocks editing.
            If PlugInPantallaAbierta Then
                strToolTipDesHabilitado = TomarTexto(14000)
            End If

        Else

            '/// No es visible
            bVisible = False

            '/// El grid y los elementos
            '/// Poder editar es contrario a si la pantalla esta abierta o no
            Me.PermiteEditar = False

            '/// Textos de la herramienta
            strToolTipText = String.Empty
            ' Without the admin permission the tool is hidden and the grid is not editable,
            ' whatever the screen state.
            strToolTipDesHabilitado = String.Empty
        End If

        '/// Actualizar la herramienta
        Call ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_ReposicionarPeriodo, _
            bVisible, _
            Me.PermiteEditar, _
            strToolTipText, _
            strToolTipDesHabilitado, _
            Shortcut.F9)

    End Sub

    '/// Activar una herramienta
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        '/// Cual es la acción de la herramienta
        Select Case strNombreDeHerramienta

            Case HER_ReposicionarPeriodo

                ' Opens the reposition screen; the tool is bound to F9.
                Call ManejarPeriodoReposicionar()

        End Select

    End Sub

    '/// Reposicionar el periodo
    Private Sub ManejarPeriodoReposicionar()

        '/// Enviar el objeto empresa, para saber de que empresa estamos hablando...
        _frmActualPantalla = New frmPeriodosReposicionar(SistemaPreferencias.EmpresaSeleccionada.Empresa)
        ' Show is modeless and returns at once, so the action, the close handler and the
        ' open-screen broadcast are all set up while the form stays open.
        _frmActualPantalla.Show(Me)
        _actualPantallaAccion = enActualPantallaAccion.Reposicionar

        '/// Preparar el envento
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        '/// Avisar de que estamos en una pantalla abierta
        Call _CDSEnviar(enCDS.PluginEstaEnUnaPantallaAbierta, True, True)

    End Sub

    '/// Cierre de la pantalla abierta
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

        '/// Quitar el evento para poder cerrar el formulario
        RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        '/// STATUS
        '/// Dependiendo del la pantalla actual, ejecutar uno u otro proceso, ya que
        '/// cada pantalla cierra un proceso
        Select Case _actualPantallaAccion

            '/// Reposicionar Periodos.
            Case enActualPantallaAccion.Reposicionar

                '/// Ejecutar las acciones para el fin del formulario
                Call FormClosedReposicionarPeriodo()

        End Select

        '/// Liberar la memoria del formulario
        _frmActualPantalla.Dispose()
        ' Cleared so that no later call can reach the disposed form.
        _frmActualPantalla = Nothing

        '/// Avisar ya de que NO estamos en una pantalla abierta
        Call _CDSEnviar(enCDS.PluginEstaEnUnaPantallaAbierta, False, True)

    End Sub

    '/// Fin de la pantalla de reposicionar periodos
    Private Sub FormClosedReposicionarPeriodo()

        '/// Variables
        Dim oSistemaPreferenciasEmpresa As EmpresaSeleccionada = Nothing
        ' _frmActualPantalla is only assigned in ManejarPeriodoReposicionar, so the cast holds
        ' whenever the action is Reposicionar.
        Dim ofrmSegunTipo As frmPeriodosReposicionar = Nothing

        '/// Primer paso
        oSistemaPreferenciasEmpresa = Nothing
        ' The company is reloaded from the database before the current period is rebuilt from it.
        ' The period is then set before the change is broadcast, so listeners see the new dates.
        ' This panel is itself subscribed to MiTesoreriaPeriodosCambia and reloads its grid
        ' through _CDS_LlevarGrid.
        oSistemaPreferenciasEmpresa = SistemaPreferencias.EmpresaSeleccionada

        '/// Paso 2
        ofrmSegunTipo = CType(_frmActualPantalla, frmPeriodosReposicionar)

        '/// Si lo confirmó
        If ofrmSegunTipo.ResultadoDePantalla = enResultadoDePantalla.Confirmado Then

            '/// Refrescar la empresa
            '/// Hay que refrescar por si cambia los datos de esa empresa en la base de datos
            oSistemaPreferenciasEmpresa.LlevarEmpresa(SoporteEmpresas.ObtenerEmpresa(oSistemaPreferenciasEmpresa.Empresa.Idempresa))

            '/// PRIMERO INICIAR EL PERIODO EN CURSO
            SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(oSistemaPreferenciasEmpresa.FechaPrimerDiaPeriodoEnCurso, oSistemaPreferenciasEmpresa.Empresa)

            '/// Ahora mandamos un mensaje para que se lleven los datos, y no solo vale para un anyo, si no
            '/// para todos los años los periodos
            Call _CDSEnviar(enCDS.MiTesoreriaPeriodosCambia, False, True)

            '/// Advertir que se han cambiado los datos
            Call MostrarMensajeModal(Me, TomarTexto(54200), TomarTexto(54000), enMsgBoxTipo.IconoInformacion, enMsgBoxBotones.Aceptar, "", "", "")

        End If

    End Sub


    '/// FUNCIONES DEL GRID

    '/// Una fila se ha activado
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Tool state is re-evaluated whenever the active row changes.
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    '/// TECLAS PULSADAS SOBRE EL GRID
    Private Sub _gridPeriodosKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        '/// Solo si no se pulso nada
        If e.Modifiers = Keys.None Then

            '/// Pulso ENTER
            Select Case e.KeyCode

                '/// Pulso ENTER, para ver las notificaciones de ese periodo
                Case Keys.Enter
                    '/// Manejar la visualización de las Notificaciones
                    Call ManejarVisNotificaciones()

            End Select

        End If

    End Sub

    '/// Doble click sobre el grid
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        ' Does nothing when there is no active row or the period has no notifications.
        Call ManejarVisNotificaciones()
    End Sub

    '/// Visualizar Notificaciones
    Private Sub ManejarVisNotificaciones()

        '/// Comprobar si hay una fila activa
        If _grdPeriodos.ActiveRow IsNot Nothing Then

            '/// ¿Hay notificaciones ahí?
            If CInt(_grdPeriodos.ActiveRow.Cells(COL_Notificacion).Tag) > 0 Then

                '/// Envío la fecha de inicio del periodo seleccionado
                Call _CDSEnviar(enCDS.MiTesoreriaMisPeriodosNotificacionesVerSobrePeriodo, CDate(_grdPeriodos.ActiveRow.Cells(COL_FechaInicio).Tag), True)

            End If

        End If

    End Sub

    '/// Inicializar Columnas del grid
    Private Sub InicializarGridColumnasPeriodos()

        '/// UltraGridBand
        Dim orbBandaPrincipal As UltraGridBand = _grdPeriodos.DisplayLayout.Bands(0)

        '/// UltraWinGrid
        Dim uwgDataSource As UltraWinDataSource.UltraDataSource = Nothing

        '/// UltraGridColumn
        Dim ogcColumnaActual As UltraGridColumn = Nothing

        '/// Iniciamos a cargar datos
        Me.IsLoading = True

        '/// 1. Inicializar el selector multiple de columnas manual
        Call _selectorColumnaPeriodos.Clear()
        ' A fresh selector is built on every column initialisation, so old column entries do not
        ' carry over.
        _selectorColumnaPeriodos = New SelectorColumna(_grdPeriodos)

        '/// CREAR UN MODELO DE DATOS EN MEMORIA
        uwgDataSource = New UltraWinDataSource.UltraDataSource

        '/// Y asignárselo al Grid
        _grdPeriodos.DataSource = uwgDataSource

        '/// Comenzar la actualización de datos del grid
        CType(_grdPeriodos, ISupportInitialize).BeginInit()
        ' Begin and end calls are nested: the grid is begun before the data source and ended after
        ' it.
        CType(uwgDataSource, ISupportInitialize).BeginInit()

        '/// 3. AÑADIR COLUMNAS Y SI ES NECESARIO MODIFICAR SUS PROPIEDADES
        uwgDataSource.Band.Columns.Add(COL_Notificacion, GetType(Bitmap))
        ' Text columns only hold display strings; dates and counts live in the tags.
        uwgDataSource.Band.Columns.Add(COL_Nombre, GetType(String))
        uwgDataSource.Band.Columns.Add(COL_FechaInicio, GetType(String))
        uwgDataSource.Band.Columns.Add(COL_FechaUltimo, GetType(String))
        uwgDataSource.Band.Columns.Add(COL_Estatus, GetType(String))

        '/// Hacer la columna visible
        ogcColumnaActual = New UltraGridColumn(COL_Notificacion)
        ' Fixed at 35 here, then resized to the header height by LlevarEstiloTexto.
        ogcColumnaActual.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        ogcColumnaActual.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        '/// Es la columna inicial
        ogcColumnaActual.Header.Appearance.Image = Nothing    '/// No tiene cebecera
        ogcColumnaActual.Header.Appearance.ImageAlpha = Alpha.Transparent
        ogcColumnaActual.CellAppearance.ImageAlpha = Alpha.Transparent
        ' Always the first visible column and not sortable by header click.
        ogcColumnaActual.Header.VisiblePosition = 0
        ogcColumnaActual.LockedWidth = True
        ogcColumnaActual.Width = 35
        ogcColumnaActual.MaxWidth = 35
        ogcColumnaActual.MinWidth = 35
        ogcColumnaActual.SortIndicator = SortIndicator.None
        orbBandaPrincipal.Columns.AddRange(New Object() {ogcColumnaActual})

        ogcColumnaActual = New UltraGridColumn(COL_Nombre)
        ogcColumnaActual.Header.VisiblePosition = 1
        ogcColumnaActual.Header.Appearance.TextHAlign = HAlign.Left
        ogcColumnaActual.CellAppearance.TextHAlign = HAlign.Left
        ogcColumnaActual.Width = 100
        ogcColumnaActual.MinWidth = 20
        ogcColumnaActual.SortIndicator = SortIndicator.None
        orbBandaPrincipal.Columns.AddRange(New Object() {ogcColumnaActual})

        '/// Añadirle la columna al selector de columnas
        _selectorColumnaPeriodos.AddGridColumnToSelector(ogcColumnaActual.Key, String.Empty)

        '/// Columna sobre la que se hace la opción de tooltip de búsqueda
        ogcColumnaActual = New UltraGridColumn(COL_FechaInicio)
        ' Start dates also drive the scroll tips.
        ogcColumnaActual.Header.VisiblePosition = 2
        ogcColumnaActual.Header.Appearance.TextHAlign = HAlign.Left
        ogcColumnaActual.CellAppearance.TextHAlign = HAlign.Left
        ogcColumnaActual.Width = 100
        ogcColumnaActual.MinWidth = 20
        ogcColumnaActual.SortIndicator = SortIndicator.None
        orbBandaPrincipal.Columns.AddRange(New Object() {ogcColumnaActual})

        '/// Añadirle la columna al selector de columnas
        _selectorColumnaPeriodos.AddGridColumnToSelector(ogcColumnaActual.Key, String.Empty)

        '/// Hay que ponerle la columna de busqueda de ScrollTips
        _grdPeriodos.DisplayLayout.Bands(0).ScrollTipField = ogcColumnaActual.Key

        ogcColumnaActual = New UltraGridColumn(COL_FechaUltimo)
        ogcColumnaActual.Header.VisiblePosition = 3
        ogcColumnaActual.Header.Appearance.TextHAlign = HAlign.Left
        ogcColumnaActual.CellAppearance.TextHAlign = HAlign.Left
        ogcColumnaActual.Width = 100
        ogcColumnaActual.MinWidth = 20
        ogcColumnaActual.SortIndicator = SortIndicator.None
        orbBandaPrincipal.Columns.AddRange(New Object() {ogcColumnaActual})

        '/// Añadirle la columna al selector de columnas
        _selectorColumnaPeriodos.AddGridColumnToSelector(ogcColumnaActual.Key, String.Empty)

        ogcColumnaActual = New UltraGridColumn(COL_Estatus)
        ogcColumnaActual.Header.VisiblePosition = 4
        ogcColumnaActual.Header.Appearance.TextHAlign = HAlign.Left
        ogcColumnaActual.CellAppearance.TextHAlign = HAlign.Left
        ogcColumnaActual.Width = 100
        ogcColumnaActual.MinWidth = 20
        ogcColumnaActual.SortIndicator = SortIndicator.None
        orbBandaPrincipal.Columns.AddRange(New Object() {ogcColumnaActual})

        '/// Añadirle la columna al selector de columnas
        _selectorColumnaPeriodos.AddGridColumnToSelector(ogcColumnaActual.Key, String.Empty)

        '/// TERMINAR LA ACTUALIZACIÓN DE DATOS
        CType(uwgDataSource, ISupportInitialize).EndInit()
        ' Ends in reverse order to the BeginInit calls above.
        CType(_grdPeriodos, ISupportInitialize).EndInit()

        '/// Terminamos de cargar datos
        Me.IsLoading = False

    End Sub

    '/// Actualizar los datos del grid
    Private Sub ActualizarDataDelGridPeriodos(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal dtActivoItemFecha As Date = Nothing)

        '/// OBJETOS
        Dim orwRowede As UltraGridRow = Nothing
        Dim dtFechaPrimeraDeEmpresa As Date = New Date
        Dim dtFechaUltimaDeEmpresa As Date = New Date
        Dim oColApuntes As ApunteCollection = Nothing
        Dim iNumNotificaciones As Integer = -1
        Dim oEmpresa As EmpresaSeleccionada = Nothing
        Dim oEmpresaEnti As EmpresaEntity = Nothing
        Dim oUsuarioEnti As UsuarioEntity = Nothing
        Dim oUsuarioConectado As UsuarioConectado = Nothing
        Dim dtPeriodoUltimoDia As Date = New Date
        Dim orwAyoActualRow As UltraGridRow = Nothing
        ' Five slots, one per data source column, in the order the columns were added in
        ' InicializarGridColumnasPeriodos.
        Dim arImage(4) As Object

        '/// Comenzamos la carga de datos
        Me.IsLoading = True

        '/// Obtener la fila activa
        If bEvitarReseleccionarActivo Then

            '/// Si ya hay ese registro y no se indicó una fecha
            If _grdPeriodos.ActiveRow IsNot Nothing And dtActivoItemFecha.Year <= 1900 Then

                '/// Tomar el valor ese que tenemos
                dtActivoItemFecha = _grdPeriodos.ActiveRow.Tag

            End If

        End If

        '/// Cargar datos necesarios
        '/// Empresa actual elegida
        oEmpresa = SistemaPreferencias.EmpresaSeleccionada
        oEmpresaEnti = oEmpresa.Empresa

        '/// Sacar el usuario actual si es global o normal
        oUsuarioConectado = SistemaPreferencias.UsuarioConectado
        oUsuarioEnti = oUsuarioConectado.Usuario

        '/// Rescatar todos los apuntes relacionados con las Notificaciones
        dtFechaPrimeraDeEmpresa = oEmpresa.FechaPrimerPeriodoPosiblePrimerDia
        ' One row is built per year, starting at the first possible period start and adding a year
        ' while it is not past the last possible start. A last start three years after the first
        ' gives four rows.
        dtFechaUltimaDeEmpresa = oEmpresa.FechaUltimoPeriodoPosiblePrimerDia
        ' All entries with notifications for the company are fetched once, and each period then
        ' filters this collection by its own start and last day. This avoids one query per row.
        oColApuntes = SoporteNotificaciones.ObtenerApuntesConNotificaciones(oEmpresaEnti.Idempresa)

        '/// AÑADIR FILAS AL CONJUNTO DE DATOS DEL GRID
        '/// Comenzar las actualizaciones en el modelo y en el grid en pantalla
        _grdPeriodos.BeginUpdate()

        '/// Borrar el recordset de datos
        CType(_grdPeriodos.DataSource, UltraWinDataSource.UltraDataSource).Rows.Clear()

        '/// Ajustar las columnas de date para que ordenen segun la fecha y no como strings
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_FechaInicio).SortComparer = New SortParaFechaTag
        ' Dates are shown as strings, so these comparers sort by the Date kept in each cell's Tag
        ' rather than by the text.
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_FechaUltimo).SortComparer = New SortParaFechaTag

        '/// Forzar a ordenar la columna notificaciones por Int
        _grdPeriodos.DisplayLayout.Bands(0).Columns(COL_Notificacion).SortComparer = New SortParaIntegerTag

        '/// Mientras sea menor o igual a los periodos a crear....
        Do While dtFechaPrimeraDeEmpresa <= dtFechaUltimaDeEmpresa

            '/// Último día del periodo...
            dtPeriodoUltimoDia = ObtenerPeriodoUltimoDia(dtFechaPrimeraDeEmpresa, oEmpresaEnti.FechaPeriodoInicialEmpresa)

            '/// Sacar la imagen apropiada de notificación         
            iNumNotificaciones = SoporteNotificaciones.ObtenerApuntesConNotificaciones(oColApuntes, dtFechaPrimeraDeEmpresa, dtPeriodoUltimoDia).Count

            '/// Dejar una fila para cada año
            arImage(0) = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(iNumNotificaciones, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
            ' The text cells are left empty and only filled by LlevarTexto, so every caller of
            ' this reload runs LlevarTexto after it.
            arImage(1) = String.Empty
            arImage(2) = String.Empty
            arImage(3) = String.Empty
            arImage(4) = String.Empty
            CType(_grdPeriodos.DataSource, UltraWinDataSource.UltraDataSource).Rows.Add(arImage)

            '/// Tomar la fila actual
            orwAyoActualRow = _grdPeriodos.Rows(_grdPeriodos.Rows.Count - 1)

            '/// Añadir datos sobre la fila
            orwAyoActualRow.Tag = dtFechaPrimeraDeEmpresa
            ' The tags hold the real data: the count and the period dates. Cell values are only
            ' display strings and icons, so LlevarTexto, LlevarEstiloTexto, the sort comparers and
            ' ManejarVisNotificaciones all read these tags.
            orwAyoActualRow.Cells(COL_Notificacion).Tag = iNumNotificaciones
            orwAyoActualRow.Cells(COL_FechaInicio).Tag = dtFechaPrimeraDeEmpresa
            orwAyoActualRow.Cells(COL_FechaUltimo).Tag = dtPeriodoUltimoDia

            '/// Guardar la fila activa            
            If dtActivoItemFecha = dtFechaPrimeraDeEmpresa Then
                ' Start dates step by whole years from the first possible period, so at most one
                ' row can match the remembered date.
                orwRowede = orwAyoActualRow         '/// La única que existirá
            End If

            '/// Siguiente periodo
            dtFechaPrimeraDeEmpresa = dtFechaPrimeraDeEmpresa.AddYears(1)

        Loop

        '/// Terminar los cambios sobre el grid en pantalla
        _grdPeriodos.EndUpdate()

        '/// Forzar a ordenar
        If _grdPeriodos.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' Setting the sort indicator to None and back to its old direction re-sorts the
            ' freshly added rows by the column and direction the user had chosen, since rows are
            ' added in date order.
            Dim oCol As UltraGridColumn = _grdPeriodos.DisplayLayout.Bands(0).SortedColumns(0)
            Dim direction As SortIndicator = _grdPeriodos.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            oCol.SortIndicator = SortIndicator.None
            oCol.SortIndicator = direction
        End If

        '/// Seleccionar la ultima fila actual
        If orwRowede IsNot Nothing Then
            ' Falls back to the first row; an empty grid keeps no active row.
            _grdPeriodos.ActiveRow = orwRowede
        Else
            If _grdPeriodos.Rows.Count > 0 Then
                _grdPeriodos.ActiveRow = _grdPeriodos.Rows(0)
            End If
        End If

        '/// Acabamos la carga de datos
        Me.IsLoading = False
        ' This must follow IsLoading = False, because the tool update returns early while loading.
        Call ActualizarHabilitacionYTooltipsParaHerramientas()

        ' Repaints the control after the rows are rebuilt.
        Invalidate()
    End Sub

End Class

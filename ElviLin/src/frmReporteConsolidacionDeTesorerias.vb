' Collects the company groups, companies, page orientation and negative-colour option for a
' treasury consolidation report, then builds the report on a background thread and shows a
' preview. The constructor stores the previously checked groups and companies and runs the setup
' steps in a fixed order, so both lists start with those checks restored. Checking a group
' rebuilds the company list from every checked group and keeps the checks of companies that stay
' in it. EsInitializado is turned off while a list is being filled, so check events raised during
' the fill do not trigger another rebuild. Aceptar starts a worker, blocks on a modal wait screen
' that the worker closes, and then reads the worker's result to show either the preview or an
' error.
#Region " Imports "

Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports MimeNix

Imports RalvoNia.AyudaGeneral.CapturaDeMensajes

Imports MitaVo.SoporteDeIdiomas
Imports GTAccesoCapaDatosSoporte.SoporteEmpresas
Imports QuameDor.ComponenteExtender
Imports QuameDor
Imports PerpetuumSoft.Reporting.Data
Imports PerpetuumSoft.Reporting.Components
Imports PerpetuumSoft.Reporting.DOM

#End Region

Public Class frmReporteConsolidacionDeTesorerias

#Region " Miembros "

    ''' <summary>
    ''' Groups that should start checked, matched by ItemID when the group list is built; ID -99
    ''' stands for the entry holding companies without a group.
    ''' </summary>
    Private _lsGrupoDeEmpresaCheckedItem As List(Of RalvoNia.SimpleItemCheckList) = Nothing
    ''' <summary>
    ''' Companies that should stay checked, matched by Idempresa in LlevarEmpresas; replaced with
    ''' the current company checks each time a group is toggled.
    ''' </summary>
    Private _lsEmpresaCheckedItem As List(Of RalvoNia.SimpleItemCheckList) = Nothing

#End Region

#Region " Propiedades "

#End Region

#Region " Constructores "

    Public Sub New(ByVal lsGrupoDeEmpresaCheckedItem As List(Of RalvoNia.SimpleItemCheckList), ByVal lsEmpresaCheckedItem As List(Of RalvoNia.SimpleItemCheckList))

        Me.InitializeComponent()

        'Pantalla general para ser editada o solo para ver sus datos
        Me.ModoPantalla = enModoPantalla.AppParams

        ' Both lists must be stored before InicializarControles, because the group and company
        ' fills take their initial check states from them.
        _lsGrupoDeEmpresaCheckedItem = lsGrupoDeEmpresaCheckedItem
        _lsEmpresaCheckedItem = lsEmpresaCheckedItem

        ' Order matters: ModoPantalla is set before InicializarControlesPosicion, which enables
        ' the combos only in AppParams mode, and the check handler is attached before the lists
        ' are filled, with EsInitializado guarding it during the fill.
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarCamposTitulos()
        Me.InicializarValidacion()

        ' The fill methods already toggle this flag; setting it here leaves the screen ready, so
        ' later user checks on a group rebuild the company list.
        Me.EsInitializado = True

    End Sub

#End Region

#Region " Inicializaciones "

    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True
        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard
        Me.Header = TomarTexto(28200) 'Reportes de Consolidacion de Tesorerias
        Me.HeaderImage = My.Resources.ReportesConsolidacionDeTesorerias_48x48
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        'Fuentes
        Dim fuenteCampos As Font = Nothing
        Dim camposAltura As Integer = -1
        Dim camposTextoTamano As Integer = -1
        Dim comboItemAltura As Integer = -1

        fuenteCampos = DorraVik.SchemaFuente.FuenteCamposContenido
        camposAltura = DorraVik.SchemaFuente.CampoTamano
        camposTextoTamano = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        comboItemAltura = DorraVik.SchemaFuente.CampoTamanoItem

        Me.cboGrupoDeEmpresa.Font = fuenteCampos
        Me.cboEmpresas.Font = fuenteCampos
        Me.cboOrientacion.Font = fuenteCampos
        Me.cboColoresNegativos.Font = fuenteCampos

        Me.cboGrupoDeEmpresa.HeightFixed = camposAltura
        Me.cboEmpresas.HeightFixed = camposAltura
        Me.cboOrientacion.HeightFixed = camposAltura
        Me.cboColoresNegativos.HeightFixed = camposAltura

        Me.cboGrupoDeEmpresa.ItemHeight = comboItemAltura
        Me.cboEmpresas.ItemHeight = comboItemAltura
        Me.cboOrientacion.ItemHeight = comboItemAltura
        Me.cboColoresNegativos.ItemHeight = comboItemAltura
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim camposIncrementoVerticalConCabecera As Integer = -1
        Dim altoDeBotones As Integer = -1
        Dim yOffSet As Integer = -1
        Dim xOffSet As Integer = -1
        ' Column width stays at 250 if the row-height preference matches none of the three cases
        ' below.
        Dim ObtenerAnchoDeElementosSegunPreferencia As Integer = 250
        Dim cabecera As Integer = -1
        Dim permitirConnect As Boolean = False

        'PreferenciaControles

        Select Case AlroVio.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila
            ' For example, a Normal preference gives 225, so the group and company combos are 2 ×
            ' 225 plus one horizontal gap wide, spanning the two half-width combos on the third
            ' row.
            Case AlroVio.enAlturaDeLaFila.Pequeno : ObtenerAnchoDeElementosSegunPreferencia = 200
            Case AlroVio.enAlturaDeLaFila.Normal : ObtenerAnchoDeElementosSegunPreferencia = 225
            Case AlroVio.enAlturaDeLaFila.Grande : ObtenerAnchoDeElementosSegunPreferencia = 250
        End Select

        'Controles
        cabecera = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        ' The border value is also used as the left margin, doubled, for every control in the
        ' first column.
        yOffSet = DorraVik.SchemaFuente.PantallaBorde
        xOffSet = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        camposIncrementoVerticalConCabecera = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        altoDeBotones = DorraVik.SchemaFuente.BotoneHeight
        ' The combos are editable only in AppParams mode, which the constructor sets before this
        ' runs.
        permitirConnect = Me.ModoPantalla = enModoPantalla.AppParams

        'BoxGrupoDeEmpresa
        Me.cboGrupoDeEmpresa.Top = cabecera
        Me.cboGrupoDeEmpresa.Left = yOffSet * 2
        Me.cboGrupoDeEmpresa.Width = ObtenerAnchoDeElementosSegunPreferencia * 2 + xOffSet
        Me.cboGrupoDeEmpresa.Enabled = permitirConnect

        'BoxEmpresas
        Me.cboEmpresas.Top = cabecera + camposIncrementoVerticalConCabecera
        Me.cboEmpresas.Left = yOffSet * 2
        Me.cboEmpresas.Width = ObtenerAnchoDeElementosSegunPreferencia * 2 + xOffSet
        Me.cboEmpresas.Enabled = permitirConnect


        'BoxOrientacion
        Me.cboOrientacion.Top = cabecera + camposIncrementoVerticalConCabecera * 2
        Me.cboOrientacion.Left = yOffSet * 2
        Me.cboOrientacion.Width = ObtenerAnchoDeElementosSegunPreferencia
        Me.cboOrientacion.Enabled = permitirConnect

        'BoxSalsoNegativo
        Me.cboColoresNegativos.Top = cabecera + camposIncrementoVerticalConCabecera * 2
        ' The negative-colour combo sits on the same row as orientation, one gap to its right, so
        ' the two half-width combos line up under the full-width ones.
        Me.cboColoresNegativos.Left = Me.cboOrientacion.Left + Me.cboOrientacion.Width + xOffSet
        Me.cboColoresNegativos.Width = ObtenerAnchoDeElementosSegunPreferencia
        Me.cboColoresNegativos.Enabled = permitirConnect

        ' Width is two borders of margin on each side plus the full-width row: with width 225,
        ' border b and gap g, this gives 4b + 450 + g.
        Me.Width = (yOffSet * 4) + (ObtenerAnchoDeElementosSegunPreferencia * 2) + (xOffSet * 1)
        ' Height runs to the bottom of the last row, then adds the button strip and three border
        ' margins.
        Me.Height = Me.cboColoresNegativos.Top + Me.cboColoresNegativos.Height + altoDeBotones + (yOffSet * 3)
    End Sub

    Private Sub InicializarCamposTitulos()
        ' The text IDs here are the same ones passed to the validators in InicializarValidacion.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboGrupoDeEmpresa, TomarTexto(12031), True) 'Nombre grupo empresa
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEmpresas, TomarTexto(10018), True) 'Nombre de la empresa
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboOrientacion, TomarTexto(66403), True) 'Orientacion
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboColoresNegativos, TomarTexto(66404), True) 'Valores Negativos en Rojo
    End Sub

    Private Sub InicializarValidacion()
        ' The two check-list combos get CampoValidacionComboBoxCheck and the two drop-downs get
        ' CampoValidacionComboBoxDropDownList; Validar runs all four.
        CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cboGrupoDeEmpresa, 12031, True), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cboEmpresas, 10018, True), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboOrientacion, 66403, False), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboColoresNegativos, 66404, False), True)
    End Sub


    Private Sub InicializarEventosDePantalla()
        ' Only the group combo has a check handler; company checks are just read when the report
        ' is created.
        AddHandler Me.cboGrupoDeEmpresa.OnItemCheck, AddressOf Me._cboGrupoDeEmpresaOnItemCheck
    End Sub

    Private Sub InicializarControles()
        ' Groups must be filled before companies, because LlevarEmpresas builds the company list
        ' from the checked groups.
        Me.InicializarVarias()
        Me.InicializarGrupoDeEmpresas()
        Me.InicializarEmpresas()
        Me.InicializarOrientacion()
        Me.InicializarSaldoNegativo()
    End Sub

    Private Sub InicializarVarias()

    End Sub

    Private Sub InicializarOrientacion()
        Me.cboOrientacion.BeginUpdate()
        Me.cboOrientacion.Clear()
        ' The tags 0 and 1 become False and True through CBool in
        ' ManejarCrearReporteDeConsolidacionDeTesorerias and are passed as bEsVertical; index 0
        ' makes Horizontal the default.
        Me.cboOrientacion.AgregarItem(New RalvoNia.SimpleItem(66606, TomarTexto(66606), 0, False))     'Horizontal
        Me.cboOrientacion.AgregarItem(New RalvoNia.SimpleItem(66607, TomarTexto(66607), 1, True))      'Vertical
        Me.cboOrientacion.EndUpdate()
        Me.cboOrientacion.SelectedIndex = 0
    End Sub

    Private Sub InicializarSaldoNegativo()
        Me.cboColoresNegativos.BeginUpdate()
        Me.cboColoresNegativos.Clear()
        ' As with orientation, tag 0 becomes False and tag 1 becomes True through CBool; index 0
        ' makes False the default.
        Me.cboColoresNegativos.AgregarItem(New RalvoNia.SimpleItem(RalvoNia.AyudaGeneral.ObtenerBooleanComoIdiomaID(False), RalvoNia.AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
        Me.cboColoresNegativos.AgregarItem(New RalvoNia.SimpleItem(RalvoNia.AyudaGeneral.ObtenerBooleanComoIdiomaID(True), RalvoNia.AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
        Me.cboColoresNegativos.EndUpdate()
        Me.cboColoresNegativos.SelectedIndex = 0
    End Sub

    Private Sub InicializarGrupoDeEmpresas()
        Dim item As RalvoNia.SimpleItemCheckList = Nothing
        Dim empColGrupoDeEmpresas As CysaTo.CollectionClasses.EmpresaCollection
        Dim grupoEmpresaCol As CysaTo.CollectionClasses.GrupoEmpresaCollection
        Dim grupoEmpresa As CysaTo.EntityClasses.GrupoEmpresaEntity
        Dim enEstado As Boolean

        grupoEmpresaCol = Nothing
        empColGrupoDeEmpresas = Nothing
        grupoEmpresa = Nothing
        enEstado = False

        Me.cboGrupoDeEmpresa.NroItemsMostrar = 8
        Me.cboGrupoDeEmpresa.ItemTodosMostrar = False
        ' The "all" entry is hidden while filling and shown at the end only if the combo has
        ' items.
        Me.cboGrupoDeEmpresa.ItemTodosTexto = "[" & TomarTexto(17000) & "]"

        ' This keeps the OnItemCheck handler from calling LlevarEmpresas while items are being
        ' added with their check states.
        Me.EsInitializado = False

        ' Companies without a group are kept as the tag of the -99 entry, and LlevarEmpresas reads
        ' them from there.
        empColGrupoDeEmpresas = ObtenerEmpresasSinGrupo(AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)
        grupoEmpresaCol = ObtenerGruposEmpresasTieneEmpresasParaUsuario(AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)

        Me.cboGrupoDeEmpresa.BeginUpdate()

        Me.cboGrupoDeEmpresa.Clear()

        ' The -99 entry is added only when such companies exist, and is checked if -99 is in the
        ' initial group list.
        If empColGrupoDeEmpresas.Count > 0 Then

            enEstado = False
            For Each item In Me._lsGrupoDeEmpresaCheckedItem
                If item.ItemID = -99 Then
                    enEstado = True
                    Exit For
                End If
            Next
            Me.cboGrupoDeEmpresa.AgregarItem(New RalvoNia.SimpleItemCheckList(28600, TomarTexto(28600), -99, enEstado, empColGrupoDeEmpresas))   '(sin_grupo)

        End If

        For Each grupoEmpresa In grupoEmpresaCol
            enEstado = False
            For Each item In Me._lsGrupoDeEmpresaCheckedItem
                If item.ItemID = grupoEmpresa.IdgrupoEmpresa Then
                    enEstado = True
                    Exit For
                End If
            Next

            ' Real groups use text ID -1 with their own name as the text, and tag the group
            ' entity, which LlevarEmpresas uses to list its companies.
            Me.cboGrupoDeEmpresa.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, grupoEmpresa.NombreGrupoEmpresa, grupoEmpresa.IdgrupoEmpresa, enEstado, grupoEmpresa))
        Next
        Me.cboGrupoDeEmpresa.ItemTodosMostrar = (Me.cboGrupoDeEmpresa.ItemCount(False) > 0)
        Me.cboGrupoDeEmpresa.EndUpdate()

        Me.EsInitializado = True
    End Sub

    Private Sub InicializarEmpresas()

        Me.cboEmpresas.NroItemsMostrar = 8
        Me.cboEmpresas.ItemTodosMostrar = False
        Me.cboEmpresas.ItemTodosTexto = "[" & TomarTexto(17000) & "]"

        ' Runs while the group combo already holds its initial checks, so the starting company
        ' list and its checks both come from the constructor arguments.
        Me.LlevarEmpresas()
    End Sub

#End Region

#Region " Eventos "

#Region " Eventos de del controlador "

    Private Sub _cboGrupoDeEmpresaOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        If Me.EsInitializado Then
            ' The current company checks are saved before the rebuild, so companies that remain in
            ' the list keep their check, while companies of an unchecked group drop out.
            _lsEmpresaCheckedItem = Me.cboEmpresas.CheckedItems

            Me.LlevarEmpresas()
        End If
    End Sub

#End Region

#End Region

#Region " Metodos "

    Private Sub LlevarEmpresas()

        Dim item As RalvoNia.SimpleItemCheckList = Nothing
        Dim empresaColGrupoDeEmpresas As CysaTo.CollectionClasses.EmpresaCollection
        Dim grupoEmpresa As CysaTo.EntityClasses.GrupoEmpresaEntity
        Dim empresa As CysaTo.EntityClasses.EmpresaEntity
        Dim enEstado As Boolean

        empresaColGrupoDeEmpresas = Nothing
        grupoEmpresa = Nothing
        empresa = Nothing
        enEstado = False

        ' Blocks the group check handler while the company list is refilled.
        Me.EsInitializado = False

        ' Keyed by company name, so a company reached through two checked groups appears once and
        ' the list comes out in name order: for example, groups {X, Y} and {Y, Z} give X, Y, Z. Of
        ' two companies sharing a name, only the first one found is kept.
        Dim lstrCompletaGrupoEmpresas As New SortedList(Of String, CysaTo.EntityClasses.EmpresaEntity)

        'COMPLETAR LA RECOLECCION DE EMPRESAS
        For Each item In Me.cboGrupoDeEmpresa.CheckedItems
            ' The tag type depends on the entry: -99 carries an EmpresaCollection and any other
            ' entry carries a GrupoEmpresaEntity, as set in InicializarGrupoDeEmpresas.
            If item.ItemID = -99 Then
                empresaColGrupoDeEmpresas = item.ItemTag
                For Each empresa In empresaColGrupoDeEmpresas
                    If Not lstrCompletaGrupoEmpresas.ContainsKey(empresa.NombreEmpresa) Then
                        lstrCompletaGrupoEmpresas.Add(empresa.NombreEmpresa, empresa)
                    End If
                Next
            Else
                grupoEmpresa = item.ItemTag
                For Each empresa In grupoEmpresa.GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa(False)
                    If Not lstrCompletaGrupoEmpresas.ContainsKey(empresa.NombreEmpresa) Then
                        lstrCompletaGrupoEmpresas.Add(empresa.NombreEmpresa, empresa)
                    End If

                Next
            End If
        Next

        Me.cboEmpresas.BeginUpdate()

        Me.cboEmpresas.Clear()

        ' The "all" entry is shown only when at least one company was collected.
        Me.cboEmpresas.ItemTodosMostrar = (lstrCompletaGrupoEmpresas.Count > 0)

        For Each empresa In lstrCompletaGrupoEmpresas.Values

            enEstado = False
            ' The check is restored by matching company IDs against the saved list.
            For Each item In Me._lsEmpresaCheckedItem
                If item.ItemID = empresa.Idempresa Then
                    enEstado = True
                    Exit For
                End If
            Next

            Me.cboEmpresas.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, empresa.NombreEmpresa, empresa.Idempresa, enEstado, empresa))
        Next
        Me.cboEmpresas.EndUpdate()

        Me.EsInitializado = True
    End Sub

#Region " Overridables "

    Protected Overrides Function Validar() As Boolean
        Dim result As Boolean = True

        ' Only first-level field validation is run, over the validators registered in
        ' InicializarValidacion.
        result = Me.CampoValidacionValidarPrimerNivel()

        Return result
    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim result As Boolean = True
        ' Returns False when the report could not be created; the user has already been shown the
        ' error.
        result = Me.ManejarCrearReporteDeConsolidacionDeTesorerias()
        Return result
    End Function

#End Region

#Region "Reportes"
    Private Function ManejarCrearReporteDeConsolidacionDeTesorerias() As Boolean
        Dim result As Boolean = True
        Dim oFormEspera As frmEspera = Nothing
        Dim oThreadCrearReporteDeConsolidacionDeTesorerias As ThreadCrearReporteDeConsolidacionDeTesorerias = Nothing
        Dim rpVistaPrevia As frmReporteVistaPrevia = Nothing
        Dim msj As String = String.Empty
        Dim tComenzarAImprimirDetalle As System.Threading.Thread = Nothing

        Try

            ' The wait screen is created first because the worker receives it and closes it when
            ' done.
            oFormEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(66008)) 'Este proceso puede tomar varios minutos...

            ' The report inputs are read on the UI thread before the worker starts: the checked
            ' companies and the CBool of each selected item's tag.
            oThreadCrearReporteDeConsolidacionDeTesorerias = New ThreadCrearReporteDeConsolidacionDeTesorerias(oFormEspera, _
                                                        Me.cboEmpresas.CheckedItems, CBool(Me.cboOrientacion.SelectedItem.ItemTag), CBool(Me.cboColoresNegativos.SelectedItem.ItemTag))

            'Instancio el thread y lo ejecuto
            tComenzarAImprimirDetalle = New Threading.Thread(AddressOf oThreadCrearReporteDeConsolidacionDeTesorerias.IniciarThread)
            ' The thread is started before ShowDialog, which blocks until the worker calls MataMe;
            ' if the worker ends before the dialog appears, the dialog closes as soon as it is
            ' shown.
            tComenzarAImprimirDetalle.Start()

            'Muestro mensaje de espera
            oFormEspera.ShowDialog(Me)

            ' The worker calls MataMe only after EjecutarTarea returns, so the outcome and the
            ' report data are set by the time the dialog closes.
            If oThreadCrearReporteDeConsolidacionDeTesorerias.BaseThreadExitoso Then

                ' The preview receives the slot, name and date left by the worker.
                rpVistaPrevia = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteConsolidacionDeTesorerias, oThreadCrearReporteDeConsolidacionDeTesorerias.ReportSlot, oThreadCrearReporteDeConsolidacionDeTesorerias.NombreDeReporte, oThreadCrearReporteDeConsolidacionDeTesorerias.FechaDeReporte)

                rpVistaPrevia.ShowDialog(Me)
            Else
                ' The worker's error text is placed two line breaks below the message built from
                ' text 67601.
                msj = Environment.NewLine & Environment.NewLine & oThreadCrearReporteDeConsolidacionDeTesorerias.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(67601, msj), frmMsgBox.enMsgBoxTipo.Error)
                result = False
            End If
        Catch ex As Exception
            ' Exceptions raised on this thread, such as in setup or in showing the preview, are
            ' reported the same way, using the innermost exception message.
            msj = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(67601, msj), frmMsgBox.enMsgBoxTipo.Error)
            result = False
        Finally
            ' The forms are disposed here on every path; errors from Dispose are swallowed so they
            ' cannot replace the result.
            tComenzarAImprimirDetalle = Nothing
            oThreadCrearReporteDeConsolidacionDeTesorerias = Nothing

            If oFormEspera IsNot Nothing Then
                Try
                    oFormEspera.Dispose()
                    oFormEspera = Nothing
                Catch
                End Try
            End If

            If rpVistaPrevia IsNot Nothing Then
                Try
                    rpVistaPrevia.Dispose()
                    rpVistaPrevia = Nothing
                Catch
                End Try
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Worker that holds the report inputs and outputs; the UI reads the outputs only after the
    ''' wait screen has closed.
    ''' </summary>
    Private Class ThreadCrearReporteDeConsolidacionDeTesorerias
        Inherits RalvoNia.BaseThread

#Region "Miembros"
        Private _frmEspera As frmEspera = Nothing
        Private _lsEmpresa As List(Of RalvoNia.SimpleItemCheckList) = Nothing
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False
        Private _strNombreDeReporte As String = String.Empty
        ''' <summary>
        ''' Holds Date's default value until the report call fills it.
        ''' </summary>
        Private _dtFechaDeReporte As Date = Nothing
        Private _reportSlot As ReportSlot = Nothing
#End Region

#Region "Constructor"
        ''' <summary>
        ''' Only stores the inputs; no work is done until IniciarThread runs on the new thread.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, _
                        ByVal lsEmpresa As List(Of RalvoNia.SimpleItemCheckList), _
                        ByVal bEsVertical As Boolean, _
                        ByVal bColoresNegativos As Boolean)

            Me._frmEspera = frmEspera
            Me._lsEmpresa = lsEmpresa
            Me._bEsVertical = bEsVertical
            Me._bColoresNegativos = bColoresNegativos
        End Sub
#End Region

#Region "Metodos"
        ''' <summary>
        ''' Entrada del hilo: crea el reporte de consolidacion de tesorerias con los datos tomados
        ''' en el constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' The lambda assigns the _reportSlot field and passes the name and date fields to the
            ' report call; the properties below return whatever those fields hold after this call.
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteConsolidacionDeEmpresa.CrearReporteConsolidacion(_lsEmpresa, _strNombreDeReporte, _dtFechaDeReporte, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Read only after the thread has finished, from the UI thread.
        ''' </summary>
        Public ReadOnly Property NombreDeReporte As String
            Get
                Return Me._strNombreDeReporte
            End Get
        End Property

        Public ReadOnly Property FechaDeReporte As Date
            Get
                Return Me._dtFechaDeReporte
            End Get
        End Property

        Public ReadOnly Property ReportSlot As ReportSlot
            Get
                Return Me._reportSlot
            End Get
        End Property
#End Region

    End Class
#End Region

#End Region

End Class

' Shows a single change-log entry in a read-only window: date, user, area, action type, the name
' of the affected item as it is loaded now, and the action detail. The constructor stores the
' entry and a flag, then runs the initializers in a fixed order. Fonts and sizes are set first,
' then positions, then the data. Only after the data is filled does PosicionII switch the action
' box to auto-height and recompute the form height. When the flag is set, an option button (F7)
' opens a modal list of every log for the same area and item.
Imports CysaTo.EntityClasses

Imports QuameDor

Imports DorraVik
Imports DorraVik.SchemaFuente
Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporte.FuncionesGlobales
Imports RalvoNia
Imports MitaVo

Public Class frmLogDetalles
    Inherits ElviLin.frmBase

    ''' <summary>
    ''' Entry being shown; may be Nothing, in which case every field is left blank by
    ''' InicializarVarias.
    ''' </summary>
    Private _log As ChangeLogEntity = Nothing
    ''' <summary>
    ''' When True, InicializarPantalla adds the option-1 button that opens the log list for this
    ''' entry's item.
    ''' </summary>
    Private _bMostrarListaLogs As Boolean = False

    ''' <summary>
    ''' The order of the initializer calls matters: InicializarControles must load the text before
    ''' InicializarControlesPosicionII auto-sizes txtAccion, and both field flags must be assigned
    ''' before InicializarPantalla reads _bMostrarListaLogs.
    ''' </summary>
    Public Sub New(ByVal log As ChangeLogEntity, ByVal bMostrarListaLogs As Boolean)

        InitializeComponent()

        _log = log
        _bMostrarListaLogs = bMostrarListaLogs

        ' The form opens in update mode even though every field is disabled later in
        ' InicializarControlesPosicion.
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Actualizar

        Me.InicializarPantalla()

        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarControlesPosicionII()
        Me.InicializarCamposTitulos()
        Me.InicializarValidacion()

        ' Marked as initialized only after all setup steps have run.
        Me.EsInitializado = True

    End Sub

#Region " Inicializar controles: presentación "

    Private Sub InicializarPantalla()

        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Me.Header = SoporteDeIdiomas.TomarTexto(42201)

        Me.HeaderImage = My.Resources.LogsDetalles_48x48

        If _bMostrarListaLogs Then

            ' Registers option button 1 with the F7 key; selecting it reaches OpcionSelected with
            ' iNroDeOpcion = 1.
            Me.SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, SoporteDeIdiomas.TomarTexto(43000), Keys.F7)

        End If

    End Sub

    Private Sub InicializarControlesPresentacionVisual()

        Dim oFuenteCampo As Font = Nothing
        Dim iCampoTamano As Integer = -1
        Dim iCampoTamanoTexto As Integer = -1
        Dim iCampoTamanoItem As Integer = -1

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        oFuenteCampo = DorraVik.SchemaFuente.FuenteCamposContenido
        iCampoTamano = DorraVik.SchemaFuente.CampoTamano
        iCampoTamanoTexto = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        iCampoTamanoItem = DorraVik.SchemaFuente.CampoTamanoItem

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Me.txtFecha.Font = oFuenteCampo
        Me.txtUsuario.Font = oFuenteCampo
        Me.txtArea.Font = oFuenteCampo
        Me.txtTipo.Font = oFuenteCampo
        Me.txtActualConcepto.Font = oFuenteCampo
        Me.txtAccion.Font = oFuenteCampo

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Me.txtFecha.Height = iCampoTamano
        Me.txtUsuario.Height = iCampoTamano
        Me.txtArea.Height = iCampoTamano
        Me.txtTipo.Height = iCampoTamano
        Me.txtActualConcepto.Height = iCampoTamano
        Me.txtAccion.Height = iCampoTamano

        ' Gives the action box room for three lines of larger text or four of smaller text, plus
        ' 8. For example, a text size of 14 gives 8 + 42 = 50 and a size of 10 gives 8 + 40 = 48.
        ' This height only sizes the first layout pass, because InicializarControlesPosicionII
        ' later switches the box to auto-height.
        If iCampoTamanoTexto > 12 Then
            Me.txtAccion.Height = 8 + (iCampoTamanoTexto * 3)
        Else
            Me.txtAccion.Height = 8 + (iCampoTamanoTexto * 4)
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    End Sub

#End Region

#Region " Inicializar controles: Posición "


    Private Sub InicializarControlesPosicion()

        Dim iBordeVert As Integer = -1
        Dim iBordeHorz As Integer = -1
        Dim iControlesIncrHorz As Integer = -1
        Dim iControlesIncrVert As Integer = -1
        Dim iControlesHeight As Integer = -1

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim iCampoAnchoStandard As Integer
        Dim iAnchoCampo1ColV2 As Integer
        Dim iControl3Top As Integer
        Dim bControlesUltimoEnabled As Boolean
        Dim oControl1 As Control
        Dim oControl2 As Control

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        iControl3Top = (Me.PantallaBackgroundPaint.CabeceraLineaTope _
                     + DorraVik.SchemaFuente.PantallaBorde _
                     + DorraVik.SchemaFuente.CamposTitulosFuenteTamano)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        iBordeHorz = DorraVik.SchemaFuente.PantallaBorde
        iControlesIncrHorz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        iControlesIncrVert = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        iControlesHeight = DorraVik.SchemaFuente.BotoneHeight

        ' Every field uses a fixed 300-pixel column width, regardless of the font settings.
        iCampoAnchoStandard = 300
        ' All fields are disabled, so the form only displays the entry.
        bControlesUltimoEnabled = False
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Me.txtFecha.Top = iControl3Top
        Me.txtFecha.Left = (iBordeHorz * 2)
        Me.txtFecha.Width = iCampoAnchoStandard
        Me.txtFecha.Enabled = bControlesUltimoEnabled

        Me.txtUsuario.Top = iControl3Top
        ' Second column position. For example, with a border of 10 and a gap of 8, txtFecha sits
        ' at 20 with width 300, so txtUsuario starts at 20 + 300 + 8 = 328.
        Me.txtUsuario.Left = (Me.txtFecha.Left + Me.txtFecha.Width + iControlesIncrHorz)
        Me.txtUsuario.Width = iCampoAnchoStandard
        Me.txtUsuario.Enabled = bControlesUltimoEnabled

        Me.txtArea.Top = (iControl3Top + iControlesIncrVert)
        Me.txtArea.Left = (iBordeHorz * 2)
        Me.txtArea.Width = iCampoAnchoStandard
        Me.txtArea.Enabled = bControlesUltimoEnabled

        Me.txtTipo.Top = (iControl3Top + iControlesIncrVert)
        Me.txtTipo.Left = (Me.txtArea.Width + Me.txtArea.Left + iControlesIncrHorz)
        Me.txtTipo.Width = iCampoAnchoStandard
        Me.txtTipo.Enabled = bControlesUltimoEnabled

        ' Rows advance by iControlesIncrVert, so concept is the third row and action (below) the
        ' fourth.
        Me.txtActualConcepto.Top = (iControl3Top + iControlesIncrVert * 2)
        Me.txtActualConcepto.Left = (iBordeHorz * 2)
        ' Spans both columns and the gap between them. With the example numbers that is 300 * 2 +
        ' 8 = 608, ending at 628.
        Me.txtActualConcepto.Width = (iCampoAnchoStandard * 2) + iControlesIncrHorz
        Me.txtActualConcepto.Enabled = bControlesUltimoEnabled

        Me.txtAccion.Top = (iControl3Top + iControlesIncrVert * 3)
        Me.txtAccion.Left = (iBordeHorz * 2)
        Me.txtAccion.Width = (iCampoAnchoStandard * 2) + iControlesIncrHorz
        Me.txtAccion.Enabled = bControlesUltimoEnabled

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Me.Width = (iBordeHorz * 4) + (iCampoAnchoStandard * 2) + (iControlesIncrHorz * 1)
        ' Preliminary height that leaves room for the button row below the action box; it is
        ' recomputed in InicializarControlesPosicionII.
        Me.Height = Me.txtAccion.Top + Me.txtAccion.Height + iControlesHeight + (iBordeHorz * 3)

    End Sub
    Private Sub InicializarControlesPosicionII()

        Dim iBordeVert As Integer = -1
        Dim iControlesHeight As Integer = -1

        ' The vertical border uses the same PantallaBorde value as the horizontal border in
        ' InicializarControlesPosicion.
        iBordeVert = DorraVik.SchemaFuente.PantallaBorde

        iControlesHeight = DorraVik.SchemaFuente.BotoneHeight

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Me.txtAccion.AutoSizeHeight = True
        Me.Height = Me.txtAccion.Top + Me.txtAccion.Height + iControlesHeight + (iBordeVert * 3)

    End Sub

#End Region

#Region " Inicializar controles: datos "

    Private Sub InicializarCamposTitulos()

        ' Each caption reuses the same language text ID that is given to the matching validator in
        ' InicializarValidacion.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFecha, SoporteDeIdiomas.TomarTexto(12016))
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtUsuario, SoporteDeIdiomas.TomarTexto(42400))
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtArea, SoporteDeIdiomas.TomarTexto(12005), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtActualConcepto, SoporteDeIdiomas.TomarTexto(42402), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtTipo, SoporteDeIdiomas.TomarTexto(12017), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtAccion, SoporteDeIdiomas.TomarTexto(42401), False)

    End Sub

#End Region

#Region " Inicializar validación "

    Private Sub InicializarValidacion()

        ' The maximum lengths are 100 for date and user, 500 for area, concept and type, and 1000
        ' for the multiline action box.
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.sCadEstandard, Me.txtFecha, 12016, False, 100), True)
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.sCadEstandard, Me.txtUsuario, 42400, False, 100), True)
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.sCadEstandard, Me.txtArea, 12005, False, 500), True)
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.sCadEstandard, Me.txtActualConcepto, 42402, False, 500), True)
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.sCadEstandard, Me.txtTipo, 12017, False, 500), True)
        Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.sCadEstandard, Me.txtAccion, 42401, False, 1000), True)

    End Sub

#End Region

#Region " Inicializar eventos "

    ''' <summary>
    ''' No screen events are wired for this form.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

    End Sub

#End Region

#Region " Inicializar controles: Varios "

    Private Sub InicializarControles()

        Me.InicializarVarias()

    End Sub

    Private Sub InicializarVarias()

        Dim oAfectado As Object = Nothing

        ' With no entry, all six text boxes are cleared instead of read.
        If Not _log Is Nothing Then

            ' The date is shown as a long date with time through CalendarioInfo.
            Me.txtFecha.Text = CalendarioInfo.ObtenerFechaLargoYTiempo(_log.FechaCambioChangeLog)
            Me.txtUsuario.Text = _log.Usuario.NombreUsuario
            ' Area and action-type names are not stored as text; they are language text IDs held
            ' on the related entities and resolved through SoporteDeIdiomas.
            Me.txtArea.Text = SoporteDeIdiomas.TomarTexto(_log.ChangeLogArea.IdidiomaChangeLogArea)
            Me.txtTipo.Text = SoporteDeIdiomas.TomarTexto(_log.ChangeLogAccionTipo.IdidiomaChangeLogAccionTipo)

            ' The area decides which lookup loads the affected record by IditemChangeLog and which
            ' property of it is shown, either a name or a concept. The value displayed is the
            ' record as loaded now, not as it was when logged. For an area without a Case branch,
            ' txtActualConcepto is left as it is.
            Select Case _log.IdchangeLogArea

                Case enDBChangeLogArea.Apunte
                    oAfectado = SoporteApunte.ObtenerApunte(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, ApunteEntity).ConceptoApunte

                Case enDBChangeLogArea.CampoDeUsuarioClienteMaster
                    oAfectado = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosClienteMaster(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, UsuarioCamposClienteMasterEntity).NombreUsuarioCamposClienteMaster

                Case enDBChangeLogArea.CampoDeUsuarioEmpresaMaster
                    oAfectado = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosEmpresaMaster(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, UsuarioCamposEmpresaMasterEntity).NombreUsuarioCamposEmpresaMaster

                Case enDBChangeLogArea.CampoDeUsuarioEntidadBancoMaster
                    oAfectado = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosEntidadBancoMaster(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, UsuarioCamposEntidadBancoMasterEntity).NombreUsuarioCamposEntidadBancoMaster

                Case enDBChangeLogArea.CampoDeUsuarioEntidadCajaMaster
                    oAfectado = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosEntidadCajaMaster(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, UsuarioCamposEntidadCajaMasterEntity).NombreUsuarioCamposEntidadCajaMaster

                Case enDBChangeLogArea.CampoDeUsuarioProveedorMaster
                    oAfectado = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosProveedorMaster(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, UsuarioCamposProveedorMasterEntity).NombreUsuarioCamposProveedorMaster

                Case enDBChangeLogArea.Cliente
                    oAfectado = SoporteClientes.ObtenerCliente(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, ClienteEntity).NombreCliente

                Case enDBChangeLogArea.Concepto
                    oAfectado = SoporteConceptos.ObtenerConcepto(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, ConceptoEntity).NombreConcepto

                Case enDBChangeLogArea.DiaNoLaborableMaster
                    oAfectado = SoporteDiaNoLaborable.ObtenerDiaNoLaborable(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, DiaNoLaborableMasterEntity).NombreDiaNoLaborableMaster

                Case enDBChangeLogArea.Empresa
                    oAfectado = SoporteEmpresas.ObtenerEmpresa(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, EmpresaEntity).NombreEmpresa

                Case enDBChangeLogArea.Entidad
                    oAfectado = SoporteEntidades.ObtenerEntidad(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, EntidadEntity).NombreEntidad

                Case enDBChangeLogArea.Plan
                    oAfectado = SoportePlanificaciones.ObtenerPlanificacion(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, PlanEntity).ConceptoPlan

                Case enDBChangeLogArea.Proveedor
                    oAfectado = SoporteProveedores.ObtenerProveedor(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, ProveedorEntity).NombreProveedor

                Case enDBChangeLogArea.Usuario
                    oAfectado = SoporteUsuarios.ObtenerUsuario(_log.IditemChangeLog)
                    Me.txtActualConcepto.Text = DirectCast(oAfectado, UsuarioEntity).NombreUsuario

            End Select

            ' The null state is tested on the field itself before DetalleChangeLog is read. A null
            ' detail becomes an empty string; otherwise the stored detail goes through
            ' TomarTextoParaChangeLog.
            If _log.TestCurrentFieldValueForNull(CysaTo.ChangeLogFieldIndex.DetalleChangeLog) Then
                Me.txtAccion.Text = String.Empty
            Else
                Me.txtAccion.Text = SoporteDeIdiomas.TomarTextoParaChangeLog(_log.DetalleChangeLog)
            End If

        Else

            Me.txtFecha.Text = String.Empty
            Me.txtUsuario.Text = String.Empty
            Me.txtArea.Text = String.Empty
            Me.txtActualConcepto.Text = String.Empty
            Me.txtTipo.Text = String.Empty
            Me.txtAccion.Text = String.Empty

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Exposes the entry passed to the constructor.
    ''' </summary>
    Public ReadOnly Property Log() As ChangeLogEntity
        Get
            Return _log
        End Get
    End Property

    ''' <summary>
    ''' Only option 1 is handled; other option numbers do nothing.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        Select Case iNroDeOpcion

            Case 1
                Me.ManejarVisualizarLogsDetalles()

        End Select

    End Sub

    Private Sub ManejarVisualizarLogsDetalles()

        Dim f As frmLogsVisualizar = Nothing

        ' Opens the log list filtered by this entry's area and item, passing False as the third
        ' argument. It is shown modally with this form as owner and disposed once closed. This
        ' path is reachable only when the option button was added, that is, when
        ' _bMostrarListaLogs was True.
        f = New frmLogsVisualizar(_log.IdchangeLogArea, _log.IditemChangeLog, False)
        f.ShowDialog(Me)
        f.Dispose()


    End Sub

    ''' <summary>
    ''' The body is empty, so as a Visual Basic Function it returns the default value False.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean

    End Function

    ''' <summary>
    ''' The body is empty, so as a Visual Basic Function it returns the default value False.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean

    End Function

End Class

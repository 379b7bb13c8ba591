' Shows the SMTP settings of the system preferences in a two-column grid and offers two tools: one
' opens the preferences editing form, the other sends a test email. The constructor builds the
' grid and subscribes to broadcasts, then ActualizarDataDelGridPreferencias fills it from the
' stored config items and tags each row with an enConfiguracion value. LlevarTexto later uses
' those tags to relabel rows when language, company or user changes. Opening a secondary form sets
' _frmActualPantalla and _actualPantallaAccion and broadcasts ActPlugInPantallaAbierta True, and
' _FormClosed undoes all three. The test email is built on the UI thread, sent by
' ThreadEnviarEmail on a worker thread while a modal wait form blocks, and reported once that form
' closes.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win
Imports Infragistics.Shared
Imports ElviLin
Imports MimeNix
Imports AlroVio
Imports RalvoNia
Imports DorraVik
Imports GTAccesoCapaDatosSoporte
Imports PerpetuumSoft.Reporting
Imports System.ComponentModel
Imports System.Threading
Imports CysaTo
Imports CysaTo.EntityClasses
Imports Quiksoft.EasyMail.SMTP
Imports TelsaTra
Imports MitaVo

Public Class ctrlPlugInConfiguracionPreferenciasDelSistema
    Inherits ctrlPlugInBase

#Region " Declaraciones de herramientas "

    ''' <summary>
    ''' Tool keys: they are registered with the base toolbar list, matched in HerramientaActivada,
    ''' and used as the target names when enablement and tooltips are refreshed.
    ''' </summary>
    Private Const HER_PreferenciasDeSistemaEditarPreferencias As String = "btnPreferenciasDeSistemaEditarPreferencias"
    Private Const HER_PreferenciasDeSistemaHacerPruebaEmail As String = "btnPreferenciasDeSistemaHacerPruebaEmail"

#End Region 'Declaraciones de herramientas

#Region " Declaraciones de controles "

    ''' <summary>
    ''' Created in InicializarGrids; the event wiring, the data load and the text and style
    ''' refreshes all dereference it without checking, so it must exist before any of them run.
    ''' </summary>
    Private _grdPreferencias As UltraGrid = Nothing

    ''' <summary>
    ''' Both keys name the UltraDataSource column and the grid column, so the grid layout attaches
    ''' to the bound data only while the two spellings match.
    ''' </summary>
    Private Const COL_Configuracion As String = "colConfiguracion"
    Private Const COL_Valor As String = "colValor"

#End Region 'Declaraciones de controles

#Region " Declaraciones de fondo de pantalla "

    ''' <summary>
    ''' Assigned to ControlBackgroundPaint, which paints the control's background.
    ''' </summary>
    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing

#End Region 'Declaraciones de fondo de pantalla

#Region " Declaraciones de administrador de pantallas "

    ''' <summary>
    ''' _FormClosed switches on this value. Editar triggers the reload check after the edit form
    ''' closes, and Nada is used for the validation message box, which needs no follow-up.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada = 0
        Editar = 2
    End Enum

    ''' <summary>
    ''' Holds the one secondary form tracked by this control, either the edit form or the validation
    ''' message box; _FormClosed disposes it and sets it back to Nothing.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region 'Declaraciones de administrador de pantallas

#Region " Declaraciones de preferencias de sistema "

    ''' <summary>
    ''' Identifies each grid row through its Tag, so relabelling and selection restore do not depend
    ''' on row position; this matters because the account row is not always present. Nada (0) means
    ''' no row to restore.
    ''' </summary>
    Private Enum enConfiguracion
        Nada
        SMTPServer
        SMTPPuerto
        SMTPAutentificacion
        SMTPCuenta
    End Enum

#End Region 'Declaraciones de preferencias de sistema

#Region " Declaraciones de threading "

    ''' <summary>
    ''' Carries the message data to a worker thread. The caller reads BaseThreadExitoso and MsjError
    ''' only after the wait form has closed.
    ''' </summary>
    Private Class ThreadEnviarEmail
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _from As Address = Nothing
        Private _lsRecipient As List(Of Recipient) = Nothing
        Private _strAsunto As String = String.Empty
        Private _strCuerpoEmail As String = String.Empty
        Private _lsArchivosAdjuntos As List(Of Attachment) = Nothing

        ''' <summary>
        ''' Stores the arguments only; nothing is sent until IniciarThread runs on the worker
        ''' thread.
        ''' </summary>
        Public Sub New( _
                            ByVal frmEspera As frmEspera, _
                            ByVal from As Address, _
                            ByVal lsRecipient As List(Of Recipient), _
                            ByVal strAsunto As String, _
                            ByVal strCuerpoEmail As String, _
                            ByVal lsArchivosAdjuntos As List(Of Attachment))

            _frmEspera = frmEspera
            _from = from
            _lsRecipient = lsRecipient
            _strAsunto = strAsunto
            _strCuerpoEmail = strCuerpoEmail
            _lsArchivosAdjuntos = lsArchivosAdjuntos

        End Sub

        ''' <summary>
        ''' Entrada del hilo: envia el correo de prueba por el servidor SMTP de las preferencias del
        ''' sistema, deja el resultado (o el mensaje de error) en BaseThread y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            Dim strMsjError As String = String.Empty
            Try
                ' The error text returned by the send is copied to MsjError even when the send
                ' reports success.
                BaseThreadExitoso = SoporteEmail.EnviarEmails(_from, _lsRecipient, _strAsunto, _strCuerpoEmail, _lsArchivosAdjuntos, strMsjError)
                MsjError = strMsjError
            Catch ex As Exception
                BaseThreadExitoso = False
                ' An exception counts as a failed send, and its message text from
                ' DALNENIAAyudaError becomes the error shown to the user.
                MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            End Try
            ' The success flag and error text are set before the wait form is told to close, so
            ' they are final when ShowDialog returns on the UI thread.
            BaseThreadCorriendo = False

            ' Si la pantalla de espera aun no se ha mostrado, MataMe solo deja la marca de cierre.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class

#End Region 'Declaraciones de threading

#Region " Inicializar Pantalla "

    ''' <summary>
    ''' Builds the control in a fixed order: tools, background, header images, broadcast handlers,
    ''' grid, events, then the first data load. EsInicializar is set only after all of that is done.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Dockeado en Fill por diseño
        Me.Dock = DockStyle.Fill

        ' Order matters. InicializarGrids must run before InicializarEventosDeControles and
        ' ActualizarDataDelGridPreferencias, because both use _grdPreferencias.
        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()

        InicializarGrids()
        InicializarControles()

        InicializarEventosDeControles()

        ' False because there is no previous selection on the first load, so the first row's name
        ' cell is activated.
        ActualizarDataDelGridPreferencias(False)

        'Marcamos el flag de inicialización
        EsInicializar = True

    End Sub

    ''' <summary>
    ''' Adds both tool keys to the base class list, so the toolbar knows which tools belong to this
    ''' plug-in.
    ''' </summary>
    Private Sub InicializarHerramientas()

        _lsToolbarElementKey.Add(ctrlPlugInConfiguracionPreferenciasDelSistema.HER_PreferenciasDeSistemaEditarPreferencias)
        _lsToolbarElementKey.Add(ctrlPlugInConfiguracionPreferenciasDelSistema.HER_PreferenciasDeSistemaHacerPruebaEmail)

    End Sub

#End Region 'Inicializar Pantalla

#Region " Fondo de pantalla "

    Private Sub InicializarFondoDeControl()

        _fondoDeControl = New BackgroundSkinPlugIn()
        ' The background box is sized from the control's current size, which is set before this
        ' call.
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        ControlBackgroundPaint = _fondoDeControl

    End Sub

#End Region 'Fondo de pantalla

#Region " Idioma "

    ''' <summary>
    ''' Sets the large and small header images from the project resources.
    ''' </summary>
    Private Sub InicializarTitulos()

        HeaderImageLarge = My.Resources.PreferenciasDelSistema_48x48
        HeaderImageSmall = My.Resources.PreferenciasDelSistema_16x16

        HeaderImageLarge = My.Resources.PreferenciasDelSistema_48x48
        HeaderImageSmall = My.Resources.PreferenciasDelSistema_16x16

    End Sub

    ''' <summary>
    ''' Re-applies localized texts: first the column headers, then each row's caption, chosen by the
    ''' row's Tag. The authentication row's value is re-translated from the mode stored in its value
    ''' cell's Tag. Server, port and account values are raw setting text and are left as they are.
    ''' </summary>
    Private Sub LlevarTexto()

        Dim grdRowActual As UltraGridRow = Nothing
        Dim edlConfiguracionDetalleTipo As ValueList = Nothing
        Dim vliItemLista As ValueListItem = Nothing
        Dim intConfiguracionTag As Integer = -1
        Dim enSMTPAutentificacion As SMTPAuthMode = Nothing

        HeaderName = SoporteDeIdiomas.TomarTexto(4216)
        'En este caso 4216 = Configuración del Sistema

        _grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Configuracion).Header.Caption = SoporteDeIdiomas.TomarTexto(12035)
        'En este caso 12035 = Preferencias

        _grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Configuracion).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(61400)
        'En este caso 61400 = Tipo de preferencia.

        _grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Valor).Header.Caption = SoporteDeIdiomas.TomarTexto(12036)
        'En este caso 12036 = Valor

        _grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Valor).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(61401)
        'En este caso 61401 = Valor asignado a la preferencia.

        For Each grdRowActual In _grdPreferencias.Rows
            ' Tags are set in ActualizarDataDelGridPreferencias. A row with no Tag converts to 0
            ' (Nada) and matches no case.
            intConfiguracionTag = CType(grdRowActual.Tag, Integer)
            Select Case intConfiguracionTag
                Case enConfiguracion.SMTPServer
                    grdRowActual.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(60400)
                    'En este caso 60400 = Servidor de Correo de Saliente (SMTP)
                Case enConfiguracion.SMTPPuerto
                    grdRowActual.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(60401)
                    'En este caso 60401 = Puerto de Correo de Saliente (SMTP)
                Case enConfiguracion.SMTPAutentificacion
                    grdRowActual.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(60404)
                    'En este caso 60404 = Autentificación para conexión SMTP
                    enSMTPAutentificacion = CType(grdRowActual.Cells(COL_Valor).Tag, SMTPAuthMode)
                    Select Case enSMTPAutentificacion
                        Case SMTPAuthMode.SMTPAuthNTLM
                            grdRowActual.Cells(COL_Valor).Value = SoporteDeIdiomas.TomarTexto(60601)
                            'En este caso 60601 = NTLM
                        Case SMTPAuthMode.SMTPAuthCramMD5
                            grdRowActual.Cells(COL_Valor).Value = SoporteDeIdiomas.TomarTexto(60602)
                            'En este caso 60602 = CRAM-MD5
                        Case SMTPAuthMode.SMTPAuthLogin
                            grdRowActual.Cells(COL_Valor).Value = SoporteDeIdiomas.TomarTexto(60603)
                            'En este caso 60603 = LOGIN
                        Case Else
                            grdRowActual.Cells(COL_Valor).Value = SoporteDeIdiomas.TomarTexto(60600)
                            'En este caso 60600 = Ninguno
                    End Select
                Case enConfiguracion.SMTPCuenta
                    grdRowActual.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(60402)
                    'En este caso 60402 = Cuenta de Correo de Saliente (SMTP)
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Re-applies the skin's row height and the active row and active cell appearance, then
    ''' repaints. It runs when the user or the visual settings change.
    ''' </summary>
    Private Sub LlevarEstiloTexto()

        GridSkinBase.LlevarGridAltura(_grdPreferencias)
        CambiarGridDefaultSettings(_grdPreferencias)
        Me.Invalidate()

    End Sub

#End Region 'Idioma

#Region " CDS "

    ''' <summary>
    ''' Subscribes to the broadcasts this control reacts to; each handler below refreshes texts,
    ''' styles or the open-screen state.
    ''' </summary>
    Private Sub InicializarCDS()

        AgregarCDS(AlroVio.enCDS.ActIdioma, AddressOf _CDS_ActIdioma)
        AgregarCDS(AlroVio.enCDS.ActPlugInPantallaAbierta, AddressOf _CDS_ActPlugInPantallaAbierta)
        AgregarCDS(AlroVio.enCDS.ActUsuarioConectado, AddressOf _CDS_ActUsuarioConectado)
        AgregarCDS(AlroVio.enCDS.ActEmpresaCambiar, AddressOf _CDS_ActEmpresaCambiar)
        AgregarCDS(AlroVio.enCDS.ModUsuarioActPresentacionVisual, AddressOf _CDS_ModUsuarioActPresentacionVisual)

    End Sub

#End Region 'CDS

#Region " Grids "

    ''' <summary>
    ''' The grid is created by the skin helper inside this control's Controls collection. Columns
    ''' are defined before the default appearance is applied, since that appearance targets band 0.
    ''' </summary>
    Private Sub InicializarGrids()

        'Creamos el grid
        _grdPreferencias = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdPreferencias", 0, 53, 0)
        InicializarGridColumnasPreferencias()

        CambiarGridDefaultSettings(_grdPreferencias)

    End Sub

    Private Sub InicializarControles()
    End Sub

    Private Sub InicializarEventosDeControles()

        ' The handlers route keyboard and mouse actions to the edit tool, keep the active cell in
        ' the value column, and refresh tool states whenever the active row changes.
        AddHandler _grdPreferencias.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler _grdPreferencias.KeyDown, AddressOf Me._gridKeyDown
        AddHandler _grdPreferencias.DoubleClickRow, AddressOf Me._gridDoubleClickRow
        AddHandler _grdPreferencias.BeforeCellActivate, AddressOf Me._gridBeforeCellActivate
        AddHandler _grdPreferencias.CellChange, AddressOf Me._gridCellChange
        AddHandler _grdPreferencias.BeforeCellListDropDown, AddressOf Me._gridBeforeCellListDropDown

    End Sub

    ''' <summary>
    ''' Makes plain rows transparent so the background shows through, gives the active row a
    ''' translucent beige fill, and gives the active cell a blue vertical gradient with bold white
    ''' text. The active cell's alpha level (168) is higher than the active row's (73), so the cell
    ''' is drawn more opaque than the rest of its row.
    ''' </summary>
    Private Sub CambiarGridDefaultSettings(ByVal grdTarget As UltraGrid)

        'RowAppearance Default
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.BorderAlpha = Alpha.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.BackColorAlpha = Alpha.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.ForegroundAlpha = Alpha.Transparent


        'ActiveRowAppearance Default
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.AlphaLevel = 73
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BorderAlpha = Alpha.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColorAlpha = Alpha.UseAlphaLevel
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.Beige
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor2 = Color.Beige
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackGradientStyle = GradientStyle.None
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForegroundAlpha = Alpha.Opaque
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Color.Black
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.FontData.Bold = DefaultableBoolean.False
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.TextVAlign = VAlign.Middle

        'Los restantes son del ActiveCellAppearance
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.AlphaLevel = 168
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BorderAlpha = Alpha.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackColorAlpha = Alpha.UseAlphaLevel
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackColor = Color.CornflowerBlue
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackColor2 = Color.LightBlue
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackGradientStyle = GradientStyle.Vertical
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.ForegroundAlpha = Alpha.Opaque
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.ForeColor = Color.White
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.FontData.Bold = DefaultableBoolean.True
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.TextVAlign = VAlign.Middle

    End Sub

#End Region 'Grids

#Region " Datasource "

    ''' <summary>
    ''' Binds the grid to a new UltraDataSource with a String name column and an Object value
    ''' column, then adds grid columns with the same keys to set position, alignment and width.
    ''' IsLoading stays True during setup, so tool refreshes return early.
    ''' </summary>
    Private Sub InicializarGridColumnasPreferencias()

        Dim grdBand As UltraGridBand = _grdPreferencias.DisplayLayout.Bands(0)
        Dim UltraDataSource1 As UltraDataSource = Nothing
        Dim grdColumn As UltraGridColumn = Nothing

        ' Set the static snd dynamic data member to true
        ' We are enabling dynamic add/delete of rows using the UltraDataSource.
        Me.IsLoading = True

        UltraDataSource1 = New UltraDataSource
        _grdPreferencias.DataSource = UltraDataSource1

        _grdPreferencias.BeginInit()
        UltraDataSource1.BeginInit()

        ' Creamos las columnas
        UltraDataSource1.Band.Columns.Add(COL_Configuracion, GetType(String))
        ' Typed as Object so the same column can hold setting text, the "-" placeholder or
        ' translated authentication text.
        UltraDataSource1.Band.Columns.Add(COL_Valor, GetType(Object))

        'Preferencia
        grdColumn = New UltraGridColumn(COL_Configuracion)
        grdColumn.Header.VisiblePosition = 0
        grdColumn.Header.Appearance.TextHAlign = HAlign.Left
        grdColumn.CellAppearance.TextHAlign = HAlign.Left
        grdColumn.CellClickAction = CellClickAction.CellSelect
        grdColumn.Width = 170
        grdColumn.MinWidth = 20
        grdBand.Columns.AddRange(New Object() {grdColumn})
        ' While scrolling, the scroll tip shows the preference name.
        _grdPreferencias.DisplayLayout.Bands(0).ScrollTipField = grdColumn.Key

        'Valor
        grdColumn = New UltraGridColumn(COL_Valor)
        grdColumn.Header.VisiblePosition = 1
        grdColumn.Header.Appearance.TextHAlign = HAlign.Left
        grdColumn.CellAppearance.TextHAlign = HAlign.Left
        grdColumn.CellClickAction = CellClickAction.CellSelect
        grdColumn.Width = 170
        grdColumn.MinWidth = 20
        grdBand.Columns.AddRange(New Object() {grdColumn})

        UltraDataSource1.EndInit()
        _grdPreferencias.EndInit()

        ' Set the static snd dynamic data member to false
        Me.IsLoading = False

    End Sub

    ''' <summary>
    ''' Rebuilds every row from the stored config items. With True, the Tag of the active row is
    ''' remembered and the rebuilt row with the same Tag is activated again; otherwise, or if no
    ''' such row exists, the first row's name cell is activated. Example: if the account row was
    ''' active and authentication was changed to none, no account row is rebuilt, so the restore
    ''' target stays Nothing and row 0 is activated.
    ''' </summary>
    Private Sub ActualizarDataDelGridPreferencias(ByVal bEvitarReseleccionarActivo As Boolean)

        Dim objValues(1) As Object
        Dim grdRowActiva As UltraGridRow = Nothing
        Dim enConfiguracionRestaurarSeleccion As enConfiguracion = enConfiguracion.Nada
        Dim grdRowRestaurarSeleccion As UltraGridRow = Nothing
        Dim grdRowActual As UltraGridRow = Nothing
        Dim strSettingValue As String = String.Empty
        Dim enSMTPAutentificacion As SMTPAuthMode = Nothing

        Dim empresaEntityActual As EmpresaEntity = Nothing
        Dim empresaSeleccionadaActual As EmpresaSeleccionada = Nothing
        Dim usuarioConectadoActual As UsuarioConectado = Nothing
        Dim usuarioEntityActual As UsuarioEntity = Nothing

        ' Keeps ActualizarHabilitacionYTooltipsParaHerramientas from running while rows are
        ' replaced; it is called once, explicitly, at the end.
        Me.IsLoading = True

        grdRowActiva = _grdPreferencias.ActiveRow
        If Not grdRowActiva Is Nothing Then
            If bEvitarReseleccionarActivo Then
                enConfiguracionRestaurarSeleccion = CType(grdRowActiva.Tag, enConfiguracion)
            End If
        End If

        empresaSeleccionadaActual = SistemaPreferencias.EmpresaSeleccionada
        empresaEntityActual = SistemaPreferencias.EmpresaSeleccionada.Empresa
        usuarioConectadoActual = SistemaPreferencias.UsuarioConectado
        usuarioEntityActual = SistemaPreferencias.UsuarioConectado.Usuario

        _grdPreferencias.BeginUpdate()

        ' Clear the data source
        CType(_grdPreferencias.DataSource, UltraDataSource).Rows.Clear()

        ' Agregar items al grid
        strSettingValue = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPServer)
        objValues(0) = SoporteDeIdiomas.TomarTexto(60400)
        'En este caso 60400 = Servidor de Correo de Saliente (SMTP)
        If strSettingValue.Trim.Length > 0 Then
            objValues(1) = strSettingValue
        Else
            objValues(1) = "-"
        End If
        CType(_grdPreferencias.DataSource, UltraDataSource).Rows.Add(objValues)
        ' The row just added is taken as the last grid row; its Tag is what LlevarTexto and the
        ' selection restore look up.
        grdRowActual = _grdPreferencias.Rows(_grdPreferencias.Rows.Count - 1)
        grdRowActual.Tag = enConfiguracion.SMTPServer
        If enConfiguracionRestaurarSeleccion = enConfiguracion.SMTPServer Then
            grdRowRestaurarSeleccion = grdRowActual
        End If

        strSettingValue = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPPuerto)
        objValues(0) = SoporteDeIdiomas.TomarTexto(60401)
        'En este caso 60401 = Puerto de Correo de Saliente (SMTP)
        If strSettingValue.Trim.Length > 0 Then
            objValues(1) = strSettingValue
        Else
            objValues(1) = "-"
        End If
        CType(_grdPreferencias.DataSource, UltraDataSource).Rows.Add(objValues)
        grdRowActual = _grdPreferencias.Rows(_grdPreferencias.Rows.Count - 1)
        grdRowActual.Tag = enConfiguracion.SMTPPuerto
        If enConfiguracionRestaurarSeleccion = enConfiguracion.SMTPPuerto Then
            grdRowRestaurarSeleccion = grdRowActual
        End If

        ' The stored value is converted straight to SMTPAuthMode, so it is expected to be the
        ' enum's numeric text.
        enSMTPAutentificacion = CType(SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPAutentificacion), SMTPAuthMode)
        objValues(0) = SoporteDeIdiomas.TomarTexto(60404)
        'En este caso 60404 = Autentificación para conexión SMTP
        Select Case enSMTPAutentificacion
            Case SMTPAuthMode.SMTPAuthNTLM
                objValues(1) = SoporteDeIdiomas.TomarTexto(60601)
                'En este caso 60601 = NTLM
            Case SMTPAuthMode.SMTPAuthCramMD5
                objValues(1) = SoporteDeIdiomas.TomarTexto(60602)
                'En este caso 60602 = CRAM-MD5
            Case SMTPAuthMode.SMTPAuthLogin
                objValues(1) = SoporteDeIdiomas.TomarTexto(60603)
                'En este caso 60603 = LOGIN
            Case Else
                objValues(1) = SoporteDeIdiomas.TomarTexto(60600)
                'En este caso 60600 = Ninguno
        End Select
        CType(_grdPreferencias.DataSource, UltraDataSource).Rows.Add(objValues)
        grdRowActual = _grdPreferencias.Rows(_grdPreferencias.Rows.Count - 1)
        grdRowActual.Tag = enConfiguracion.SMTPAutentificacion
        ' Keeps the raw mode on the value cell so LlevarTexto can translate it again after a
        ' language change.
        grdRowActual.Cells(COL_Valor).Tag = enSMTPAutentificacion
        If enConfiguracionRestaurarSeleccion = enConfiguracion.SMTPAutentificacion Then
            grdRowRestaurarSeleccion = grdRowActual
        End If

        ' The account row is added only when an authentication mode is chosen, so the grid has
        ' three rows without authentication and four with it.
        If enSMTPAutentificacion = SMTPAuthMode.SMTPAuthNTLM Or _
            enSMTPAutentificacion = SMTPAuthMode.SMTPAuthCramMD5 Or _
            enSMTPAutentificacion = SMTPAuthMode.SMTPAuthLogin Then

            strSettingValue = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPCuenta)
            objValues(0) = SoporteDeIdiomas.TomarTexto(60402)
            'En este caso 60402 = Cuenta de Correo de Saliente (SMTP)
            If strSettingValue.Trim.Length > 0 Then
                objValues(1) = strSettingValue
            Else
                objValues(1) = "-"
            End If
            CType(_grdPreferencias.DataSource, UltraDataSource).Rows.Add(objValues)
            grdRowActual = _grdPreferencias.Rows(_grdPreferencias.Rows.Count - 1)
            grdRowActual.Tag = enConfiguracion.SMTPCuenta
            If enConfiguracionRestaurarSeleccion = enConfiguracion.SMTPCuenta Then
                grdRowRestaurarSeleccion = grdRowActual
            End If
        End If
        _grdPreferencias.EndUpdate()

        ' Aplica el ordenamiento por defecto para el grid
        If _grdPreferencias.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            Dim _grdColumn As UltraGridColumn = _grdPreferencias.DisplayLayout.Bands(0).SortedColumns(0)
            Dim iSortIndicator As SortIndicator = _grdPreferencias.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            _grdColumn.SortIndicator = SortIndicator.None
            _grdColumn.SortIndicator = iSortIndicator
        End If

        ' Activating the name cell triggers _gridBeforeCellActivate, which moves activation to the
        ' value cell of the same row.
        If Not grdRowRestaurarSeleccion Is Nothing Then
            grdRowRestaurarSeleccion.Cells(COL_Configuracion).Activate()
        ElseIf _grdPreferencias.Rows.Count > 0 Then
            _grdPreferencias.Rows(0).Cells(COL_Configuracion).Activate()
        End If

        Me.IsLoading = False

        'Actualizamos el grado de habilitación y tooltips para las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas()

        'Forzamos redibujado del grid
        Me.Invalidate()

    End Sub

#End Region 'Datasource

#Region " Eventos de CDS "

    ''' <summary>
    ''' The data argument is not used; the language change only needs the texts re-applied.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        LlevarTexto()
    End Sub

    Private Sub _CDS_ActEmpresaCambiar(ByVal data As Object)
        LlevarTexto()
    End Sub

    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)
        LlevarTexto()
        LlevarEstiloTexto()
    End Sub

    ''' <summary>
    ''' The data is the Boolean open-screen flag. It is stored, then the tool states and
    ''' PermiteEditar are refreshed from it.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        PlugInPantallaAbierta = CType(data, Boolean)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        LlevarEstiloTexto()
    End Sub

#End Region 'Eventos de CDS

#Region " Eventos de datasource-grid "

    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)

        ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    ''' <summary>
    ''' Acts only while no other screen is open, a cell is active and no modifier key is held. Enter
    ''' on a cell without an editor opens the edit form if editing is allowed. On a combo editor,
    ''' Enter or Space drops the list down when already in edit mode, and otherwise commits and
    ''' toggles the dropdown.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        If Not PlugInPantallaAbierta Then
            If Not _grdPreferencias.ActiveCell Is Nothing Then
                If (e.Modifiers = Keys.None) Then
                    If _grdPreferencias.ActiveCell.Editor Is Nothing Then
                        Select Case e.KeyCode
                            Case Keys.Enter
                                If PermiteEditar Then
                                    ManejarPreferenciasDeSistemaEditarPreferencias()
                                End If
                            Case Else
                                'No hacer nada
                        End Select
                    ElseIf _grdPreferencias.ActiveCell.Editor.GetType.Equals(GetType(EditorWithCombo)) Then
                        If (e.KeyCode = Keys.Enter) Or _
                                (e.KeyCode = Keys.Space) Then

                            If _grdPreferencias.ActiveCell.Editor.IsInEditMode Then
                                _grdPreferencias.PerformAction(UltraGridAction.DropDown, False, False)
                            Else
                                _grdPreferencias.PerformAction(UltraGridAction.CommitAndToggleDropdown, False, False)
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A double-click opens the edit form under the same conditions as Enter.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)

        If Not PlugInPantallaAbierta Then
            If PermiteEditar Then
                ManejarPreferenciasDeSistemaEditarPreferencias()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clicking the name column is cancelled and the value cell of the same row is activated
    ''' instead. Activating a value cell is refused while another screen is open.
    ''' </summary>
    Private Sub _gridBeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs)

        If e.Cell.Column.Key = COL_Configuracion Then
            e.Cancel = True
            _grdPreferencias.Rows(e.Cell.Row.Index).Cells(COL_Valor).Activate()
        Else
            e.Cancel = PlugInPantallaAbierta
        End If

    End Sub

    ''' <summary>
    ''' Blocks opening a cell's list while another screen is open.
    ''' </summary>
    Private Sub _gridBeforeCellListDropDown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs)

        e.Cancel = PlugInPantallaAbierta

    End Sub

    ''' <summary>
    ''' Refuses edit mode while another screen is open, when no cell is active, on the name column,
    ''' and on the server, port and account rows, which are changed only through the edit form. Only
    ''' the authentication row's value can go on to edit mode.
    ''' </summary>
    Private Sub grdPreferencias_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim intConfiguracionTag As Integer = -1

        If PlugInPantallaAbierta Then
            e.Cancel = True
        ElseIf _grdPreferencias.ActiveCell Is Nothing Then
            e.Cancel = True
        ElseIf _grdPreferencias.ActiveCell.Column.Key = COL_Configuracion Then
            e.Cancel = True
        ElseIf _grdPreferencias.ActiveCell.Column.Key = COL_Valor Then
            intConfiguracionTag = CType(_grdPreferencias.ActiveCell.Row.Tag, Integer)
            Select Case intConfiguracionTag
                Case enConfiguracion.SMTPServer, enConfiguracion.SMTPPuerto, enConfiguracion.SMTPCuenta
                    e.Cancel = True
                Case Else
                    e.Cancel = PlugInPantallaAbierta
            End Select
        End If

    End Sub

    Private Sub _gridCellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)

        Dim enConfiguracionActual As enConfiguracion = CType(_grdPreferencias.ActiveCell.Row.Tag, enConfiguracion)

    End Sub

#End Region 'Eventos de datasource-grid

#Region " Herramientas "

    ''' <summary>
    ''' Does nothing while the control is hidden or loading. Both tools stay enabled but are allowed
    ''' only when no other screen is open, and in that case the reason text explains why.
    ''' PermiteEditar ends up with that same value and also gates the grid's Enter and double-click.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        Dim strMotivoNoHabilitada As String = String.Empty
        Dim strTooltipText As String = String.Empty
        Dim bHabilitada As Boolean = False
        Dim usuarioActual As AlroVio.UsuarioConectado = Nothing

        If Not EsVisible Or IsLoading Then Exit Sub

        usuarioActual = SistemaPreferencias.UsuarioConectado

        'Editar parámetros de configuracion
        bHabilitada = True
        PermiteEditar = Not PlugInPantallaAbierta
        strTooltipText = SoporteDeIdiomas.TomarTexto(60201)
        'En este caso 60201 = Editar Preferencias del Sistema
        strMotivoNoHabilitada = String.Empty
        If PlugInPantallaAbierta Then
            strMotivoNoHabilitada = SoporteDeIdiomas.TomarTexto(14000)
            'En este caso 14000 = No se puede realizar esta acción cuando hay otra pantalla abierta
        End If
        ' F2 is the keyboard shortcut for the edit tool; the test-email tool has none.
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_PreferenciasDeSistemaEditarPreferencias, bHabilitada, PermiteEditar, strTooltipText, strMotivoNoHabilitada, Shortcut.F2)

        'Hacer Prueba de Email
        bHabilitada = True
        PermiteEditar = Not PlugInPantallaAbierta
        strTooltipText = SoporteDeIdiomas.TomarTexto(60202)
        'En este caso 60202 = Hacer Prueba de Email
        strMotivoNoHabilitada = String.Empty
        If PlugInPantallaAbierta Then
            strMotivoNoHabilitada = SoporteDeIdiomas.TomarTexto(14000)
            'En este caso 14000 = No se puede realizar esta acción cuando hay otra pantalla abierta
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
                    HER_PreferenciasDeSistemaHacerPruebaEmail, bHabilitada, PermiteEditar, strTooltipText, strMotivoNoHabilitada, Shortcut.None)

    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by the key registered in InicializarHerramientas; unknown keys are
    ''' ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta
            Case HER_PreferenciasDeSistemaEditarPreferencias
                ManejarPreferenciasDeSistemaEditarPreferencias()
            Case HER_PreferenciasDeSistemaHacerPruebaEmail
                ManejarPreferenciasDeSistemaHacerPruebaEmail()
        End Select

    End Sub

    ''' <summary>
    ''' Opens the edit form modeless, owned by this control, and records Editar so _FormClosed knows
    ''' to check whether it saved. It then broadcasts that a screen is open, and _FormClosed
    ''' broadcasts the opposite when the form closes.
    ''' </summary>
    Private Sub ManejarPreferenciasDeSistemaEditarPreferencias()

        _frmActualPantalla = New frmPreferenciasDelSistema

        _frmActualPantalla.Show(Me)
        _actualPantallaAccion = enActualPantallaAccion.Editar
        AddHandler CType(_frmActualPantalla, Form).FormClosed, AddressOf _FormClosed
        _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)

    End Sub

    ''' <summary>
    ''' Sends a test message from the connected user to that same address, as both To and Cc, and
    ''' reports the outcome in a modal message. Returns True only when the worker thread reports
    ''' success; when validation fails, the function exits with its default False.
    ''' </summary>
    Private Function ManejarPreferenciasDeSistemaHacerPruebaEmail() As Boolean

        Dim bSuccess As Boolean = False
        Dim thread As ThreadEnviarEmail = Nothing
        Dim _from As Address = Nothing
        Dim lsRecipient As List(Of Recipient) = Nothing
        Dim lsArchivosAdjuntos As List(Of Attachment) = Nothing
        Dim strCuentaDeCorreo As String = String.Empty
        Dim strNombre As String = String.Empty
        Dim strAsunto As String = String.Empty
        Dim strMensajeAdicionalDeError As String = String.Empty
        Dim strMensajeDeEspera As String = String.Empty
        Dim strMensajeDeEmail As String = String.Empty
        Dim thrAgenda As Threading.Thread = Nothing
        Dim fEspera As frmEspera

        If Not Me.ValidarEnviarEmail() Then Exit Function

        ' Both the sender and the recipients come from the connected user's email and name.
        strCuentaDeCorreo = SistemaPreferencias.UsuarioConectado.Usuario.EmailUsuario
        strNombre = SistemaPreferencias.UsuarioConectado.Usuario.NombreUsuario

        _from = New Address(SistemaPreferencias.UsuarioConectado.Usuario.EmailUsuario, SistemaPreferencias.UsuarioConectado.Usuario.NombreUsuario)

        lsRecipient = New Generic.List(Of Recipient)
        lsRecipient.Add(New Recipient(strCuentaDeCorreo, strNombre, RecipientType.To))
        lsRecipient.Add(New Recipient(strCuentaDeCorreo, strNombre, RecipientType.Cc))

        ' The wait form is created before the worker starts, so the thread always has a form to
        ' close, even if it finishes before the form is shown.
        fEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(10019))
        'En este caso 10019 = Procesando Información.

        strAsunto = SoporteDeIdiomas.TomarTexto(60000)
        'En este caso 60000 = Mensaje de Prueba.

        strMensajeDeEmail = SoporteDeIdiomas.TomarTexto(60001) & System.Environment.NewLine & System.Environment.NewLine
        'En este caso 60001 = Mensaje de Prueba:

        strMensajeDeEmail = strMensajeDeEmail & SoporteDeIdiomas.TomarTexto(60002) & System.Environment.NewLine & System.Environment.NewLine
        'En este caso 60002 = Se ha recibido este correo para poder comprobar la configuración del sistema.
        strMensajeDeEmail = strMensajeDeEmail & _
                SoporteDeIdiomas.TomarTexto(60003) & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine
        'En este caso 60003 = Puede contestar indicando si llegó el correo:
        strMensajeDeEmail = strMensajeDeEmail & SoporteDeIdiomas.TomarTexto(60004) & "," & System.Environment.NewLine
        'En este caso 60004 = Sí.
        strMensajeDeEmail = strMensajeDeEmail & SoporteDeIdiomas.TomarTexto(10022) & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine
        'En este caso 10022 = No.
        'Enviado automáticamente por %Sistema%, para cualquier consulta comunicarse con un agente de soporte.
        strMensajeDeEmail = strMensajeDeEmail & TelsaTra.DALNENIAAyudaString.MultiplicarCaracteres("-", SoporteDeIdiomas.TomarTexto(10021).Length) & System.Environment.NewLine & System.Environment.NewLine
        strMensajeDeEmail = strMensajeDeEmail & SoporteDeIdiomas.TomarTexto(10021)

        thread = New ThreadEnviarEmail(fEspera, _from, lsRecipient, strAsunto, strMensajeDeEmail, lsArchivosAdjuntos)

        ' IniciarThread runs on a new thread; the UI thread stays blocked in ShowDialog until the
        ' worker closes the wait form.
        thrAgenda = New System.Threading.Thread(AddressOf thread.IniciarThread)
        thrAgenda.Start()
        ' Returns once the worker calls MataMe. The results read below were set before that call.
        fEspera.ShowDialog(Me)
        fEspera.Dispose()

        If thread.BaseThreadExitoso Then
            AyudaPantalla.MostrarMensajeModal(Me, Me.HeaderName, _
                SoporteDeIdiomas.TomarTexto(61601), _
                frmMsgBox.enMsgBoxTipo.information, frmMsgBox.enMsgBoxBotones.OK, String.Empty, "", "")
            'En este caso 61601 = El correo fue enviado exitosamente.
            bSuccess = True
        Else
            ' The worker's error text goes into the {0} argument after two blank lines, so it
            ' appears below the main error sentence.
            strMensajeAdicionalDeError = System.Environment.NewLine & System.Environment.NewLine & thread.MsjError
            AyudaPantalla.MostrarMensajeModal(Me, Me.HeaderName, _
                SoporteDeIdiomas.TomarTextoConArgs(16020, strMensajeAdicionalDeError), _
                frmMsgBox.enMsgBoxTipo.[error], frmMsgBox.enMsgBoxBotones.OK, String.Empty, "", "")
            'En este caso 16020 = No se pudo enviar el correo electrónico. {0}
            bSuccess = False
        End If

        thrAgenda = Nothing
        thread = Nothing

        ManejarPreferenciasDeSistemaHacerPruebaEmail = bSuccess

    End Function

    ''' <summary>
    ''' Shared by the edit form and the validation message box. It unsubscribes, runs any follow-up
    ''' for the recorded action, then disposes and clears the form and broadcasts that no screen is
    ''' open. The follow-up must run before Dispose because it reads the form's result.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        RemoveHandler CType(_frmActualPantalla, Form).FormClosed, AddressOf _FormClosed
        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.Editar
                FormClosedEditarPreferenciasDelSistema()
        End Select
        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing
        _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, False, True)

    End Sub

    ''' <summary>
    ''' Reloads the grid only if the form reports that it saved; it passes True so the previously
    ''' active preference is selected again.
    ''' </summary>
    Private Sub FormClosedEditarPreferenciasDelSistema()

        Dim frmActualPantalla As frmPreferenciasDelSistema = Nothing

        frmActualPantalla = CType(_frmActualPantalla, frmPreferenciasDelSistema)

        If frmActualPantalla.ResultadoDePantalla = enResultadoDePantalla.Guardo Then
            ActualizarDataDelGridPreferencias(True)
        End If

    End Sub

#End Region 'Herramientas

#Region " Enviar Mail "

    ''' <summary>
    ''' Returns False if another screen is open. If the email check on the connected user fails, its
    ''' message is shown in a modeless box that is tracked like the edit form, with action Nada, and
    ''' a screen-open broadcast is sent, so the grid and tools stay blocked until the box closes.
    ''' Field validation runs only when both earlier checks pass.
    ''' </summary>
    Protected Function ValidarEnviarEmail() As Boolean

        Dim bValid As Boolean = True
        Dim bValidPlugIn As Boolean = True
        Dim iError As Double = -1
        Dim bError As Boolean = False
        Dim strEmailDestinatario As String = String.Empty
        Dim strMsgError As String = String.Empty
        Dim strMensajeAdicionalDeError As String = String.Empty
        Dim lvItem As RalvoNia.SimpleItemCheckList = Nothing

        ' Verificamos que no haya otra pantalla abierta
        If PlugInPantallaAbierta Then
            bValidPlugIn = False
        End If

        ' This text becomes the message box title; the body is the error text from the email
        ' check.
        strEmailDestinatario = SoporteDeIdiomas.TomarTexto(60203)
        'En este caso 60203 = No es posible enviar el correo electrónico

        ' Control final si hay que enviar un mail
        If bValid And bValidPlugIn Then
            If Not SoporteEmail.ValidarEnviarEmail(SistemaPreferencias.UsuarioConectado.Usuario, strMsgError) Then
                _frmActualPantalla = New frmMsgBox(strEmailDestinatario, strMsgError, ElviLin.frmMsgBox.enMsgBoxTipo.exclamation, ElviLin.frmMsgBox.enMsgBoxBotones.OK)
                _frmActualPantalla.Show(Me)
                _actualPantallaAccion = enActualPantallaAccion.Nada
                AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
                _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)
                bValid = False
            End If
        End If

        If bValid And bValidPlugIn Then
            ' When the field validation fails, the error is marked on the first failing item.
            bValid = CampoValidacionValidarPrimerNivel()
            If Not bValid Then
                CampoValidacionSetErrorOnFirstItem()
            End If
        End If

        Return (bValid And bValidPlugIn)

    End Function

#End Region 'Enviar Mail

End Class

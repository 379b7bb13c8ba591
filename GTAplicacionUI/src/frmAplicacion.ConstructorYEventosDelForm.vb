Imports ElviLin
Imports AlroVio
Imports CysaTo
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports GTAdministradores
Imports System.Configuration.ConfigurationManager
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Data.SqlClient
Imports MimeNix
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Smo.Broker
Imports Microsoft.SqlServer.Management.Common
Imports RalvoNia
Imports GTPlugIn
Imports AlroVio.SistemaSesion
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinExplorerBar

Partial Public Class frmAplicacion
    Inherits System.Windows.Forms.Form

#Region "Miembros Privados"
    Private WithEvents _plugInAdministrador As PlugInAdministrador = Nothing
    Private WithEvents _ribbonAdministrador As RibbonAdministrador = Nothing
    Private WithEvents _tiempoAdministrador As TiempoAdministrador = Nothing
    Private _iExplorerLastKnownWidth As Integer = 0
    Private _bBBDDRestauracion As Boolean = False
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada
#End Region

#Region "Constructor"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Antes de nada, ponemos el responsable de que no se pare de ejecutar
        AddHandler MyBase.FormClosing, AddressOf _FormClosing
        'Estos manejadores los llevo dado en la cabeceraExplorer
        AddHandler uebMain.GotFocus, AddressOf _uebMainGotFocus
        AddHandler uebMain.LostFocus, AddressOf _uebMainLostFocus

        AddHandler ctrlHeader.IsMinimizedChanged, AddressOf _ctrlHeaderIsMinimizedChanged
        AddHandler ctrlExpTopBar.IsMinimizedChanged, AddressOf _ctrlExpTopBarIsMinimizedChanged
        'Iniciamos la carga de los PlugIn
        _plugInAdministrador = New PlugInAdministrador
        _plugInAdministrador.CargarPlugIns(ctrlHeader, uebMain, utmExplorerContents, panRightPlugIn)
        ' This handler is attached only after CargarPlugIns has returned, so an OnCDS raised
        ' while the plug-ins load is not handled here.
        AddHandler _plugInAdministrador.OnCDS, AddressOf _OnCDSPlugInAdministrador
        'iniciamos el administrador con los Toolbar del Ribbon
        _ribbonAdministrador = New RibbonAdministrador(utmRibbon)
        ' As with the plug-in manager, OnCDS is attached after the manager is built, so events
        ' raised inside its constructor are not handled.
        AddHandler _ribbonAdministrador.OnCDS, AddressOf _OnCDSRibbonAdministrador

        'Iniciamos el gestor del tiempo en la aplicacion.
        _tiempoAdministrador = New TiempoAdministrador(Me)
        AddHandler _tiempoAdministrador.OnCDS, AddressOf _OnCDSTiempoAdministrador

        'Escondemos todas las herramientas
        HideAllTool()

        LlevarColores()
        LlevarTextos()

        'No olvidar cargar el skin de la parte explorer
        RalvoNia.ExplorerSkinNormal.ExplorerSkin(uebMain)

        ' The header is initialised only after the plug-ins have been loaded into it.
        ctrlHeader.Inicializar()

        'Generamos el posicionamiento inicial.
        Me.Height = 800
        Me.Width = 1300
        ' StartPosition is set here because it only takes effect before the form is first
        ' shown.
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

#End Region

#Region "Eventos del Form"
    Private Sub frmDesktop_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' There is no Case Else. For any other mode the title keeps its designer text, and
        ' that text is still copied to the ribbon caption. Example title in Release: "<Title>
        ' - <VersionAplicacion>". The debug modes add a language text in brackets.
        Select Case SistemaPreferencias.ModoL
            Case enModoL.Release
                Me.Text = My.Application.Info.Title + " - " + SistemaPreferencias.VersionAplicacion
            Case enModoL.DebugWithInternet
                Me.Text = My.Application.Info.Title + " - " + SistemaPreferencias.VersionAplicacion + " (" + SoporteDeIdiomas.TomarTexto(76606) + ")"
            Case enModoL.DebugWithLocalNet
                Me.Text = My.Application.Info.Title + " - " + SistemaPreferencias.VersionAplicacion + " (" + SoporteDeIdiomas.TomarTexto(76604) + ")"
        End Select
        'Asignamos el caption que se mostrara en la esquina.
        utmRibbon.Ribbon.Caption = Me.Text
        ' The top bar stays out of the tab order until the maximise tick runs.
        CType(ctrlExpTopBar, System.Windows.Forms.Control).TabStop = False
        Me._plugInAdministrador.FocusActualMenu()

        'cargarmos el texto correcto para la cabecera
        ctrlHeader.LlevarTexto()
        'Generamos la maximizacion anormal.
        tmrWindowsStateHack.Start()

        ' Activate runs after the timer starts, so the window comes to the front before it is
        ' maximised.
        Activate()
    End Sub
    Private Sub HideAllTool()
        Dim utlEnum As ToolEnumerator = utmExplorerContents.Tools.GetEnumerator
        Dim tToolNext As ToolBase
        Do While utlEnum.MoveNext()
            tToolNext = utlEnum.Current
            tToolNext.SharedProps.Visible = False
        Loop

        ' Every tool is hidden first, and then only btnHiddenTop is shown again. This runs
        ' after utmExplorerContents was handed to the plug-in loader, so it covers every tool
        ' present at that point.
        utmExplorerContents.Tools.Item("btnHiddenTop").SharedProps.Visible = True
    End Sub
    ''' <summary>
    ''' Maximising is put off to the first timer tick after Load, so the form first opens
    ''' centred at 1300 x 800 and those become its restored bounds. The tick runs once: it stops
    ''' and disposes the timer.
    ''' </summary>
    Private Sub tmrWindowsStateHack_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWindowsStateHack.Tick
        Me.WindowState = FormWindowState.Maximized
        tmrWindowsStateHack.Stop()
        tmrWindowsStateHack.Dispose()
        ' This is a WithEvents field, so setting it to Nothing also detaches this Tick
        ' handler. Any later use of tmrWindowsStateHack would find Nothing.
        tmrWindowsStateHack = Nothing
        ' This undoes the TabStop = False set in Load, so the top bar joins the tab order only
        ' after the form is maximised.
        CType(ctrlExpTopBar, System.Windows.Forms.Control).TabStop = True
    End Sub

#End Region

End Class

Imports ElviLin
Imports AlroVio
Imports CysaTo
Imports GTAccesoCapaDatosSoporte
Imports MitaVo
Imports GTAdministradores
Imports System.Threading
Imports RalvoNia

Partial Public Class Aplicacion

    ''' <summary>
    ''' Instancia de la pantalla principal del sistema
    ''' </summary>
    Private Shared _objfrmDesktop As frmAplicacion = Nothing

    ''' <summary>
    ''' Pantalla de Splash
    ''' </summary>
    Private Shared _splash As frmSplash = Nothing

    ''' <summary>
    ''' Hilo de la pantalla de Splash
    ''' </summary>
    Private Shared _tSplash As Thread = Nothing

#Region "Inicio de la Aplicación"

    ''' <summary>
    ''' Llamada inicial de la Aplicación
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()

        ' The handlers are instance methods, so an Aplicacion instance is created to attach them.
        Dim objForm As Windows.Forms.Form = Nothing

        Dim myApp As Aplicacion = New Aplicacion
        Dim strMsj As String
        objForm = Nothing

        strMsj = String.Empty

        'Esto manejará todas las excepciones, la aplicación no terminará con ningún error
        AddHandler Application.ThreadException, AddressOf myApp.OnThreadException

        'Esto manejará todas las excepciones, la aplicación termina, pero no empeora
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf myApp.OnUnhandledException

        'Cargar Información de Versión del Sistema
        SistemaPreferencias.VersionAplicacion = String.Format("{0}.{1}.{2}", My.Application.Info.Version.Major, _
                                                                             My.Application.Info.Version.Minor, _
                                                                             My.Application.Info.Version.Build)

        'Iniciar clase de manejo de Idioma con una base de nombre "GestionTesoreria"
        SoporteDeIdiomas.CulturaNombreBase = "GestionTesoreria"

        'Declaración de Licencia del Componente SMTP.Net para el envío de correos electrónicos
        Quiksoft.EasyMail.SMTP.License.Key = "<SMTP_NET_LICENSE_KEY>"

        '-------------------------------------------------------------------------------------
        '-- INICIO DE PANTALLA SPLASH
        AbrirSplash()
        SplashActividadActualTexto(SoporteDeIdiomas.TomarTexto(2000))
        '-------------------------------------------------------------------------------------

        '-------------------------------------------------------------------------------------'
        '-- Verificar si la Base de Datos se encuentra en condiciones necesarias
        Dim strMsjVerificarBBDD As String
        strMsjVerificarBBDD = String.Empty
        ' The language setting is stored in the database, so the database must be verified before
        ' that setting is read. Until then, texts come from the default culture.
        If Not ManejarBBDD.BBDDVerificar(strMsjVerificarBBDD) Then
            SplashCerrar()
            AyudaPantalla.MostrarMensajeModal(Nothing, _
                                              SoporteDeIdiomas.TomarTexto(10000), _
                                              strMsjVerificarBBDD, _
                                              frmMsgBox.enMsgBoxTipo.Error, _
                                              frmMsgBox.enMsgBoxBotones.Aceptar, _
                                              "", "", "")
            Return
        End If
        '-------------------------------------------------------------------------------------'

        '-------------------------------------------------------------------------------------
        '-- LEER CONFIGURACION DE IDIOMA
        Dim strIdioma As String
        strIdioma = String.Empty
        Try
            ' If reading the setting fails, startup stops here with the default-culture error
            ' texts.
            strIdioma = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.Idioma)
        Catch exError As Exception
            SplashCerrar()
            ' The innermost exception message, after two blank lines, is inserted into text 79626.
            strMsj = String.Concat(Environment.NewLine, Environment.NewLine, TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exError))
            AyudaPantalla.MostrarMensajeModal(Nothing, _
                                              SoporteDeIdiomas.TomarTexto(10000), _
                                              SoporteDeIdiomas.TomarTextoConArgs(79626, strMsj), _
                                              frmMsgBox.enMsgBoxTipo.Error, _
                                              frmMsgBox.enMsgBoxBotones.Aceptar, _
                                              "", "", "")
            Exit Sub
        End Try

        SplashActividadActualTexto(SoporteDeIdiomas.TomarTexto(2001))
        '-- LEER RECURSOS DEL IDIOMA SI ES NECESARIO
        If strIdioma.Length > 0 Then
            SoporteDeIdiomas.LlevarActualInfoCultura(strIdioma)
        End If
        '-------------------------------------------------------------------------------------

        SplashActividadActualTexto(SoporteDeIdiomas.TomarTexto(2002))
        '-------------------------------------------------------------------------------------
        '-- CREAR APLICACION
        _objfrmDesktop = New frmAplicacion

        '-------------------------------------------------------------------------------------
        '-- MANEJAR LICENCIA
        objForm = New ElviLin.frmLogin
        '-- VERIFICAR LICENCIA
        If Not ManejarLc.VerificarLc() Then
            ' A failed licence check closes the splash and ends startup without showing a message
            ' here.
            SplashCerrar()
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------

        SplashActividadActualTexto(SoporteDeIdiomas.TomarTexto(2003))

        ' Holds the last splash text on screen for 550 ms. A failure while closing the splash is
        ' ignored so login still starts.
        Try
            Thread.Sleep(550)
            SplashCerrar()
        Catch : End Try

        '-------------------------------------------------------------------------------------
        '-- MANEJAR LOGIN
        Application.Run(objForm)

        ' Application.Run returns once the login form closes. Only the OK result leads on to
        ' the main window.
        If CType(objForm, ElviLin.frmLogin).ResultadoDePantalla = enResultadoDePantalla.OK Then
            objForm.Dispose()
            objForm = Nothing
            '-- INICIAR APP
            If (_objfrmDesktop.ManejarLogin()) Then
                ' The main window opens only if ManejarLogin returns True.
                Application.Run(_objfrmDesktop)
            End If
            ' The main window is disposed whether or not it was run.
            _objfrmDesktop.Dispose()
            _objfrmDesktop = Nothing
        Else
            objForm.Dispose()
            objForm = Nothing
        End If

        Application.Exit()

    End Sub

#End Region

#Region "Recuperarse surgir alguna Excepción inesperada en la Aplicación"
    ''' <summary>
    ''' Handles exceptions on the Windows Forms thread. Exit is in Finally, so the application
    ''' closes even if showing the message fails.
    ''' </summary>
    Public Sub OnThreadException(ByVal Sender As Object, ByVal t As ThreadExceptionEventArgs)
        Try
            SplashCerrar()
            AyudaPantalla.MostrarMensajeModal(Nothing, _
                                                 SoporteDeIdiomas.TomarTexto(10000), _
                                                 SoporteDeIdiomas.TomarTexto(16902) & Environment.NewLine & Environment.NewLine & t.Exception.Message, _
                                                 frmMsgBox.enMsgBoxTipo.Error, _
                                                 frmMsgBox.enMsgBoxBotones.Aceptar, _
                                                 "", "", "")
        Finally
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Runs for exceptions no other handler caught. The process still terminates after this handler
    ''' returns.
    ''' </summary>
    Public Sub OnUnhandledException(ByVal Sender As Object, ByVal u As UnhandledExceptionEventArgs)
        Try
            SplashCerrar()
            AyudaPantalla.MostrarMensajeModal(Nothing, _
                                                SoporteDeIdiomas.TomarTexto(10000), _
                                                SoporteDeIdiomas.TomarTexto(16902) & Environment.NewLine & Environment.NewLine & CType(u.ExceptionObject, Exception).Message, _
                                                frmMsgBox.enMsgBoxTipo.Error, _
                                                frmMsgBox.enMsgBoxBotones.Aceptar, _
                                                "", "", "")
        Finally
            Application.Exit()
        End Try
    End Sub
#End Region

    '-- Manejo del Splash de arranque del programa
    Private Delegate Sub delActividadActual(ByVal strActividadActual As String)

    ''' <summary>
    ''' The splash has its own thread and message loop, so it keeps painting while Main blocks on
    ''' database and licence work.
    ''' </summary>
    Private Shared Sub SplashIniciar()
        _splash = New frmSplash
        Application.Run(_splash)
    End Sub

    Public Shared Sub AbrirSplash()
        _tSplash = New Thread(AddressOf SplashIniciar)
        _tSplash.Start()
    End Sub

    ''' <summary>
    ''' Shows the current step on the splash, through the splash's own thread.
    ''' </summary>
    Public Shared Sub SplashActividadActualTexto(ByVal strActividadActual As String)
        If SplashListo() Then
            _splash.Invoke(New delActividadActual(AddressOf _splash.ActividadActual), strActividadActual)
        End If
    End Sub

    ''' <summary>
    ''' Closes the splash, if one is open, and waits for its thread to end.
    ''' </summary>
    Public Shared Sub SplashCerrar()
        If SplashListo() Then
            _splash.Invoke(New EventHandler(AddressOf _splash.MataMe), Nothing, EventArgs.Empty)
            _tSplash.Join()
        End If
        _splash = Nothing
    End Sub

    ''' <summary>
    ''' The splash is created on its own thread: while that thread runs, wait until the splash can
    ''' take calls. On the splash thread itself (its own failure reaching the exception handlers)
    ''' there is nothing to wait for.
    ''' </summary>
    Private Shared Function SplashListo() As Boolean
        If Thread.CurrentThread Is _tSplash Then Return False
        While _tSplash IsNot Nothing AndAlso _tSplash.IsAlive AndAlso (_splash Is Nothing OrElse Not _splash.IsHandleCreated)
            Thread.Sleep(20)
        End While
        Return _tSplash IsNot Nothing AndAlso _tSplash.IsAlive AndAlso _splash IsNot Nothing
    End Function


End Class

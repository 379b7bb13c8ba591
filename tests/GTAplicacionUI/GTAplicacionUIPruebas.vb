Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports DalvoLio
Imports GTAccesoCapaDatosSoporte
Imports GTAplicacionUI
Imports Xunit

''' <summary>
''' The program's start (Aplicacion.Main, ManejarBBDD, ManejarLc) as a user meets it: the user
''' answers the screens the start opens. Needs a display (xvfb-run).
''' </summary>
<Collection("DALNENIA")>
Public Class GTAplicacionUIPruebas
    Implements IDisposable

    Private ReadOnly _lsPantallas As New List(Of String)
    Private _tmrUsuario As Threading.Timer = Nothing

    ''' <summary>The user looks at the screen every 200 ms, whichever thread shows the forms.</summary>
    Private Sub EmpezarUsuario()
        _tmrUsuario = New Threading.Timer(AddressOf MirarPantalla, Nothing, 200, 200)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _tmrUsuario.Dispose()
    End Sub

    ''' <summary>A left click on the control.</summary>
    Private Shared Sub Pulsar(ByVal ctrl As Control)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctrl, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Private Sub MirarPantalla(ByVal objEstado As Object)
        Try
            For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If frm.IsHandleCreated Then frm.BeginInvoke(New Action(Sub() Atender(frm)))
            Next
        Catch exCambio As InvalidOperationException
            ' The forms changed while they were listed: the next look sees them.
        End Try
    End Sub

    ''' <summary>
    ''' The user, on the form's own thread: goes on at the trial notice, leaves the login, and
    ''' answers No (the second of three buttons: the backup offered before an upgrade), or the first
    ''' button, to a message.
    ''' </summary>
    Private Sub Atender(ByVal frm As Form)
        If frm.IsDisposed OrElse Not frm.Visible Then Return
        SyncLock _lsPantallas
            _lsPantallas.Add(frm.GetType().Name)
        End SyncLock
        Select Case frm.GetType().Name
            Case "frmLCMensajeAL"
                Pulsar(frm.Controls.Find("btnAceptar", True).First())
            Case "frmLogin"
                Pulsar(frm.Controls.Find("btnCancelar", True).First())
            Case "frmMsgBox"
                Pulsar(frm.Controls.Find(If(frm.Controls.Find("btnOption3", True).First().Visible, "btnOption2", "btnOption1"), True).First())
        End Select
    End Sub

    <Fact>
    Public Sub Arranque_CatalogoNuevo_CreaElCatalogoEmpiezaLaPruebaYLlegaAlLogin()
        SQLExpressAyuda.ExecuteSqlNonQuery("DROP DATABASE IF EXISTS `GestiónTesoreria`", "master")
        EmpezarUsuario()

        ' Main ends with Application.Exit, which also quits its thread's next message loop: it runs
        ' on a thread of its own.
        Dim hilo As New Threading.Thread(AddressOf Aplicacion.Main)
        hilo.SetApartmentState(Threading.ApartmentState.STA)
        hilo.Start()
        hilo.Join()

        Assert.Contains("frmLCMensajeAL", _lsPantallas)
        Assert.Contains("frmLogin", _lsPantallas)
        Assert.Equal("1.1.4", SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.DBVersion))
        Assert.Equal(Date.Today, RalvoNia.Lccre.ObtenerTI(SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.TI)).Date)
        Assert.Equal(Date.Today, RalvoNia.Lccre.ObtenerTUVU(SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.TULU)).Date)
        Assert.Equal(AlroVio.enModoL.NL, AlroVio.SistemaPreferencias.ModoL)
    End Sub

    <Fact>
    Public Sub Versionado_CatalogoEn1_0_1_SeLlevaA1_1_4()
        Dim strMsjErr As String = String.Empty

        CatalogoNuevo()
        SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBVersion, "1.0.1")
        EmpezarUsuario()

        ' On a new thread, as at the program's start: its message loops owe nothing to earlier screens.
        Dim blnOk As Boolean
        Dim hilo As New Threading.Thread(Sub()
                                             blnOk = ManejarBBDD.BBDDVerificar(strMsjErr)
                                             Aplicacion.SplashCerrar()
                                         End Sub)
        hilo.SetApartmentState(Threading.ApartmentState.STA)
        hilo.Start()
        hilo.Join()

        Assert.True(blnOk, strMsjErr)

        Assert.Contains("frmMsgBox", _lsPantallas)
        Assert.Equal("1.1.4", SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.DBVersion))
    End Sub

    <Fact>
    Public Sub Versionado_CatalogoDeUnaVersionDesconocida_NoSeActualiza()
        Dim strMsjErr As String = String.Empty

        ' A catalog from a newer install.
        CatalogoNuevo()
        SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBVersion, "9.9.9")
        EmpezarUsuario()

        Dim blnOk As Boolean = True
        Dim hilo As New Threading.Thread(Sub()
                                             blnOk = ManejarBBDD.BBDDVerificar(strMsjErr)
                                             Aplicacion.SplashCerrar()
                                         End Sub)
        hilo.IsBackground = True
        hilo.SetApartmentState(Threading.ApartmentState.STA)
        hilo.Start()

        ' The start ends with an error instead of waiting for ever.
        Assert.True(hilo.Join(60000))
        Assert.False(blnOk)
        Assert.Equal("9.9.9", SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.DBVersion))
    End Sub

End Class

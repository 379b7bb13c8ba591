Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports DalvoLio
Imports GTAccesoCapaDatosSoporte
Imports GTAplicacionUI
Imports Xunit

''' <summary>
''' The program's start (Aplicacion.Main, ManejarBBDD, ManejarLc) as a user meets it: a timer on the
''' test's thread answers the screens the start opens. Needs a display (xvfb-run).
''' </summary>
<Collection("DALNENIA")>
Public Class GTAplicacionUIPruebas
    Implements IDisposable

    Private ReadOnly _lsPantallas As New List(Of String)
    Private _tmrUsuario As Timer = Nothing

    ''' <summary>The user's timer, on the calling thread (the one whose screens it answers).</summary>
    Private Sub EmpezarUsuario()
        _tmrUsuario = New Timer With {.Interval = 200}
        AddHandler _tmrUsuario.Tick, AddressOf _tmrUsuarioTick
        _tmrUsuario.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _tmrUsuario.Stop()
        _tmrUsuario.Dispose()
    End Sub

    ''' <summary>A left click on the form's control of that name.</summary>
    Private Shared Sub Pulsar(ByVal ctrl As Control)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctrl, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>
    ''' The user: goes on at the trial notice, leaves the login, and answers No to a message with a
    ''' No (the second of three buttons: the backup offered before an upgrade), the first button to any other.
    ''' </summary>
    Private Sub _tmrUsuarioTick(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
            _lsPantallas.Add(frm.GetType().Name)
            Select Case frm.GetType().Name
                Case "frmLCMensajeAL"
                    Pulsar(frm.Controls.Find("btnAceptar", True).First())
                Case "frmLogin"
                    Pulsar(frm.Controls.Find("btnCancelar", True).First())
                Case "frmMsgBox"
                    Pulsar(frm.Controls.Find(If(frm.Controls.Find("btnOption3", True).First().Visible, "btnOption2", "btnOption1"), True).First())
            End Select
        Next
    End Sub

    <Fact>
    Public Sub Arranque_CatalogoNuevo_CreaElCatalogoEmpiezaLaPruebaYLlegaAlLogin()
        SQLExpressAyuda.ExecuteSqlNonQuery("DROP DATABASE IF EXISTS `GestiónTesoreria`", "master")

        ' Main ends with Application.Exit, which also quits its thread's next message loop: it runs
        ' on a thread of its own.
        Dim hilo As New Threading.Thread(Sub()
                                             EmpezarUsuario()
                                             Aplicacion.Main()
                                         End Sub)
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

        Assert.True(ManejarBBDD.BBDDVerificar(strMsjErr), strMsjErr)
        Aplicacion.SplashCerrar()

        Assert.Contains("frmMsgBox", _lsPantallas)
        Assert.Equal("1.1.4", SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.DBVersion))
    End Sub

End Class

''' <summary>
''' Decides at startup whether the application may continue, using values read from the system info
''' store. VerificarLc runs ManejarTL, which compares the stored TUVU with the value EcrCV builds
''' from CQN, FX and a date taken from TUVU; on a match it sets mode LC, otherwise it falls back to
''' ManejarNL. ManejarNL checks the stored TI and TULU dates, writes the current time to TULU, picks
''' mode NL or RL from the days since TI, then lets ManejarAL's dialog decide the result. Each
''' message or dialog closes the splash screen first and reopens it afterwards.
''' </summary>
Public Class ManejarLc
    Public Shared Function VerificarLc() As Boolean
        Return ManejarTL()
    End Function
    Private Shared Function ManejarTL() As Boolean
        Dim blnContinua As Boolean = True

        Dim dtNow As DateTime

        Dim strCQN As String = String.Empty
        Dim strTULU As String = String.Empty
        Dim strTUVU As String = String.Empty
        Dim strTUVUD As String = String.Empty

        Dim dtCQN As DateTime = Nothing
        Dim dtTUVU As DateTime = Nothing

        ' Now is read once, so every stored timestamp and day count below uses the same instant.
        dtNow = Now

        strTUVU = GTAccesoCapaDatosSoporte.SoporteInfoSistema.ObtenerInfoSistema(GTAccesoCapaDatosSoporte.enDBInfoSistema.TUVU)
        strCQN = GTAccesoCapaDatosSoporte.SoporteInfoSistema.ObtenerInfoSistema(GTAccesoCapaDatosSoporte.enDBInfoSistema.CQN)

        If strTUVU.Length > 0 Then
            If strTUVU.Length = 0 Or strCQN.Length = 0 Then
                blnContinua = ManejarNL(dtNow)
                Return blnContinua
            Else
                Dim strFX As String = AlroVio.SistemaPreferencias.FX

                RalvoNia.Lccre.DcrCV(strTUVU, dtTUVU)
                ' strTUVUD starts empty and is compared with the stored TUVU next; any difference
                ' shows message 81624 and falls back to ManejarNL.
                RalvoNia.Lccre.EcrCV(strCQN, strFX, dtTUVU, strTUVUD)

                If strTUVUD <> strTUVU Then
                    MostrarMensaje(MitaVo.SoporteDeIdiomas.TomarTexto(81624))
                    blnContinua = ManejarNL(dtNow)
                    Return blnContinua
                End If

                AlroVio.SistemaPreferencias.ModoL = AlroVio.enModoL.LC

                ' TULU is overwritten with the current time on each successful check, and
                ' ManejarNL later compares it with TI.
                GTAccesoCapaDatosSoporte.SoporteInfoSistema.EditarInfoSistema(GTAccesoCapaDatosSoporte.enDBInfoSistema.TULU, RalvoNia.Lccre.CrearTUVU(dtNow))
            End If
        Else
            blnContinua = ManejarNL(dtNow)
        End If

        Return blnContinua
    End Function
    Private Shared Function ManejarNL(ByVal dtNow As DateTime) As Boolean
        Dim blnContinua As Boolean = True
        Dim strTI As String = String.Empty
        Dim dtTI As DateTime = Nothing
        Dim strTULU As String = String.Empty
        Dim dtTULU As DateTime = Nothing

        strTI = GTAccesoCapaDatosSoporte.SoporteInfoSistema.ObtenerInfoSistema(GTAccesoCapaDatosSoporte.enDBInfoSistema.TI)
        strTULU = GTAccesoCapaDatosSoporte.SoporteInfoSistema.ObtenerInfoSistema(GTAccesoCapaDatosSoporte.enDBInfoSistema.TULU)

        ' A missing TI or TULU ends startup with message 81601 and False, without showing the
        ' dialog.
        If strTI.Length = 0 Or strTULU.Length = 0 Then
            MostrarMensaje(MitaVo.SoporteDeIdiomas.TomarTexto(81601))
            Return False
        End If

        dtTI = RalvoNia.Lccre.ObtenerTI(strTI)
        dtTULU = RalvoNia.Lccre.ObtenerTUVU(strTULU)

        ' Rejects dates before 1975 and a TI later than the last recorded use.
        If dtTI.Year < 1975 Or dtTULU.Year < 1975 Or dtTI > dtTULU Then
            MostrarMensaje(MitaVo.SoporteDeIdiomas.TomarTexto(81601))
            Return False
        End If

        'Los resultados siguen siendo los mismos sólo que ahora se guarda el total usado 
        'siempre y cuando se ocupe.
        GTAccesoCapaDatosSoporte.SoporteInfoSistema.EditarInfoSistema(GTAccesoCapaDatosSoporte.enDBInfoSistema.TULU, RalvoNia.Lccre.CrearTUVU(dtNow))

        ' Example: TI 20 days ago gives 30 - 20 = 10, so NL; exactly 30 days still gives 0, so NL;
        ' 31 days gives -1, so RL.
        If 30 - DateDiff(DateInterval.Day, dtTI, dtNow) >= 0 Then
            AlroVio.SistemaPreferencias.ModoL = AlroVio.enModoL.NL
        Else
            AlroVio.SistemaPreferencias.ModoL = AlroVio.enModoL.RL
        End If

        ' Whichever mode was set, the dialog's answer is what the caller receives.
        blnContinua = ManejarAL(dtTI)

        Return blnContinua
    End Function
    Private Shared Function ManejarAL(ByVal dtTI As DateTime) As Boolean
        Dim blnContinua As Boolean = True
        Dim frmMsg As ElviLin.frmLCMensajeAL = Nothing
        frmMsg = New ElviLin.frmLCMensajeAL(dtTI, True)
        Aplicacion.SplashCerrar()
        frmMsg.ShowDialog(Nothing)
        blnContinua = frmMsg.ContinuaSistema
        If blnContinua = True Then
            ' The splash is reopened with activity text 2002 only when the user continues.
            Aplicacion.AbrirSplash()
            Aplicacion.SplashActividadActualTexto(MitaVo.SoporteDeIdiomas.TomarTexto(2002))
        End If
        Return blnContinua
    End Function
    ''' <summary>
    ''' Shows a modal error titled with text 80200, then reopens the splash so callers can carry on.
    ''' </summary>
    Private Shared Sub MostrarMensaje(ByVal strMsj As String)
        Aplicacion.SplashCerrar()
        ElviLin.AyudaPantalla.MostrarMensajeModal(Nothing, MitaVo.SoporteDeIdiomas.TomarTexto(80200), strMsj, ElviLin.frmMsgBox.enMsgBoxTipo.Error, ElviLin.frmMsgBox.enMsgBoxBotones.btnOK, "", "", "")
        Aplicacion.AbrirSplash()
        Aplicacion.SplashActividadActualTexto(MitaVo.SoporteDeIdiomas.TomarTexto(2002))
    End Sub
End Class

' Runs the startup sequence after login and saves the session on close. ManejarLogin sets the
' order: culture, company choice or first-company creation, idle timer start, ActualizarPeriod,
' ComprobarLicencia, texts, then a CDS104 message. SistemaPreferencias holds the shared state:
' EmpresaSeleccionada, ActualPeriodo and ModoL are written here and read elsewhere. The company id
' and period date saved in _FormClosing under cu100 and cu101 are what ManejarLogin and
' ActualizarPeriod read back on the next start. ComprobarLicencia falls back to
' ComprobarPeriodoDePrueba whenever stored license values are missing or don't match.
Imports Infragistics.Win.UltraWinExplorerBar

Imports MimeNix

Imports AlroVio
Imports ElviLin
Imports RalvoNia
Imports GTAdministradores
Imports GTPlugIn

Imports MitaVo
Imports TelsaTra

Imports CysaTo
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte

Imports SD.LLBLGen.Pro.ORMSupportClasses

Partial Public Class frmAplicacion
    Inherits System.Windows.Forms.Form

#Region "Atributos Privados Read-Only"

#End Region

#Region "Propiedades Privadas"

#End Region

#Region "Enumeraciones Privadas"

    Private Enum enActualPantallaAccion As Integer
        Nada = 0
        CambiarEmpresa = 1
        About = 2
        DDBBRespaldo = 3
        DDBBRestauracion = 4
    End Enum

#End Region


#Region "Eventos Mios Privados"

    ''' <summary>
    ''' Handles a company change arriving as an Integer id in data: it switches the company,
    ''' restarts the idle timer, recomputes the period, refreshes the header and broadcasts CDS100
    ''' so other parts reload. A non-integer data value makes the CType cast throw.
    ''' </summary>
    Private Sub _CDSModEmpresaActualImportar(ByVal data As Object)

        SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(SoporteEmpresas.ObtenerEmpresa(CType(data, Integer)))

        _tiempoAdministrador.StartTiempoControl()

        ' Passing -1 skips the stored last-period branch in ActualizarPeriod unless the company's
        ' id is -1, so the new company starts on its default period.
        ActualizarPeriod(-1)
        ctrlHeader.LlevarTexto()

        _CDSEnviar(enCDS.CDS100_EmpresaActualModificada, Nothing, False)

    End Sub

#End Region


#Region "Atrapar Eventos Control (solo los que necesitan una accion rapida)"

    ''' <summary>
    ''' While a database restore is in progress, session data is not saved. Each manager shutdown
    ''' has its own Try, so a failure in one neither skips the other nor stops the form from
    ''' closing.
    ''' </summary>
    Private Sub _FormClosing(ByVal sender As Object, e As System.Windows.Forms.FormClosingEventArgs)

        If Not Me._bBBDDRestauracion Then
            SalvarInformationDeUsuarioConectado()
        End If

        Try
            If Not IsNothing(_tiempoAdministrador) Then
                _tiempoAdministrador.MataMe()
                _tiempoAdministrador = Nothing
            End If
        Catch
        End Try
        Try
            If Not IsNothing(_ribbonAdministrador) Then
                _ribbonAdministrador.MataMe()
                _ribbonAdministrador = Nothing
            End If
        Catch
        End Try

    End Sub

#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Only the system config writes swallow exceptions. The user config writes that store company
    ''' and period are not wrapped, so their errors reach _FormClosing.
    ''' </summary>
    Private Sub SalvarInformationDeUsuarioConectado()

        Try
            SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.CS100_CreadoPorUltimaVez, SistemaPreferencias.UsuarioConectado.Usuario.InicialesUsuario)
            SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.CS101_FechaUltimoBackup, SistemaPreferencias.UsuarioConectado.Usuario.IdiomaUsuario)
        Catch
        End Try

        'guardamos la empresa y el periodo
        SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.cu100_Empresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa.ToString())
        ' ActualizarPeriod reads this short date string back with Convert.ToDateTime when the same
        ' company is chosen on the next login.
        SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.cu101_FechaUltimaConexion, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia.ToShortDateString())

    End Sub

#End Region

#Region "Metodos Publicos"

    ''' <summary>
    ''' Runs when the system has no companies. Returning False makes ManejarLogin abort the login.
    ''' Only an OK result from the dialog selects the new company.
    ''' </summary>
    Public Function CrearPrimeraEmpresa() As Boolean

        Dim pantallaEmpresez As frmEmpresaAgregarEditarVisualizar = Nothing

        AyudaPantalla.MostrarMensajeModal(Me, SoporteDeIdiomas.TomarTexto(10000), SoporteDeIdiomas.TomarTexto(16900), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.btnOK)

        pantallaEmpresez = New frmEmpresaAgregarEditarVisualizar

        pantallaEmpresez.ShowDialog(Me)

        If pantallaEmpresez.ResultadoDePantalla = enResultadoDePantalla.OK Then

            'en este momento solo llevamos la empresa creada
            SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(pantallaEmpresez.Empresa)
            Return True

        Else

            AyudaPantalla.MostrarMensajeModal(Me, SoporteDeIdiomas.TomarTexto(10000), SoporteDeIdiomas.TomarTexto(16901), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.btnOK)

        End If

        Return False

    End Function

    ''' <summary>
    ''' iIDEmpresa is the stored company id, or -1, and is handed to the selection dialog with the
    ''' user id. Cancelling leaves the selection unchanged and returns False.
    ''' </summary>
    Public Function SelecionarEmpresa(iIDEmpresa As Integer) As Boolean

        Dim pantallaEmpresez As frmEmpresaSelecionandaCambiar = Nothing

        pantallaEmpresez = New frmEmpresaSelecionandaCambiar(frmEmpresaSelecionandaCambiar.enPantallaAccione.empresaCambiar,
                                                             SistemaPreferencias.UsuarioConectado.Usuario.Idusuario,
                                                             iIDEmpresa)

        pantallaEmpresez.ShowDialog(Me)

        If pantallaEmpresez.ResultadoDePantalla = enResultadoDePantalla.OK Then

            SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(pantallaEmpresez.Empresa)
            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Builds the current period start from the company's start month and day and stores it in
    ''' SistemaPreferencias.ActualPeriodo.
    ''' </summary>
    Public Sub ActualizarPeriod(iStoredEmpresa As Integer)

        'tenemos una nueva empresa o actualizamos las fechas del periodo
        Dim dAux As Date = New Date(),
            dAuxDefault As Date = New Date(),
            empresaAux As EmpresaSeleccionada = Nothing,
            sValor As String = String.Empty
        Dim bLlevarDefault As Boolean = False


        empresaAux = SistemaPreferencias.EmpresaSeleccionada
        dAuxDefault = empresaAux.Empresa.FechaPeriodoInicialEmpresa


        ' If a period already exists, its year is kept. Otherwise the most recent past occurrence
        ' is used, because And binds tighter than Or. Example: company start 1 Apr, today 15 Mar
        ' gives 1 Apr of last year; today 10 May gives 1 Apr this year; today 1 Apr also gives
        ' last year, since the test is >=.
        If Not IsNothing(SistemaPreferencias.ActualPeriodo) Then

            dAuxDefault = New Date(SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia.Year, dAuxDefault.Month, dAuxDefault.Day)

        Else

            If dAuxDefault.Month > Date.Today.Month Or
            dAuxDefault.Month = Date.Today.Month And dAuxDefault.Day >= Date.Today.Day Then

                dAuxDefault = New Date(Date.Today.Year - 1, dAuxDefault.Month, dAuxDefault.Day)

            Else

                dAuxDefault = New Date(Date.Today.Year, dAuxDefault.Month, dAuxDefault.Day)

            End If

        End If

        ' The saved date is used only when the selected company is the stored one and the config
        ' value is non-empty.
        If SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa = iStoredEmpresa Then

            'preguntamos si va a usar el periodo usado la ultima vez
            sValor = SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.cu101_FechaUltimaConexion,
                                                               SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)

            If sValor.Length > 0 Then
                dAux = Convert.ToDateTime(sValor)
                bLlevarDefault = False
            Else
                bLlevarDefault = True
            End If

        Else

            bLlevarDefault = True

        End If

        If bLlevarDefault Then
            dAux = dAuxDefault
        ElseIf dAux.Month <> dAuxDefault.Month Or dAux.Day <> dAuxDefault.Day Then
            'La configuracion del usuario no es igual a la configuracion de la empresa, llevamos de la empresa
            dAux = New Date(dAux.Year, dAuxDefault.Month, dAuxDefault.Day)
        End If

        'comporbamos q no este fuera de rango
        If dAux < empresaAux.FechaPrimerPeriodoPosiblePrimerDia Then
            dAux = empresaAux.FechaPrimerPeriodoPosiblePrimerDia
        End If
        If dAux > empresaAux.FechaUltimoPeriodoPosiblePrimerDia Then
            dAux = empresaAux.FechaUltimoPeriodoPosiblePrimerDia
        End If

        SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(dAux, empresaAux.Empresa)


    End Sub

    ''' <summary>
    ''' Returns False if company creation or selection is cancelled. In that case the timer, period,
    ''' license and texts are not set up.
    ''' </summary>
    Public Function ManejarLogin() As Boolean

        Dim strStoredEmpresa As String = String.Empty
        Dim iStoredEmpresa As Integer = -1
        Dim dAux As Date = New Date()

        SoporteDeIdiomas.LlevarActualInfoCultura(SistemaPreferencias.UsuarioConectado.Usuario.IdiomaUsuario)

        If SoporteEmpresas.ContarTotalEmpresasDelSistema() = 0 Then
            If Not CrearPrimeraEmpresa() Then
                Return False
            End If
        Else

            strStoredEmpresa = SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.cu100_Empresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)

            ' A stored company the user no longer has access to is reset to -1, so the saved
            ' period is ignored.
            If strStoredEmpresa.Length > 0 Then
                iStoredEmpresa = Convert.ToInt32(strStoredEmpresa)
                If Not SoporteEmpresas.VerificarEmpresaDelUsuario(iStoredEmpresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario) Then
                    iStoredEmpresa = -1
                End If
            Else
                iStoredEmpresa = -1
            End If

            ' With more than one company the user must choose. Otherwise the first of the user's
            ' companies is taken without a dialog.
            If SoporteEmpresas.ContarTotalEmpresasDelSistema(SistemaPreferencias.UsuarioConectado.Usuario.Idusuario) > 1 Then
                If Not SelecionarEmpresa(iStoredEmpresa) Then
                    Return False
                End If
            Else
                SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(SoporteEmpresas.ObtenerEmpresasDelUsuario(SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)(0))
            End If

        End If

        'arancamos el temporizdor de tiempo de-accion
        _tiempoAdministrador.StartTiempoControl()

        ActualizarPeriod(iStoredEmpresa)

        Call ComprobarLicencia()
        Call LlevarTextos()

        _CDSEnviar(enCDS.CDS104_PrimerVezPorIniciarSistema, Nothing, False)

        Return True
    End Function

    ''' <summary>
    ''' Reads info records 5 and 4. Licensed mode is set only when the value that Lccre derives from
    ''' record 4, SistemaPreferencias.FX and the date taken from record 5 equals record 5 exactly.
    ''' Every other path goes to the trial check.
    ''' </summary>
    Private Sub ComprobarLicencia()
        Dim sValF As String = String.Empty
        Dim sValC As String = String.Empty
        Dim sValS As String = String.Empty
        Dim sValS2 As String = String.Empty
        Dim dTrialF As Date = New Date()
        Dim dTrialL As Date = New Date()

        dTrialL = Now()

        sValC = Me.ObtenerValorInfoSistema(5)
        sValS = Me.ObtenerValorInfoSistema(4)

        If sValC.Length > 0 Then


            ' With record 5 present, a missing record 4 also sends control to the trial check.
            If sValC.Length = 0 Or sValS.Length = 0 Then
                Me.ComprobarPeriodoDePrueba(dTrialL)
                Exit Sub
            End If

            sValF = SistemaPreferencias.FX

            Lccre.DcrCV(sValC, dTrialF)
            Lccre.EcrCV(sValS, sValF, dTrialF, sValS2)

            If sValS2 <> sValC Then
                Me.ComprobarPeriodoDePrueba(dTrialL)
                Exit Sub
            End If


            SistemaPreferencias.ModoL = enModoL.Licensed

        Else

            Me.ComprobarPeriodoDePrueba(dTrialL)

        End If

    End Sub

    ''' <summary>
    ''' Converts info records 2 and 3 to dates through Lccre. An empty record, a year below the
    ''' thresholds, a start after the end date, or an end date after dtAhora all give NoLicence.
    ''' </summary>
    Private Sub ComprobarPeriodoDePrueba(dtAhora As Date)
        Dim sValA As String = String.Empty
        Dim sValP As String = String.Empty
        Dim dTrialA As Date = New Date()
        Dim dTrialF As Date = New Date()

        sValA = Me.ObtenerValorInfoSistema(2)
        sValP = Me.ObtenerValorInfoSistema(3)

        If sValA.Length = 0 Or sValP.Length = 0 Then
            SistemaPreferencias.ModoL = enModoL.NoLicence
            Exit Sub
        End If

        dTrialA = Lccre.ObtenerTI(sValA)
        dTrialF = Lccre.ObtenerTUVU(sValP)

        If dTrialA.Year < 1977 Or dTrialF.Year < 1972 Or dTrialA > dTrialF Then
            SistemaPreferencias.ModoL = enModoL.NoLicence
            Exit Sub
        End If
        If dTrialF > dtAhora Then
            SistemaPreferencias.ModoL = enModoL.NoLicence
            Exit Sub
        End If

        ' Demo lasts while at most 30 day boundaries have passed since dTrialA. Example: dTrialA 1
        ' Mar and now 31 Mar gives 30 days, so 0 >= 0 and Demo; 1 Apr gives 31 days, -1, and
        ' NoLicence.
        If 30 - DateDiff(DateInterval.Day, dTrialA, dtAhora) >= 0 Then
            SistemaPreferencias.ModoL = enModoL.Demo
        Else
            SistemaPreferencias.ModoL = enModoL.NoLicence
        End If

    End Sub

    ''' <summary>
    ''' Fetches InfoSistema rows by id through an LLBLGen collection. It returns the value only when
    ''' exactly one row matches. Zero or several rows give an empty string, which callers treat as
    ''' missing.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(iIdInfoSistema As Integer) As String
        Dim infoSistemas As InfoSistemaCollection = Nothing
        Dim filtroAux As IPredicateExpression = Nothing

        filtroAux = New PredicateExpression
        filtroAux.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, iIdInfoSistema))

        infoSistemas = New InfoSistemaCollection()
        infoSistemas.GetMulti(filtroAux)

        If infoSistemas.Count = 1 Then
            Return infoSistemas(0).ValorInfoSistema
        End If

        Return String.Empty
    End Function

#End Region

End Class

' Checks the application's database at startup and brings it to the schema version the code
' expects. BBDDVerificar is the entry point. It prepares the helper, makes sure the database
' exists, and then either builds a fresh structure or hands off to ManejarDBVersiones.
' ManejarDBVersiones reads the stored version, offers the user a backup, and then walks a chain of
' one-step upgrade methods until the stored version equals BBDD_VersionesActual. Each step runs an
' embedded SQL script through GetSql and ExecuteSql, and any failure travels back as False with a
' localized message in the ByRef string.
Imports MitaVo.SoporteDeIdiomas
Imports ElviLin
Imports ElviLin.AyudaPantalla
Imports GTAccesoCapaDatosSoporte
Imports AlroVio.PresentacionNumeros
Imports RalvoNia.Lccre

Public Class ManejarBBDD

#Region "Constantes"

    ''' <summary>
    ''' Fallback timeout, as text, used when the "BBDDTimeOut" app setting is missing, blank or
    ''' unreadable.
    ''' </summary>
    Private Const CFG_BBDDTimeOut As String = "600"

    Private Const BBDD_NombreSistema As String = "GestiónTesoreria"
    ''' <summary>
    ''' The "#*#" token is the database-name placeholder that ExecuteSql replaces. The connection
    ''' uses Windows integrated security (SSPI), so no credentials are stored here.
    ''' </summary>
    Private Const BBDD_ConexionString As String = "data source=.;server=.\DALNENIA;initial catalog=#*#;integrated security=SSPI;persist security info=False;packet size=4096"

    ''' <summary>
    ''' One constant per schema version the upgrade chain can start from. Each one matches a Case in
    ''' ManejarDBVersiones and an error argument in its step method.
    ''' </summary>
    Private Const BBDD_Versiones1_0_1 As String = "1.0.1"
    Private Const BBDD_Versiones1_0_2 As String = "1.0.2"
    Private Const BBDD_Versiones1_0_3 As String = "1.0.3"
    Private Const BBDD_Versiones1_0_4 As String = "1.0.4"
    Private Const BBDD_Versiones1_0_5 As String = "1.0.5"
    Private Const BBDD_Versiones1_0_6 As String = "1.0.6"
    Private Const BBDD_Versiones1_0_7 As String = "1.0.7"
    Private Const BBDD_Versiones1_0_8 As String = "1.0.8"
    Private Const BBDD_Versiones1_1_0 As String = "1.1.0"
    Private Const BBDD_Versiones1_1_1 As String = "1.1.1"
    Private Const BBDD_Versiones1_1_2 As String = "1.1.2"
    Private Const BBDD_Versiones1_1_3 As String = "1.1.3"
    Private Const BBDD_Versiones1_1_4 As String = "1.1.4"

    ''' <summary>
    ''' Target version that ends the upgrade loop. If you raise it without adding a Case for the old
    ''' value, a database already at 1.1.4 falls into Case Else and startup fails. The new last step
    ''' must also assign this constant to strDBActual.
    ''' </summary>
    Private Const BBDD_VersionesActual As String = "1.1.4"

#End Region

#Region "BBDD"

    ''' <summary>
    ''' Sets the shared command timeout used by the data layer, in three independently guarded
    ''' stages: read the setting, parse and clamp it, then apply it. For example, "900" gives 900,
    ''' "5" is raised to 20, "abc" gives 600, and a missing or blank setting gives 600.
    ''' </summary>
    Private Shared Sub BBDDActualizarTimeOut()
        Dim strCFGTimeOut As String = String.Empty
        Dim intTimeOut As Integer = -1

        Try
            ' A missing key yields Nothing, which is handled separately from a whitespace-only
            ' value. Both end up as the default.
            strCFGTimeOut = System.Configuration.ConfigurationManager.AppSettings("BBDDTimeOut")
            If strCFGTimeOut Is Nothing Then
                strCFGTimeOut = CFG_BBDDTimeOut
            Else
                If strCFGTimeOut.Trim.Length <= 0 Then strCFGTimeOut = CFG_BBDDTimeOut
            End If
        Catch
            strCFGTimeOut = CFG_BBDDTimeOut
        End Try

        Try
            ' If EsInteger accepts the text but Convert.ToInt32 still throws, for example on
            ' overflow, the Catch falls back to 600.
            If EsInteger(strCFGTimeOut) Then
                intTimeOut = Convert.ToInt32(strCFGTimeOut)
                ' Values below 20 are clamped up to 20. There is no upper limit.
                If Not intTimeOut >= 20 Then intTimeOut = 20
            Else
                intTimeOut = 600
            End If
        Catch
            intTimeOut = 600
        End Try

        Try
            CysaTo.HelperClasses.DbUtils.CommandTimeOut = intTimeOut
        Catch
            ' If assigning the parsed value throws, 600 is tried once more. That second assignment
            ' is not guarded.
            CysaTo.HelperClasses.DbUtils.CommandTimeOut = 600
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every step succeeds. On failure strMsjErr carries the user-facing
    ''' reason. The helper must be configured (product and texts) before any of its database calls,
    ''' so those two assignments come first.
    ''' </summary>
    Public Shared Function BBDDVerificar(ByRef strMsjErr As String) As Boolean
        Dim blnOk As Boolean = True
        Dim blnBBDDExiste As Boolean = False
        Dim blnBBDDCreada As Boolean = False

        ' The texts passed to LlevarTextos are resolved from the current language at this moment,
        ' so the language must already be loaded.
        DalvoLio.SQLExpressAyuda.Producto = DalvoLio.SQLExpressAyuda.enProducto.GestionTesoreria
        DalvoLio.SQLExpressAyuda.LlevarTextos(TomarTexto(16031),
                                                    TomarTexto(79631),
                                                    TomarTexto(79602),
                                                    TomarTexto(79603),
                                                    TomarTexto(79601),
                                                    TomarTexto(79632),
                                                    TomarTexto(79633),
                                                    TomarTexto(79634))

        DalvoLio.SQLExpressAyuda.AsegurarEstructuraCarpetaCorrecta(strMsjErr)

        ' Clearing the message here means the text returned to the caller comes only from the
        ' steps below.
        strMsjErr = String.Empty

        If blnOk Then
            ' BBDDAsegurarExiste reports its result through the ByRef flag blnBBDDExiste, and that
            ' flag chooses the branch below.
            blnOk = DalvoLio.SQLExpressAyuda.BBDDAsegurarExiste(blnBBDDExiste, strMsjErr)
        End If

        If blnOk Then
            ' When the flag is True, BBDDCrear is called. Its own flag blnBBDDCreada decides the
            ' next step: False builds the structure and base data, True goes through the version
            ' upgrade.
            If blnBBDDExiste Then
                Aplicacion.SplashActividadActualTexto(TomarTexto(2005))
                blnOk = DalvoLio.SQLExpressAyuda.BBDDCrear(blnBBDDCreada, strMsjErr)

                If blnOk Then
                    If Not blnBBDDCreada Then
                        blnOk = BBDDCrearEstructuraConDataFundamental(strMsjErr)
                    Else
                        Aplicacion.SplashActividadActualTexto(TomarTexto(2000))
                        blnOk = ManejarDBVersiones(strMsjErr)
                    End If
                End If
            Else
                ' When the first flag is False, no creation is attempted and only the version
                ' upgrade runs.
                blnOk = ManejarDBVersiones(strMsjErr)
            End If
        End If

        ' Timeout update and shrink run only after a successful check, so a failed upgrade leaves
        ' the database untouched by them.
        If blnOk Then
            'Actualizamos el timeout que se va a utilizar en procesos que requieren tiempo
            BBDDActualizarTimeOut()
            DalvoLio.SQLExpressAyuda.BBDDShrink()
        End If

        BBDDVerificar = blnOk
    End Function

    ''' <summary>
    ''' Builds the database structure through SoporteBBDDCrearYActualizar.BBDDCrear. When that
    ''' succeeds, it stamps the creation time in both formats in the system info. A False result or
    ''' any exception becomes message 79604, which names the system and either strRutaArchivo or the
    ''' innermost exception text.
    ''' </summary>
    Private Shared Function BBDDCrearEstructuraConDataFundamental(ByRef strMsjErr As String) As Boolean
        Dim blnOk As Boolean = True
        Dim strSql As String = String.Empty
        Dim strRutaArchivo As String = String.Empty

        Try
            If blnOk Then
                ' strRutaArchivo is passed to BBDDCrear and is appended to the error text when
                ' creation reports failure.
                blnOk = SoporteBBDDCrearYActualizar.BBDDCrear(strRutaArchivo)
                If Not blnOk Then
                    strMsjErr = TomarTextoConArgs(79604, BBDD_NombreSistema, Environment.NewLine & Environment.NewLine & strRutaArchivo)
                End If
            End If

            ' DBCreada and DBCreada_UVU are written together from Now, in the formats produced by
            ' CrearTI and CrearTUVU. The 1.0.3→1.0.4 step writes the same pair.
            If blnOk Then
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBCreada, CrearTI(Now))
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBCreada_UVU, CrearTUVU(Now))
            End If
        Catch ex As Exception
            ' An exception from either the creation or the info writes is reported with the same
            ' message 79604 as a False result.
            strMsjErr = TomarTextoConArgs(79604, BBDD_NombreSistema, Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex))
            blnOk = False
        End Try

        BBDDCrearEstructuraConDataFundamental = blnOk
    End Function

#End Region

#Region "VersionadoDB"

    ''' <summary>
    ''' Reads the stored version, asks the user about a backup when it differs from the target, and
    ''' then upgrades step by step. Example: a stored "1.1.2" runs 1.1.2→1.1.3 and then 1.1.3→1.1.4,
    ''' after which strDBActual equals BBDD_VersionesActual and the loop exits. A stored version
    ''' equal to the target skips both the prompt and the loop.
    ''' </summary>
    Private Shared Function ManejarDBVersiones(ByRef strMesajeError As String) As Boolean
        Dim blnOk As Boolean = True
        Dim strDBActual As String = String.Empty
        Dim strMsg As String = String.Empty
        Dim intResultado As enResultadoDePantalla = Nothing

        'Obtenemos nuestra versión de la DB
        strDBActual = SoporteInfoSistema.ObtenerInfoSistema(enDBInfoSistema.DBVersion)

        ' An empty stored version is treated as unreadable and stops before any prompt or script.
        If strDBActual = String.Empty Then
            strMesajeError = TomarTextoConArgs(79605, TomarTexto(79606))
            blnOk = False
        End If

        'Primero veemos si esta a la ultima versión para realizar un backup
        If blnOk AndAlso strDBActual <> BBDD_VersionesActual Then
            'Cerramos el splash para que no tape el msgbox que se genere
            Aplicacion.SplashCerrar()
            ' Message 79607 shows both the stored version and the target version.
            strMsg = TomarTextoConArgs(79607, strDBActual, BBDD_VersionesActual)
            intResultado = MostrarMensajeModal(Nothing, TomarTexto(10000), strMsg, ElviLin.frmMsgBox.enMsgBoxTipo.Alerta, ElviLin.frmMsgBox.enMsgBoxBotones.SiNoCancelar)

            ' Yes runs the backup dialog and fails if it is not confirmed. No continues without a
            ' backup. Cancel aborts with message 79608. Any other result leaves blnOk True and the
            ' upgrade proceeds.
            Select Case intResultado
                Case enResultadoDePantalla.Si
                    If Not ManejarRespaldo(strMesajeError) Then blnOk = False
                Case enResultadoDePantalla.No
                    blnOk = True
                Case enResultadoDePantalla.Cancel
                    strMesajeError = TomarTexto(79608)
                    blnOk = False
            End Select

            'Abrimos el splash para el resto de procesos
            Aplicacion.AbrirSplash()
            Aplicacion.SplashActividadActualTexto(TomarTexto(2004))
        End If

        If blnOk Then
            'Este ciclo entra siempre que existan una versión para actualizar
            While strDBActual <> BBDD_VersionesActual AndAlso blnOk
                ' Versions are matched as exact strings. Each Case advances strDBActual even when
                ' its step fails, but the loop condition stops on blnOk = False, so no later step
                ' runs after a failure.
                Select Case strDBActual
                    Case BBDD_Versiones1_0_1
                        blnOk = ManejarDBVersiones1_0_1A1_0_2(strMesajeError)
                        strDBActual = BBDD_Versiones1_0_2
                    Case BBDD_Versiones1_0_2
                        blnOk = ManejarDBVersiones1_0_2A1_0_3(strMesajeError)
                        strDBActual = BBDD_Versiones1_0_3
                    Case BBDD_Versiones1_0_3
                        blnOk = ManejarDBVersiones1_0_3A1_0_4(strMesajeError)
                        strDBActual = BBDD_Versiones1_0_4
                    Case BBDD_Versiones1_0_4
                        blnOk = ManejarDBVersiones1_0_4A1_0_5(strMesajeError)
                        strDBActual = BBDD_Versiones1_0_5
                    Case BBDD_Versiones1_0_5
                        blnOk = ManejarDBVersiones1_0_5A1_0_6(strMesajeError)
                        strDBActual = BBDD_Versiones1_0_6
                    Case BBDD_Versiones1_0_6
                        blnOk = ManejarDBVersiones1_0_6A1_0_7(strMesajeError)
                        strDBActual = BBDD_Versiones1_0_7
                    Case BBDD_Versiones1_0_7
                        blnOk = ManejarDBVersiones1_0_7A1_0_8(strMesajeError)
                        strDBActual = BBDD_Versiones1_0_8
                    Case BBDD_Versiones1_0_8
                        blnOk = ManejarDBVersiones1_0_8A1_1_0(strMesajeError)
                        strDBActual = BBDD_Versiones1_1_0
                    Case BBDD_Versiones1_1_0
                        blnOk = ManejarDBVersiones1_1_0A1_1_1(strMesajeError)
                        strDBActual = BBDD_Versiones1_1_1
                    Case BBDD_Versiones1_1_1
                        blnOk = ManejarDBVersiones1_1_1A1_1_2(strMesajeError)
                        strDBActual = BBDD_Versiones1_1_2
                    Case BBDD_Versiones1_1_2
                        blnOk = ManejarDBVersiones1_1_2A1_1_3(strMesajeError)
                        strDBActual = BBDD_Versiones1_1_3
                    Case BBDD_Versiones1_1_3
                        blnOk = ManejarDBVersiones1_1_3A1_1_4(strMesajeError)
                        strDBActual = BBDD_VersionesActual
                    ' A stored version with no Case, for example "2.0.0" or a version newer than
                    ' the target, ends the loop with message 79609 and no script run.
                    Case Else
                        strMesajeError = TomarTextoConArgs(79609, strDBActual, BBDD_VersionesActual, String.Empty)
                        blnOk = False
                End Select
            End While
        End If

        ManejarDBVersiones = blnOk
    End Function

    ''' <summary>
    ''' Each step method has the same shape. It runs its embedded script against BBDD_NombreSistema,
    ''' returns True if no exception occurs, and otherwise formats message 79609 with the source
    ''' version, the target version and the innermost exception text.
    ''' </summary>
    Private Shared Function ManejarDBVersiones1_0_1A1_0_2(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ' The resource name passed to GetSql must match a script embedded in this assembly.
            ' Otherwise GetSql throws and this step fails.
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_1A1_0_2.sql"))

            blnOk = True
        Catch ex As Exception
            ' Two line breaks separate the innermost exception text from the main message.
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_1, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_1A1_0_2 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_0_2A1_0_3(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_2A1_0_3.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_2, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_2A1_0_3 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_0_3A1_0_4(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ' Besides its script, this step rewrites DBCreada and DBCreada_UVU with the current
            ' time, inside the same Try. A failure there is reported as a failed 1.0.3 step even
            ' if the script has already run.
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_3A1_0_4.sql"))

            'Em esta versión para que todos los equipos tomen la nueva ultima actualización de datos de ChangeLog seteamos las DBInfoSistema
            SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBCreada, CrearTI(Now))
            SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBCreada_UVU, CrearTUVU(Now))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_3, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_3A1_0_4 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_0_4A1_0_5(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_4A1_0_5.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_4, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_4A1_0_5 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_0_5A1_0_6(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_5A1_0_6.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_5, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_5A1_0_6 = blnOk
    End Function

    ''' <summary>
    ''' After its script, this step deletes ChangeLog rows in two passes, each statement run
    ''' separately in order. The first pass removes areas 2, 3, 4, 5, 6, 9 and 10 for companies
    ''' whose ParametrizacionEmpresa lacks the bit tested for that area. Areas 5 and 6 share the bit
    ''' 2048, and areas 9 and 10 share 4096. The second pass removes rows whose item is not among
    ''' the listed records of companies lacking bit 8192.
    ''' </summary>
    Private Shared Function ManejarDBVersiones1_0_6A1_0_7(ByRef strMesajeError As String) As Boolean
        Dim intTotalRegistros As Integer = -1
        Dim blnOk As Boolean
        Dim strMsg As String = String.Empty
        Dim strSql As String = String.Empty

        Try

            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_6A1_0_7.sql"))

            'Hay que hacer un proceso para borrar informacino que no se utiliza en system info para que restaure se pueda hacer desde sistemas de version inferior
            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 2 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 256) = 0))"
            ' The bit test (x & 256) = 0 selects companies where that bit is clear. For example,
            ' ParametrizacionEmpresa = 768 (256 + 512) keeps areas 2 and 3 but loses area 4,
            ' because 768 & 1024 = 0.
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 3 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 512) = 0))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 4 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 1024) = 0))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 5 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 2048) = 0))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 6 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 2048) = 0))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 9 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 4096) = 0))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 10 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 4096) = 0))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            ' Second pass: a ChangeLog row survives only if its IDItemChangeLog matches a record
            ' in the linked table for a company with bit 8192 clear. For several areas, that
            ' record must also be flagged as deleted. Rows for companies with bit 8192 set
            ' therefore find no match and are removed.
            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 2 AND IDItemChangeLog NOT IN (SELECT IDApunte FROM Apunte WHERE IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 8192) = 0)))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 3 AND IDItemChangeLog NOT IN (SELECT IDPlan FROM [Plan] WHERE EsBorradoPlan = 1 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 8192) = 0)))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 4 AND IDItemChangeLog NOT IN (SELECT IDDiaNoLaborableMaster FROM DiaNoLaborableMaster WHERE IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 8192) = 0)))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 5 AND IDItemChangeLog NOT IN (SELECT IDCliente FROM Cliente WHERE EsBorradoCliente = 1 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 8192) = 0)))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 6 AND IDItemChangeLog NOT IN (SELECT IDProveedor FROM Proveedor WHERE EsBorradoProveedor = 1 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 8192) = 0)))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 9 AND IDItemChangeLog NOT IN (SELECT IDUsuarioCamposClienteMaster FROM UsuarioCamposClienteMaster WHERE EsBorradoUsuarioCamposClienteMaster = 1 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 8192) = 0)))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            strSql = "DELETE FROM ChangeLog WHERE IDChangeLogArea = 10 AND IDItemChangeLog NOT IN (SELECT IDUsuarioCamposProveedorMaster FROM UsuarioCamposProveedorMaster WHERE EsBorradoUsuarioCamposProveedorMaster = 1 AND IDEmpresa IN (SELECT IDEmpresa FROM Empresa WHERE ((ParametrizacionEmpresa & 8192) = 0)))"
            DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery(strSql, BBDD_NombreSistema)

            blnOk = True
        Catch ex As Exception
            ' An exception from any of the deletes lands here and is reported as a failure of the
            ' 1.0.6 step. Statements that already ran are not rolled back by this code.
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_6, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_6A1_0_7 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_0_7A1_0_8(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_7A1_0_8.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_7, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_7A1_0_8 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_0_8A1_1_0(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_0_8A1_1_0.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_0_8, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_0_8A1_1_0 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_1_0A1_1_1(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_1_0A1_1_1.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_1_0, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_1_0A1_1_1 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_1_1A1_1_2(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_1_1A1_1_2.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_1_1, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_1_1A1_1_2 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_1_2A1_1_3(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_1_2A1_1_3.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_1_2, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_1_2A1_1_3 = blnOk
    End Function

    Private Shared Function ManejarDBVersiones1_1_3A1_1_4(ByRef strMesajeError As String) As Boolean
        Dim strMsg As String = String.Empty
        Dim blnOk As Boolean

        Try
            ExecuteSql(BBDD_NombreSistema, GetSql("GestionTesoreria1_1_3A1_1_4.sql"))

            blnOk = True
        Catch ex As Exception
            strMsg = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            strMesajeError = TomarTextoConArgs(79609, BBDD_Versiones1_1_3, BBDD_VersionesActual, strMsg)
            blnOk = False
        End Try

        ManejarDBVersiones1_1_3A1_1_4 = blnOk
    End Function

#End Region

#Region "Manejo SQL"

    ''' <summary>
    ''' Loads a SQL script embedded in the running assembly. The resource name is the assembly name
    ''' plus "." plus strName, so an assembly named X looks up "X.GestionTesoreria1_0_1A1_0_2.sql".
    ''' The text is read as UTF-8.
    ''' </summary>
    Private Shared Function GetSql(ByVal strName As String) As String
        Try
            Dim thisExe As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            ' A missing resource makes GetManifestResourceStream return Nothing, and the
            ' StreamReader constructor then throws, which ends up in the Catch below.
            Dim strm As System.IO.Stream = thisExe.GetManifestResourceStream(thisExe.GetName().Name & "." & strName)
            Using reader As New System.IO.StreamReader(strm, System.Text.Encoding.UTF8)
                GetSql = reader.ReadToEnd()
            End Using
        Catch ex As Exception
            ' The rethrown exception keeps the original message and the original's inner
            ' exception, but not the original exception object itself.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    '-----------------------------------------------------------------------------
    ' Nombre : ExecuteSql()
    ' Desc : Execute a T-SQL against a SQLSERVER database on the local computer.
    '-----------------------------------------------------------------------------
    Private Shared Sub ExecuteSql(ByVal strDatabaseName As String, ByVal strSQL As String)
        Dim objServer As New Microsoft.SqlServer.Management.Smo.Server
        Dim strConn As String

        Try
            ' Every script runs against the database named by strDatabaseName on the instance
            ' fixed in BBDD_ConexionString, through an SMO server connection.
            strConn = BBDD_ConexionString.Replace("#*#", strDatabaseName)

            objServer.ConnectionContext.ConnectionString = strConn
            objServer.ConnectionContext.ExecuteNonQuery(strSQL)

        Catch ex As Exception
            ' Rethrown with the original message and inner exception so that callers can extract
            ' the innermost error text.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            ' Errors during cancellation are swallowed, so an exception raised by the script
            ' itself is the one that reaches the caller.
            Try
                ' SQL 2005. This kills the spid.
                objServer.ConnectionContext.Cancel()
                objServer = Nothing
            Catch
            End Try
        End Try
    End Sub

#End Region

#Region "BBDD ManejarRespaldo"

    ''' <summary>
    ''' Shows the backup dialog modally and blocks until it closes. Any result other than Ok counts
    ''' as failure, with message 79629, and ManejarDBVersiones then stops before running any upgrade
    ''' step.
    ''' </summary>
    Private Shared Function ManejarRespaldo(ByRef strMesajeError As String) As Boolean
        Dim blnOk As Boolean = True
        Dim frmBBDDRes As frmBBDDRespaldo = Nothing

        If blnOk Then
            frmBBDDRes = New frmBBDDRespaldo(False)
            frmBBDDRes.StartPosition = FormStartPosition.CenterScreen
            frmBBDDRes.ShowDialog(Nothing)

            ' The result is read after ShowDialog returns but before Dispose, because the form
            ' object is still needed to read ResultadoDePantalla.
            If frmBBDDRes.ResultadoDePantalla <> enResultadoDePantalla.Ok Then
                strMesajeError = TomarTexto(79629)
                blnOk = False
            End If
            frmBBDDRes.Dispose()
        End If

        ManejarRespaldo = blnOk
    End Function

#End Region

End Class

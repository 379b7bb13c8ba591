''' <summary>
''' Queries, starts and stops Windows services by name through
''' System.ServiceProcess.ServiceController, and reports each outcome as a Boolean success flag plus
''' ByRef outputs. ServicioEstatus, ServicioIniciar and ServicioDetener each first call
''' ServicioExiste to scan the installed services, and only then open a controller on that name.
''' Starting and stopping first wait out any pending state, then issue the command and poll until
''' the target state is reached or a clamped timeout runs out. Failure texts come from seven shared
''' templates in which "#*#" is replaced by the service name, and LlevatTextos swaps all of them for
''' every later call.
''' </summary>
Public Class DALNENIAServicios    
    ''' <summary>
    ''' Shared message templates used by every call in the process, where each "#*#" marks the spot
    ''' String.Replace fills with the service name. The Spanish defaults stay in place until
    ''' LlevatTextos replaces them.
    ''' </summary>
    Private Shared _strGeneralServicioErrorTimeoutEsperaPendiente As String = _
                "Timeout espera por servicio [#*#] cambia estatus por pendiente."
    Private Shared _strGeneralServicioErrorTimeoutEsperaIniciar As String = _
                "Timeout espera por servicio [#*#] para iniciar."
    Private Shared _strGeneralServicioErrorIniciar As String = _
                "No es posible iniciar el servicio [#*#]. Lea el log de servicios para mayor información."
    Private Shared _strGeneralServicioErrorNoExiste As String = _
            "El servicio [#*#] no existe."
    Private Shared _strGeneralServicioErrorComprobando As String = _
                "Error mientras se estaba comprobando si el servicio [#*#] existe."
    Private Shared _strGeneralServicioErrorEsperaDetener As String = _
            "Timeout espera por servicio [#*#] para detener."
    Private Shared _strGeneralServicioErrorDetener As String = _
                "No es posible detener el servicio [#*#]. Lea el log de servicios para mayor información."

    ''' <summary>
    ''' Overwrites all seven templates in one call, so a caller who wants to change one text must
    ''' pass the others too. A template without "#*#" simply yields a message without the service
    ''' name, and because the fields are Shared the new texts apply to all later calls.
    ''' </summary>
    Public Shared Sub LlevatTextos(ByVal strGeneralServicioErrorTimeoutEsperaPendiente As String, _
                                   ByVal strGeneralServicioErrorTimeoutEsperaIniciar As String, _
                                   ByVal strGeneralServicioErrorIniciar As String, _
                                   ByVal strGeneralServicioErrorNoExiste As String, _
                                   ByVal strGeneralServicioErrorComprobando As String, _
                                   ByVal strGeneralServicioErrorEsperaDetener As String, _
                                   ByVal strGeneralServicioErrorDetener As String)
        _strGeneralServicioErrorTimeoutEsperaPendiente = strGeneralServicioErrorTimeoutEsperaPendiente
        _strGeneralServicioErrorTimeoutEsperaIniciar = strGeneralServicioErrorTimeoutEsperaIniciar
        _strGeneralServicioErrorIniciar = strGeneralServicioErrorIniciar
        _strGeneralServicioErrorNoExiste = strGeneralServicioErrorNoExiste
        _strGeneralServicioErrorComprobando = strGeneralServicioErrorComprobando
        _strGeneralServicioErrorEsperaDetener = strGeneralServicioErrorEsperaDetener
        _strGeneralServicioErrorDetener = strGeneralServicioErrorDetener
    End Sub

    ''' <summary>
    ''' Members 1 to 7 match ServiceControllerStatus by numeric value (Stopped=1 through Paused=7)
    ''' because ServicioEstatus converts with CType instead of mapping names. Desconocido (0) and
    ''' NoExiste (8) are set only by this code, and reordering the members would mislabel statuses.
    ''' </summary>
    Public Enum enServicioEstatus
        Desconocido
        Detenido
        IniciarPendiente
        DetenerPendiente
        Corriendo
        ContinuaPendiente
        PausaPendiente
        Pausado
        NoExiste
    End Enum


    ''' <summary>
    ''' Returns True when the status could be read, including when the service is absent, in which
    ''' case servicioEstatusRes is NoExiste. False comes with Desconocido, and strMsjErr then holds
    ''' either ServicioExiste's message or the text from
    ''' DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj.
    ''' </summary>
    Public Shared Function ServicioEstatus(ByVal strServicioNombre As String, _
                                           ByRef servicioEstatusRes As DALNENIAServicios.enServicioEstatus, _
                                           ByRef strMsjErr As String) As Boolean
        Dim bContinuar As Boolean = True
        Dim bServicioExiste As Boolean
        Dim servicio As System.ServiceProcess.ServiceController = Nothing

        bServicioExiste = False

        Try
            'comprobar si el servicio existe
            If ServicioExiste(strServicioNombre, bServicioExiste, strMsjErr) Then
                'si existe
                If bServicioExiste Then
                    servicio = New System.ServiceProcess.ServiceController(strServicioNombre)
                    ' Numeric cast, so for example ServiceControllerStatus.Running (4) becomes
                    ' Corriendo (4).
                    servicioEstatusRes = CType(servicio.Status, enServicioEstatus)
                Else
                    servicioEstatusRes = enServicioEstatus.NoExiste
                End If
            Else
                servicioEstatusRes = enServicioEstatus.Desconocido
                bContinuar = False
            End If
        Catch ex As Exception
            strMsjErr = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            servicioEstatusRes = enServicioEstatus.Desconocido
            bContinuar = False
        Finally
            Try
                If Not servicio Is Nothing Then
                    servicio.Dispose()
                End If
            Catch ex As Exception
            End Try
        End Try
        ServicioEstatus = bContinuar
    End Function


    ''' <summary>
    ''' The result only reports whether enumeration worked: a missing service still returns True
    ''' with bServicioExisteRes False. strMsjErr is written only when GetServices or the loop
    ''' throws.
    ''' </summary>
    Public Shared Function ServicioExiste(ByVal strServicioNombre As String, _
                                          ByRef bServicioExisteRes As Boolean, _
                                          ByRef strMsjErr As String) As Boolean
        Dim a_servicio As System.ServiceProcess.ServiceController
        Dim arServicio() As System.ServiceProcess.ServiceController = Nothing

        ServicioExiste = True
        a_servicio = Nothing
        Try
            ' GetServices lists the local non-driver services, so a device driver name is reported
            ' as not existing.
            arServicio = System.ServiceProcess.ServiceController.GetServices()
            bServicioExisteRes = False
            ' Compares against ServiceName, not the display name, and stops at the first match.
            For Each a_servicio In arServicio
                ' Writes each name it checks to the console, up to and including the match, on
                ' every call.
                Console.WriteLine(a_servicio.ServiceName)
                If a_servicio.ServiceName = strServicioNombre Then
                    ' El servicio existe
                    bServicioExisteRes = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            strMsjErr = ex.Message
            ServicioExiste = False
        End Try
    End Function

    ''' <summary>
    ''' Brings the service to Running and returns True, and an already running service returns True
    ''' at once without any command being sent. strMsjErr is only meaningful when the result is
    ''' False.
    ''' </summary>
    Public Shared Function ServicioIniciar(ByVal strServicioNombre As String, _
                                           ByVal iTimeoutSegundos As Integer, _
                                           ByRef strMsjErr As String) As Boolean
        Dim bContinuar As Boolean = True
        Dim bServicioExiste As Boolean
        Dim servicio As System.ServiceProcess.ServiceController = Nothing
        Dim dtDesde As Date

        bServicioExiste = False
        dtDesde = Nothing
        ' The timeout is clamped to 1..30 seconds: 0 or -5 becomes 1, 45 becomes 30, and 10 stays
        ' 10.
        If iTimeoutSegundos <= 0 Then
            iTimeoutSegundos = 1
        ElseIf iTimeoutSegundos > 30 Then
            iTimeoutSegundos = 30
        End If
        Try
            'comprobar si el servicio existe
            If ServicioExiste(strServicioNombre, bServicioExiste, strMsjErr) Then
                'si existe
                If bServicioExiste Then
                    servicio = New System.ServiceProcess.ServiceController(strServicioNombre)
                    If servicio.Status = ServiceProcess.ServiceControllerStatus.Running Then
                        ' Exit Try still runs the Finally block, so the controller is disposed and
                        ' bContinuar stays True.
                        Exit Try
                    End If
                    'pregunta si el servicio tiene un estatus pendiente
                    dtDesde = Now
                    ' Waits out any transition already in progress before deciding whether Start
                    ' is needed. Refresh is required because ServiceController caches Status, and
                    ' the loop polls with no delay between checks.
                    While (servicio.Status = System.ServiceProcess.ServiceControllerStatus.ContinuePending Or _
                            servicio.Status = System.ServiceProcess.ServiceControllerStatus.PausePending Or _
                            servicio.Status = System.ServiceProcess.ServiceControllerStatus.StartPending Or _
                            servicio.Status = System.ServiceProcess.ServiceControllerStatus.StopPending)
                        ' DateDiff counts whole seconds, so with a 30 second timeout the wait
                        ' gives up once 31 seconds have passed.
                        If DateDiff(DateInterval.Second, dtDesde, Now) > iTimeoutSegundos Then
                            'era mas de X tiempo que servicio estaba con estatus pendiente
                            strMsjErr = _strGeneralServicioErrorTimeoutEsperaPendiente.Replace("#*#", strServicioNombre)
                            bContinuar = False
                            Exit While
                        End If
                        servicio.Refresh()
                    End While

                    'puede continuar
                    If bContinuar Then
                        'refrescar
                        servicio.Refresh()

                        ' A service that finished a pending start in the loop above is already
                        ' Running here, so Start is skipped and the call succeeds.
                        If servicio.Status <> System.ServiceProcess.ServiceControllerStatus.Running Then
                            'iniciar el servicio
                            servicio.Start()

                            'refrescar
                            servicio.Refresh()

                            'preguntar si el servicio esta en proceso de iniciar 
                            While (servicio.Status = System.ServiceProcess.ServiceControllerStatus.StartPending)
                                ' Uses the same dtDesde, so for example 20 seconds spent in the
                                ' pending wait leave about 10 seconds of a 30 second budget for
                                ' starting.
                                If DateDiff(DateInterval.Second, dtDesde, Now) > iTimeoutSegundos Then
                                    'es mas de X segundos que servicio esta iniciando
                                    strMsjErr = _strGeneralServicioErrorTimeoutEsperaIniciar.Replace("#*#", strServicioNombre)
                                    bContinuar = False
                                    Exit While
                                End If
                                servicio.Refresh()
                            End While

                            'si la status actual no es correr
                            If servicio.Status <> System.ServiceProcess.ServiceControllerStatus.Running Then
                                ' Also reached after a start timeout, so this general start error
                                ' replaces the timeout text whenever the status is still not
                                ' Running.
                                strMsjErr = _strGeneralServicioErrorIniciar.Replace("#*#", strServicioNombre)
                                bContinuar = False
                            End If
                        End If
                    End If
                Else
                    ' A missing service counts as a failure here, unlike in ServicioEstatus.
                    strMsjErr = _strGeneralServicioErrorNoExiste.Replace("#*#", strServicioNombre)
                    bContinuar = False
                End If
            Else
                ' Replaces the exception message that ServicioExiste put in strMsjErr.
                strMsjErr = _strGeneralServicioErrorComprobando.Replace("#*#", strServicioNombre)
                bContinuar = False
            End If
        Catch ex As Exception
            strMsjErr = ex.Message
            bContinuar = False
        Finally
            Try
                ' Dispose errors are swallowed so cleanup never changes the returned result.
                servicio.Dispose()
            Catch ex As Exception
            End Try
        End Try
        ServicioIniciar = bContinuar
    End Function

    ''' <summary>
    ''' Mirrors ServicioIniciar with Stopped as the target. An already stopped service returns True
    ''' at once; otherwise pending states are waited out, then Stop is issued and StopPending is
    ''' polled under the same clamped, shared timeout.
    ''' </summary>
    Public Shared Function ServicioDetener(ByVal strServicioNombre As String, _
                                           ByVal iTimeoutSegundos As Integer, _
                                           ByRef strMsjErr As String) As Boolean
        Dim bContinuar As Boolean = True
        Dim bServicioExiste As Boolean
        Dim servicio As System.ServiceProcess.ServiceController = Nothing
        Dim dtDesde As Date

        bServicioExiste = False
        dtDesde = Nothing
        If iTimeoutSegundos <= 0 Then
            iTimeoutSegundos = 1
        ElseIf iTimeoutSegundos > 30 Then
            iTimeoutSegundos = 30
        End If

        Try
            'comprobar si el servicio existe
            If ServicioExiste(strServicioNombre, bServicioExiste, strMsjErr) Then
                'si existe
                If bServicioExiste Then
                    servicio = New System.ServiceProcess.ServiceController(strServicioNombre)
                    If servicio.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                        Exit Try
                    End If
                    'pregunta si el servicio tiene un estatus pendiente
                    dtDesde = Now
                    While (servicio.Status = System.ServiceProcess.ServiceControllerStatus.ContinuePending Or _
                            servicio.Status = System.ServiceProcess.ServiceControllerStatus.PausePending Or _
                            servicio.Status = System.ServiceProcess.ServiceControllerStatus.StartPending Or _
                            servicio.Status = System.ServiceProcess.ServiceControllerStatus.StopPending)
                        If DateDiff(DateInterval.Second, dtDesde, Now) > iTimeoutSegundos Then
                            'era mas de X tiempo que servicio estaba con estatus pendiente
                            strMsjErr = _strGeneralServicioErrorTimeoutEsperaPendiente.Replace("#*#", strServicioNombre)
                            bContinuar = False
                            Exit While
                        End If
                        servicio.Refresh()
                    End While

                    If bContinuar Then
                        'refrescar
                        servicio.Refresh()

                        ' Stop is sent for any remaining state that is not Stopped, such as
                        ' Running or Paused, and any exception it throws is caught below and its
                        ' message returned.
                        If servicio.Status <> System.ServiceProcess.ServiceControllerStatus.Stopped Then
                            'detener el servicio
                            servicio.Stop()

                            'refrescar
                            servicio.Refresh()

                            'preguntar si el servicio esta en proceso de detener 
                            While (servicio.Status = System.ServiceProcess.ServiceControllerStatus.StopPending)
                                If DateDiff(DateInterval.Second, dtDesde, Now) > iTimeoutSegundos Then
                                    'es mas de X segundos que servicio esta detenendo
                                    strMsjErr = _strGeneralServicioErrorEsperaDetener.Replace("#*#", strServicioNombre)
                                    bContinuar = False
                                    Exit While
                                End If
                                servicio.Refresh()
                            End While

                            'si la status actual no es detenida
                            If servicio.Status <> System.ServiceProcess.ServiceControllerStatus.Stopped Then
                                ' As on the start path, this replaces the timeout text when the
                                ' wait above gave up.
                                strMsjErr = _strGeneralServicioErrorDetener.Replace("#*#", strServicioNombre)
                                bContinuar = False
                            End If
                        End If
                    End If
                Else
                    strMsjErr = _strGeneralServicioErrorNoExiste.Replace("#*#", strServicioNombre)
                    bContinuar = False
                End If
            Else
                strMsjErr = _strGeneralServicioErrorComprobando.Replace("#*#", strServicioNombre)
                bContinuar = False
            End If
        Catch ex As Exception
            ' Returns plain ex.Message here, unlike ServicioEstatus.
            strMsjErr = ex.Message
            bContinuar = False
        Finally
            Try
                servicio.Dispose()
            Catch ex As Exception
            End Try
        End Try
        ServicioDetener = bContinuar
    End Function

End Class

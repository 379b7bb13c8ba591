Imports MimeNix
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports TelsaTra

Imports System.Text

Imports PerpetuumSoft.Reporting.DOM
Imports CysaTo.FactoryClasses

Partial Public Class frmPlanificacionAgregarEditarVisualizar
    Inherits frmBase


#Region "Variables a Nivel de Clases"
#End Region 'Variables a Nivel de Clases

#Region "Metodos"

#Region "Metodos de Obtener Siguente Fecha"
    ''' <summary>
    ''' Obtiene la siguente fecha dependiendo del tipo de plan que tenga el combo
    ''' </summary>
    ''' <param name="dtFechaInicial"></param>
    ''' <param name="iNroApunte">
    ''' Contiene el numero del apunte (se puede obtener el nro de apunte con el index del Dictionary de los apuntes que generaron el plan),
    ''' este numero se utiliza para obtener la siguente fecha con distintos tipos de plan
    ''' </param>
    ''' <returns>
    ''' 12/12/2008
    ''' </returns>
    Private Function ObtenerSiguenteFecha(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim enTipoDePlan As enDBPlanFrecuenciaTipo = Nothing
        Dim dtFecha As Date = Nothing


        ' Requires an item to be selected in cboTipoDePlan. Its ItemID is read as the
        ' frequency type.
        enTipoDePlan = CType(cboTipoDePlan.SelectedItem.ItemID, enDBPlanFrecuenciaTipo)

        Select Case enTipoDePlan
            Case enDBPlanFrecuenciaTipo.Diario
                dtFecha = ObtenerSiguenteFechaDiario(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.Semanal
                dtFecha = ObtenerSiguenteFechaSemanal(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.Quincenal
                dtFecha = ObtenerSiguenteFechaQuincenal(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.Mensual
                dtFecha = ObtenerSiguenteFechaMensual(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.Bimestral
                dtFecha = ObtenerSiguenteFechaBimestral(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.Trimestral
                dtFecha = ObtenerSiguenteFechaTrimestral(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.Semestral
                dtFecha = ObtenerSiguenteFechaSemestral(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.Anual
                dtFecha = ObtenerSiguenteFechaAnual(dtFechaInicial, iNroApunte)

            Case enDBPlanFrecuenciaTipo.RangoDeDias
                dtFecha = ObtenerSiguenteFechaRangoDeDias(dtFechaInicial, iNroApunte)

        End Select

        ' A frequency not listed above leaves dtFecha at Nothing, which is Date.MinValue.
        Return dtFecha

    End Function 'ObtenerSiguenteFecha

    Private Function ObtenerSiguenteFechaDiario(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        ' Entry 1 returns the start date unchanged, and entry n falls n - 1 days later.
        dtFecha = dtFechaInicial.AddDays(iNroApunte - 1)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaDiario
    Private Function ObtenerSiguenteFechaSemanal(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        ' Entry n falls 7 * (n - 1) days after the start, so every entry keeps the start's
        ' weekday.
        dtFecha = dtFechaInicial.AddDays((iNroApunte - 1) * 7)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaSemanal
    Private Function ObtenerSiguenteFechaQuincenal(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        ' iNroApunte is 1-based, and the entries alternate. Odd numbers fall on the start day
        ' of a month, and even numbers fall 15 days after that. Both divisions are exact, so
        ' Convert.ToInt32 never rounds. From 10 Jan: 1 → 10 Jan, 2 → 25 Jan, 3 → 10 Feb, 4 →
        ' 25 Feb. From 20 Jan, entry 2 already falls in the next month, on 4 Feb.
        If (iNroApunte - 1) Mod 2 = 0 Then
            dtFecha = dtFechaInicial.AddMonths(Convert.ToInt32((iNroApunte - 1) / 2))
        Else
            dtFecha = dtFechaInicial.AddMonths(Convert.ToInt32((iNroApunte - 2) / 2)).AddDays(15)
        End If

        Return dtFecha

    End Function 'ObtenerSiguenteFechaQuincenal
    Private Function ObtenerSiguenteFechaMensual(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        ' Every date is computed from the start date, not from the previous entry, so
        ' month-end clamping does not build up. From 31 Jan: 2 → 28 or 29 Feb, 3 → 31 Mar.
        dtFecha = dtFechaInicial.AddMonths(iNroApunte - 1)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaMensual
    Private Function ObtenerSiguenteFechaBimestral(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        ' Entry n falls 2 * (n - 1) months after the start. From 31 Jan, entry 2 gives 31 Mar.
        dtFecha = dtFechaInicial.AddMonths((iNroApunte - 1) * 2)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaBimestral
    Private Function ObtenerSiguenteFechaTrimestral(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        dtFecha = dtFechaInicial.AddMonths((iNroApunte - 1) * 3)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaTrimestral
    Private Function ObtenerSiguenteFechaSemestral(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        dtFecha = dtFechaInicial.AddMonths((iNroApunte - 1) * 6)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaSemestral
    Private Function ObtenerSiguenteFechaAnual(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        ' From 29 Feb the result is 28 Feb in years that are not leap years and 29 Feb in leap
        ' years. Because each year is computed from the start date, the day does not drift.
        dtFecha = dtFechaInicial.AddYears(iNroApunte - 1)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaAnual
    Private Function ObtenerSiguenteFechaRangoDeDias(ByVal dtFechaInicial As Date, ByVal iNroApunte As Integer) As Date
        Dim dtFecha As Date = Nothing


        ' With _iRangoDeDiasFrequencia at 0 every entry gets the start date. With 10, entry 3
        ' falls 20 days after the start.
        dtFecha = dtFechaInicial.AddDays((iNroApunte - 1) * _iRangoDeDiasFrequencia)

        Return dtFecha

    End Function 'ObtenerSiguenteFechaRangoDeDias
#End Region 'Metodos de Obtener Siguente Fecha
    ''' <summary>
    ''' Obtiene el proximo dia laborable de la fecha actual
    ''' </summary>
    ''' <param name="dtFechaActual"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ObtenerProximoDiaNoLaborable(ByVal dtFechaActual As Date) As Date
        Dim dtProximoDiaLaborable As Date = Nothing
        Dim dtFechaUltimoDiaPeriodoPosible As Date = Nothing

        dtProximoDiaLaborable = dtFechaActual
        ' Moves forward one day at a time while EsDiaNoLaborable returns True, so a working
        ' date comes back unchanged.
        While SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(dtProximoDiaLaborable)
            dtProximoDiaLaborable = dtProximoDiaLaborable.AddDays(1)
        End While

        ' The cap is applied after non-working days are skipped. The result is therefore never
        ' later than the last day of the last possible period, even when that day is itself a
        ' non-working day.
        dtFechaUltimoDiaPeriodoPosible = SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia
        If dtProximoDiaLaborable > dtFechaUltimoDiaPeriodoPosible Then
            dtProximoDiaLaborable = dtFechaUltimoDiaPeriodoPosible
        End If

        Return dtProximoDiaLaborable
    End Function 'ObtenerProximoDiaNoLaborable

#Region "Metodos de ChangeLog"
#Region "Metodos de ChangeLog Agregar Plan"
    ''' <summary>
    ''' Maneja el ChangeLog cuando se crea un apunte
    ''' </summary>
    ''' <param name="apunte">Apunte (Nuevo) Para Agregar</param>
    ''' <param name="trans">Proceso (Transaction) que contiene a la operacion</param>
    ''' <remarks></remarks>
    Private Sub ManejarChangeLogAgregarApunte(ByVal apunte As ApunteEntity, _
                                              ByVal trans As Transaction)
        ' The description holds "##**id**##" markers that carry numeric text ids, not finished
        ' text. Each label marker is followed by its value in brackets, and type, status and
        ' entity type are also written as id markers.
        Dim strDescripcion As StringBuilder = Nothing


        'Obtiene la descripcion del ChangeLog 
        strDescripcion = New StringBuilder

        'Se creo el apunte << fecha - tipo - estatus - concepto - cliente - entidad destino - saldo - factura >>
        strDescripcion.Append("##**n**##".Replace("n", 58006.ToString) + ". ")
        strDescripcion.Append("##**n**##".Replace("n", 12016.ToString) + " [" + CalendarioInfo.ObtenerFechaCorto(apunte.FechaApunte) + "], ")
        strDescripcion.Append("##**n**##".Replace("n", 12023.ToString))
        strDescripcion.Append(" [" + "##**n**##".Replace("n", apunte.ApunteTipo.IdidiomaApunteTipo.ToString) + "], ")
        strDescripcion.Append("##**n**##".Replace("n", 12025.ToString))
        strDescripcion.Append(" [" + "##**n**##".Replace("n", apunte.ApunteEstatus.IdidiomaApunteEstatus.ToString) + "], ")
        strDescripcion.Append("##**n**##".Replace("n", 12024.ToString) + " [" + apunte.ConceptoApunte + "], ")

        ' Only Egreso and Ingreso add a party segment, and any other entry type adds none. An
        ' entry whose party object is Nothing gets empty brackets.
        Select Case apunte.IdapunteTipo
            Case enDBApunteTipo.Ingreso
                strDescripcion.Append("##**n**##".Replace("n", 12019.ToString))
                If apunte.Cliente IsNot Nothing Then
                    strDescripcion.Append(" [" + apunte.Cliente.NombreCliente + "], ")
                Else
                    strDescripcion.Append(" [ ], ")
                End If
            Case enDBApunteTipo.Egreso
                strDescripcion.Append("##**n**##".Replace("n", 12020.ToString))
                If apunte.Proveedor IsNot Nothing Then
                    strDescripcion.Append(" [" + apunte.Proveedor.NombreProveedor + "], ")
                Else
                    strDescripcion.Append(" [ ], ")
                End If
        End Select

        strDescripcion.Append("##**n**##".Replace("n", 12018.ToString))
        strDescripcion.Append(" [" + "##**n**##".Replace("n", apunte.EntidadDestino.EntidadTipo.IdidiomaEntidadTipo.ToString) + "], ")
        strDescripcion.Append("##**n**##".Replace("n", 12026.ToString) + " [" + PresentacionNumeros.GetDoubleAsMoneyString(apunte.SaldoApunte) + "], ")
        strDescripcion.Append("##**n**##".Replace("n", 12027.ToString) + " [" + apunte.FacturaApunte + "], ")

        strDescripcion.Append("##**n**##".Replace("n", 12037.ToString) + " [" + apunte.NroVezPlanApunte.ToString + "], ")
        strDescripcion.Append("##**n**##".Replace("n", 12014.ToString) + " [" + apunte.NotasApunte.ToString + "]")

        'Se agrega el ChangeLog
        SoporteChangeLog.AgregarChangeLog(_plan.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, apunte.Idapunte, _
                                          enDBChangeLogArea.Apuntes, enDBChangeLogAccionTipo.InsertarRegistro, _
                                          strDescripcion.ToString, trans)

        ' Set only after AgregarChangeLog returns. If that call throws, the flag is left as it
        ' was.
        EstaActualizadoLog = True

    End Sub 'ManejarChangeLogAgregarApunte
#End Region 'Metodos de ChangeLog Agregar Plan
#Region "Metodos de ChangeLog Cambiar Plan"
    ''' <summary>
    ''' Maneja el ChangeLog cuando se edita/cambia un apunte
    ''' </summary>
    ''' <param name="apunteCambiar">Apunte (Editado/Cambiado) Para Guardar/Cambiar</param>
    ''' <param name="trans">Proceso (Transaction) que contiene a la operacion</param>
    ''' <remarks></remarks>
    Private Sub ManejarChangeLogCambiarApunte(ByVal apunteCambiar As ApunteCambiar, _
                                              ByVal bEsApunteOriginal As Boolean, _
                                              ByVal trans As Transaction)
        Dim strDescripcion As StringBuilder = Nothing
        Dim bPoseeCaracteristicas As Boolean = Nothing


        'Obtiene la descripcion del ChangeLog
        strDescripcion = New StringBuilder
        ' bPoseeCaracteristicas records whether a field has already been written. The first
        ' change is preceded by a space and later ones by a separator. If no compared field
        ' differs, the log is still written with only the header marker and the period.
        bPoseeCaracteristicas = False

        'Se cambio el apunte << fecha - tipo - estatus - concepto - cliente - entidad destino - saldo - factura >>
        'From <<(anterior campo)>> to <<(actual campo)>>
        strDescripcion.Append("##**n**##".Replace("n", 58005.ToString) + ".")

        'Fecha
        If apunteCambiar.Apunte.FechaApunte <> apunteCambiar.FechaOriginal Then
            If bPoseeCaracteristicas Then
                strDescripcion.Append(",")
            Else
                strDescripcion.Append(" ")
                bPoseeCaracteristicas = True
            End If

            strDescripcion.Append("##**n**##".Replace("n", 12016.ToString))
            strDescripcion.Append(" [" + CalendarioInfo.ObtenerFechaCorto(apunteCambiar.FechaOriginal) + "]->")
            strDescripcion.Append("[" + CalendarioInfo.ObtenerFechaCorto(apunteCambiar.Apunte.FechaApunte) + "]")

        End If


        'Tipo de Apunte
        If apunteCambiar.Apunte.IdapunteTipo <> apunteCambiar.TipoDeApunteOriginal Then
            If bPoseeCaracteristicas Then
                strDescripcion.Append(",")
            Else
                strDescripcion.Append(" ")
                bPoseeCaracteristicas = True
            End If

            strDescripcion.Append("##**n**##".Replace("n", 12023.ToString))
            ' Only the ids of the original type, status and destination entity are kept. New
            ' entity instances are built from those ids to get the text id or name for the
            ' "before" value.
            strDescripcion.Append(" [" + "##**n**##".Replace("n", New ApunteTipoEntity(CType(apunteCambiar.TipoDeApunteOriginal, enDBApunteTipo)).IdidiomaApunteTipo.ToString()) + "]->")
            strDescripcion.Append("[" + "##**n**##".Replace("n", apunteCambiar.Apunte.ApunteTipo.IdidiomaApunteTipo.ToString()) + "]")

        End If

        'Estatus de Apunte
        If apunteCambiar.Apunte.IdapunteEstatus <> apunteCambiar.EstatusDeApunteOrginal Then
            If bPoseeCaracteristicas Then
                strDescripcion.Append(", ")
            Else
                strDescripcion.Append(" ")
                bPoseeCaracteristicas = True
            End If

            strDescripcion.Append("##**n**##".Replace("n", 12025.ToString))
            strDescripcion.Append(" [" + "##**n**##".Replace("n", New ApunteEstatusEntity(CType(apunteCambiar.EstatusDeApunteOrginal, enDBApunteEstatus)).IdidiomaApunteEstatus.ToString()) + "]->")
            strDescripcion.Append("[" + "##**n**##".Replace("n", apunteCambiar.Apunte.ApunteEstatus.IdidiomaApunteEstatus.ToString()) + "]")

        End If

        'Entidad Destino
        If apunteCambiar.Apunte.IdentidadDestino <> apunteCambiar.EntidadDeApunteOriginal Then
            If bPoseeCaracteristicas Then
                strDescripcion.Append(", ")
            Else
                strDescripcion.Append(" ")
                bPoseeCaracteristicas = True
            End If

            strDescripcion.Append("##**n**##".Replace("n", 12018.ToString))
            strDescripcion.Append(" [" + New EntidadEntity(apunteCambiar.EntidadDeApunteOriginal).NombreEntidad + "]->")
            strDescripcion.Append("[" + apunteCambiar.Apunte.EntidadDestino.NombreEntidad + "]")

        End If

        'Saldo
        If apunteCambiar.Apunte.SaldoApunte <> apunteCambiar.SaldoOriginal Then
            If bPoseeCaracteristicas Then
                strDescripcion.Append(", ")
            Else
                strDescripcion.Append(" ")
                bPoseeCaracteristicas = True
            End If

            strDescripcion.Append("##**n**##".Replace("n", 12026.ToString))
            strDescripcion.Append(" [" + PresentacionNumeros.GetDoubleAsMoneyString(apunteCambiar.SaldoOriginal) + "]->")
            strDescripcion.Append("[" + PresentacionNumeros.GetDoubleAsMoneyString(apunteCambiar.Apunte.SaldoApunte) + "]")

        End If

        'Factura
        If apunteCambiar.Apunte.FacturaApunte <> apunteCambiar.FacturaOriginal Then
            If bPoseeCaracteristicas Then
                strDescripcion.Append(", ")
            Else
                strDescripcion.Append(" ")
                bPoseeCaracteristicas = True
            End If

            strDescripcion.Append("##**n**##".Replace("n", 12027.ToString))
            strDescripcion.Append(" [" + apunteCambiar.FacturaOriginal + "]->")
            strDescripcion.Append("[" + apunteCambiar.Apunte.FacturaApunte + "]")

        End If


        'Se cambia un apunte original
        If bEsApunteOriginal = True Then

            'Concepto
            If apunteCambiar.Apunte.ConceptoApunte <> apunteCambiar.ConceptoOriginal Then
                If bPoseeCaracteristicas Then
                    strDescripcion.Append(", ")
                Else
                    strDescripcion.Append(" ")
                    bPoseeCaracteristicas = True
                End If

                strDescripcion.Append("##**n**##".Replace("n", 12024.ToString))
                strDescripcion.Append(" [" + apunteCambiar.ConceptoOriginal + "]->")
                strDescripcion.Append("[" + apunteCambiar.Apunte.ConceptoApunte + "]")

            End If


            'Cliente - Proveedor
            If Not apunteCambiar.Apunte.Idcliente.Equals(apunteCambiar.IDClienteOriginal) Then
                If bPoseeCaracteristicas Then
                    strDescripcion.Append(", ")
                Else
                    strDescripcion.Append(" ")
                    bPoseeCaracteristicas = True
                End If

                strDescripcion.Append("##**n**##".Replace("n", 12019.ToString))
                If apunteCambiar.IDClienteOriginal IsNot Nothing Then
                    strDescripcion.Append(" [" + New ClienteEntity(CType(apunteCambiar.IDClienteOriginal, Integer)).NombreCliente + "]->")
                Else
                    strDescripcion.Append(" [ ]->")
                End If

                If apunteCambiar.Apunte.Cliente IsNot Nothing Then
                    strDescripcion.Append("[" + apunteCambiar.Apunte.Cliente.NombreCliente + "]")
                Else
                    strDescripcion.Append("[ ]")
                End If

            End If


            'Cliente - Proveedor
            If Not apunteCambiar.Apunte.Idproveedor.Equals(apunteCambiar.IDProveedorOriginal) Then
                If bPoseeCaracteristicas Then
                    strDescripcion.Append(", ")
                Else
                    strDescripcion.Append(" ")
                    bPoseeCaracteristicas = True
                End If

                strDescripcion.Append("##**n**##".Replace("n", 12020.ToString))
                If apunteCambiar.IDProveedorOriginal IsNot Nothing Then
                    strDescripcion.Append(" [" + New ProveedorEntity(CType(apunteCambiar.IDProveedorOriginal, Integer)).NombreProveedor + "]->")
                Else
                    strDescripcion.Append(" [ ]->")
                End If

                If apunteCambiar.Apunte.Proveedor IsNot Nothing Then
                    strDescripcion.Append("[" + apunteCambiar.Apunte.Proveedor.NombreProveedor + "]")
                Else
                    strDescripcion.Append("[ ]")
                End If

            End If

        End If 'Se cambia un apunte original


        'Se agrega el ChangeLog
        SoporteChangeLog.AgregarChangeLog(_plan.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, apunteCambiar.Apunte.Idapunte, _
                                          enDBChangeLogArea.Apuntes, enDBChangeLogAccionTipo.CambioDatos, _
                                          strDescripcion.ToString, trans)

        EstaActualizadoLog = True

    End Sub 'ManejarChangeLogCambiarApunte
#End Region 'Metodos de ChangeLog Cambiar Plan
#Region "Metodos de ChangeLog Eliminar Plan"
    ''' <summary>
    ''' Maneja el ChangeLog cuando se elimina/borra un apunte
    ''' </summary>
    ''' <param name="apunte">Apunte (Eliminado/Borrado) Para Eliminar/Borrar</param>
    ''' <param name="trans">Proceso (Transaction) que contiene a la operacion</param>
    ''' <remarks></remarks>
    Private Sub ManejarChangeLogEliminarApunte(ByVal apunte As ApunteEntity, _
                                               ByVal trans As Transaction)

        'Obtiene la descripcion del ChangeLog
        'Se elimino el apunte << concepto >>
        SoporteChangeLog.AgregarChangeLog(_plan.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, apunte.Idapunte, _
                                          enDBChangeLogArea.Apuntes, enDBChangeLogAccionTipo.BorrarRegistro, _
                                          "##**n**##".Replace("n", 58004.ToString) + " [" + Plan.ConceptoPlan.Trim() + "].", trans)


        EstaActualizadoLog = True

    End Sub 'ManejarChangeLogEliminarApunte
#End Region 'Metodos de ChangeLog Eliminar Plan
#End Region 'Metodos de ChangeLog
#End Region 'Metodos

#Region "Threads Delegados"
    ''' <summary>
    ''' These delegates let the worker classes call the form's private change-log methods. Each
    ''' call is handed the worker's own transaction, the same one used to save the plan.
    ''' </summary>
    Private Delegate Sub delChangeLogAgregarApunte(ByVal apunte As ApunteEntity, _
                                                   ByVal trans As Transaction)

    Private Delegate Sub delChangeLogCambiarApunte(ByVal apunteCambiar As ApunteCambiar, _
                                                   ByVal bEsApunteOriginal As Boolean, _
                                                   ByVal trans As Transaction)

    Private Delegate Sub delChangeLogEliminarApunte(ByVal apunte As ApunteEntity, _
                                                    ByVal trans As Transaction)

    ''' <summary>
    ''' Thread que se encarga de agregar un plan de forma independiente
    ''' </summary>
    ''' <remarks></remarks>
    Private Class ThreadAgregarPlan
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _plan As PlanEntity = Nothing
        Private _iIDEmpresa As Integer = -1
        Private _dicApunteParaCambiar As Dictionary(Of Integer, ApunteCambiar) = Nothing
        Private _dicApunteParaVisualizar As Dictionary(Of Integer, ApunteEntity) = Nothing
        Private _delChangeLogAgregarApunte As delChangeLogAgregarApunte = Nothing
        Private _delChangeLogCambiarApunte As delChangeLogCambiarApunte = Nothing
        ''' <summary>
        ''' When this is False, or when the matching delegate is Nothing, no change log is
        ''' written for that kind of entry.
        ''' </summary>
        Private _bManejarLogsDeApuntes As Boolean = Nothing


        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal plan As PlanEntity, _
                       ByVal iIDEmpresa As Integer, _
                       ByVal dicApunteParaVisualizar As Dictionary(Of Integer, ApunteEntity), _
                       ByVal dicApunteParaCambiar As Dictionary(Of Integer, ApunteCambiar), _
                       ByVal delChangeLogAgregarApunte As delChangeLogAgregarApunte, _
                       ByVal delChangeLogCambiarApunte As delChangeLogCambiarApunte, _
                       ByVal bManejarLogsDeApuntes As Boolean)

            _frmEspera = frmEspera
            _plan = plan
            _iIDEmpresa = iIDEmpresa
            _dicApunteParaVisualizar = dicApunteParaVisualizar
            _dicApunteParaCambiar = dicApunteParaCambiar
            _delChangeLogAgregarApunte = delChangeLogAgregarApunte
            _delChangeLogCambiarApunte = delChangeLogCambiarApunte
            _bManejarLogsDeApuntes = bManejarLogsDeApuntes

        End Sub 'New

        Private Sub ManejarAgregarPlan()
            Dim trans As Transaction = Nothing
            Dim apunte As ApunteEntity = Nothing
            Dim apunteCambiar As ApunteCambiar = Nothing


            Try

                ' Everything from the plan insert to the last log entry runs in one
                ' ReadCommitted transaction. Any exception rolls it back and leaves
                ' BaseThreadExitoso False.
                trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarPlan")

                'Solo se deben agregar
                SoportePlanificaciones.AgregarPlan(_plan, _dicApunteParaVisualizar, _dicApunteParaCambiar, _iIDEmpresa, trans)
                For Each apunte In _dicApunteParaVisualizar.Values

                    'Se agreg/o el apunte
                    SistemaPreferencias.ActualPeriodo.AgregarApunte(apunte)


                    'Se crea el ChangeLog
                    If _bManejarLogsDeApuntes And _delChangeLogAgregarApunte IsNot Nothing Then
                        'Se agrega el Log al Periodo/espacio-tiempo Anterior
                        Me._delChangeLogAgregarApunte.Invoke(apunte, trans)
                    End If

                Next apunte


                ' Existing entries are updated in the current period using FechaOriginal and
                ' logged as originals (True), so concept, client and provider changes are
                ' included in their logs.
                For Each apunteCambiar In _dicApunteParaCambiar.Values

                    'Se actualizaron los apuntes
                    SistemaPreferencias.ActualPeriodo.EditarExisteApunte(apunteCambiar.Apunte, apunteCambiar.FechaOriginal)

                    'Se crea el ChangeLog
                    If _bManejarLogsDeApuntes And _delChangeLogCambiarApunte IsNot Nothing Then
                        'Se agrega el Log al Periodo/espacio-tiempo Anterior
                        Me._delChangeLogCambiarApunte.Invoke(apunteCambiar, True, trans)
                    End If

                Next apunteCambiar

                'verificamos que no se requiera entre periodos 2012-04-28
                trans.Commit()
                ' Runs only after a successful commit. An exception thrown here still reaches
                ' the Catch block.
                SistemaPreferencias.ActualPeriodo.LlevarEmpresaSaldoYRemanente()

                Me.BaseThreadExitoso = True
            Catch ex As Exception
                If trans IsNot Nothing Then trans.Rollback()
                Me.BaseThreadExitoso = False
                Me.MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            Finally
                ' The transaction is disposed on both success and failure.
                If trans IsNot Nothing Then trans.Dispose()
            End Try
        End Sub 'ManejarAgregarPlan

        ''' <summary>
        ''' Entrada del hilo: agrega el plan con ManejarAgregarPlan, que deja el resultado (o el
        ''' mensaje de error) en BaseThread, y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            ManejarAgregarPlan()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class 'ThreadAgregarPlan
    ''' <summary>
    ''' Thread que se encarga de editar un plan de forma independiente
    ''' </summary>
    ''' <remarks></remarks>
    Private Class ThreadEditarPlan
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _plan As PlanEntity = Nothing


        Private _dicApunteParaAgregar As Dictionary(Of Integer, ApunteEntity) = Nothing
        Private _dicApunteParaCambiar As Dictionary(Of Integer, ApunteCambiar) = Nothing
        Private _dicApunteParaEliminar As Dictionary(Of Integer, ApunteEntity) = Nothing
        Private _delChangeLogAgregarApunte As delChangeLogAgregarApunte = Nothing
        Private _delChangeLogCambiarApunte As delChangeLogCambiarApunte = Nothing
        Private _delChangeLogEliminarApunte As delChangeLogEliminarApunte = Nothing
        Private _bManejarLogsDeApuntes As Boolean = Nothing
        ''' <summary>
        ''' Deletion logs need both this flag and _bManejarLogsDeApuntes, plus a delegate that
        ''' is not Nothing.
        ''' </summary>
        Private _bManejarLogsEliminados As Boolean = Nothing


        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal plan As PlanEntity, _
                       ByVal dicApunteParaAgregar As Dictionary(Of Integer, ApunteEntity), _
                       ByVal dicApunteParaCambiar As Dictionary(Of Integer, ApunteCambiar), _
                       ByVal dicApunteParaEliminar As Dictionary(Of Integer, ApunteEntity), _
                       ByVal delChangeLogAgregarApunte As delChangeLogAgregarApunte, _
                       ByVal delChangeLogCambiarApunte As delChangeLogCambiarApunte, _
                       ByVal delChangeLogEliminarApunte As delChangeLogEliminarApunte, _
                       ByVal bManejarLogsDeApuntes As Boolean, _
                       ByVal bManejarLogsEliminados As Boolean)

            _frmEspera = frmEspera
            _plan = plan
            _dicApunteParaAgregar = dicApunteParaAgregar
            _dicApunteParaCambiar = dicApunteParaCambiar
            _dicApunteParaEliminar = dicApunteParaEliminar
            _delChangeLogAgregarApunte = delChangeLogAgregarApunte
            _delChangeLogCambiarApunte = delChangeLogCambiarApunte
            _delChangeLogEliminarApunte = delChangeLogEliminarApunte
            _bManejarLogsDeApuntes = bManejarLogsDeApuntes
            _bManejarLogsEliminados = bManejarLogsEliminados

        End Sub 'New

        Private Sub ManejarEditarPlan()
            Dim trans As Transaction = Nothing
            Dim apunte As ApunteEntity = Nothing
            Dim apunteCambiar As ApunteCambiar = Nothing


            Try
                trans = New Transaction(IsolationLevel.ReadCommitted, "EditarPlan")
                ' The company id comes from the selected company, while ThreadAgregarPlan uses
                ' the id given to its constructor. The negation of _bManejarLogsEliminados is
                ' passed to EditarPlan, and the same flag also gates the deletion logs below.
                SoportePlanificaciones.EditarPlan(_plan, _dicApunteParaAgregar, _dicApunteParaCambiar, _dicApunteParaEliminar, SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, Not Me._bManejarLogsEliminados, trans)


                '-------------------------------
                'Obtenemos los cambios Apuntes Agregados
                '-------------------------------
                For Each apunte In _dicApunteParaAgregar.Values

                    'Se editaron los apuntes
                    SistemaPreferencias.ActualPeriodo.AgregarApunte(apunte)

                    'Se crea el ChangeLog
                    If Me._bManejarLogsDeApuntes And Me._delChangeLogAgregarApunte IsNot Nothing Then
                        'Se agrega el Log al Periodo/espacio-tiempo Anterior
                        Me._delChangeLogAgregarApunte.Invoke(apunte, trans)
                    End If

                Next apunte


                '-------------------------------
                'Obtenemos los cambios Apuntes Editados/Originales y Cambiados/Actuales
                '(Cuando son cambios de dos apuntes relacionados -Plan- se hace referencia a la Modificacion y
                'no al Cambio, exacto, son editados/originales y cambiados/actuales pero el apunte original se 
                'queda con un MasterPlan y los demas apuntes se relacionan (apuntes cambiados) con dicho apunte
                ' original
                '-------------------------------
                For Each apunteCambiar In _dicApunteParaCambiar.Values

                    'Se actualizaron los apuntes
                    SistemaPreferencias.ActualPeriodo.EditarExisteApunte(apunteCambiar.Apunte, apunteCambiar.FechaOriginal)

                    'Se crea el ChangeLog
                    If Me._bManejarLogsDeApuntes And Me._delChangeLogCambiarApunte IsNot Nothing Then

                        'Se agrega el Log al Periodo/espacio-tiempo Anterior
                        Me._delChangeLogCambiarApunte.Invoke(apunteCambiar, False, trans)

                    End If

                Next


                '-------------------------------
                'Obtenemos los cambios Apuntes Borrados
                '-------------------------------
                For Each apunte In _dicApunteParaEliminar.Values

                    'Se eliminaron los apuntes
                    SistemaPreferencias.ActualPeriodo.EliminarExisteApunte(apunte)

                    'Se crea el ChangeLog
                    If Me._bManejarLogsDeApuntes And Me._bManejarLogsEliminados And Me._delChangeLogEliminarApunte IsNot Nothing Then

                        'Se agrega el Log al Periodo/espacio-tiempo Anterior
                        Me._delChangeLogEliminarApunte.Invoke(apunte, trans)

                    End If

                Next

                ' Commit runs only after all three loops. A failure in any store call or log
                ' call rolls back the inserts, edits and deletions together, and MsjError is
                ' filled from the exception.
                trans.Commit()

                'verificamos que no se requiera entre periodos 2012-04-28
                SistemaPreferencias.ActualPeriodo.LlevarEmpresaSaldoYRemanente()
                Me.BaseThreadExitoso = True
            Catch ex As Exception
                If trans IsNot Nothing Then trans.Rollback()
                Me.BaseThreadExitoso = False
                Me.MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            Finally
                If trans IsNot Nothing Then trans.Dispose()
            End Try
        End Sub 'ManejarEditarPlan
        ''' <summary>
        ''' Entrada del hilo: edita el plan con ManejarEditarPlan, que deja el resultado (o el
        ''' mensaje de error) en BaseThread, y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            ManejarEditarPlan()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class 'ThreadEditarPlan
#End Region 'Threads Delegados

End Class 'frmPlanificacionAgregarEditarVisualizar

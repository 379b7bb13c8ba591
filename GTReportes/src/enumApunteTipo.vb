Imports GTAccesoCapaDatosSoporte

#Region "Nombres de reportes para los tipos y estatus de apunte"

''' <summary>
''' Names the reports and the plug-ins use for the entry types; each one is the value of
''' GTAccesoCapaDatosSoporte.enDBApunteTipo it stands for.
''' </summary>
Public Enum enumApunteTipo
    Pago = enDBApunteTipo.Pago
    Cobro = enDBApunteTipo.Cobro
    Gasto = enDBApunteTipo.Pago
    Ingreso = enDBApunteTipo.Cobro
End Enum

''' <summary>
''' Entry types by their treasury movement; each one is the value of enDBApunteTipo it stands for.
''' </summary>
Public Enum enApunteTipo
    Pago = enDBApunteTipo.Pago
    Cobro = enDBApunteTipo.Cobro
    Transferencia = enDBApunteTipo.Transferencia
    TraspasoBancoACaja = enDBApunteTipo.Transferencia
    DesbalanceAjusteSaldoMas = enDBApunteTipo.IncrementoCajaOBanco
    EntregadoFondo = enDBApunteTipo.IncrementoCajaOBanco
    DesbalanceAjusteSaldoMenos = enDBApunteTipo.DecrementoCajaOBanco
    PrestamoAEmpleados = enDBApunteTipo.DecrementoCajaOBanco
End Enum

''' <summary>
''' Entry states the reports and the plug-ins name; each one is the value of enDBApunteEstatus
''' it stands for (open and in-force entries are pending, partial ones are partly applied).
''' </summary>
Public Enum enumApunteEstatus
    Abierto = enDBApunteEstatus.Pendiente
    PlanificadoVigente = enDBApunteEstatus.Pendiente
    ProvisorioVigente = enDBApunteEstatus.Pendiente
    Parcial = enDBApunteEstatus.ParcialmenteAplicada
End Enum

#End Region

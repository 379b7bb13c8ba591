#Region " Imports "

Imports System.Xml.XPath
Imports System.Xml.Serialization

#End Region

''' <summary>
''' Mirror of one plan for export and import. As in the other mirrors, the original ID is
''' serialized and the new ID is excluded from XML. Unlike EspejoEmpresaApunte, the Nullable
''' client and supplier IDs here start at -1, not Nothing.
''' </summary>
<Serializable()> _
Public Class EspejoEmpresaPlan

    ''' <summary>
    ''' Identificador original del plan.
    ''' </summary>
    Private _iIDPlanOriginal As Integer = -1

    ''' <summary>
    ''' Identificador original del plan.
    ''' </summary>
    Public Property IDPlanOriginal() As Integer
        Get
            Return _iIDPlanOriginal
        End Get
        Set(value As Integer)
            _iIDPlanOriginal = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador nuevo del plan.
    ''' </summary>        
    Private _iIDPlanNuevo As Integer = -1

    ''' <summary>
    ''' Identificador nuevo del plan.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public Property IDPlanNuevo() As Integer
        Get
            ' XmlIgnore: -1 after reading XML until it is assigned.
            Return _iIDPlanNuevo
        End Get
        Set(value As Integer)
            _iIDPlanNuevo = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del tipo del apunte relacionado con el plan.
    ''' </summary>
    Private _iIDApunteTipo As Integer = -1

    ''' <summary>
    ''' Identificador del tipo del apunte relacionado con el plan.
    ''' </summary>
    Public Property IDApunteTipo() As Integer
        Get
            ' -1 until assigned, the same default as the entry's type ID.
            Return _iIDApunteTipo
        End Get
        Set(value As Integer)
            _iIDApunteTipo = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del tipo del frecuencia del plan.
    ''' </summary>
    Private _iIDPlanFrecuenciaTipo As Integer = -1

    ''' <summary>
    ''' Identificador del tipo del frecuencia del plan.
    ''' </summary>
    Public Property IDPlanFrecuenciaTipo() As Integer
        Get
            ' -1 until assigned.
            Return _iIDPlanFrecuenciaTipo
        End Get
        Set(value As Integer)
            _iIDPlanFrecuenciaTipo = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador de la entidad destino.
    ''' </summary>
    Private _iIDEntidadDestino As Integer = -1

    ''' <summary>
    ''' Identificador de la entidad destino.
    ''' </summary>
    Public Property IDEntidadDestino() As Integer
        Get
            Return _iIDEntidadDestino
        End Get
        Set(value As Integer)
            _iIDEntidadDestino = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del cliente.
    ''' </summary>        
    Private _iIDCliente As Nullable(Of Integer) = -1

    ''' <summary>
    ''' Identificador del cliente.
    ''' </summary>
    Public Property IDCliente() As Nullable(Of Integer)
        Get
            ' Initialized to -1, so HasValue is True on a new plan even when no client was
            ' given. Only an explicit Nothing clears it.
            Return _iIDCliente
        End Get
        Set(value As Nullable(Of Integer))
            _iIDCliente = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del proveedor.
    ''' </summary>        
    Private _iIDProveedor As Nullable(Of Integer) = -1

    ''' <summary>
    ''' Identificador del proveedor.
    ''' </summary>
    Public Property IDProveedor() As Nullable(Of Integer)
        Get
            ' Same -1 start as IDCliente, so HasValue alone does not show that a supplier was
            ' set.
            Return _iIDProveedor
        End Get
        Set(value As Nullable(Of Integer))
            _iIDProveedor = value
        End Set
    End Property

    ''' <summary>
    ''' Concepto del plan.
    ''' </summary>        
    Private _strConceptoPlan As String = String.Empty

    ''' <summary>
    ''' Concepto del plan.
    ''' </summary>
    Public Property ConceptoPlan() As String
        Get
            Return _strConceptoPlan
        End Get
        Set(value As String)
            _strConceptoPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Numero de apuntes del plan.
    ''' </summary>        
    Private _iNroApuntesPlan As Integer = -1

    ''' <summary>
    ''' Numero de apuntes del plan.
    ''' </summary>
    Public Property NroApuntesPlan() As Integer
        Get
            ' -1 until assigned.
            Return _iNroApuntesPlan
        End Get
        Set(value As Integer)
            _iNroApuntesPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha inicial del plan.
    ''' </summary>        
    Private _dtFechaInicialPlan As Date = Nothing

    ''' <summary>
    ''' Fecha inicial del plan.
    ''' </summary>
    Public Property FechaInicialPlan() As Date
        Get
            ' Date.MinValue until set.
            Return _dtFechaInicialPlan
        End Get
        Set(value As Date)
            _dtFechaInicialPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha final del plan.
    ''' </summary>        
    Private _dtFechaUltimoPlan As Date = Nothing

    ''' <summary>
    ''' Fecha final del plan.
    ''' </summary>
    Public Property FechaUltimoPlan() As Date
        Get
            ' Date.MinValue until set. PeriodicosIndefinidosPlan is a separate flag and is not
            ' derived from this date.
            Return _dtFechaUltimoPlan
        End Get
        Set(value As Date)
            _dtFechaUltimoPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Si el plan es periodico indefinidamente.
    ''' </summary>        
    Private _bPeriodicosIndefinidosPlan As Boolean = False

    ''' <summary>
    ''' Si el plan es periodico indefinidamente.
    ''' </summary>
    Public Property PeriodicosIndefinidosPlan() As Boolean
        Get
            ' False by default.
            Return _bPeriodicosIndefinidosPlan
        End Get
        Set(value As Boolean)
            _bPeriodicosIndefinidosPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Saldo por defecto del plan.
    ''' </summary>        
    Private _dSaldoDefaultPlan As Double = 0

    '''<summary>
    ''' Propiedad saldo por defecto del plan 
    ''' </summary>
    Public Property SaldoDefaultPlan() As Double
        Get
            ' 0 by default.
            Return _dSaldoDefaultPlan
        End Get
        Set(value As Double)
            _dSaldoDefaultPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Facturas que se generana apartir del plan.
    ''' </summary>        
    Private _strFacturaApuntePlan As String = String.Empty

    ''' <summary>
    ''' Facturas que se generana apartir del plan.
    ''' </summary>
    Public Property FacturaApuntePlan() As String
        Get
            Return _strFacturaApuntePlan
        End Get
        Set(value As String)
            _strFacturaApuntePlan = value
        End Set
    End Property

    ''' <summary>
    ''' Porcentaje del plan.
    ''' </summary>        
    Private _dPorcentajePlan As Double = 0

    '''<summary>
    ''' Propiedad del porcentaje del plan
    ''' </summary>
    Public Property PorcentajePlan() As Double
        Get
            Return _dPorcentajePlan
        End Get
        Set(value As Double)
            _dPorcentajePlan = value
        End Set
    End Property

    ''' <summary>
    ''' Informacion adicional del plan.
    ''' </summary>        
    Private _strInformacionAdicionalPlan As String = String.Empty

    ''' <summary>
    ''' Informacion adicional del plan.
    ''' </summary>
    Public Property InformacionAdicionalPlan() As String
        Get
            Return _strInformacionAdicionalPlan
        End Get
        Set(value As String)
            _strInformacionAdicionalPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Notas del plan.
    ''' </summary>        
    Private _strNotasPlan As String = String.Empty

    ''' <summary>
    ''' Notas del plan.
    ''' </summary>
    Public Property NotasPlan() As String
        Get
            Return _strNotasPlan
        End Get
        Set(value As String)
            _strNotasPlan = value
        End Set
    End Property


    ''' <summary>
    ''' Si es borrado el plan.
    ''' </summary>        
    Private _bEsBorradoPlan As Boolean = False

    ''' <summary>
    ''' Si es borrado el plan.
    ''' </summary>
    Public Property EsBorradoPlan() As Boolean
        Get
            ' False by default.
            Return _bEsBorradoPlan
        End Get
        Set(value As Boolean)
            _bEsBorradoPlan = value
        End Set
    End Property

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        ' Parameterless constructor needed by XmlSerializer. It relies only on the field
        ' initializers.
        MyBase.New()

    End Sub
End Class

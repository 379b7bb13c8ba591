#Region " Imports "

Imports System.Xml.XPath
Imports System.Xml.Serialization

Imports CysaTo

#End Region

''' <summary>
''' Mirror of one entry for export and import. Required IDs are plain Integer and start at -1.
''' The origin entity, client, supplier and plan IDs are Nullable and start as Nothing. The
''' class has only an implicit parameterless constructor, which XmlSerializer needs to rebuild
''' it.
''' </summary>
<Serializable()> _
Public Class EspejoEmpresaApunte


    '''<summary>
    ''' IdApuntetipo
    ''' </summary>
    Private _iIDApunteTipo As Integer = -1

    '''<summary>
    ''' Pide IdApuntetipo
    ''' </summary>
    Public Property IDApunteTipo() As Integer
        Get
            ' -1 until assigned. A plain Integer cannot hold Nothing, unlike the client,
            ' supplier and plan IDs below.
            Return _iIDApunteTipo
        End Get
        Set(ByVal value As Integer)
            _iIDApunteTipo = value
        End Set
    End Property

    '''<summary>
    ''' Identificador de la entidad destino
    ''' </summary>
    Private _iIDEntidadDestino As Integer = -1

    '''<summary>
    ''' Propiedas del Identificador de la entidad destino
    ''' </summary>
    Public Property IDEntidadDestino() As Integer
        Get
            ' Non-nullable with the same -1 default, while the origin entity below is
            ' Nullable.
            Return _iIDEntidadDestino
        End Get
        Set(ByVal value As Integer)
            _iIDEntidadDestino = value
        End Set
    End Property

    '''<summary>
    ''' Identificador de la entidad orignen
    ''' </summary>        
    Private _iIDEntidadOrigen As Nullable(Of Integer) = Nothing

    '''<summary>
    ''' Propiedas del Identificador de la entidad orignen
    ''' </summary>
    Public Property IDEntidadOrigen() As Nullable(Of Integer)
        Get
            ' Check HasValue before reading Value; Value throws InvalidOperationException
            ' while this is Nothing.
            Return _iIDEntidadOrigen
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _iIDEntidadOrigen = value
        End Set
    End Property

    '''<sumary>
    ''' Identificador del estatus del apunte
    ''' </sumary>
    Private _iIDApunteEstatus As Integer = -1

    '''<sumary>
    ''' Propiedad del estatus del apunta
    ''' </sumary>
    Public Property IDApunteEstatus() As Integer
        Get
            ' -1 until assigned.
            Return _iIDApunteEstatus
        End Get
        Set(ByVal value As Integer)
            _iIDApunteEstatus = value
        End Set
    End Property

    '''<summary>
    ''' Identificador del cliente
    ''' </summary>
    Private _iIDCliente As Nullable(Of Integer) = Nothing

    '''<summary>
    ''' Propiedas del Identificador del cliente
    ''' </summary>
    Public Property IDCliente() As Nullable(Of Integer)
        Get
            ' Client and supplier are separate Nullables, and nothing here stops both from
            ' being set.
            Return _iIDCliente
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _iIDCliente = value
        End Set
    End Property

    '''<summary>
    ''' Identificador del proveedor 
    ''' </summary>
    Private _iIDProveedor As Nullable(Of Integer) = Nothing

    '''<summary>
    ''' Propiedad del Identificador del Proveedor
    ''' </summary>
    Public Property IDProveedor() As Nullable(Of Integer)
        Get
            Return _iIDProveedor
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _iIDProveedor = value
        End Set
    End Property

    '''<summary>
    ''' Identeificador del plan
    ''' </summary>
    Private _iIDPlan As Nullable(Of Integer) = Nothing

    '''<summary>
    ''' Propiedad del identificador del plan
    ''' </summary>
    Public Property IDPlan() As Nullable(Of Integer)
        Get
            ' Nothing when the entry is not tied to a plan, matching NroVezPlanApunte below.
            Return _iIDPlan
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _iIDPlan = value
        End Set
    End Property

    '''<summary>
    ''' Concepto del apunte
    ''' </summary>
    Private _strConceptoApunte As String = String.Empty

    '''<summary>
    ''' Propiedad del concepto del apunte
    ''' </summary>
    Public Property ConceptoApunte() As String
        Get
            Return _strConceptoApunte
        End Get
        Set(ByVal value As String)
            _strConceptoApunte = value
        End Set
    End Property

    '''<summary>
    ''' saldo del los apuntes
    ''' </summary>
    Private _dSaldoApunte As Double = 0

    '''<summary>
    ''' Propiedad del saldo de los apuntes
    ''' </summary>
    Public Property SaldoApunte() As Double
        Get
            Return _dSaldoApunte
        End Get
        Set(ByVal value As Double)
            _dSaldoApunte = value
        End Set
    End Property

    '''<summary>
    ''' Facturas de los apuntes
    ''' </summary>
    Private _strFacturaApunte As String = String.Empty

    '''<summary>
    ''' Propiedad Facturas de los apuntes
    ''' </summary>
    Public Property FacturaApunte() As String
        Get
            Return _strFacturaApunte
        End Get
        Set(ByVal value As String)
            _strFacturaApunte = value
        End Set
    End Property

    '''<summary>
    ''' Fecha del apunte creado
    ''' </summary>
    Private _dtFechaApunte As Date = Nothing

    '''<summary>
    ''' Propiedad fecha del apunte creado
    ''' </summary>
    Public Property FechaApunte() As Date
        Get
            ' Date.MinValue until set, since a Date initialized to Nothing takes its default
            ' value.
            Return _dtFechaApunte
        End Get
        Set(value As Date)
            _dtFechaApunte = value
        End Set
    End Property


    '''<summary>
    ''' Nota del apunte
    ''' </summary>
    Private _strNotasApunte As String = String.Empty

    '''<summary>
    ''' Propiedad de la nota del apunte
    ''' </summary>
    Public Property NotasApunte() As String
        Get
            Return _strNotasApunte
        End Get
        Set(ByVal value As String)
            _strNotasApunte = value
        End Set
    End Property

    ''' <summary>
    ''' Nueva variable que proviene del plan NroVezPlanApunte
    ''' </summary>        
    Private _iNroVezPlanApunte As Nullable(Of Integer) = Nothing

    ''' <summary>
    ''' El iessimo valor planificado que ha sido insertado en el plan, 
    ''' es distinto de NULL si el apunte proviene de un plan.
    ''' </summary>
    Public Property NroVezPlanApunte() As Nullable(Of Integer)
        Get
            Return _iNroVezPlanApunte
        End Get
        Set(value As Nullable(Of Integer))
            _iNroVezPlanApunte = value
        End Set
    End Property

    '''<summary>
    ''' booleano q cambia el saldo
    ''' </summary>
    Private _bEsCambiarSaldoApunte As Boolean = False

    '''<summary>
    ''' Propiedad del cambio del saldo
    ''' </summary>
    Public Property EsCambiarSaldoApunte() As Boolean
        Get
            ' False by default, so an entry read without this element keeps False.
            Return _bEsCambiarSaldoApunte
        End Get
        Set(ByVal value As Boolean)
            _bEsCambiarSaldoApunte = value
        End Set
    End Property

End Class

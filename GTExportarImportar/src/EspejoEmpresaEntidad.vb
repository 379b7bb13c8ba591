#Region " Imports "

Imports System.Xml.XPath
Imports System.Xml.Serialization

#End Region

''' <summary>
''' Mirror of one entity. IDEntidadOriginal is serialized. IDEntidadNuevo is excluded from XML
''' and holds -1 after reading until it is set.
''' </summary>
<Serializable()> _
Public Class EspejoEmpresaEntidad

    ''' <summary>
    ''' Identificador original de la entidad
    ''' </summary>
    Private _iIDEntidadOriginal As Integer = -1

    ''' <summary>
    ''' Identificador original de la entidad
    ''' </summary>
    Public Property IDEntidadOriginal() As Integer
        Get
            Return _iIDEntidadOriginal
        End Get
        Set(value As Integer)
            _iIDEntidadOriginal = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador nuevo de la entidad
    ''' </summary>        
    Private _iIDEntidadNuevo As Integer = -1

    ''' <summary>
    ''' Identificador nuevo de la entidad
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public Property IDEntidadNuevo() As Integer
        Get
            ' XmlIgnore: neither written on export nor read on import.
            Return _iIDEntidadNuevo
        End Get
        Set(value As Integer)
            _iIDEntidadNuevo = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador del tipo de la entidad
    ''' </summary>        
    Private _iIDEntidadTipo As Integer = -1

    ''' <summary>
    ''' Identificador del tipo de la entidad
    ''' </summary>
    Public Property IDEntidadTipo() As Integer
        Get
            ' -1 until assigned.
            Return _iIDEntidadTipo
        End Get
        Set(value As Integer)
            _iIDEntidadTipo = value
        End Set
    End Property

    ''' <summary>
    ''' Secuencia de la entidad
    ''' </summary>        
    Private _iSecuenciaEntidad As Integer = -1

    ''' <summary>
    ''' Secuencia de la entidad
    ''' </summary>
    Public Property SecuenciaEntidad() As Integer
        Get
            ' -1 until assigned.
            Return _iSecuenciaEntidad
        End Get
        Set(value As Integer)
            _iSecuenciaEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre de la entidad
    ''' </summary>        
    Private _strNombreEntidad As String = String.Empty

    ''' <summary>
    ''' Nombre de la entidad
    ''' </summary>
    Public Property NombreEntidad() As String
        Get
            Return _strNombreEntidad
        End Get
        Set(value As String)
            _strNombreEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha inicial de la entidad
    ''' </summary>        
    Private _dtFechaInicialEntidad As Date = Nothing

    ''' <summary>
    ''' Fecha inicial de la entidad
    ''' </summary>
    Public Property FechaInicialEntidad() As Date
        Get
            ' Date.MinValue until set.
            Return _dtFechaInicialEntidad
        End Get
        Set(value As Date)
            _dtFechaInicialEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' Saldo inicial de la entidad
    ''' </summary>        
    Private _dSaldoInicialEntidad As Double = 0

    ''' <summary>
    ''' Saldo inicial de la entidad
    ''' </summary>
    Public Property SaldoInicialEntidad() As Double
        Get
            ' 0 by default, so an entity read without this element starts with no balance.
            Return _dSaldoInicialEntidad
        End Get
        Set(value As Double)
            _dSaldoInicialEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' Es primera la entidad
    ''' </summary>        
    Private _bEsPrimariaEntidad As Boolean = False

    ''' <summary>
    ''' Es primera la entidad
    ''' </summary>
    Public Property EsPrimariaEntidad() As Boolean
        Get
            ' EsPrimaria and EsActivo both start False. An entity read without these elements
            ' is therefore neither primary nor active.
            Return _bEsPrimariaEntidad
        End Get
        Set(value As Boolean)
            _bEsPrimariaEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' Es activo la entidad
    ''' </summary>        
    Private _bEsActivoEntidad As Boolean = False

    ''' <summary>
    ''' Es activo la entidad
    ''' </summary>
    Public Property EsActivoEntidad() As Boolean
        Get
            Return _bEsActivoEntidad
        End Get
        Set(value As Boolean)
            _bEsActivoEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' Notas de la entidad
    ''' </summary>        
    Private _strNotasEntidad As String = String.Empty

    ''' <summary>
    ''' Notas de la entidad
    ''' </summary>
    Public Property NotasEntidad() As String
        Get
            Return _strNotasEntidad
        End Get
        Set(value As String)
            _strNotasEntidad = value
        End Set
    End Property

    ''' <summary>
    ''' Cuentas de la entidad
    ''' </summary>        
    Private _lsCamposDeUsuarioValor As List(Of EspejoCamposDeUsuarioValor) = Nothing

    ''' <summary>
    ''' Cuentas de la entidad
    ''' </summary>
    Public ReadOnly Property CamposDeUsuarioValores() As List(Of EspejoCamposDeUsuarioValor)
        Get
            ' Holds the user field values of the entity. It is read-only and filled in place.
            Return _lsCamposDeUsuarioValor
        End Get
    End Property

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        MyBase.New()

        _lsCamposDeUsuarioValor = Nothing
        ' Created here so the property is never Nothing and XmlSerializer can append to it on
        ' read.
        _lsCamposDeUsuarioValor = New List(Of EspejoCamposDeUsuarioValor)()
    End Sub

End Class

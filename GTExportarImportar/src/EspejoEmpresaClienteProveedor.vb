#Region " Imports "

Imports System.Collections.Generic
Imports System.Xml.XPath
Imports System.Xml.Serialization

#End Region

''' <summary>
''' Mirror of one client or supplier. IDOriginal is serialized. IDNuevo is excluded from XML, so
''' after deserializing it stays at -1 until code sets it.
''' </summary>
<Serializable()> _
Public Class EspejoEmpresaClienteProveedor
    ''' <summary>
    ''' Identificador original del componente
    ''' </summary>
    Private _iIDOriginal As Integer = -1

    ''' <summary>
    ''' Identificador original del componente
    ''' </summary>
    Public Property IDOriginal() As Integer
        Get
            Return _iIDOriginal
        End Get
        Set(value As Integer)
            _iIDOriginal = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador nuevo del componente
    ''' </summary>
    Private _iIDNuevo As Integer = -1

    ''' <summary>
    ''' Identificador nuevo del componente
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public Property IDNuevo() As Integer
        Get
            ' XmlIgnore keeps this out of the XML in both directions. An XML-deserialized
            ' object has -1 here until it is assigned.
            Return _iIDNuevo
        End Get
        Set(value As Integer)
            _iIDNuevo = value
        End Set
    End Property

    ''' <summary>
    ''' Codigo del componente
    ''' </summary>
    Private _strCodigo As String = String.Empty

    ''' <summary>
    ''' Codigo del componente
    ''' </summary>
    Public Property Codigo() As String
        Get
            Return _strCodigo
        End Get
        Set(value As String)
            _strCodigo = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre del componente
    ''' </summary>
    Private _strNombre As String = String.Empty

    ''' <summary>
    ''' Nombre del componente
    ''' </summary>
    Public Property Nombre() As String
        Get
            Return _strNombre
        End Get
        Set(value As String)
            _strNombre = value
        End Set
    End Property

    ''' <summary>
    ''' NIF del componente
    ''' </summary>
    Private _strNIF As String = String.Empty

    ''' <summary>
    ''' NIF del componente
    ''' </summary>
    Public Property NIF() As String
        Get
            Return _strNIF
        End Get
        Set(value As String)
            _strNIF = value
        End Set
    End Property

    ''' <summary>
    ''' Notas del componente
    ''' </summary>
    Private _strNotas As String = String.Empty

    ''' <summary>
    ''' Notas del componente
    ''' </summary>
    Public Property Notas() As String
        Get
            Return _strNotas
        End Get
        Set(value As String)
            _strNotas = value
        End Set
    End Property

    ''' <summary>
    ''' Si es borrado o no
    ''' </summary>
    Private _bEsBorrado As Boolean = False

    ''' <summary>
    ''' Si es borrado o no
    ''' </summary>
    Public Property EsBorrado() As Boolean
        Get
            ' False by default, so a row read without this element counts as not deleted.
            Return _bEsBorrado
        End Get
        Set(value As Boolean)
            _bEsBorrado = value
        End Set
    End Property

    ''' <summary>
    ''' Cuenta del componente
    ''' </summary>
    Private _strCuenta As String = String.Empty

    ''' <summary>
    ''' Cuenta del componente
    ''' </summary>
    Public Property Cuenta() As String
        Get
            Return _strCuenta
        End Get
        Set(value As String)
            _strCuenta = value
        End Set
    End Property

    ''' <summary>
    ''' Ultimo número de apuntes usado
    ''' </summary>
    Private _iUltimoUsadoNroApuntes As Integer = -1

    ''' <summary>
    ''' Ultimo número de apuntes usado
    ''' </summary>
    Public Property UltimoUsadoNroApuntes() As Integer
        Get
            ' -1 until assigned.
            Return _iUltimoUsadoNroApuntes
        End Get
        Set(value As Integer)
            _iUltimoUsadoNroApuntes = value
        End Set
    End Property

    ''' <summary>
    ''' Ultimo frequencia utilizadad
    ''' </summary>
    Private _iUltimoUsadoFrequencia As Integer = -1

    ''' <summary>
    ''' Ultimo frequencia utilizadad
    ''' </summary>
    Public Property UltimoUsadoFrequencia() As Integer
        Get
            ' -1 until assigned.
            Return _iUltimoUsadoFrequencia
        End Get
        Set(value As Integer)
            _iUltimoUsadoFrequencia = value
        End Set
    End Property

    ''' <summary>
    ''' Valores de los campos de usuario
    ''' </summary>
    Private _lsValoresCampoUsuario As List(Of EspejoCamposDeUsuarioValor) = Nothing

    ''' <summary>
    ''' Valores de los campos de usuario
    ''' </summary>
    Public ReadOnly Property ValoresCampoUsuario() As List(Of EspejoCamposDeUsuarioValor)
        Get
            ' No setter. Callers and XmlSerializer add to the list created in the constructor
            ' instead of replacing it, so after construction it is never Nothing.
            Return _lsValoresCampoUsuario
        End Get
    End Property

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        MyBase.New()

        _lsValoresCampoUsuario = Nothing
        ' Must be created here because the read-only property offers no other way to attach a
        ' list. XmlSerializer appends to this instance when reading.
        _lsValoresCampoUsuario = New List(Of EspejoCamposDeUsuarioValor)()
    End Sub

End Class

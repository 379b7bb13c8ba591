' Defines two serializable records for user-defined fields: a master that describes a field
' (sequence, name, notes, required and deleted flags) with an original and a new integer
' identifier, and a value that holds a text keyed by a master's original identifier. The master's
' new identifier is excluded from XML output, so only the original identifier travels in an XML
' file and links each value to its master, while the new one exists only in memory.
Imports System.Xml.Serialization

<System.Serializable()> _
Public Class EspejoCamposDeUsuarioMaster

    Public Sub New()
        MyBase.New()

        ' -1 marks both identifiers as unassigned; EspejoEmpresa's lookup methods hand back a
        ' stored -1 unchanged, so a master whose new ID was never set looks the same there as an
        ' unknown key.
        _iIDUsuarioCamposOriginal = -1
        _iIDUsuarioCamposNew = -1

        _iSecuencia = -1
        _strNombre = String.Empty
        _strNotas = String.Empty
        _bEsRequerido = False
        _bEsBorrado = False

    End Sub

#Region " Atributos Privados "

    Private _iIDUsuarioCamposOriginal As Integer
    Private _iIDUsuarioCamposNew As Integer

    Private _iSecuencia As Integer
    Private _strNombre As String
    Private _strNotas As String
    Private _bEsRequerido As Boolean
    Private _bEsBorrado As Boolean

#End Region


#Region " Propiedades Públicas "
    Public Property IDUsuarioCamposOriginal() As Integer
        Get
            Return _iIDUsuarioCamposOriginal
        End Get
        Set(ByVal Value As Integer)
            _iIDUsuarioCamposOriginal = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer skips this property, so after an XML round trip it holds the constructor's -1
    ''' until code sets it; binary serialization under the Serializable attribute still copies the
    ''' private field.
    ''' </summary>
    <XmlIgnore()> _
    Public Property IDUsuarioCamposNew() As Integer
        Get
            Return _iIDUsuarioCamposNew
        End Get
        Set(ByVal Value As Integer)
            _iIDUsuarioCamposNew = Value
        End Set
    End Property
    Public Property Secuencia() As Integer
        Get
            Return _iSecuencia
        End Get
        Set(ByVal Value As Integer)
            _iSecuencia = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return _strNombre
        End Get
        Set(ByVal Value As String)
            _strNombre = Value
        End Set
    End Property

    Public Property Notas() As String
        Get
            Return _strNotas
        End Get
        Set(ByVal Value As String)
            _strNotas = Value
        End Set
    End Property

    Public Property EsRequerido() As Boolean
        Get
            Return _bEsRequerido
        End Get
        Set(ByVal Value As Boolean)
            _bEsRequerido = Value
        End Set
    End Property

    Public Property EsBorrado() As Boolean
        Get
            Return _bEsBorrado
        End Get
        Set(ByVal Value As Boolean)
            _bEsBorrado = Value
        End Set
    End Property

#End Region


End Class

<System.Serializable()> _
Public Class EspejoCamposDeUsuarioValor

    Public Sub New()
        MyBase.New()

        ' -1 marks a value not yet linked to any master, and the text starts empty rather than
        ' Nothing.
        _iIDUsuarioCamposMasterOriginal = -1

        _strValorUsuarioCamposMaster = String.Empty

    End Sub

#Region " Atributos Privados "

    Private _iIDUsuarioCamposMasterOriginal As Integer

    Private _strValorUsuarioCamposMaster As String

#End Region


#Region " Propiedades Públicas "

    Public Property IDUsuarioCamposMasterOriginal() As Integer
        Get
            Return _iIDUsuarioCamposMasterOriginal
        End Get
        Set(ByVal Value As Integer)
            _iIDUsuarioCamposMasterOriginal = Value
        End Set
    End Property

    Public Property ValorUsuarioCamposMaster() As String
        Get
            Return _strValorUsuarioCamposMaster
        End Get
        Set(ByVal Value As String)
            _strValorUsuarioCamposMaster = Value
        End Set
    End Property

#End Region


End Class

Imports CysaTo

''' <summary>
''' An entity gathered during import. IdTemp is fixed at construction. IdReal starts at -1 and
''' is set later, once the real ID is known.
''' </summary>
Public Class ImportacionEntidad

    ''' <summary>
    ''' El entidad Tipo del apunte.
    ''' </summary>
    Private _tipo As enImportacionEntidadTipo = enImportacionEntidadTipo.Ninguno

    ''' <summary>
    ''' El entidad Tipo del apunte.
    ''' </summary>
    Public Property Tipo() As enImportacionEntidadTipo
        Get
            Return _tipo
        End Get
        Set(value As enImportacionEntidadTipo)
            _tipo = value
        End Set
    End Property

    ''' <summary>
    ''' El Nombre entidad del apunte que puente ser de Cliente o Provedor
    ''' </summary>
    Private _strNombre As String = String.Empty

    ''' <summary>
    ''' El Nombre entidad del apunte que puente ser de Cliente o Provedor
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
    ''' La fecha del apunte.
    ''' </summary>
    Private _dtFechaInicial As Date

    '''<summary>
    ''' La fecha del apunte.
    ''' </summary>
    Public Property FechaInicial() As Date
        Get
            Return _dtFechaInicial
        End Get
        Set(ByVal value As Date)
            _dtFechaInicial = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador temporal de la entidad.
    ''' </summary>
    Private _iIdTemp As Integer = -1

    ''' <summary>
    ''' Identificador temporal de la entidad.
    ''' </summary>
    Public ReadOnly Property IdTemp() As Integer
        Get
            ' Read-only; only the constructor sets it.
            Return _iIdTemp
        End Get
    End Property

    ''' <summary>
    ''' Identificador real de la entidad.
    ''' </summary>
    Private _iIdReal As Integer = -1

    ''' <summary>
    ''' Identificador real de la entidad.
    ''' </summary>
    Public Property IdReal() As Integer
        Get
            ' -1 until assigned.
            Return _iIdReal
        End Get
        Set(value As Integer)
            _iIdReal = value
        End Set
    End Property

    ''' <summary>
    ''' Sets every field except IdReal, which stays at -1.
    ''' </summary>
    Public Sub New(tipo As enImportacionEntidadTipo, strNombre As String,
        dtFechaInicial As Date, iIdTemp As Integer)
        MyBase.New()

        _tipo = tipo
        _strNombre = strNombre
        _dtFechaInicial = dtFechaInicial
        _iIdTemp = iIdTemp

    End Sub

End Class

''' <summary>
''' Holds one alarm as a serializable record: three integer identifiers, a name, a numeric level,
''' notes and a list of integer entity identifiers. Scalar values are plain get/set pairs, while the
''' entity list is created once in the constructor and exposed only through a read-only property, so
''' callers fill it in place instead of replacing it.
''' </summary>
<System.Serializable()> _
Public Class EspejoEmpresaAlarma

    Public Sub New()
        MyBase.New()

        ' -1 marks each identifier as not yet assigned, which keeps it apart from any zero or
        ' positive value; the level starts at 0.0 and the texts start empty, so a fresh instance
        ' holds no Nothing strings.
        _iIDAlarmaIcon = -1
        _iIDAlarmaTipo = -1
        _iIDAlarmaGrupo = -1
        _strNombreAlarma = String.Empty
        _dNivelAlarma = 0.0
        _strNotasAlarma = String.Empty
        _lsAlarmaEntidad = Nothing

        ' Creating the list here means AlarmaEntidades never starts as Nothing; the Nothing
        ' assignment just above is replaced at once.
        _lsAlarmaEntidad = New List(Of Integer)

    End Sub

#Region " Atributos Privados "

    Private _iIDAlarmaIcon As Integer
    Private _iIDAlarmaTipo As Integer
    Private _iIDAlarmaGrupo As Integer
    Private _strNombreAlarma As String
    Private _dNivelAlarma As Double
    Private _strNotasAlarma As String
    Private _lsAlarmaEntidad As List(Of Integer)

#End Region

#Region " Propiedades Públicas "

    Public Property IDAlarmaIcon() As Integer
        Get
            Return _iIDAlarmaIcon
        End Get
        Set(ByVal Value As Integer)
            _iIDAlarmaIcon = Value
        End Set
    End Property

    Public Property IDAlarmaTipo() As Integer
        Get
            Return _iIDAlarmaTipo
        End Get
        Set(ByVal Value As Integer)
            _iIDAlarmaTipo = Value
        End Set
    End Property

    Public Property IDAlarmaGrupo() As Integer
        Get
            Return _iIDAlarmaGrupo
        End Get
        Set(ByVal Value As Integer)
            _iIDAlarmaGrupo = Value
        End Set
    End Property

    Public Property NombreAlarma() As String
        Get
            Return _strNombreAlarma
        End Get
        Set(ByVal Value As String)
            _strNombreAlarma = Value
        End Set
    End Property

    Public Property NivelAlarma() As Double
        Get
            Return _dNivelAlarma
        End Get
        Set(ByVal Value As Double)
            _dNivelAlarma = Value
        End Set
    End Property

    Public Property NotasAlarma() As String
        Get
            Return _strNotasAlarma
        End Get
        Set(ByVal Value As String)
            _strNotasAlarma = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the reference is read-only: callers add and remove entity IDs on the returned list, and
    ''' every caller works on the same instance.
    ''' </summary>
    Public ReadOnly Property AlarmaEntidades() As List(Of Integer)
        Get
            Return _lsAlarmaEntidad
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Holds one concept as a serializable record: a name, notes, an active flag that starts False, and
''' a list of integers exposed as ConceptoApunteTipo. Strings start empty and the list is created in
''' the constructor, so a fresh instance has no Nothing members.
''' </summary>
<System.Serializable()> _
Public Class EspejoConcepto

    Public Sub New()
        MyBase.New()

        _strNombreConcepto = String.Empty
        _strNotasConcepto = String.Empty
        _bEsActivoConcepto = False
        _lsConceptoApunteTipo = Nothing

        _lsConceptoApunteTipo = New List(Of Integer)

    End Sub


#Region " Atributos Privados "

    Private _strNombreConcepto As String
    Private _strNotasConcepto As String
    Private _bEsActivoConcepto As Boolean
    Private _lsConceptoApunteTipo As List(Of Integer)

#End Region


#Region " Propiedades Públicas "

    Public Property NombreConcepto() As String
        Get
            Return _strNombreConcepto
        End Get
        Set(ByVal Value As String)
            _strNombreConcepto = Value
        End Set
    End Property

    Public Property NotasConcepto() As String
        Get
            Return _strNotasConcepto
        End Get
        Set(ByVal Value As String)
            _strNotasConcepto = Value
        End Set
    End Property

    Public Property EsActivoConcepto() As Boolean
        Get
            Return _bEsActivoConcepto
        End Get
        Set(ByVal Value As Boolean)
            _bEsActivoConcepto = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the reference is read-only; callers fill the shared list in place, and XmlSerializer
    ''' can still fill a get-only collection by calling Add on it.
    ''' </summary>
    Public ReadOnly Property ConceptoApunteTipo() As List(Of Integer)
        Get
            Return _lsConceptoApunteTipo
        End Get
    End Property


#End Region

End Class

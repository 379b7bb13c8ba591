''' <summary>
''' Holds one language entry: a culture key, the display name shown for it and its LCID. Only
''' SoporteDeIdiomas builds these, from a culture it resolved. All three values are set together by
''' the constructor and can be replaced separately later through the properties.
''' </summary>
Public Class IdiomaInfo

    Private _strKeyIdioma As String = String.Empty 'en-GB
    Private _strNombreNativoDeIdioma As String = String.Empty 'English (United Kingdom)
    Private _iLCID As Integer = -1

    Public Sub New(ByVal strKeyIdioma As String, _
                ByVal strNombreNativoDeIdioma As String, _
                ByVal iLCID As Integer)

        _strKeyIdioma = strKeyIdioma
        _strNombreNativoDeIdioma = strNombreNativoDeIdioma
        ' The key is stored exactly as passed, so the same culture can arrive under differently
        ' cased keys depending on the caller.
        _iLCID = iLCID
    End Sub

    Public Property KeyIdioma() As String
        Get
            Return _strKeyIdioma
        End Get
        Set(ByVal value As String)
            _strKeyIdioma = value
        End Set
    End Property

    Public Property NombreNativoDeIdioma() As String
        Get
            Return _strNombreNativoDeIdioma
        End Get
        Set(ByVal value As String)
            _strNombreNativoDeIdioma = value
        End Set
    End Property

    Public Property LCID() As Integer
        Get
            Return _iLCID
        End Get
        Set(ByVal value As Integer)
            _iLCID = value
        End Set
    End Property

End Class

' Holds a company group's name and notes as a plain serializable record with no logic of its own;
' both values start as empty strings until they are set.
#Region " Imports "

Imports System.Xml.XPath
Imports System.Xml.Serialization

#End Region

<Serializable()> _
Public Class EspejoEmpresaGrupo

    Private _strNombreGrupoEmpresa As String = String.Empty

    Public Property NombreGrupoEmpresa() As String
        Get
            Return _strNombreGrupoEmpresa
        End Get
        Set(value As String)
            _strNombreGrupoEmpresa = value
        End Set
    End Property

    Private _strNotasGrupoEmpresa As String = String.Empty

    Public Property NotasGrupoEmpresa() As String
        Get
            Return _strNotasGrupoEmpresa
        End Get
        Set(value As String)
            _strNotasGrupoEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' A public parameterless constructor, which XmlSerializer needs to create the object when
    ''' reading it back.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class

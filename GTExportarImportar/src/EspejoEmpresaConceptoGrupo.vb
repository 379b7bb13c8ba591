#Region " Imports "

Imports System.Collections.Generic
Imports System.Xml.XPath
Imports System.Xml.Serialization

#End Region

''' <summary>
''' Mirror of a concept group with its concepts nested as a list, so a group and its concepts
''' serialize together.
''' </summary>
<Serializable()> _
Public Class EspejoEmpresaConceptoGrupo

    ''' <summary>
    ''' Nombre del concepto de grupo
    ''' </summary>
    Private _strNombreConceptoGrupo As String = String.Empty

    ''' <summary>
    ''' Nombre del concepto de grupo
    ''' </summary>
    Public Property NombreConceptoGrupo() As String
        Get
            Return _strNombreConceptoGrupo
        End Get
        Set(value As String)
            _strNombreConceptoGrupo = value
        End Set
    End Property


    ''' <summary>
    ''' Notas del concepto de grupo
    ''' </summary>
    Private _strNotasConceptoGrupo As String = String.Empty

    ''' <summary>
    ''' Notas del concepto de grupo
    ''' </summary>
    Public Property NotasConceptoGrupo() As String
        Get
            Return _strNotasConceptoGrupo
        End Get
        Set(value As String)
            _strNotasConceptoGrupo = value
        End Set
    End Property

    ''' <summary>
    ''' Conceptos
    ''' </summary>
    Private _lsConcepto As List(Of EspejoConcepto) = Nothing

    ''' <summary>
    ''' Conceptos
    ''' </summary>
    Public ReadOnly Property Concepto() As List(Of EspejoConcepto)
        Get
            ' Read-only. The list comes from the constructor and is filled in place.
            Return _lsConcepto
        End Get
    End Property


    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        MyBase.New()

        _lsConcepto = Nothing
        ' Created here so Concepto is never Nothing and XmlSerializer can add items to it on
        ' read.
        _lsConcepto = New List(Of EspejoConcepto)()
    End Sub

End Class

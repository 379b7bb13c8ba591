#Region " Imports "

Imports System.Xml.XPath
Imports System.Xml.Serialization

#End Region

''' <summary>
''' Mirror of a named non-working period for export and import, running from FechaInicio to
''' FechaUltimo. Both dates are plain Date values that start at Date.MinValue.
''' </summary>
<Serializable()> _
Public Class EspejoEmpresaDiaNoLaborable

    ''' <summary>
    ''' Nombre del día no laboral
    ''' </summary>
    Private _strNombreDiaNoLaborableMaster As String = String.Empty

    ''' <summary>
    ''' Nombre del día no laboral
    ''' </summary>
    Public Property NombreDiaNoLaborableMaster() As String
        Get
            Return _strNombreDiaNoLaborableMaster
        End Get
        Set(value As String)
            _strNombreDiaNoLaborableMaster = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha de inicio de día no laboral
    ''' </summary>
    Private _dtFechaInicioDiaNoLaborableMaster As Date = Nothing

    ''' <summary>
    ''' Fecha de inicio de día no laboral
    ''' </summary>
    Public Property FechaInicioDiaNoLaborableMaster() As Date
        Get
            ' Date.MinValue until set, since a Date initialized to Nothing takes its default
            ' value.
            Return _dtFechaInicioDiaNoLaborableMaster
        End Get
        Set(value As Date)
            _dtFechaInicioDiaNoLaborableMaster = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha final de día no laboral
    ''' </summary>
    Private _dtFechaUltimoDiaNoLaborableMaster As Date = Nothing

    ''' <summary>
    ''' Fecha final de día no laboral
    ''' </summary>
    Public Property FechaUltimoDiaNoLaborableMaster() As Date
        Get
            ' Same Date.MinValue default as the start date. The two dates are set
            ' independently.
            Return _dtFechaUltimoDiaNoLaborableMaster
        End Get
        Set(value As Date)
            _dtFechaUltimoDiaNoLaborableMaster = value
        End Set
    End Property

    ''' <summary>
    ''' Notas del día no laboral
    ''' </summary>
    Private _strNotasDiaNoLaborableMaster As String = String.Empty

    ''' <summary>
    ''' Notas del día no laboral
    ''' </summary>
    Public Property NotasDiaNoLaborableMaster() As String
        Get
            Return _strNotasDiaNoLaborableMaster
        End Get
        Set(value As String)
            _strNotasDiaNoLaborableMaster = value
        End Set
    End Property

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        ' Parameterless constructor, needed by XmlSerializer. It adds nothing beyond the field
        ' initializers.
        MyBase.New()

    End Sub

End Class

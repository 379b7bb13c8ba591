' Stands in for PerpetuumSoft Reporting: ReportManager, its report slots and data sources
' (PerpetuumSoft.Reporting.Components).

Namespace PerpetuumSoft.Reporting.Components

    ''' <summary>Holds the report slots and the named data sources (DataSets) their layouts bind to.</summary>
    Public Class ReportManager
        Private ReadOnly _reports As ReportSlotCollection
        Private ReadOnly _dataSources As New DataSourceCollection()

        Public Sub New()
            _reports = New ReportSlotCollection(Me)
        End Sub

        Public ReadOnly Property Reports As ReportSlotCollection
            Get
                Return _reports
            End Get
        End Property

        Public ReadOnly Property DataSources As DataSourceCollection
            Get
                Return _dataSources
            End Get
        End Property
    End Class

    Public Class ReportSlotCollection
        Inherits System.Collections.ObjectModel.Collection(Of ReportSlot)

        Private ReadOnly _manager As ReportManager

        Friend Sub New(ByVal manager As ReportManager)
            _manager = manager
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ReportSlot)
            item.Manager = _manager
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>Data sources by name (the name a layout's Source attribute uses).</summary>
    Public Class DataSourceCollection
        Inherits Dictionary(Of String, Object)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub
    End Class

    ''' <summary>A report: a layout, a style sheet and, once rendered, its document.</summary>
    Public MustInherit Class ReportSlot
        Friend Manager As ReportManager

        Public Property ReportName As String = String.Empty
        Public Property StyleSheet As PerpetuumSoft.Reporting.DOM.StyleSheet

        Private _document As PerpetuumSoft.Reporting.DOM.Document

        ''' <summary>The rendered document; Nothing until RenderDocument runs.</summary>
        Public ReadOnly Property Document As PerpetuumSoft.Reporting.DOM.Document
            Get
                Return _document
            End Get
        End Property

        ''' <summary>Lays the layout out over the manager's data sources into pages of text lines.</summary>
        Public Sub RenderDocument()
            Dim mgr As ReportManager = Manager
            If mgr Is Nothing Then mgr = New ReportManager()
            _document = New Renderizador(mgr).Renderizar(Me)
        End Sub

        ''' <summary>The layout's root element (&lt;Report&gt;).</summary>
        Friend MustOverride Function CargarDiseno() As XmlElement
    End Class

    ''' <summary>A report whose layout is read from a file.</summary>
    Public Class FileReportSlot
        Inherits ReportSlot

        Public Property FilePath As String = String.Empty

        Friend Overrides Function CargarDiseno() As XmlElement
            Dim xml As New XmlDocument()
            xml.Load(FilePath)
            Return xml.DocumentElement
        End Function
    End Class

End Namespace

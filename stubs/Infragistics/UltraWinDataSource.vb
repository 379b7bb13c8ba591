' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinDataSource): an in-memory
' table of typed columns and value rows that a grid binds to.
Namespace Infragistics.Win.UltraWinDataSource

    ''' <summary>
    ''' Rows here hold only the values put into them. The real UltraDataSource can also load cell
    ''' values on demand through events such as CellDataRequested, and this stub has no such events.
    ''' </summary>
    Public Class UltraDataSource
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
            Band = New UltraDataBand(Me)
            Rows = New UltraDataRowsCollection(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        ''' <summary>Raised when rows change (False) or columns change (True).</summary>
        Friend Event Cambiado(esquema As Boolean)

        Public ReadOnly Property Band As UltraDataBand
        Public ReadOnly Property Rows As UltraDataRowsCollection

        Friend Sub Avisar(esquema As Boolean)
            RaiseEvent Cambiado(esquema)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Avisar(True)
        End Sub
    End Class

    ''' <summary>
    ''' This stub has a single band with columns only. The real UltraDataBand can also hold child
    ''' bands for hierarchical rows, which this stub cannot represent.
    ''' </summary>
    Public Class UltraDataBand
        Friend Sub New(ds As UltraDataSource)
            Columns = New UltraDataColumnsCollection(ds)
        End Sub

        Public ReadOnly Property Columns As UltraDataColumnsCollection
    End Class

    Public Class UltraDataColumn
        Friend Sub New(key As String, dataType As Type)
            Me.Key = key
            Me.DataType = dataType
        End Sub

        Public ReadOnly Property Key As String
        Public Property DataType As Type
    End Class

    Public Class UltraDataColumnsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraDataColumn)

        Private ReadOnly _ds As UltraDataSource

        Friend Sub New(ds As UltraDataSource)
            _ds = ds
        End Sub

        Public Overloads Function Add(key As String, dataType As Type) As UltraDataColumn
            Dim c As New UltraDataColumn(key, dataType)
            MyBase.Add(c)
            Return c
        End Function

        Public Overloads Function Add(key As String) As UltraDataColumn
            Return Add(key, GetType(String))
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As UltraDataColumn)
            MyBase.InsertItem(index, item)
            _ds.Avisar(True)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _ds.Avisar(True)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _ds.Avisar(True)
        End Sub

        Friend Function Descriptores() As PropertyDescriptorCollection
            Dim lista As New List(Of PropertyDescriptor)
            For i As Integer = 0 To Count - 1
                lista.Add(New CampoDescriptor(Me(i), i))
            Next
            Return New PropertyDescriptorCollection(lista.ToArray())
        End Function

        ''' <summary>Reads and writes one column of an UltraDataRow for the grid.</summary>
        Private Class CampoDescriptor
            Inherits PropertyDescriptor

            Private ReadOnly _col As UltraDataColumn
            Private ReadOnly _i As Integer

            Public Sub New(col As UltraDataColumn, i As Integer)
                MyBase.New(col.Key, Nothing)
                _col = col
                _i = i
            End Sub

            Public Overrides ReadOnly Property ComponentType As Type
                Get
                    Return GetType(UltraDataRow)
                End Get
            End Property

            Public Overrides ReadOnly Property IsReadOnly As Boolean
                Get
                    Return False
                End Get
            End Property

            Public Overrides ReadOnly Property PropertyType As Type
                Get
                    Return _col.DataType
                End Get
            End Property

            Public Overrides Function CanResetValue(component As Object) As Boolean
                Return False
            End Function

            Public Overrides Function GetValue(component As Object) As Object
                Return DirectCast(component, UltraDataRow)(_i)
            End Function

            Public Overrides Sub ResetValue(component As Object)
            End Sub

            Public Overrides Sub SetValue(component As Object, value As Object)
                DirectCast(component, UltraDataRow)(_i) = value
            End Sub

            Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
                Return False
            End Function
        End Class
    End Class

    ''' <summary>One row: a value for each column, by position or key.</summary>
    Public Class UltraDataRow
        Private ReadOnly _ds As UltraDataSource
        Private ReadOnly _valores As New Dictionary(Of Integer, Object)

        Friend Sub New(ds As UltraDataSource, valores As Object())
            _ds = ds
            If valores IsNot Nothing Then
                For i As Integer = 0 To valores.Length - 1
                    _valores(i) = valores(i)
                Next
            End If
        End Sub

        Public Property Tag As Object

        Public ReadOnly Property Index As Integer
            Get
                Return _ds.Rows.Lista.IndexOf(Me)
            End Get
        End Property

        Default Public Property Item(index As Integer) As Object
            Get
                Dim v As Object = Nothing
                _valores.TryGetValue(index, v)
                Return v
            End Get
            Set(value As Object)
                _valores(index) = value
            End Set
        End Property

        Default Public Property Item(key As String) As Object
            Get
                Return Item(Indice(key))
            End Get
            Set(value As Object)
                Item(Indice(key)) = value
            End Set
        End Property

        Private Function Indice(key As String) As Integer
            For i As Integer = 0 To _ds.Band.Columns.Count - 1
                If String.Equals(_ds.Band.Columns(i).Key, key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New ArgumentException("Key not found: " & key)
        End Function
    End Class

    Public Class UltraDataRowsCollection
        Implements IEnumerable

        Private ReadOnly _ds As UltraDataSource
        Friend ReadOnly Lista As New List(Of UltraDataRow)

        Friend Sub New(ds As UltraDataSource)
            _ds = ds
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraDataRow
            Get
                Return Lista(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        ''' <summary>Adds a row whose values are given in column order (the values are copied).</summary>
        Public Function Add(valores As Object()) As UltraDataRow
            Dim fila As New UltraDataRow(_ds, CType(valores.Clone(), Object()))
            Lista.Add(fila)
            _ds.Avisar(False)
            Return fila
        End Function

        Public Function Add() As UltraDataRow
            Return Add(New Object() {})
        End Function

        Public Sub Remove(fila As UltraDataRow)
            Lista.Remove(fila)
            _ds.Avisar(False)
        End Sub

        Public Sub Clear()
            Lista.Clear()
            _ds.Avisar(False)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Lista.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace

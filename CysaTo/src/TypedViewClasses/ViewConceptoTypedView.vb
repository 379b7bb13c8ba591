' Holds the rows of the ViewConcepto database view in a DataTable with nine read-only columns and
' gives typed access to each row. Every Fill overload ends in the eight-parameter Fill, which
' takes the field set from GetFields and has a typed-list DAO load the results into this table.
' GetDbCount asks the same DAO for a row count from the database without touching the loaded rows.
' The column fields are built by InitClass on normal construction and looked up again by name in
' InitMembers after deserialization or cloning. ViewConceptoRow reads and writes its values
' through the parent table's column properties.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Collections

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses


Namespace TypedViewClasses
	''' <summary>
	''' Typed DataTable for the view. The Serializable attribute works together with the protected
	''' serialization constructor, and the component attributes let designers treat the table as a
	''' toolbox item.
	''' </summary>
	<Serializable(), _
	 System.ComponentModel.DesignerCategory("Code"), _
	 System.ComponentModel.DesignTimeVisible(True), _
	 System.ComponentModel.ToolboxItem(True)> _
	Public Class ViewConceptoTypedView
		Inherits TypedViewBase(Of ViewConceptoRow)
		Implements ITypedView

		#Region "Class Member Declarations"
		''' <summary>
		''' Cached column references used by every ViewConceptoRow accessor. Whatever construction
		''' path runs, these must end up pointing at columns in this table's own collection,
		''' otherwise row reads and writes fail.
		''' </summary>
		Private _columnIdconcepto, _columnIdempresa, _columnNombreConcepto, _columnNotasConcepto, _columnEsActivoConcepto, _columnIdconceptoGrupo, _columnNombreConceptoGrupo, _columnIdapunteTipo, _columnConceptoGrupoYnombre As DataColumn
		''' <summary>
		''' Shared by all instances and created once by the shared constructor. Nothing in this
		''' class adds entries to it.
		''' </summary>
		Private Shared _customProperties As Hashtable
		''' <summary>
		''' Shared map from column name to an inner Hashtable, one per column. Each inner table
		''' starts empty, so a lookup such as FieldsCustomProperties("Idempresa") returns an empty
		''' table rather than Nothing.
		''' </summary>
		Private Shared _fieldsCustomProperties As Hashtable
		''' <summary>
		''' Equals the number of column fields, the columns added in InitClass and the keys added in
		''' SetupCustomPropertyHashtables. All four must change together.
		''' </summary>
		Private Const AmountOfFields As Integer = 9

		''' <summary>
		''' Runs before the first instance is created or a shared property is read, so
		''' CustomProperties and FieldsCustomProperties never return an unset table.
		''' </summary>
		Shared Sub New()
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>
		''' Passes the view name to the base, then builds the schema with InitClass, so a new table
		''' has all nine columns before any Fill.
		''' </summary>
		Public Sub New()
			MyBase.New("ViewConcepto")
			InitClass()
		End Sub

		''' <summary>
		''' On deserialization the base restores the columns from the stream and InitClass does not
		''' run. InitMembers therefore reconnects the cached fields by column name; without it the
		''' row accessors would be indexing with Nothing.
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			InitMembers()
		End Sub

		''' <summary>
		''' Each shorter Fill overload forwards to the eight-parameter version with defaults. The
		''' limit, page number and page size are 0, allowDuplicates is True, and the filter,
		''' transaction and grouping are Nothing.
		''' </summary>
		Public Overloads Function Fill() As Boolean Implements ITypedView.Fill
			Return Fill(0, Nothing, True, Nothing, Nothing, Nothing, 0, 0)
		End Function

		Public Overloads Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression) As Boolean Implements ITypedView.Fill
			Return Fill(maxNumberOfItemsToReturn, sortClauses, True, Nothing, Nothing, Nothing, 0, 0)
		End Function

		Public Overloads Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal allowDuplicates As Boolean) As Boolean Implements ITypedView.Fill
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, Nothing, Nothing, Nothing, 0, 0)
		End Function

		Public Overloads Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As Boolean Implements ITypedView.Fill
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, Nothing, Nothing, 0, 0)
		End Function

		Public Overloads Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal transactionToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.ITransaction) As Boolean Implements ITypedView.Fill
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, transactionToUse, Nothing, 0, 0)
		End Function

		Public Overloads Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal transactionToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal groupByClause As Global.SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection) As Boolean Implements ITypedView.Fill
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, transactionToUse, groupByClause, 0, 0)
		End Function

		''' <summary>
		''' Does the actual load. The field set comes from the overridable GetFields, a new DAO is
		''' created on each call, and Me is passed as the target table, so the rows land in this
		''' instance. The DAO's Boolean result is returned unchanged.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As Global.SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As Global.SD.LLBLGen.Pro.ORMSupportClasses.IPredicate, ByVal transactionToUse As Global.SD.LLBLGen.Pro.ORMSupportClasses.ITransaction, ByVal groupByClause As Global.SD.LLBLGen.Pro.ORMSupportClasses.IGroupByCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean Implements ITypedView.Fill
			Dim dao As TypedListDAO
			Dim fields As IEntityFields = GetFields()
			dao = DAOFactory.CreateTypedListDAO()
			Return dao.GetMultiAsDataTable(fields, Me, maxNumberOfItemsToReturn, sortClauses, selectFilter, Nothing, allowDuplicates, groupByClause, transactionToUse, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Casts the row at the given position. An index outside 0 to Rows.Count - 1 throws from
		''' the Rows collection.
		''' </summary>
		Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As ViewConceptoRow
			Get
				Return DirectCast(Me.Rows(index), ViewConceptoRow)
			End Get
		End Property

		''' <summary>
		''' These Select overloads wrap DataTable.Select and cast the array. The cast depends on the
		''' base building its result array with the element type that GetRowType reports; a plain
		''' DataRow() array could not be cast this way.
		''' </summary>
		Public Overloads Function [Select]() As ViewConceptoRow()
			Return DirectCast(MyBase.Select(), ViewConceptoRow())
		End Function

		Public Overloads Function [Select](ByVal filterExpression As String) As ViewConceptoRow()
			Return DirectCast(MyBase.Select(filterExpression), ViewConceptoRow())
		End Function

		Public Overloads Function [Select](ByVal filterExpression As String, ByVal sort As String) As ViewConceptoRow()
			Return DirectCast(MyBase.Select(filterExpression, sort), ViewConceptoRow())
		End Function

		''' <summary>
		''' recordStates limits the match to rows in the given states, such as added or unchanged,
		''' before the filter and sort are applied.
		''' </summary>
		Public Overloads Function [Select](ByVal filterExpression As String, ByVal sort As String, ByVal recordStates As DataViewRowState) As ViewConceptoRow()
			Return DirectCast(MyBase.Select(filterExpression, sort, recordStates), ViewConceptoRow())
		End Function

		''' <summary>
		''' Supplies the fields that the view query returns. Overriding it changes what Fill loads,
		''' but GetDbCount builds its own field set and is not affected.
		''' </summary>
		Public Overridable Overloads Function GetFields() As IEntityFields Implements ITypedView.GetFields
			Return EntityFieldsFactory.CreateTypedViewEntityFieldsObject(TypedViewType.ViewConceptoTypedView)
		End Function

		''' <summary>
		''' The shorter GetDbCount overloads default to allowDuplicates True with no filter and no
		''' grouping. The typed Nothing values match the parameter types of the three-argument
		''' overload.
		''' </summary>
		Public Overloads Function GetDbCount() As Integer Implements ITypedView.GetDbCount
			Return GetDbCount(True, DirectCast(Nothing, IPredicateExpression), DirectCast(Nothing, GroupByCollection))
		End Function

		Public Overloads Function GetDbCount(ByVal allowDuplicates As Boolean) As Integer Implements ITypedView.GetDbCount
			Return GetDbCount(allowDuplicates, DirectCast(Nothing, IPredicateExpression), DirectCast(Nothing, GroupByCollection))
		End Function

		Public Overloads Function GetDbCount(ByVal allowDuplicates As Boolean, ByVal Filter As IPredicateExpression) As Integer Implements ITypedView.GetDbCount
			Return GetDbCount(allowDuplicates, Filter, DirectCast(Nothing, GroupByCollection))
		End Function

		''' <summary>
		''' Counts the matching rows in the database, not the rows loaded here. Each call creates
		''' its own DAO and field set and does not read or change this table's contents.
		''' </summary>
		Public Overridable Overloads Function GetDbCount(ByVal allowDuplicates As Boolean, ByVal Filter As IPredicateExpression, ByVal groupByClause As GroupByCollection) As Integer Implements ITypedView.GetDbCount
			Dim dao As TypedListDAO
			Dim fields As IEntityFields = EntityFieldsFactory.CreateTypedViewEntityFieldsObject(TypedViewType.ViewConceptoTypedView)
			dao = DAOFactory.CreateTypedListDAO()
			Return dao.GetDbCount(fields, Nothing, Filter, Nothing, groupByClause, allowDuplicates)
		End Function

		''' <summary>
		''' The DataTable calls this whenever it creates a row, for example through NewRow or during
		''' a load, so every row in the table is a ViewConceptoRow.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal rowBuilder As DataRowBuilder) As DataRow
			Return New ViewConceptoRow(rowBuilder)
		End Function

		''' <summary>
		''' Builds the schema for a freshly constructed table. Column names must match the lookups
		''' in InitMembers and the keys in SetupCustomPropertyHashtables. Because each column is
		''' ReadOnly, a row setter called on a row already in the table raises a ReadOnlyException.
		''' </summary>
		Protected Overrides Sub InitClass()
			Me.TableName = "ViewConcepto"
			_columnIdconcepto = New DataColumn("Idconcepto", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			_columnIdconcepto.ReadOnly = True
			_columnIdconcepto.Caption = "Idconcepto"
			Me.Columns.Add(_columnIdconcepto)
			_columnIdempresa = New DataColumn("Idempresa", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			_columnIdempresa.ReadOnly = True
			_columnIdempresa.Caption = "Idempresa"
			Me.Columns.Add(_columnIdempresa)
			_columnNombreConcepto = New DataColumn("NombreConcepto", GetType(System.String), Nothing, System.Data.MappingType.Element)
			_columnNombreConcepto.ReadOnly = True
			_columnNombreConcepto.Caption = "NombreConcepto"
			Me.Columns.Add(_columnNombreConcepto)
			_columnNotasConcepto = New DataColumn("NotasConcepto", GetType(System.String), Nothing, System.Data.MappingType.Element)
			_columnNotasConcepto.ReadOnly = True
			_columnNotasConcepto.Caption = "NotasConcepto"
			Me.Columns.Add(_columnNotasConcepto)
			_columnEsActivoConcepto = New DataColumn("EsActivoConcepto", GetType(System.Boolean), Nothing, System.Data.MappingType.Element)
			_columnEsActivoConcepto.ReadOnly = True
			_columnEsActivoConcepto.Caption = "EsActivoConcepto"
			Me.Columns.Add(_columnEsActivoConcepto)
			_columnIdconceptoGrupo = New DataColumn("IdconceptoGrupo", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			_columnIdconceptoGrupo.ReadOnly = True
			_columnIdconceptoGrupo.Caption = "IdconceptoGrupo"
			Me.Columns.Add(_columnIdconceptoGrupo)
			_columnNombreConceptoGrupo = New DataColumn("NombreConceptoGrupo", GetType(System.String), Nothing, System.Data.MappingType.Element)
			_columnNombreConceptoGrupo.ReadOnly = True
			_columnNombreConceptoGrupo.Caption = "NombreConceptoGrupo"
			Me.Columns.Add(_columnNombreConceptoGrupo)
			_columnIdapunteTipo = New DataColumn("IdapunteTipo", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			_columnIdapunteTipo.ReadOnly = True
			_columnIdapunteTipo.Caption = "IdapunteTipo"
			Me.Columns.Add(_columnIdapunteTipo)
			_columnConceptoGrupoYnombre = New DataColumn("ConceptoGrupoYnombre", GetType(System.String), Nothing, System.Data.MappingType.Element)
			_columnConceptoGrupoYnombre.ReadOnly = True
			_columnConceptoGrupoYnombre.Caption = "ConceptoGrupoYnombre"
			Me.Columns.Add(_columnConceptoGrupoYnombre)

			' Called only after all nine columns exist, so anything it does can rely on the full
			' schema.
			OnInitialized()
		End Sub

		''' <summary>
		''' Reconnects each cached field to the column of the same name. A renamed or missing column
		''' makes the name lookup return Nothing for that field.
		''' </summary>
		Private Sub InitMembers()
			_columnIdconcepto = MyBase.Columns("Idconcepto")
			_columnIdempresa = MyBase.Columns("Idempresa")
			_columnNombreConcepto = MyBase.Columns("NombreConcepto")
			_columnNotasConcepto = MyBase.Columns("NotasConcepto")
			_columnEsActivoConcepto = MyBase.Columns("EsActivoConcepto")
			_columnIdconceptoGrupo = MyBase.Columns("IdconceptoGrupo")
			_columnNombreConceptoGrupo = MyBase.Columns("NombreConceptoGrupo")
			_columnIdapunteTipo = MyBase.Columns("IdapunteTipo")
			_columnConceptoGrupoYnombre = MyBase.Columns("ConceptoGrupoYnombre")
		End Sub

		''' <summary>
		''' Adds one empty inner Hashtable per column name. Adding a name twice would throw, so each
		''' column name may appear only once.
		''' </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			_customProperties = New Hashtable
			_fieldsCustomProperties = New Hashtable
			Dim fieldHashtable As Hashtable = Nothing
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("Idconcepto", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("Idempresa", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("NombreConcepto", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("NotasConcepto", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("EsActivoConcepto", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("IdconceptoGrupo", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("NombreConceptoGrupo", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("IdapunteTipo", fieldHashtable)
			fieldHashtable = New Hashtable
			_fieldsCustomProperties.Add("ConceptoGrupoYnombre", fieldHashtable)
		End Sub
		#End Region


		''' <summary>
		''' Tells the base which row class to use, for example when it builds the typed arrays
		''' returned by Select.
		''' </summary>
		Protected Overrides Function GetRowType() As System.Type
			Return GetType(ViewConceptoRow)
		End Function

		''' <summary>
		''' After the base has copied the schema, InitMembers makes the clone's cached fields point
		''' at the columns in the clone's own collection, so row accessors on the clone never use
		''' this table's columns.
		''' </summary>
		Public Overrides Function Clone() As DataTable
			Dim cloneToReturn As ViewConceptoTypedView = DirectCast(MyBase.Clone(), ViewConceptoTypedView)
			cloneToReturn.InitMembers()
			Return cloneToReturn
		End Function

		''' <summary>
		''' The base calls this when it needs a new empty table of this type, for example in Clone.
		''' The public constructor runs, so InitClass runs as well.
		''' </summary>
		Protected Overrides Function CreateInstance() As DataTable
			Return New ViewConceptoTypedView()
		End Function

		''' <summary>
		''' The number of rows currently loaded, which can differ from GetDbCount after a limited,
		''' paged or filtered Fill.
		''' </summary>
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.Rows.Count
			End Get
		End Property

		Public Shared ReadOnly Property CustomProperties() As Hashtable
			Get
				Return _customProperties
			End Get
		End Property

		''' <summary>
		''' Returns the same shared table as CustomProperties. Because the property is Overridable,
		''' a subclass can supply its own. Browsable(False) hides it from designer property grids.
		''' </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable ReadOnly Property CustomPropertiesOfType() As Hashtable
			Get
				Return CustomProperties
			End Get
		End Property

		Public Shared ReadOnly Property FieldsCustomProperties() As Hashtable
			Get
				Return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' Same pattern as CustomPropertiesOfType, here for the per-column table.
		''' </summary>
		<System.ComponentModel.Browsable(False)> _
		Public Overridable ReadOnly Property FieldsCustomPropertiesOfType() As Hashtable
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' Friend accessors for the cached columns. The row class indexes its values through these,
		''' so they reflect whatever InitClass or InitMembers last assigned.
		''' </summary>
		Friend ReadOnly Property IdconceptoColumn() As DataColumn
			Get
				Return _columnIdconcepto
			End Get
		End Property

		Friend ReadOnly Property IdempresaColumn() As DataColumn
			Get
				Return _columnIdempresa
			End Get
		End Property

		Friend ReadOnly Property NombreConceptoColumn() As DataColumn
			Get
				Return _columnNombreConcepto
			End Get
		End Property

		Friend ReadOnly Property NotasConceptoColumn() As DataColumn
			Get
				Return _columnNotasConcepto
			End Get
		End Property

		Friend ReadOnly Property EsActivoConceptoColumn() As DataColumn
			Get
				Return _columnEsActivoConcepto
			End Get
		End Property

		Friend ReadOnly Property IdconceptoGrupoColumn() As DataColumn
			Get
				Return _columnIdconceptoGrupo
			End Get
		End Property

		Friend ReadOnly Property NombreConceptoGrupoColumn() As DataColumn
			Get
				Return _columnNombreConceptoGrupo
			End Get
		End Property

		Friend ReadOnly Property IdapunteTipoColumn() As DataColumn
			Get
				Return _columnIdapunteTipo
			End Get
		End Property

		Friend ReadOnly Property ConceptoGrupoYnombreColumn() As DataColumn
			Get
				Return _columnConceptoGrupoYnombre
			End Get
		End Property

	End Class

    ''' <summary>
    ''' Typed row for the view. Each column has a property plus a pair of methods that test for or
    ''' set DBNull.
    ''' </summary>
    Public Class ViewConceptoRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table, cached once when the row is built so that each accessor can reach the
        ''' column objects without looking them up by name.
        ''' </summary>
        Private _parent As ViewConceptoTypedView

        Protected Friend Sub New(ByVal rowBuilder As DataRowBuilder)
            MyBase.New(rowBuilder)
            ' Throws an InvalidCastException if the row builder belongs to a table that is not a
            ' ViewConceptoTypedView.
            _parent = DirectCast(Me.Table, ViewConceptoTypedView)
        End Sub

        Public Property Idconcepto() As Integer
            Get
                ' On DBNull it returns the Int32 value from TypeDefaultValue instead of failing
                ' the cast. Use IsIdconceptoNull to tell a real value from a null.
                If Me.IsIdconceptoNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Int32)), Integer) Else Return CType(Me(_parent.IdconceptoColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                ' Stores the boxed Integer. Because the column is ReadOnly, this only succeeds
                ' before the row is added to the table.
                Me(_parent.IdconceptoColumn) = Value
            End Set
        End Property

        Public Function IsIdconceptoNull() As Boolean
            Return Me.IsNull(_parent.IdconceptoColumn)
        End Function

        Public Sub SetIdconceptoNull()
            ' Writes DBNull directly, which a typed setter cannot do because it only accepts an
            ' Integer.
            Me(_parent.IdconceptoColumn) = System.Convert.DBNull
        End Sub

        Public Property Idempresa() As Integer
            Get
                If Me.IsIdempresaNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Int32)), Integer) Else Return CType(Me(_parent.IdempresaColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(_parent.IdempresaColumn) = Value
            End Set
        End Property

        Public Function IsIdempresaNull() As Boolean
            Return Me.IsNull(_parent.IdempresaColumn)
        End Function

        Public Sub SetIdempresaNull()
            Me(_parent.IdempresaColumn) = System.Convert.DBNull
        End Sub

        Public Property NombreConcepto() As String
            Get
                ' String columns use the same pattern: on DBNull the value comes from
                ' TypeDefaultValue for String, so callers should check IsNombreConceptoNull rather
                ' than compare the result.
                If Me.IsNombreConceptoNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.String)), String) Else Return CType(Me(_parent.NombreConceptoColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(_parent.NombreConceptoColumn) = Value
            End Set
        End Property

        Public Function IsNombreConceptoNull() As Boolean
            Return Me.IsNull(_parent.NombreConceptoColumn)
        End Function

        Public Sub SetNombreConceptoNull()
            Me(_parent.NombreConceptoColumn) = System.Convert.DBNull
        End Sub

        Public Property NotasConcepto() As String
            Get
                If Me.IsNotasConceptoNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.String)), String) Else Return CType(Me(_parent.NotasConceptoColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(_parent.NotasConceptoColumn) = Value
            End Set
        End Property

        Public Function IsNotasConceptoNull() As Boolean
            Return Me.IsNull(_parent.NotasConceptoColumn)
        End Function

        Public Sub SetNotasConceptoNull()
            Me(_parent.NotasConceptoColumn) = System.Convert.DBNull
        End Sub

        Public Property EsActivoConcepto() As Boolean
            Get
                ' On DBNull it returns the Boolean value from TypeDefaultValue, so an inactive
                ' flag and a missing flag can only be told apart through IsEsActivoConceptoNull.
                If Me.IsEsActivoConceptoNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Boolean)), Boolean) Else Return CType(Me(_parent.EsActivoConceptoColumn), Boolean)
            End Get
            Set(ByVal Value As Boolean)
                Me(_parent.EsActivoConceptoColumn) = Value
            End Set
        End Property

        Public Function IsEsActivoConceptoNull() As Boolean
            Return Me.IsNull(_parent.EsActivoConceptoColumn)
        End Function

        Public Sub SetEsActivoConceptoNull()
            Me(_parent.EsActivoConceptoColumn) = System.Convert.DBNull
        End Sub

        Public Property IdconceptoGrupo() As Integer
            Get
                ' The same null handling as Idconcepto, applied to the group column.
                If Me.IsIdconceptoGrupoNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Int32)), Integer) Else Return CType(Me(_parent.IdconceptoGrupoColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(_parent.IdconceptoGrupoColumn) = Value
            End Set
        End Property

        Public Function IsIdconceptoGrupoNull() As Boolean
            Return Me.IsNull(_parent.IdconceptoGrupoColumn)
        End Function

        Public Sub SetIdconceptoGrupoNull()
            Me(_parent.IdconceptoGrupoColumn) = System.Convert.DBNull
        End Sub

        Public Property NombreConceptoGrupo() As String
            Get
                If Me.IsNombreConceptoGrupoNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.String)), String) Else Return CType(Me(_parent.NombreConceptoGrupoColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(_parent.NombreConceptoGrupoColumn) = Value
            End Set
        End Property

        Public Function IsNombreConceptoGrupoNull() As Boolean
            Return Me.IsNull(_parent.NombreConceptoGrupoColumn)
        End Function

        Public Sub SetNombreConceptoGrupoNull()
            Me(_parent.NombreConceptoGrupoColumn) = System.Convert.DBNull
        End Sub

        Public Property IdapunteTipo() As Integer
            Get
                ' On DBNull it falls back to the Int32 value from TypeDefaultValue. Call
                ' IsIdapunteTipoNull before relying on the result.
                If Me.IsIdapunteTipoNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Int32)), Integer) Else Return CType(Me(_parent.IdapunteTipoColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(_parent.IdapunteTipoColumn) = Value
            End Set
        End Property

        Public Function IsIdapunteTipoNull() As Boolean
            Return Me.IsNull(_parent.IdapunteTipoColumn)
        End Function

        Public Sub SetIdapunteTipoNull()
            Me(_parent.IdapunteTipoColumn) = System.Convert.DBNull
        End Sub

        Public Property ConceptoGrupoYnombre() As String
            Get
                ' A null column gives the String value from TypeDefaultValue, and a non-null value
                ' is cast directly to String.
                If Me.IsConceptoGrupoYnombreNull Then Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.String)), String) Else Return CType(Me(_parent.ConceptoGrupoYnombreColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(_parent.ConceptoGrupoYnombreColumn) = Value
            End Set
        End Property

        Public Function IsConceptoGrupoYnombreNull() As Boolean
            Return Me.IsNull(_parent.ConceptoGrupoYnombreColumn)
        End Function

        Public Sub SetConceptoGrupoYnombreNull()
            ' Like the other Set...Null methods, this is subject to the column's ReadOnly setting
            ' once the row is in the table.
            Me(_parent.ConceptoGrupoYnombreColumn) = System.Convert.DBNull
        End Sub
    End Class
End Namespace

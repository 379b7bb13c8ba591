Option Explicit On
Option Strict On

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Runtime.Serialization
Imports System.ComponentModel

Namespace TypedViewClasses
	''' <summary>Typed datatable for the view 'ViewEntidadTesoreriaDiara'.<br/><br/></summary>
	<Serializable(), DesignerCategory("Code"), ToolboxItem(True), DesignTimeVisible(True)> _
	Public Class ViewEntidadTesoreriaDiaraTypedView
		Inherits TypedViewBase(Of ViewEntidadTesoreriaDiaraRow)
		Private _columnIdentidad As System.Data.DataColumn
		Private _columnIdentidadTipo As System.Data.DataColumn
		Private _columnNombreEntidad As System.Data.DataColumn
		Private _columnIdempresa As System.Data.DataColumn
		Private _columnFecha As System.Data.DataColumn
		Private _columnCobro As System.Data.DataColumn
		Private _columnIncremento As System.Data.DataColumn
		Private _columnPago As System.Data.DataColumn
		Private _columnDecremento As System.Data.DataColumn
		Private _columnTransferencia As System.Data.DataColumn
		Private _columnEntidadTotal As System.Data.DataColumn
		Private Shared _customProperties As Hashtable
		Private Shared _fieldsCustomProperties As Hashtable

		''' <summary>
		''' Must equal the number of columns InitClass adds and the number of keys
		''' SetupCustomPropertyHashtables registers (11). A column added in one place must be added
		''' in the others.
		''' </summary>
		Private Const AmountOfFields As Integer = 11
		#Region "Class Constructor"
		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this class or derived classes is constructed.</summary>
		Shared Sub New()
			' Runs once per AppDomain, before any instance exists. This means the shared
			' hashtables are already built when an instance, or the ITypedView members, first read
			' them.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary> CTor</summary>
		Public Sub New()
			MyBase.New("ViewEntidadTesoreriaDiara")
			InitClass()
		End Sub
		''' <summary> CTor</summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As StreamingContext)
			' Deserialization path. The base restores the columns from the serialized schema, so
			' only the field references are rebound here. Calling InitClass instead would try to
			' add columns whose names already exist, and DataColumnCollection.Add throws on a
			' duplicate name.
			MyBase.New(info, context)
			InitMembers()
		End Sub

		#End Region

		#Region "Public Methods"

		''' <summary> Fills itself with all rows it can find.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Function Fill() As Boolean
			' All shorter Fill overloads funnel into the eight-argument one. They pass zero for
			' the item limit, page number and page size, and Nothing for filter, transaction and
			' grouping, which is what "all rows" in their summaries depends on.
			Return Fill(0, Nothing, True, Nothing, Nothing, Nothing, 0, 0)
		End Function

		''' <summary> Fills itself with all rows it can find.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		Public Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, True, Nothing, Nothing, Nothing, 0, 0)
		End Function

		''' <summary> Fills itself with all rows it can find, or only the distinct rows if allowDuplicates is set to false.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="allowDuplicates">Flag, when set to false will omit duplicate rows in the newly formed set to be returned by this typed data set.</param>
		Public Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, Nothing, Nothing, Nothing, 0, 0)
		End Function

		''' <summary> Fills itself with all rows it can find, applying the filter specified in selectFilter, or only the distinct rows if allowDuplicates is set to false.</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <param name="selectFilter">The filter on the resultset</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="allowDuplicates">Flag, when set to false will omit duplicate rows in the newly formed set to be returned by this typed data set.</param>
		Public Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, Nothing, Nothing, 0, 0)
		End Function

		''' <summary> Fills itself with all rows it can find, applying the filter specified in selectFilter, or only the distinct rows if allowDuplicates is set to false, using the transaction specified, if not null</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <param name="transactionToUse">Transaction to use during the retrieval of the data for this typed view. Can be nothing.</param>
		''' <param name="selectFilter">The filter on the resultset</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="allowDuplicates">Flag, when set to false will omit duplicate rows in the newly formed set to be returned by this typed data set.</param>
		Public Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate, ByVal transactionToUse As ITransaction) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, transactionToUse, Nothing, 0, 0)
		End Function

		''' <summary> Fills itself with all rows it can find, applying the filter specified in selectFilter, or only the distinct rows if allowDuplicates is set to false, using the transaction specified, if not null</summary>
		''' <returns>True if succeeded, false otherwise</returns>
		''' <param name="transactionToUse">Transaction to use during the retrieval of the data for this typed view. Can be nothing.</param>
		''' <param name="selectFilter">The filter on the resultset</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="allowDuplicates">Flag, when set to false will omit duplicate rows in the newly formed set to be returned by this typed data set.</param>
		''' <param name="groupByClause">Group by clause attached to the query, optional.</param>
		Public Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate, ByVal transactionToUse As ITransaction, ByVal groupByClause As IGroupByCollection) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, transactionToUse, groupByClause, 0, 0)
		End Function
		''' <summary>Fills itself with all rows it can find, applying the filter specified in selectFilter, or only the distinct rows if allowDuplicates is set to false, using the transaction specified, if not null</summary>
		''' <param name="transactionToUse">Transaction to use during the retrieval of the data for this typed view. Can be nothing.</param>
		''' <param name="selectFilter">The filter on the resultset</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting of the resultset.</param>
		''' <param name="allowDuplicates">Flag, when set to false will omit duplicate rows in the newly formed set to be returned by this typed data set.</param>
		''' <param name="groupByClause">Group by clause attached to the query, optional.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The size of a page.</param>
		''' <returns>True if succeeded, false otherwise</returns>
		Public Overridable Function Fill(ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate, ByVal transactionToUse As ITransaction, ByVal groupByClause As IGroupByCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The overridable GetFields decides the extracted columns here. A subclass override
			' changes what Fill reads but not what GetDbCount counts, because that method asks the
			' factory directly.
			Dim dao As TypedListDAO
			Dim extractionFields As IEntityFields = GetFields()

			' create the DAO and fetch the rows into this table
			dao = DAOFactory.CreateTypedListDAO()
			' Rows are written into this table itself (Me). The boolean result is the DAO's own
			' success flag.
			Return dao.GetMultiAsDataTable(extractionFields, Me, maxNumberOfItemsToReturn, sortClauses, selectFilter, Nothing, allowDuplicates, groupByClause, transactionToUse, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Shadows, not Overrides: code holding this object as a DataTable gets the base Select and
		''' a plain DataRow array. The DirectCast works only because GetRowType returns
		''' ViewEntidadTesoreriaDiaraRow, from which the base builds the result array. Changing that
		''' type makes every Select overload throw.
		''' </summary>
		Public Shadows Function [Select]() As ViewEntidadTesoreriaDiaraRow()
			Return DirectCast(MyBase.[Select](), ViewEntidadTesoreriaDiaraRow())
		End Function

		Public Shadows Function [Select](ByVal filterExpression As String) As ViewEntidadTesoreriaDiaraRow()
			Return DirectCast(MyBase.[Select](filterExpression), ViewEntidadTesoreriaDiaraRow())
		End Function

		Public Shadows Function [Select](ByVal filterExpression As String, ByVal sort As String) As ViewEntidadTesoreriaDiaraRow()
			Return DirectCast(MyBase.[Select](filterExpression, sort), ViewEntidadTesoreriaDiaraRow())
		End Function

		Public Shadows Function [Select](ByVal filterExpression As String, ByVal sort As String, ByVal recordStates As DataViewRowState) As ViewEntidadTesoreriaDiaraRow()
			Return DirectCast(MyBase.[Select](filterExpression, sort, recordStates), ViewEntidadTesoreriaDiaraRow())
		End Function

		''' <summary> Gets an IEntityFields object with the fields of this typed view</summary>
		''' <returns>IEntityFields object with the fields of this typed view</returns>
		Public Overridable Function GetFields() As IEntityFields
			Return EntityFieldsFactory.CreateTypedViewEntityFieldsObject(TypedViewType.ViewEntidadTesoreriaDiaraTypedView)
		End Function

		''' <summary>Determines the amount of rows in the database for this typed view</summary>
		''' <returns>Amount of rows in database for view</returns>
		Public Function GetDbCount() As Integer
			Return GetDbCount(True, Nothing, Nothing)
		End Function

		''' <summary> Determines the amount of rows in the database for this typed view</summary>
		''' <returns>Amount of rows in database for view</returns>
		Public Function GetDbCount(ByVal allowDuplicates As Boolean) As Integer
			Return GetDbCount(allowDuplicates, Nothing, Nothing)
		End Function

		''' <summary>Determines the amount of rows in the database for this typed view, using the specified filter</summary>
		''' <param name="allowDuplicates">Flag, when set to false will omit duplicate rows in the newly formed set to be returned by this typed data set.</param>
		''' <param name="Filter">The filter.</param>
		''' <returns>Amount of rows in database for view</returns>
		Public Function GetDbCount(ByVal allowDuplicates As Boolean, ByVal Filter As IPredicateExpression) As Integer
			Return GetDbCount(allowDuplicates, Filter, Nothing)
		End Function

		''' <summary>Determines the amount of rows in the database for this typed view, using the specified filter and a group by clause</summary>
		''' <param name="allowDuplicates">Flag, when set to false will omit duplicate rows in the newly formed set to be returned by this typed data set.</param>
		''' <param name="Filter">The filter.</param>
		''' <param name="groupByClause">Group by clause attached to the query, optional.</param>
		''' <returns>Amount of rows in database for view</returns>
		Public Overridable Function GetDbCount(ByVal allowDuplicates As Boolean, ByVal Filter As IPredicateExpression, ByVal groupByClause As GroupByCollection) As Integer
			Dim dao As TypedListDAO
			' Built from the factory with the same view type that GetFields uses, so the count and
			' Fill see the same field set unless GetFields is overridden.
			Dim extractionFields As IEntityFields = EntityFieldsFactory.CreateTypedViewEntityFieldsObject(TypedViewType.ViewEntidadTesoreriaDiaraTypedView)
			dao = DAOFactory.CreateTypedListDAO()
			' Counts rows in the database, independent of what this table currently holds.
			Return dao.GetDbCount(extractionFields, Nothing, Filter, Nothing, groupByClause, allowDuplicates)
		End Function
		#End Region

		#Region "Class Member Declarations"

		''' <summary>
		''' Every row in this table is created here, so every row is a ViewEntidadTesoreriaDiaraRow.
		''' Item and the row's _parent cast rely on that.
		''' </summary>
		Protected Overrides Function NewRowFromBuilder(ByVal rowBuilder As DataRowBuilder) As DataRow
			Return New ViewEntidadTesoreriaDiaraRow(rowBuilder)
		End Function

		Protected Overrides Sub InitClass()
			' Column names here are also used as lookup keys in InitMembers and
			' SetupCustomPropertyHashtables. A rename must be made in all three places.
			Me.TableName = "ViewEntidadTesoreriaDiara"
			' Every column is read-only. Once a row belongs to the table, the row property setters
			' and the SetXNull methods throw ReadOnlyException. Loading from the database is the
			' intended way to populate values.
			_columnIdentidad = New System.Data.DataColumn("Identidad", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			_columnIdentidad.ReadOnly = True
			_columnIdentidad.Caption = "Identidad"
			Me.Columns.Add(_columnIdentidad)
			_columnIdentidadTipo = New System.Data.DataColumn("IdentidadTipo", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			_columnIdentidadTipo.ReadOnly = True
			_columnIdentidadTipo.Caption = "IdentidadTipo"
			Me.Columns.Add(_columnIdentidadTipo)
			_columnNombreEntidad = New System.Data.DataColumn("NombreEntidad", GetType(System.String), Nothing, System.Data.MappingType.Element)
			_columnNombreEntidad.ReadOnly = True
			_columnNombreEntidad.Caption = "NombreEntidad"
			Me.Columns.Add(_columnNombreEntidad)
			_columnIdempresa = New System.Data.DataColumn("Idempresa", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
			_columnIdempresa.ReadOnly = True
			_columnIdempresa.Caption = "Idempresa"
			Me.Columns.Add(_columnIdempresa)
			_columnFecha = New System.Data.DataColumn("Fecha", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
			_columnFecha.ReadOnly = True
			_columnFecha.Caption = "Fecha"
			Me.Columns.Add(_columnFecha)
			_columnCobro = New System.Data.DataColumn("Cobro", GetType(System.Double), Nothing, System.Data.MappingType.Element)
			_columnCobro.ReadOnly = True
			_columnCobro.Caption = "Cobro"
			Me.Columns.Add(_columnCobro)
			_columnIncremento = New System.Data.DataColumn("Incremento", GetType(System.Double), Nothing, System.Data.MappingType.Element)
			_columnIncremento.ReadOnly = True
			_columnIncremento.Caption = "Incremento"
			Me.Columns.Add(_columnIncremento)
			_columnPago = New System.Data.DataColumn("Pago", GetType(System.Double), Nothing, System.Data.MappingType.Element)
			_columnPago.ReadOnly = True
			_columnPago.Caption = "Pago"
			Me.Columns.Add(_columnPago)
			_columnDecremento = New System.Data.DataColumn("Decremento", GetType(System.Double), Nothing, System.Data.MappingType.Element)
			_columnDecremento.ReadOnly = True
			_columnDecremento.Caption = "Decremento"
			Me.Columns.Add(_columnDecremento)
			_columnTransferencia = New System.Data.DataColumn("Transferencia", GetType(System.Double), Nothing, System.Data.MappingType.Element)
			_columnTransferencia.ReadOnly = True
			_columnTransferencia.Caption = "Transferencia"
			Me.Columns.Add(_columnTransferencia)
			_columnEntidadTotal = New System.Data.DataColumn("EntidadTotal", GetType(System.Double), Nothing, System.Data.MappingType.Element)
			_columnEntidadTotal.ReadOnly = True
			_columnEntidadTotal.Caption = "EntidadTotal"
			Me.Columns.Add(_columnEntidadTotal)

			OnInitialized()
		End Sub

		Private Sub InitMembers()
			' A name that does not match a column returns Nothing without an error. The matching
			' row property then fails only when first read or written.
			_columnIdentidad = Me.Columns("Identidad")
			_columnIdentidadTipo = Me.Columns("IdentidadTipo")
			_columnNombreEntidad = Me.Columns("NombreEntidad")
			_columnIdempresa = Me.Columns("Idempresa")
			_columnFecha = Me.Columns("Fecha")
			_columnCobro = Me.Columns("Cobro")
			_columnIncremento = Me.Columns("Incremento")
			_columnPago = Me.Columns("Pago")
			_columnDecremento = Me.Columns("Decremento")
			_columnTransferencia = Me.Columns("Transferencia")
			_columnEntidadTotal = Me.Columns("EntidadTotal")
		End Sub

		''' <summary>Static method which constructs the custom property hashtable, and the field custom property hashtables.</summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' Shared by every instance of this view. Adding to these tables changes what all
			' instances report. CustomProperties stays empty, and each field gets its own empty
			' table.
			_customProperties = New Hashtable()
			_fieldsCustomProperties = New Hashtable()
			Dim tempHashtable As Hashtable = Nothing
			tempHashtable = New Hashtable()
			' Hashtable.Add throws ArgumentException on a repeated key, so each field name may
			' appear only once.
			_fieldsCustomProperties.Add("Identidad", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("IdentidadTipo", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("NombreEntidad", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("Idempresa", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("Fecha", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("Cobro", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("Incremento", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("Pago", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("Decremento", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("Transferencia", tempHashtable)
			tempHashtable = New Hashtable()
			_fieldsCustomProperties.Add("EntidadTotal", tempHashtable)
		End Sub

		''' <summary>Gets the type of the rows of this typed view.</summary>
		''' <returns>the row type</returns>
		Protected Overrides Function GetRowType() As System.Type
			' Row type used to build the arrays returned by Select; it must stay in step with
			' NewRowFromBuilder.
			Return GetType(ViewEntidadTesoreriaDiaraRow)
		End Function

		''' <summary>Returns a new, empty DataTable with the same structure (columns only) as this one</summary>
		''' <returns>the clone</returns>
		Public Overrides Function Clone() As DataTable
			' The base clone copies the columns into a fresh table from CreateInstance. The column
			' fields are then rebound by name, so the clone's row accessors read the clone's own
			' columns and not ones built during construction.
			Dim cloneToReturn As ViewEntidadTesoreriaDiaraTypedView = DirectCast(MyBase.Clone(), ViewEntidadTesoreriaDiaraTypedView)
			cloneToReturn.InitMembers()
			Return cloneToReturn
		End Function

		''' <summary>Creates a new instance of the DataTable class.</summary>
		''' <returns>a new instance of a datatable with this schema.</returns>
		Protected Overrides Function CreateInstance() As DataTable
			' Must return this exact type, or the DirectCast in Clone throws InvalidCastException.
			Return New ViewEntidadTesoreriaDiaraTypedView()
		End Function

		#End Region

		#Region "Class Property Declarations"
		Public Shared ReadOnly Property CustomProperties() As Hashtable
			Get
				Return _customProperties
			End Get
		End Property
		''' <summary>
		''' Hidden from designers' property grids. It returns the same shared table as
		''' CustomProperties, not a per-instance copy.
		''' </summary>
		<Browsable(False)> _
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
		''' Same shared object as FieldsCustomProperties, keyed by column name.
		''' </summary>
		<Browsable(False)> _
		Public Overridable ReadOnly Property FieldsCustomPropertiesOfType() As Hashtable
			Get
				Return FieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' Rows currently loaded in memory, not the database count; use GetDbCount for that. Zero
		''' until Fill has run.
		''' </summary>
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.Rows.Count
			End Get
		End Property

		Default Public ReadOnly Property Item(ByVal index As Integer) As ViewEntidadTesoreriaDiaraRow
			Get
				' An index outside 0 to Count - 1 throws IndexOutOfRangeException from the row
				' collection.
				Return DirectCast(Me.Rows(index), ViewEntidadTesoreriaDiaraRow)
			End Get
		End Property

		''' <summary>
		''' Friend so the typed row can reach its columns. These return the fields bound by
		''' InitClass or InitMembers and are Nothing if those have not run.
		''' </summary>
		Friend Overloads ReadOnly Property IdentidadColumn() As DataColumn
			Get
				Return _columnIdentidad
			End Get
		End Property

		Friend Overloads ReadOnly Property IdentidadTipoColumn() As DataColumn
			Get
				Return _columnIdentidadTipo
			End Get
		End Property

		Friend Overloads ReadOnly Property NombreEntidadColumn() As DataColumn
			Get
				Return _columnNombreEntidad
			End Get
		End Property

		Friend Overloads ReadOnly Property IdempresaColumn() As DataColumn
			Get
				Return _columnIdempresa
			End Get
		End Property

		Friend Overloads ReadOnly Property FechaColumn() As DataColumn
			Get
				Return _columnFecha
			End Get
		End Property

		Friend Overloads ReadOnly Property CobroColumn() As DataColumn
			Get
				Return _columnCobro
			End Get
		End Property

		Friend Overloads ReadOnly Property IncrementoColumn() As DataColumn
			Get
				Return _columnIncremento
			End Get
		End Property

		Friend Overloads ReadOnly Property PagoColumn() As DataColumn
			Get
				Return _columnPago
			End Get
		End Property

		Friend Overloads ReadOnly Property DecrementoColumn() As DataColumn
			Get
				Return _columnDecremento
			End Get
		End Property

		Friend Overloads ReadOnly Property TransferenciaColumn() As DataColumn
			Get
				Return _columnTransferencia
			End Get
		End Property

		Friend Overloads ReadOnly Property EntidadTotalColumn() As DataColumn
			Get
				Return _columnEntidadTotal
			End Get
		End Property

		#End Region

	End Class

	''' <summary>Typed datarow for the view 'ViewEntidadTesoreriaDiara'.</summary>
	Public Class ViewEntidadTesoreriaDiaraRow
		Inherits DataRow
		Private _parent As ViewEntidadTesoreriaDiaraTypedView

		Protected Friend Sub New(ByVal rowBuilder As DataRowBuilder)
			MyBase.New(rowBuilder)
			' Cached once. The DirectCast throws InvalidCastException if the row is built for any
			' other table type, which NewRowFromBuilder prevents. Every property below reads its
			' column through this reference.
			_parent = DirectCast(Me.Table, ViewEntidadTesoreriaDiaraTypedView)
		End Sub

		Public Property Identidad() As Integer
			Get
				' A database null reads as whatever TypeDefaultValue gives for Int32, not as an
				' error. Callers that must tell a null from a stored value need IsIdentidadNull
				' first.
				If Me.IsIdentidadNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Int32)), Integer)
				Else
					Return CType(Me(_parent.IdentidadColumn), Integer)
				End If
			End Get
			Set
				' The column is read-only, so this throws for a row already in the table.
				Me(_parent.IdentidadColumn) = value
			End Set
		End Property

		Public Function IsIdentidadNull() As Boolean
			Return IsNull(_parent.IdentidadColumn)
		End Function

		Public Sub SetIdentidadNull()
			' Writes DBNull, so IsIdentidadNull becomes True and the getter falls back to the type
			' default.
			Me(_parent.IdentidadColumn) = System.Convert.DBNull
		End Sub

		Public Property IdentidadTipo() As Integer
			Get
				If Me.IsIdentidadTipoNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Int32)), Integer)
				Else
					Return CType(Me(_parent.IdentidadTipoColumn), Integer)
				End If
			End Get
			Set
				Me(_parent.IdentidadTipoColumn) = value
			End Set
		End Property

		Public Function IsIdentidadTipoNull() As Boolean
			Return IsNull(_parent.IdentidadTipoColumn)
		End Function

		Public Sub SetIdentidadTipoNull()
			Me(_parent.IdentidadTipoColumn) = System.Convert.DBNull
		End Sub

		Public Property NombreEntidad() As String
			Get
				If Me.IsNombreEntidadNull() Then
					' A null name reads as the type default for String. Test IsNombreEntidadNull
					' rather than comparing the result.
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.String)), String)
				Else
					Return CType(Me(_parent.NombreEntidadColumn), String)
				End If
			End Get
			Set
				Me(_parent.NombreEntidadColumn) = value
			End Set
		End Property

		Public Function IsNombreEntidadNull() As Boolean
			Return IsNull(_parent.NombreEntidadColumn)
		End Function

		Public Sub SetNombreEntidadNull()
			Me(_parent.NombreEntidadColumn) = System.Convert.DBNull
		End Sub

		Public Property Idempresa() As Integer
			Get
				If Me.IsIdempresaNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Int32)), Integer)
				Else
					Return CType(Me(_parent.IdempresaColumn), Integer)
				End If
			End Get
			Set
				Me(_parent.IdempresaColumn) = value
			End Set
		End Property

		Public Function IsIdempresaNull() As Boolean
			Return IsNull(_parent.IdempresaColumn)
		End Function

		Public Sub SetIdempresaNull()
			Me(_parent.IdempresaColumn) = System.Convert.DBNull
		End Sub

		Public Property Fecha() As Date
			Get
				If Me.IsFechaNull() Then
					' A null date reads as the type default for DateTime, which can look like a
					' real date. Check IsFechaNull before using the value in date arithmetic.
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.DateTime)), Date)
				Else
					Return CType(Me(_parent.FechaColumn), Date)
				End If
			End Get
			Set
				Me(_parent.FechaColumn) = value
			End Set
		End Property

		Public Function IsFechaNull() As Boolean
			Return IsNull(_parent.FechaColumn)
		End Function

		Public Sub SetFechaNull()
			Me(_parent.FechaColumn) = System.Convert.DBNull
		End Sub

		Public Property Cobro() As Double
			Get
				If Me.IsCobroNull() Then
					' A null amount reads as the Double type default. Summing Cobro across rows
					' therefore treats nulls as that value; use IsCobroNull where a missing amount
					' must be told apart.
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Double)), Double)
				Else
					Return CType(Me(_parent.CobroColumn), Double)
				End If
			End Get
			Set
				Me(_parent.CobroColumn) = value
			End Set
		End Property

		Public Function IsCobroNull() As Boolean
			Return IsNull(_parent.CobroColumn)
		End Function

		Public Sub SetCobroNull()
			Me(_parent.CobroColumn) = System.Convert.DBNull
		End Sub

		Public Property Incremento() As Double
			Get
				If Me.IsIncrementoNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Double)), Double)
				Else
					Return CType(Me(_parent.IncrementoColumn), Double)
				End If
			End Get
			Set
				Me(_parent.IncrementoColumn) = value
			End Set
		End Property

		Public Function IsIncrementoNull() As Boolean
			Return IsNull(_parent.IncrementoColumn)
		End Function

		Public Sub SetIncrementoNull()
			Me(_parent.IncrementoColumn) = System.Convert.DBNull
		End Sub

		Public Property Pago() As Double
			Get
				' Same null handling as Cobro: check IsPagoNull to tell a missing payment from a
				' stored one.
				If Me.IsPagoNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Double)), Double)
				Else
					Return CType(Me(_parent.PagoColumn), Double)
				End If
			End Get
			Set
				Me(_parent.PagoColumn) = value
			End Set
		End Property

		Public Function IsPagoNull() As Boolean
			Return IsNull(_parent.PagoColumn)
		End Function

		Public Sub SetPagoNull()
			Me(_parent.PagoColumn) = System.Convert.DBNull
		End Sub

		Public Property Decremento() As Double
			Get
				If Me.IsDecrementoNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Double)), Double)
				Else
					Return CType(Me(_parent.DecrementoColumn), Double)
				End If
			End Get
			Set
				Me(_parent.DecrementoColumn) = value
			End Set
		End Property

		Public Function IsDecrementoNull() As Boolean
			Return IsNull(_parent.DecrementoColumn)
		End Function

		Public Sub SetDecrementoNull()
			Me(_parent.DecrementoColumn) = System.Convert.DBNull
		End Sub

		Public Property Transferencia() As Double
			Get
				If Me.IsTransferenciaNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Double)), Double)
				Else
					Return CType(Me(_parent.TransferenciaColumn), Double)
				End If
			End Get
			Set
				Me(_parent.TransferenciaColumn) = value
			End Set
		End Property

		Public Function IsTransferenciaNull() As Boolean
			Return IsNull(_parent.TransferenciaColumn)
		End Function

		Public Sub SetTransferenciaNull()
			Me(_parent.TransferenciaColumn) = System.Convert.DBNull
		End Sub

		Public Property EntidadTotal() As Double
			Get
				' Same null handling applies; a null total is not flagged unless
				' IsEntidadTotalNull is checked.
				If Me.IsEntidadTotalNull() Then
					Return CType(TypeDefaultValue.GetDefaultValue(GetType(System.Double)), Double)
				Else
					Return CType(Me(_parent.EntidadTotalColumn), Double)
				End If
			End Get
			Set
				' Read-only column: the assignment throws once the row has been added to the
				' table.
				Me(_parent.EntidadTotalColumn) = value
			End Set
		End Property

		Public Function IsEntidadTotalNull() As Boolean
			Return IsNull(_parent.EntidadTotalColumn)
		End Function

		Public Sub SetEntidadTotalNull()
			Me(_parent.EntidadTotalColumn) = System.Convert.DBNull
		End Sub

	End Class

End Namespace

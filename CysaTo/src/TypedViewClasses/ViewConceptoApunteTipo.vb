Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Collections

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses

Namespace TypedViewClasses
	'''<summary>
	''' Represents a strongly typed in-memory cache of data.
	'''</summary>
	<Serializable(), System.ComponentModel.DesignerCategory("Code"), ToolboxItem(True), DesignTimeVisible(True)> _
	Public Class ViewConceptoApunteTipoTypedView
		Inherits TypedViewBase(Of ViewConceptoApunteTipoRow)
		
		Private _columnIdconcepto As DataColumn
		Private _columnIdapunteTipo As DataColumn
		Private _columnIdidiomaApunteTipo As DataColumn
		Private _columnSecuenciaApunteTipo As DataColumn

        Private Shared _customProperties As Hashtable
        Private Shared _fieldsCustomProperties As Hashtable


		#Region "Class Constant Declarations"
		''' <summary>
		''' This equals the number of columns created in InitClass and must be kept in step when a
		''' field is added or removed.
		''' </summary>
		Private Const AmountOfFields As Integer = 4

		#End Region

		''' <summary>
		''' Static CTor for setting up custom property hashtables. Is executed before the first instance of this type or derived types are created.
		''' </summary>
		Shared Sub New()
			' Runs once, before the first use of the type. The two hashtables are therefore shared
			' by every instance of the view.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>
		''' CTor
		''' </summary>
		Public Sub New()
			' The name passed here matches the TableName set in InitClass. Keep both the same.
			MyBase.New("ViewConceptoApunteTipo")
			InitClass()
		End Sub
		
	
		''' <summary>CTor</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
			' Columns are already restored by the base deserialization constructor, so only the
			' private fields are rebound by name here. Calling InitClass instead would try to add
			' the four columns a second time.
			InitMembers()
		End Sub
		
		''' <summary>
		''' Fills this typed view with the values of its related database elements.
		''' </summary>
		''' <returns>True if Fill succeeded, false otherwise.</returns>
		Public Function [Fill]() As Boolean
			' Every shorter Fill overload forwards to the full overload and passes Nothing or 0
			' for the arguments it omits. Defaults therefore live in these calls, and the full
			' overload is the only one that does the work.
			Return Fill(0, Nothing, True, Nothing, Nothing, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Fills this typed view with the values of its related database elements.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <returns>True if Fill succeeded, false otherwise.</returns>
		Public Function [Fill](ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, True, Nothing, Nothing, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Fills this typed view with the values of its related database elements.
		''' </summary>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="allowDuplicates">Sets the option to filter out duplicate rows e.g. SELECT DISTINCT. When set to false the query is executed with SELECT ALL behavior.</param>
		''' <returns>True if Fill succeeded, false otherwise.</returns>
		Public Function [Fill](ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, Nothing, Nothing, Nothing, 0, 0)
		End Function


		''' <summary>
		''' Fills this typed view with the values of its related database elements.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="allowDuplicates">Sets the option to filter out duplicate rows e.g. SELECT DISTINCT. When set to false the query is executed with SELECT ALL behavior.</param>
		''' <param name="selectFilter">Predicate expression to filter the rows to be selected.</param>
		''' <returns>True if Fill succeeded, false otherwise.</returns>
		Public Function [Fill](ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, Nothing, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Fills this typed view with the values of its related database elements.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="allowDuplicates">Sets the option to filter out duplicate rows e.g. SELECT DISTINCT. When set to false the query is executed with SELECT ALL behavior.</param>
		''' <param name="selectFilter">Predicate expression to filter the rows to be selected.</param>
		''' <param name="transactionToUse">A transaction object to execute the actions inside the transaction context.</param>
		''' <returns>True if Fill succeeded, false otherwise.</returns>
		Public Function [Fill](ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate, ByVal transactionToUse As ITransaction) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, transactionToUse, Nothing, 0, 0)
		End Function

		''' <summary>
		''' Fills this typed view with the values of its related database elements.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="allowDuplicates">Sets the option to filter out duplicate rows e.g. SELECT DISTINCT. When set to false the query is executed with SELECT ALL behavior.</param>
		''' <param name="selectFilter">Predicate expression to filter the rows to be selected.</param>
		''' <param name="transactionToUse">A transaction object to execute the actions inside the transaction context.</param>
		''' <param name="groupByClause">The group by specification.</param>
		''' <returns>True if Fill succeeded, false otherwise.</returns>
		Public Function [Fill](ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate, ByVal transactionToUse As ITransaction, ByVal groupByClause As IGroupByCollection) As Boolean
			Return Fill(maxNumberOfItemsToReturn, sortClauses, allowDuplicates, selectFilter, transactionToUse, groupByClause, 0, 0)
		End Function

		''' <summary>
		''' Fills this typed view with the values of its related database elements.
		''' </summary>
		''' <param name="maxNumberOfItemsToReturn">The maximum number of items to return with this retrieval query.</param>
		''' <param name="sortClauses">The order by specifications for the sorting order.</param>
		''' <param name="allowDuplicates">Sets the option to filter out duplicate rows e.g. SELECT DISTINCT. When set to false the query is executed with SELECT ALL behavior.</param>
		''' <param name="selectFilter">Predicate expression to filter the rows to be selected.</param>
		''' <param name="transactionToUse">A transaction object to execute the actions inside the transaction context.</param>
		''' <param name="groupByClause">The group by specification.</param>
		''' <param name="pageNumber">The page number to retrieve.</param>
		''' <param name="pageSize">The page size of the page to retrieve.</param>
		''' <returns>True if Fill succeeded, false otherwise.</returns>
		Public Overridable Function [Fill](ByVal maxNumberOfItemsToReturn As Long, ByVal sortClauses As ISortExpression, ByVal allowDuplicates As Boolean, ByVal selectFilter As IPredicate, ByVal transactionToUse As ITransaction, ByVal groupByClause As IGroupByCollection, ByVal pageNumber As Integer, ByVal pageSize As Integer) As Boolean
			' The selected fields come from the overridable GetFields, so a derived class can
			' change what Fill loads. GetDbCount builds its fields from the factory directly, so
			' that override does not change what is counted.
			Dim fieldsToSelect As IEntityFields = GetFields()
			Dim dao As TypedListDAO = DAOFactory.CreateTypedListDAO
			' Me is passed as the target table, so fetched rows are added to this instance and are
			' created through NewRowFromBuilder.
			Return dao.GetMultiAsDataTable(fieldsToSelect, Me, maxNumberOfItemsToReturn, sortClauses, selectFilter, Nothing, allowDuplicates, groupByClause, transactionToUse, pageNumber, pageSize)
		End Function

		''' <summary>
		''' Returns all ViewConceptoApunteTipoRow instances in this typed view as typed ViewConceptoApunteTipoRow instances.
		''' </summary>
		''' <returns>Array of ViewConceptoApunteTipoRow instances.</returns>
		Public Overloads Function [Select]() As ViewConceptoApunteTipoRow()
			Return DirectCast(MyBase.Select(), ViewConceptoApunteTipoRow())
		End Function
		
		''' <summary>
		''' Returns an array of ViewConceptoApunteTipoRow instances which match the passed filter after casting to ViewConceptoApunteTipoRow instances.
		''' </summary>
		''' <param name="filterExpression">The filter to apply.</param>
		''' <returns>An array of ViewConceptoApunteTipoRow instances.</returns>
		Public Overloads Function [Select](ByVal filterExpression As String) As ViewConceptoApunteTipoRow()
			Return DirectCast(MyBase.Select(filterExpression), ViewConceptoApunteTipoRow())
		End Function

		''' <summary>
		''' Returns an array of ViewConceptoApunteTipoRow instances, sorted according to parameter sort and filtered according to parameter filterExpression after casting to ViewConceptoApunteTipoRow instances.
		''' </summary>
		''' <param name="filterExpression">The filter to apply.</param>
		''' <param name="sort">The sort order.</param>
		''' <returns>An array of ViewConceptoApunteTipoRow instances.</returns>	
		Public Overloads Function [Select](ByVal filterExpression As String, ByVal sort As String) As ViewConceptoApunteTipoRow()
			Return DirectCast(MyBase.Select(filterExpression, sort), ViewConceptoApunteTipoRow())
		End Function

		''' <summary>
		''' Returns an array of ViewConceptoApunteTipoRow instances, sorted according to parameter sort and filtered according to parameter filterExpression after casting to ViewConceptoApunteTipoRow instances.
		''' </summary>
		''' <param name="filterExpression">The filter to apply.</param>
		''' <param name="sort">The sort order.</param>
		''' <param name="recordStates">The record states to which the filter has to be applied.</param>
		''' <returns>An array of ViewConceptoApunteTipoRow instances.</returns>			
		Public Overloads Function [Select](ByVal filterExpression As String, ByVal sort As String, ByVal recordStates As DataViewRowState) As ViewConceptoApunteTipoRow()
			Return DirectCast(MyBase.Select(filterExpression, sort, recordStates), ViewConceptoApunteTipoRow())
		End Function

		''' <summary>
		''' Create a new EntityFields object with the related fields
		''' </summary>
		Public Overridable Function GetFields() As IEntityFields
			Return EntityFieldsFactory.CreateTypedViewEntityFieldsObject(TypedViewType.ViewConceptoApunteTipoTypedView)
		End Function


		''' <summary>
		''' Counts the # of rows in the database the current ViewConceptoApunteTipo view would return based on its set filter and its parameters
		''' </summary>
		''' <returns>The number of rows this typed view would return in its set state</returns>
		Public Function GetDbCount() As Integer
			' Forwards with allowDuplicates True and no filter or group by, so every row of the
			' view is counted, duplicates included.
			Return GetDbCount(True, Nothing, Nothing)
		End Function
		
		''' <summary>
		''' Counts the # of rows in the database the current ViewConceptoApunteTipo view would return based on its set filter and its parameters
		''' </summary>
		''' <param name="allowDuplicates">A boolean which is true if this GetDbCount query should NOT filter out the duplicate rows a join could produce, otherwise False. Leave to true if you don't want to create a distinct result set (which will filter out the duplicate rows)</param>
		''' <returns>The number of rows this typed view would return in its set state</returns>	
		''' <remarks>Can only be used for typed views which are called without a group by specification.</remarks>
		Public Function GetDbCount(ByVal allowDuplicates As Boolean) As Integer
			Return GetDbCount(allowDuplicates, Nothing, Nothing)
		End Function

		''' <summary>
		''' Counts the # of rows in the database the current ViewConceptoApunteTipo view would return based on its set filter and its parameters
		''' </summary>
		''' <param name="allowDuplicates">A boolean which is true if this GetDbCount query should NOT filter out the duplicate rows a join could produce, otherwise False. Leave to true if you don't want to create a distinct result set (which will filter out the duplicate rows)</param>
		''' <param name="Filter">The filter to use when retrieving the count. Only rows which satisfy the filter requirements will be counted.</param>
		''' <returns>The number of rows this typed view would return in its set state</returns>	
		''' <remarks>Can only be used for typed views which are called without a group by specification.</remarks>
		Public Function GetDbCount(ByVal allowDuplicates As Boolean, ByVal Filter As IPredicateExpression) As Integer
			Return GetDbCount(allowDuplicates, Filter, Nothing)
		End Function

		''' <summary>
		''' Counts the # of rows in the database the current ViewConceptoApunteTipo view would return based on its set filter and its parameters
		''' </summary>
		''' <param name="allowDuplicates">A boolean which is true if this GetDbCount query should NOT filter out the duplicate rows a join could produce, otherwise False. Leave to true if you don't want to create a distinct result set (which will filter out the duplicate rows)</param>
		''' <param name="Filter">The filter to use when retrieving the count. Only rows which satisfy the filter requirements will be counted.</param>
		''' <param name="groupByClause">The group by specification.</param>
		''' <returns>The number of rows this typed view would return in its set state</returns>	
		''' <remarks>Can be used for any typed view. If you used group by you have to supply the full group by specification as well.</remarks>
		Public Overridable Function GetDbCount(ByVal allowDuplicates As Boolean, ByVal Filter As IPredicateExpression, ByVal groupByClause As GroupByCollection) As Integer
			Dim fieldsToSelect As IEntityFields = EntityFieldsFactory.CreateTypedViewEntityFieldsObject(TypedViewType.ViewConceptoApunteTipoTypedView)
			Dim dao As TypedListDAO = DAOFactory.CreateTypedListDAO
			' This runs a query against the database. Rows already loaded into this table are not
			' considered; see Count for the in-memory figure.
			Return dao.GetDbCount(fieldsToSelect, Nothing, Filter, Nothing, groupByClause, allowDuplicates)
		End Function

		''' <summary>
		''' Creates a new DataRow object with the DataRowBuilder object as parameter
		''' </summary>
		''' <param name="rowBuilder">An instance of System.Data.DataRowBuilder</param>
		''' <returns>the created System.Data.DataRow object</returns>
		Protected Overrides Function NewRowFromBuilder(ByVal rowBuilder As DataRowBuilder) As DataRow
			' Every row created in this table is a ViewConceptoApunteTipoRow. The casts in Item
			' and in Select depend on that.
			Return New ViewConceptoApunteTipoRow(rowBuilder)
		End Function
		
		''' <summary>
		''' CTor of the class
		''' </summary>
		Protected Overrides Sub InitClass()
			Me.TableName = "ViewConceptoApunteTipo"

			' The column names "Idconcepto", "IdapunteTipo", "IdidiomaApunteTipo" and
			' "SecuenciaApunteTipo" are also used as lookup keys in InitMembers and
			' SetupCustomPropertyHashtables. A rename must be made in all three places.
			_columnIdconcepto = New DataColumn("Idconcepto", GetType(Integer), Nothing, MappingType.Element)
			' The column is marked read-only because the view is only loaded, never edited through
			' this table.
			_columnIdconcepto.ReadOnly = True
			_columnIdconcepto.Caption = "Idconcepto"
			Columns.Add(_columnIdconcepto)

			_columnIdapunteTipo = New DataColumn("IdapunteTipo", GetType(Integer), Nothing, MappingType.Element)
			_columnIdapunteTipo.ReadOnly = True
			_columnIdapunteTipo.Caption = "IdapunteTipo"
			Columns.Add(_columnIdapunteTipo)

			_columnIdidiomaApunteTipo = New DataColumn("IdidiomaApunteTipo", GetType(Integer), Nothing, MappingType.Element)
			_columnIdidiomaApunteTipo.ReadOnly = True
			_columnIdidiomaApunteTipo.Caption = "IdidiomaApunteTipo"
			Columns.Add(_columnIdidiomaApunteTipo)

			_columnSecuenciaApunteTipo = New DataColumn("SecuenciaApunteTipo", GetType(Integer), Nothing, MappingType.Element)
			_columnSecuenciaApunteTipo.ReadOnly = True
			_columnSecuenciaApunteTipo.Caption = "SecuenciaApunteTipo"
			Columns.Add(_columnSecuenciaApunteTipo)

			' Runs only after all four columns exist, so code hooked on initialization sees the
			' complete schema.
			OnInitialized()
		End Sub


		''' <summary>
		''' Member initializer
		''' </summary>
		Private Sub InitMembers()
			' A lookup by a name that is not in Columns yields Nothing. The row accessors would
			' then fail on their first use.
			_columnIdconcepto = MyBase.Columns("Idconcepto")
			_columnIdapunteTipo = MyBase.Columns("IdapunteTipo")
			_columnIdidiomaApunteTipo = MyBase.Columns("IdidiomaApunteTipo")
			_columnSecuenciaApunteTipo = MyBase.Columns("SecuenciaApunteTipo")
		End Sub
		
		Private Shared Sub SetupCustomPropertyHashtables ()
			' Anything added to these tables at run time is visible to all instances, because the
			' tables are shared.
			_customProperties = new Hashtable()
			_fieldsCustomProperties = new Hashtable()
			Dim fieldHashtable As Hashtable = Nothing 
			' Each field gets its own new, empty table. The variable is reused, but the instances
			' are not shared between fields.
			fieldHashtable = new Hashtable()
			' Hashtable.Add throws on a duplicate key. A repeated field name here would make the
			' shared constructor fail and leave the type unusable.
			_fieldsCustomProperties.Add("Idconcepto", fieldHashtable)
			fieldHashtable = new Hashtable()
			_fieldsCustomProperties.Add("IdapunteTipo", fieldHashtable)
			fieldHashtable = new Hashtable()
			_fieldsCustomProperties.Add("IdidiomaApunteTipo", fieldHashtable)
			fieldHashtable = new Hashtable()
			_fieldsCustomProperties.Add("SecuenciaApunteTipo", fieldHashtable)
		End Sub
		
		''' <summary>
		''' Returns the type of a ViewConceptoApunteTipoRow table
		''' </summary>
		''' <returns>the Type instance</returns>
		Protected Overrides Function GetRowType() As System.Type
			' DataTable builds the arrays returned by Select with this row type. That is why the
			' DirectCast calls in the Select overloads succeed. Returning a different type would
			' make them throw InvalidCastException.
			Return GetType(ViewConceptoApunteTipoRow)
		End Function

		''' <summary>
		''' Creates a clone of this instance
		''' </summary>
		''' <returns>A clone of this instance</returns>
		Public Overrides Function Clone() As DataTable
			Dim clonedTable As ViewConceptoApunteTipoTypedView = CType(MyBase.Clone(), ViewConceptoApunteTipoTypedView)
			' The clone owns its own Columns collection. Rebinding the fields by name makes its
			' rows read and write the clone's columns, not the columns of the table it was cloned
			' from.
			clonedTable.InitMembers()
			Return clonedTable
		End Function

		''' <summary>
		''' Creates a new instance of the DataTable class.
		''' </summary>
		''' <returns>An instance of a ViewConceptoApunteTipoTypedView class.</returns>
		Protected Overrides Function CreateInstance() As DataTable
			' DataTable creates the new table for Clone through this method. The parameterless
			' constructor runs InitClass, so the new table starts with all four columns.
			Return New ViewConceptoApunteTipoTypedView()	
		End Function
		
		#Region "Class Property Declarations"
		''' <summary>
		''' The custom properties for this TypedView type.
		''' </summary>
		Public Shared ReadOnly Property CustomProperties As Hashtable
			Get
				return _customProperties
			End Get
		End Property

		''' <summary>
		''' The custom properties for the type of this TypedView instance.
		''' </summary>
		<Browsable(False)> _
		Public Overridable ReadOnly Property CustomPropertiesOfType As Hashtable
			Get
				' Every instance returns the same shared table. A change made through one instance
				' shows in all of them.
				Return ViewConceptoApunteTipoTypedView.CustomProperties
			End Get
		End Property

		''' <summary>
		''' The custom properties for the fields of this TypedView type.
		''' </summary>
		Public Shared ReadOnly Property FieldsCustomProperties As Hashtable
			Get
				return _fieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' The custom properties for the fields of the type of this TypedView instance.
		''' </summary>
		<Browsable(False)> _
		Public Overridable ReadOnly Property FieldsCustomPropertiesOfType As Hashtable
			Get
				' Returns the shared per-field tables, keyed by column name, with one hashtable
				' for each field.
				Return ViewConceptoApunteTipoTypedView.FieldsCustomProperties
			End Get
		End Property

		''' <summary>
		''' Returns the amount of rows in this table
		''' </summary>
		Public ReadOnly Property Count As Integer
			Get
				' Counts only the rows currently held in memory. Use GetDbCount for the number of
				' rows in the database.
				Return Me.Rows.Count
			End Get
		End Property
		''' <summary>
		''' Property for accessing ViewConceptoApunteTipoRow instances by zero-based index to the rows collection of this row
		''' </summary>
		Public Default ReadOnly Property Item(ByVal index As Integer) As ViewConceptoApunteTipoRow
			Get
				' The index is zero-based. An out-of-range index throws from the Rows collection.
				Return DirectCast(Me.Rows(index), ViewConceptoApunteTipoRow)
			End Get
		End Property

	
		''' <summary>Returns the column object belonging to the field 'Idconcepto'</summary>
		Friend ReadOnly Property IdconceptoColumn As DataColumn
			Get
				Return _columnIdconcepto
			End Get
		End Property


		''' <summary>Returns the column object belonging to the field 'IdapunteTipo'</summary>
		Friend ReadOnly Property IdapunteTipoColumn As DataColumn
			Get
				Return _columnIdapunteTipo
			End Get
		End Property


		''' <summary>Returns the column object belonging to the field 'IdidiomaApunteTipo'</summary>
		Friend ReadOnly Property IdidiomaApunteTipoColumn As DataColumn
			Get
				Return _columnIdidiomaApunteTipo
			End Get
		End Property


		''' <summary>Returns the column object belonging to the field 'SecuenciaApunteTipo'</summary>
		Friend ReadOnly Property SecuenciaApunteTipoColumn As DataColumn
			Get
				Return _columnSecuenciaApunteTipo
			End Get
		End Property


		#End Region
	End Class
		
	''' <summary>
	''' Represents strongly named DataRow class which holds individual row information and is a member of a ViewConceptoApunteTipoTypedView typed DataTable.
	''' </summary>
	Public Class ViewConceptoApunteTipoRow
		Inherits DataRow
		
		Private _parent As ViewConceptoApunteTipoTypedView
		
		''' <summary>CTor</summary>
		''' <param name="rowBuilder">Row builder object to use when building this row</param>
		Protected Friend Sub New(ByVal rowBuilder As DataRowBuilder)
			MyBase.New(rowBuilder)
			
			' Every accessor below goes through _parent, so a row works only while its Table is
			' this typed view. The cast throws if the row belongs to any other table type.
			_parent = CType(Me.Table,ViewConceptoApunteTipoTypedView)
		End Sub


		''' <summary> Represents the getter and setter for the field: Idconcepto </summary>
		''' <remarks>Physical type: Int32, Length: 4</remarks>
		Public Property Idconcepto As Integer
			Get
				If IsIdconceptoNull Then
					 ' A NULL field reads as the default Integer value, which cannot be told apart
					 ' from a stored value equal to it. Callers that need to know must check
					 ' IsIdconceptoNull first.
					 Return CType(TypeDefaultValue.GetDefaultValue(GetType(Integer)), Integer)
				Else
					Return CType(Me(_parent.IdconceptoColumn), Integer)
				End If
			End Get
			Set
				Me(_parent.IdconceptoColumn) = value
			End Set
		End Property
	
		''' <summary>Returns true if the Idconcepto field has been set to NULL. Only useful for nullable fields.</summary>
		Public Function IsIdconceptoNull() As Boolean
			Return Me.IsNull(_parent.IdconceptoColumn)
		End Function
		
		''' <summary>Sets the field to NULL value.</summary>
		Public Sub SetIdconceptoNull()
			' Writes DBNull, after which IsIdconceptoNull returns True and the getter falls back
			' to the default value.
			Me(_parent.IdconceptoColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary> Represents the getter and setter for the field: IdapunteTipo </summary>
		''' <remarks>Physical type: Int32, Length: 4</remarks>
		Public Property IdapunteTipo As Integer
			Get
				If IsIdapunteTipoNull Then
					 ' NULL reads as the default Integer value. Use IsIdapunteTipoNull to tell the
					 ' two apart.
					 Return CType(TypeDefaultValue.GetDefaultValue(GetType(Integer)), Integer)
				Else
					Return CType(Me(_parent.IdapunteTipoColumn), Integer)
				End If
			End Get
			Set
				Me(_parent.IdapunteTipoColumn) = value
			End Set
		End Property
	
		''' <summary>Returns true if the IdapunteTipo field has been set to NULL. Only useful for nullable fields.</summary>
		Public Function IsIdapunteTipoNull() As Boolean
			Return Me.IsNull(_parent.IdapunteTipoColumn)
		End Function
		
		''' <summary>Sets the field to NULL value.</summary>
		Public Sub SetIdapunteTipoNull()
			' Writes DBNull, after which IsIdapunteTipoNull returns True.
			Me(_parent.IdapunteTipoColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary> Represents the getter and setter for the field: IdidiomaApunteTipo </summary>
		''' <remarks>Physical type: Int32, Length: 4</remarks>
		Public Property IdidiomaApunteTipo As Integer
			Get
				If IsIdidiomaApunteTipoNull Then
					 ' NULL reads as the default Integer value. Use IsIdidiomaApunteTipoNull to
					 ' tell the two apart.
					 Return CType(TypeDefaultValue.GetDefaultValue(GetType(Integer)), Integer)
				Else
					Return CType(Me(_parent.IdidiomaApunteTipoColumn), Integer)
				End If
			End Get
			Set
				Me(_parent.IdidiomaApunteTipoColumn) = value
			End Set
		End Property
	
		''' <summary>Returns true if the IdidiomaApunteTipo field has been set to NULL. Only useful for nullable fields.</summary>
		Public Function IsIdidiomaApunteTipoNull() As Boolean
			Return Me.IsNull(_parent.IdidiomaApunteTipoColumn)
		End Function
		
		''' <summary>Sets the field to NULL value.</summary>
		Public Sub SetIdidiomaApunteTipoNull()
			' Writes DBNull, after which IsIdidiomaApunteTipoNull returns True.
			Me(_parent.IdidiomaApunteTipoColumn) = System.Convert.DBNull
		End Sub
		
		''' <summary> Represents the getter and setter for the field: SecuenciaApunteTipo </summary>
		''' <remarks>Physical type: Int32, Length: 4</remarks>
		Public Property SecuenciaApunteTipo As Integer
			Get
				If IsSecuenciaApunteTipoNull Then
					 ' NULL reads as the default Integer value. Use IsSecuenciaApunteTipoNull to
					 ' tell the two apart.
					 Return CType(TypeDefaultValue.GetDefaultValue(GetType(Integer)), Integer)
				Else
					Return CType(Me(_parent.SecuenciaApunteTipoColumn), Integer)
				End If
			End Get
			Set
				Me(_parent.SecuenciaApunteTipoColumn) = value
			End Set
		End Property
	
		''' <summary>Returns true if the SecuenciaApunteTipo field has been set to NULL. Only useful for nullable fields.</summary>
		Public Function IsSecuenciaApunteTipoNull() As Boolean
			Return Me.IsNull(_parent.SecuenciaApunteTipoColumn)
		End Function
		
		''' <summary>Sets the field to NULL value.</summary>
		Public Sub SetSecuenciaApunteTipoNull()
			' Writes DBNull, after which IsSecuenciaApunteTipoNull returns True.
			Me(_parent.SecuenciaApunteTipoColumn) = System.Convert.DBNull
		End Sub
		
	End Class
		
End Namespace

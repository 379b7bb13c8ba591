Imports System.Configuration
Imports System.Data.Common
Imports System.Data.SqlClient
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer

Namespace HelperClasses
	''' <summary>
	''' Conexiones, transacciones y llamadas a procedimientos almacenados de la capa de datos. La conexion
	''' sale de la cadena "DALNENIA" del archivo de configuracion, por la fabrica de su providerName.
	''' </summary>
	Public NotInheritable Class DbUtils

#Region " Constantes "
		''' <summary>Nombre de la cadena de conexion en el archivo de configuracion.</summary>
		Private Const strCONEXION_NOMBRE As String = "DALNENIA"
		''' <summary>Catalogo de la aplicacion, el mismo que nombran los mapeos de PersistenceInfoProviderCore.</summary>
		Private Const strCATALOGO_NOMBRE As String = "GestiónTesoreria"
#End Region

		Private Sub New()
		End Sub

#Region " Propiedades "
		''' <summary>Segundos que puede durar un comando (consultas de los DAO y procedimientos).</summary>
		Public Shared Property CommandTimeOut() As Integer
			Get
				Return DaoBase.CommandTimeOut
			End Get
			Set(ByVal value As Integer)
				DaoBase.CommandTimeOut = value
			End Set
		End Property
#End Region

#Region " Conexiones "
		''' <summary>La fabrica ADO.NET del providerName de la cadena de conexion.</summary>
		Private Shared Function ObtenerFabrica() As DbProviderFactory
			Return DbProviderFactories.GetFactory(ConfigurationManager.ConnectionStrings(strCONEXION_NOMBRE).ProviderName)
		End Function

		''' <summary>La cadena de conexion de la configuracion con el catalogo de la aplicacion.</summary>
		Private Shared Function ObtenerCadenaConexion() As String
			Dim strCadena As String = ConfigurationManager.ConnectionStrings(strCONEXION_NOMBRE).ConnectionString
			Return strCadena.TrimEnd(";"c) & ";Database=" & strCATALOGO_NOMBRE
		End Function

		''' <summary>Crea una conexion (cerrada) al catalogo de la aplicacion.</summary>
		Public Shared Function CreateConnection() As IDbConnection
			Return CreateConnection(ObtenerCadenaConexion())
		End Function

		''' <summary>Crea una conexion (cerrada) con la cadena indicada.</summary>
		Public Shared Function CreateConnection(ByVal connectionString As String) As IDbConnection
			Dim objConexion As DbConnection = ObtenerFabrica().CreateConnection()
			objConexion.ConnectionString = connectionString
			Return objConexion
		End Function

		''' <summary>La conexion de la transaccion, o una nueva si no hay transaccion.</summary>
		Public Shared Function DetermineConnectionToUse(ByVal transactionToUse As ITransaction) As IDbConnection
			If transactionToUse IsNot Nothing Then
				Return transactionToUse.ConnectionToUse
			End If
			Return CreateConnection()
		End Function

		''' <summary>Inicia la transaccion fisica sobre la conexion (abierta) indicada.</summary>
		Public Shared Function CreateTransaction(ByVal connectionToUse As IDbConnection, ByVal isolationLevelToUse As IsolationLevel, ByVal name As String) As IDbTransaction
			Return connectionToUse.BeginTransaction(isolationLevelToUse)
		End Function

		''' <summary>Crea un adaptador de datos del proveedor configurado.</summary>
		Public Shared Function CreateDataAdapter() As DbDataAdapter
			Return ObtenerFabrica().CreateDataAdapter()
		End Function
#End Region

#Region " Procedimientos almacenados "
		''' <summary>Ejecuta un procedimiento que no devuelve filas; copia los valores de salida a los parametros.</summary>
		''' <returns>Filas afectadas.</returns>
		Public Shared Function CallActionStoredProcedure(ByVal storedProcedureToCall As String, ByVal parameters As SqlParameter(), ByVal transactionToUse As ITransaction) As Integer
			Dim objConexion As IDbConnection = DetermineConnectionToUse(transactionToUse)
			Try
				If objConexion.State <> ConnectionState.Open Then objConexion.Open()
				Using objComando As DbCommand = CrearComandoProcedimiento(objConexion, storedProcedureToCall, parameters, transactionToUse)
					Dim intFilas As Integer = objComando.ExecuteNonQuery()
					CopiarValoresDeSalida(objComando, parameters)
					Return intFilas
				End Using
			Finally
				If transactionToUse Is Nothing Then objConexion.Dispose()
			End Try
		End Function

		''' <summary>Ejecuta un procedimiento que devuelve filas y las carga en la tabla.</summary>
		Public Shared Function CallRetrievalStoredProcedure(ByVal storedProcedureToCall As String, ByVal parameters As SqlParameter(), ByVal tableToFill As DataTable, ByVal transactionToUse As ITransaction) As Boolean
			Dim objConexion As IDbConnection = DetermineConnectionToUse(transactionToUse)
			Try
				If objConexion.State <> ConnectionState.Open Then objConexion.Open()
				Using objComando As DbCommand = CrearComandoProcedimiento(objConexion, storedProcedureToCall, parameters, transactionToUse)
					Using objAdaptador As DbDataAdapter = CreateDataAdapter()
						objAdaptador.SelectCommand = objComando
						objAdaptador.Fill(tableToFill)
					End Using
					CopiarValoresDeSalida(objComando, parameters)
				End Using
				Return True
			Finally
				If transactionToUse Is Nothing Then objConexion.Dispose()
			End Try
		End Function

		''' <summary>
		''' El comando del procedimiento: "[GestiónTesoreria].[dbo].[spX]" se llama spX en el catalogo de la conexion, y
		''' cada SqlParameter pasa por su nombre sin '@' (el proveedor los empareja por nombre). El valor de retorno no se envia.
		''' </summary>
		Private Shared Function CrearComandoProcedimiento(ByVal objConexion As IDbConnection, ByVal strProcedimiento As String, ByVal parameters As SqlParameter(), ByVal transactionToUse As ITransaction) As DbCommand
			Dim objComando As DbCommand = DirectCast(objConexion.CreateCommand(), DbCommand)
			objComando.CommandText = DynamicQueryEngine.GetNewStoredProcedureName(strProcedimiento)
			objComando.CommandType = CommandType.StoredProcedure
			objComando.CommandTimeout = CommandTimeOut
			If transactionToUse IsNot Nothing Then objComando.Transaction = DirectCast(transactionToUse.PhysicalTransaction, DbTransaction)
			For Each objParametro As SqlParameter In parameters
				If objParametro.Direction = ParameterDirection.ReturnValue Then Continue For
				Dim objNuevo As DbParameter = objComando.CreateParameter()
				objNuevo.ParameterName = objParametro.ParameterName.TrimStart("@"c)
				objNuevo.DbType = objParametro.DbType
				objNuevo.Direction = objParametro.Direction
				objNuevo.Value = If(objParametro.Value, DBNull.Value)
				objComando.Parameters.Add(objNuevo)
			Next
			Return objComando
		End Function

		''' <summary>Copia a los SqlParameter de salida los valores devueltos, en el tipo de su SqlDbType; el de retorno queda en 0.</summary>
		Private Shared Sub CopiarValoresDeSalida(ByVal objComando As DbCommand, ByVal parameters As SqlParameter())
			For Each objParametro As SqlParameter In parameters
				Select Case objParametro.Direction
					Case ParameterDirection.ReturnValue
						objParametro.Value = 0
					Case ParameterDirection.Output, ParameterDirection.InputOutput
						Dim objValor As Object = objComando.Parameters(objParametro.ParameterName.TrimStart("@"c)).Value
						If objValor Is Nothing OrElse objValor Is DBNull.Value Then
							objParametro.Value = DBNull.Value
						Else
							objParametro.Value = DaoBase.ConvertirValor(objValor, TipoDeParametro(objParametro.DbType))
						End If
				End Select
			Next
		End Sub

		''' <summary>El tipo .NET de un DbType de los parametros de los procedimientos.</summary>
		Private Shared Function TipoDeParametro(ByVal tipoDb As DbType) As Type
			Select Case tipoDb
				Case DbType.Boolean : Return GetType(Boolean)
				Case DbType.Int32 : Return GetType(Integer)
				Case DbType.Double : Return GetType(Double)
				Case DbType.DateTime : Return GetType(DateTime)
				Case DbType.String : Return GetType(String)
			End Select
			Return Nothing
		End Function
#End Region

	End Class

	''' <summary>DbUtils para TransactionComPlus: las mismas conexiones, como miembros de instancia.</summary>
	Public Class DbUtilsComPlus

		''' <summary>Crea una conexion (cerrada) al catalogo de la aplicacion.</summary>
		Public Function CreateConnection() As IDbConnection
			Return DbUtils.CreateConnection()
		End Function

		''' <summary>Crea una conexion (cerrada) con la cadena indicada.</summary>
		Public Function CreateConnection(ByVal connectionString As String) As IDbConnection
			Return DbUtils.CreateConnection(connectionString)
		End Function

	End Class
End Namespace

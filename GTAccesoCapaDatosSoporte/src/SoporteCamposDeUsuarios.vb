' Manages user-defined extra fields for five kinds of records: clients, companies, bank entities,
' cash-box entities and suppliers. Each kind keeps a master list of field definitions, plus one
' value row per field for each owning record. Every region has the same set of operations: list,
' load by ID, check name uniqueness, add, add during import, find the highest sequence, edit and
' delete. Adding gives the field the next sequence number and creates an empty value row for every
' existing owner in one transaction. Deleting moves later fields down one place and then calls a
' stored procedure. All the master lists except the company one are scoped by company ID.
Imports SD.LLBLGen.Pro.ORMSupportClasses.SelfServicing
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.StoredProcedureCallerClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatosSoporte.SoporteLogs
Imports CysaTo.FactoryClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte.SoporteEntidades

''' <summary>
''' The class has no instance or shared fields. Every method works only from its arguments and the
''' database, so calls depend on each other only through the rows they read and write.
''' </summary>
Public Class SoporteCamposDeUsuarios

#Region "Campos de Usuarios Cliente"

	''' <summary>
	''' Returns the client field definitions of one company, with soft-deleted ones left out unless
	''' bIncluirEliminados is True. Callers get live fields first, then fields in sequence order.
	''' </summary>
	Public Shared Function ObtenerCamposDeUsuariosCliente(ByVal iActualEmpresaSeleccionadaID As Integer, Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCamposClienteMasterCollection

		Dim aUGMls As UsuarioCamposClienteMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposClienteMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		' Without this filter the result also holds rows whose deleted flag is set. The company
		' filter on the line above is always applied.
		If Not bIncluirEliminados Then prdNoBorrado.AddWithAnd(UsuarioCamposClienteMasterFields.EsBorradoUsuarioCamposClienteMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression
		' Sorting on the deleted flag first puts live fields (False) ahead of deleted ones (True)
		' when both are included. Sequence then orders them, and name breaks ties between equal
		' sequences.
		srtSecuenciaYNombre.Add(UsuarioCamposClienteMasterFields.EsBorradoUsuarioCamposClienteMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposClienteMasterFields.SecuenciaUsuarioCamposClienteMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposClienteMasterFields.NombreUsuarioCamposClienteMaster Or SortOperator.Ascending)

		aUGMls = New UsuarioCamposClienteMasterCollection
		' A maximum of 0 tells LLBLGen to return every matching row rather than a limited page.
		aUGMls.GetMulti(prdNoBorrado, 0, srtSecuenciaYNombre)

		Return (aUGMls)

	End Function

	''' <summary>
	''' Loads one client field definition by primary key.
	''' </summary>
	Public Shared Function ObtenerCampoDeUsuariosClienteMaster(ByVal iIDCampoDeUsuariosClienteMaster As Integer) As UsuarioCamposClienteMasterEntity

		Dim aGTOBRMas As UsuarioCamposClienteMasterEntity = Nothing

		' The LLBLGen SelfServicing constructor that takes a primary key fetches the row at once.
		' When no row matches, the entity comes back empty and marked new rather than Nothing, so
		' callers must check it.
		aGTOBRMas = New UsuarioCamposClienteMasterEntity(iIDCampoDeUsuariosClienteMaster)

		Return (aGTOBRMas)

	End Function

	''' <summary>
	''' Returns True when no client field of this company already has strNombre as its name. Rows
	''' flagged deleted still count, because the deleted flag is not filtered.
	''' </summary>
	Public Shared Function VerificaCampoDeUsuarioClienteNombreUnico(ByVal iActualEmpresaSeleccionadaID As Integer, _
		ByVal strNombre As String, _
		Optional ByVal iNombreDueno As Integer = -1) As Boolean

		Dim aGOBRs As UsuarioCamposClienteMasterCollection = Nothing
		Dim prdNombre As IPredicateExpression = Nothing

		prdNombre = New PredicateExpression
		prdNombre.Add(UsuarioCamposClienteMasterFields.NombreUsuarioCamposClienteMaster = strNombre)
		prdNombre.AddWithAnd(UsuarioCamposClienteMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		' When editing, pass the field's own ID so its current name does not count against it. For
		' example, field 7 named "Color" checked with 7 gives True, but checked with the default
		' -1 gives False.
		If iNombreDueno >= 0 Then prdNombre.AddWithAnd(UsuarioCamposClienteMasterFields.IdusuarioCamposClienteMaster <> iNombreDueno)
		aGOBRs = New UsuarioCamposClienteMasterCollection
		' Only existence matters, so at most one row is fetched.
		aGOBRs.GetMulti(prdNombre, 1)

		Return (aGOBRs.Count = 0)

	End Function

	''' <summary>
	''' Adds a client field to a company and gives every client of that company an empty value for
	''' it, all in one transaction. The passed entity is changed in place, so the caller sees its
	''' new ID and sequence.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionCliente(ByVal iActualEmpresaSeleccionadaID As Integer, _
		ByVal usuarioCamposClienteMaster As UsuarioCamposClienteMasterEntity)

		Dim trans As Transaction = Nothing
		Dim colCliente As ClienteCollection = Nothing
		Dim aCliente As ClienteEntity = Nothing
		Dim usuarioCamposClienteMasterCliente As UsuarioCamposClienteMasterClienteEntity = Nothing

		' The transaction name only labels the transaction; ReadCommitted is the isolation used
		' for every step below.
		trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarCampoDeUsuarionCliente")

		Try

			usuarioCamposClienteMaster.Idempresa = iActualEmpresaSeleccionadaID
			usuarioCamposClienteMaster.EsBorradoUsuarioCamposClienteMaster = False
			' The sequence is one past the highest live sequence in the company. For example, live
			' sequences 1, 2 and 4 give 5; a company with no live fields gives 0 + 1 = 1.
			usuarioCamposClienteMaster.SecuenciaUsuarioCamposClienteMaster = TomarMaxSeSecuenciaUsuarioCamposClienteMasterParaEmpresa(iActualEmpresaSeleccionadaID) + 1
			' An entity must be added to the transaction before Save, or LLBLGen saves it on its
			' own connection outside the rollback scope.
			trans.Add(usuarioCamposClienteMaster)
			usuarioCamposClienteMaster.Save()
			' The owners are loaded only after the master row is saved, and each gets a value row
			' linked to it.
			colCliente = SoporteClientes.ObtenerClientes(iActualEmpresaSeleccionadaID, True)
			For Each aCliente In colCliente
				' AddNew on the related collection creates a value entity tied to this client.
				' Passing False reuses an already loaded collection instead of fetching it again.
				usuarioCamposClienteMasterCliente = aCliente.GetMultiUsuarioCamposClienteMasterCliente(False).AddNew
				' The master ID is read here, after the master's Save, which is what makes it
				' available for linking.
				usuarioCamposClienteMasterCliente.IdusuarioCamposClienteMaster = usuarioCamposClienteMaster.IdusuarioCamposClienteMaster
				usuarioCamposClienteMasterCliente.ValorUsuarioCamposClienteMasterCliente = String.Empty
				trans.Add(usuarioCamposClienteMasterCliente)
				usuarioCamposClienteMasterCliente.Save()
			Next

			' Nothing becomes permanent until this commit. If any value row fails, the master row
			' is rolled back with it.
			trans.Commit()

		Catch ex As Exception
			' After rollback a new Exception is raised carrying the original message and the
			' original's InnerException, so callers see a plain Exception type.
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			' Disposing in Finally releases the connection on both the success and failure paths.
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Saves a client field inside a transaction owned by the caller, typically one import spanning
	''' many rows. It does not set company, deleted flag or sequence, and creates no per-client
	''' value rows, so the caller must fill those in. Commit, rollback and disposal are also left to
	''' the caller.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionClientePorImportacion(ByVal usuarioCamposClienteMaster As UsuarioCamposClienteMasterEntity, _
		ByVal trans As Transaction)

		Try

			trans.Add(usuarioCamposClienteMaster)
			usuarioCamposClienteMaster.Save()

		Catch ex As Exception
			' There is no rollback here, since the transaction belongs to the caller; the error is
			' only rethrown.
			Throw New System.Exception(ex.Message, ex.InnerException)
		End Try

	End Sub

	''' <summary>
	''' Returns the highest sequence among the company's live client fields, or 0 when there are
	''' none. The add method uses this to place a new field last.
	''' </summary>
	Private Shared Function TomarMaxSeSecuenciaUsuarioCamposClienteMasterParaEmpresa(ByVal iActualEmpresaSeleccionadaID As Integer) As Integer

		Dim aUGMls As UsuarioCamposClienteMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposClienteMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		' Deleted fields are ignored, so their sequence values can repeat once a new field is
		' added.
		prdNoBorrado.AddWithAnd(UsuarioCamposClienteMasterFields.EsBorradoUsuarioCamposClienteMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression()
		srtSecuenciaYNombre.Add(UsuarioCamposClienteMasterFields.SecuenciaUsuarioCamposClienteMaster Or SortOperator.Descending)

		aUGMls = New UsuarioCamposClienteMasterCollection
		' Descending order with a limit of one fetches just the top row, which holds the maximum.
		aUGMls.GetMulti(prdNoBorrado, 1, srtSecuenciaYNombre)

		If aUGMls.Count = 0 Then
			Return (0)
		Else
			Return (aUGMls(0).SecuenciaUsuarioCamposClienteMaster)
		End If

	End Function

	''' <summary>
	''' Saves changes made to a client field definition in its own transaction. Name uniqueness is
	''' not checked here; VerificaCampoDeUsuarioClienteNombreUnico is the separate check.
	''' </summary>
	Public Shared Sub EditarCampoDeUsuarionCliente(ByVal usuarioCamposClienteMasterEntity As UsuarioCamposClienteMasterEntity)

		Dim trans As Transaction = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EditarCampoDeUsuarionCliente")

		Try

			' Save writes only the entity's changed fields. An entity with no changes leaves the
			' row as it is.
			trans.Add(usuarioCamposClienteMasterEntity)
			usuarioCamposClienteMasterEntity.Save()
			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Deletes a client field through a stored procedure after moving the company's fields
	''' numbered after it down by one. bEliminarLogs is passed on to the procedure unchanged.
	''' </summary>
	Public Shared Sub EliminarCampoDeUsuarionCliente(ByVal usuarioCamposClienteMaster As UsuarioCamposClienteMasterEntity, ByVal bEliminarLogs As Boolean)

		' Sequence renumbering and the delete call share this method's try/rollback pattern.
		Dim trans As Transaction = Nothing
		Dim colUsuarioCamposClienteMaster As UsuarioCamposClienteMasterCollection = Nothing
		Dim uCCM As UsuarioCamposClienteMasterEntity = Nothing
		Dim prdPorSecuencia As IPredicateExpression = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarCampoDeUsuarionCliente")

		Try

			prdPorSecuencia = New PredicateExpression
			' Only fields of the same company whose sequence is strictly greater are moved. The
			' selection does not look at the deleted flag, so deleted fields past the gap shift as
			' well.
			prdPorSecuencia.Add(UsuarioCamposClienteMasterFields.SecuenciaUsuarioCamposClienteMaster > usuarioCamposClienteMaster.SecuenciaUsuarioCamposClienteMaster)
			prdPorSecuencia.AddWithAnd(UsuarioCamposClienteMasterFields.Idempresa = usuarioCamposClienteMaster.Idempresa)
			colUsuarioCamposClienteMaster = New UsuarioCamposClienteMasterCollection
			colUsuarioCamposClienteMaster.GetMulti(prdPorSecuencia)

			' Each later field moves down one place to close the gap. For example, deleting
			' sequence 3 from 1..5 turns 4 and 5 into 3 and 4.
			For Each uCCM In colUsuarioCamposClienteMaster
				trans.Add(uCCM)
				uCCM.SecuenciaUsuarioCamposClienteMaster -= 1
				uCCM.Save()
			Next

			' The procedure call takes no transaction argument; only the sequence updates above
			' are enlisted in trans. The second argument is always False in this class.
			ActionProcedures.SpEliminarUsuarioCamposClienteMaster(usuarioCamposClienteMaster.IdusuarioCamposClienteMaster, False, bEliminarLogs)

			' Committing here makes the renumbering permanent. If the procedure call throws first,
			' the renumbering is rolled back.
			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

#End Region


#Region "Campos de Usuarios Empresa"

	''' <summary>
	''' Company fields are global: unlike the other regions there is no company filter. An empty
	''' predicate with bIncluirEliminados True returns every row.
	''' </summary>
	Public Shared Function ObtenerCamposDeUsuariosEmpresa(Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCamposEmpresaMasterCollection

		Dim aUGMls As UsuarioCamposEmpresaMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		' Because the predicate may stay empty, Add is used instead of AddWithAnd.
		If Not bIncluirEliminados Then prdNoBorrado.Add(UsuarioCamposEmpresaMasterFields.EsBorradoUsuarioCamposEmpresaMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression
		' The same ordering as the client list: live first, then sequence, then name.
		srtSecuenciaYNombre.Add(UsuarioCamposEmpresaMasterFields.EsBorradoUsuarioCamposEmpresaMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposEmpresaMasterFields.SecuenciaUsuarioCamposEmpresaMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposEmpresaMasterFields.NombreUsuarioCamposEmpresaMaster Or SortOperator.Ascending)

		aUGMls = New UsuarioCamposEmpresaMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 0, srtSecuenciaYNombre)

		Return (aUGMls)

	End Function

	Public Shared Function ObtenerCampoDeUsuariosEmpresaMaster(ByVal iIDCampoDeUsuariosEmpresaMaster As Integer) As UsuarioCamposEmpresaMasterEntity

		Dim aGTOBRMas As UsuarioCamposEmpresaMasterEntity = Nothing

		' The same primary-key fetch as in the client region; a missing ID gives an empty new
		' entity.
		aGTOBRMas = New UsuarioCamposEmpresaMasterEntity(iIDCampoDeUsuariosEmpresaMaster)

		Return (aGTOBRMas)

	End Function

	''' <summary>
	''' Checks the name across all company field definitions, since they are not scoped by company.
	''' Deleted rows still count, and iNombreDueno excludes the field being edited.
	''' </summary>
	Public Shared Function VerificaCampoDeUsuarioEmpresaNombreUnico(ByVal strNombre As String, _
		Optional ByVal iNombreDueno As Integer = -1) As Boolean

		Dim aGOBRs As UsuarioCamposEmpresaMasterCollection = Nothing
		Dim prdNombre As IPredicateExpression = Nothing

		prdNombre = New PredicateExpression
		prdNombre.Add(UsuarioCamposEmpresaMasterFields.NombreUsuarioCamposEmpresaMaster = strNombre)
		If iNombreDueno >= 0 Then prdNombre.AddWithAnd(UsuarioCamposEmpresaMasterFields.IdusuarioCamposEmpresaMaster <> iNombreDueno)
		aGOBRs = New UsuarioCamposEmpresaMasterCollection
		aGOBRs.GetMulti(prdNombre, 1)

		Return (aGOBRs.Count = 0)

	End Function

	''' <summary>
	''' Adds a company field and creates an empty value row for every company row in the database,
	''' in one transaction.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionEmpresa(ByVal usuarioCamposEmpresaMasterEntity As UsuarioCamposEmpresaMasterEntity)

		Dim trans As Transaction = Nothing
		Dim colEmpresa As EmpresaCollection = Nothing
		Dim aEmpresa As EmpresaEntity = Nothing
		Dim usuarioCamposEmpresaMasterEmpresa As UsuarioCamposEmpresaMasterEmpresaEntity = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarCampoDeUsuarionEmpresa")

		Try

			usuarioCamposEmpresaMasterEntity.EsBorradoUsuarioCamposEmpresaMaster = False
			' The next sequence is taken over all live company fields, not per company.
			usuarioCamposEmpresaMasterEntity.SecuenciaUsuarioCamposEmpresaMaster = TomarMaxSeSecuenciaUsuarioCamposEmpresaMasterParaEmpresa() + 1
			trans.Add(usuarioCamposEmpresaMasterEntity)
			usuarioCamposEmpresaMasterEntity.Save()
			colEmpresa = New EmpresaCollection
			' A Nothing filter loads every company row, so each company receives the new field.
			colEmpresa.GetMulti(Nothing)
			For Each aEmpresa In colEmpresa
				' AddNew links each value row to its company, and the master ID assigned by the
				' earlier Save fills the other key.
				usuarioCamposEmpresaMasterEmpresa = aEmpresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False).AddNew
				usuarioCamposEmpresaMasterEmpresa.IdusuarioCamposEmpresaMaster = usuarioCamposEmpresaMasterEntity.IdusuarioCamposEmpresaMaster
				usuarioCamposEmpresaMasterEmpresa.ValorEmpresaUsuarioCamposEmpresaMaster = String.Empty
				trans.Add(usuarioCamposEmpresaMasterEmpresa)
				usuarioCamposEmpresaMasterEmpresa.Save()
			Next

			' All value rows and the master commit together or not at all.
			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Import variant for company fields. Unlike the other import methods it also creates empty
	''' value rows, but only for the companies in colEmpresa, which the caller supplies. The
	''' caller's transaction is used without commit or rollback, and the caller must set sequence
	''' and deleted flag.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionEmpresaPorImportacion(ByVal usuarioCamposEmpresaMasterEntity As UsuarioCamposEmpresaMasterEntity, _
																  ByVal colEmpresa As EmpresaCollection, _
																  ByVal trans As Transaction)

		Dim aEmpresa As EmpresaEntity = Nothing
		Dim usuarioCamposEmpresaMasterEmpresa As UsuarioCamposEmpresaMasterEmpresaEntity = Nothing

		Try

			trans.Add(usuarioCamposEmpresaMasterEntity)
			usuarioCamposEmpresaMasterEntity.Save()
			' An empty colEmpresa saves only the master row.
			For Each aEmpresa In colEmpresa
				usuarioCamposEmpresaMasterEmpresa = aEmpresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False).AddNew
				usuarioCamposEmpresaMasterEmpresa.IdusuarioCamposEmpresaMaster = usuarioCamposEmpresaMasterEntity.IdusuarioCamposEmpresaMaster
				usuarioCamposEmpresaMasterEmpresa.ValorEmpresaUsuarioCamposEmpresaMaster = String.Empty
				trans.Add(usuarioCamposEmpresaMasterEmpresa)
				usuarioCamposEmpresaMasterEmpresa.Save()
			Next

		Catch ex As Exception
			Throw New System.Exception(ex.Message, ex.InnerException)
		End Try

	End Sub

	''' <summary>
	''' Public, unlike the other regions' helpers, and takes no company ID because company fields
	''' are global. It returns 0 when no live field exists.
	''' </summary>
	Public Shared Function TomarMaxSeSecuenciaUsuarioCamposEmpresaMasterParaEmpresa() As Integer

		Dim aUGMls As UsuarioCamposEmpresaMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposEmpresaMasterFields.EsBorradoUsuarioCamposEmpresaMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression()
		srtSecuenciaYNombre.Add(UsuarioCamposEmpresaMasterFields.SecuenciaUsuarioCamposEmpresaMaster Or SortOperator.Descending)

		aUGMls = New UsuarioCamposEmpresaMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 1, srtSecuenciaYNombre)

		If aUGMls.Count = 0 Then
			Return (0)
		Else
			Return (aUGMls(0).SecuenciaUsuarioCamposEmpresaMaster)
		End If

	End Function

	''' <summary>
	''' Saves changes to a company field definition in its own transaction. No uniqueness check is
	''' made here.
	''' </summary>
	Public Shared Sub EditarCampoDeUsuarionEmpresa(ByVal usuarioCamposEmpresaMasterEntity As UsuarioCamposEmpresaMasterEntity)

		Dim trans As Transaction = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EditarCampoDeUsuarionEmpresa")

		Try

			trans.Add(usuarioCamposEmpresaMasterEntity)
			usuarioCamposEmpresaMasterEntity.Save()
			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Deletes a company field the same way as the client version: later sequences move down and
	''' then the stored procedure runs.
	''' </summary>
	Public Shared Sub EliminarCampoDeUsuarionEmpresa(ByVal usuarioCamposEmpresaMaster As UsuarioCamposEmpresaMasterEntity, ByVal bEliminarLogs As Boolean)

		Dim trans As Transaction = Nothing
		Dim colUsuarioCamposEmpresaMaster As UsuarioCamposEmpresaMasterCollection = Nothing
		Dim uCCM As UsuarioCamposEmpresaMasterEntity = Nothing
		Dim prdPorSecuencia As IPredicateExpression = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarCampoDeUsuarionEmpresa")

		Try

			prdPorSecuencia = New PredicateExpression
			' No company condition is added, so every company field with a greater sequence
			' shifts, whatever its deleted flag.
			prdPorSecuencia.Add(UsuarioCamposEmpresaMasterFields.SecuenciaUsuarioCamposEmpresaMaster > usuarioCamposEmpresaMaster.SecuenciaUsuarioCamposEmpresaMaster)
			colUsuarioCamposEmpresaMaster = New UsuarioCamposEmpresaMasterCollection
			colUsuarioCamposEmpresaMaster.GetMulti(prdPorSecuencia)

			For Each uCCM In colUsuarioCamposEmpresaMaster
				trans.Add(uCCM)
				uCCM.SecuenciaUsuarioCamposEmpresaMaster -= 1
				uCCM.Save()
			Next

			' As in the other regions, bEliminarLogs is passed through and the procedure is not
			' given trans.
			ActionProcedures.SpEliminarUsuarioCamposEmpresaMaster(usuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster, False, bEliminarLogs)

			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Returns True if at least one name in the list matches no existing company field, deleted
	''' ones included. The comparison ignores case through ToUpper. For example, existing "Zona" and
	''' list {"zona", "Region"} gives True; list {"ZONA"} gives False; an empty list gives False.
	''' </summary>
	Public Shared Function VerificarExistenciaNuevosCamposDeUsuarioEmpresaMaster(ByVal lsNombreNuevoCampoDeUsuarioEmpresaMaster As List(Of String)) As Boolean

		Dim bExistenNuevosCamposDeUsuarioEmpresaMaster As Boolean = False
		Dim aUCEMs As UsuarioCamposEmpresaMasterCollection = Nothing

		Dim lsNombresDeCamposDeUsuarioEmpresaMasterEnBDD As List(Of String) = New List(Of String) ' para acelerar las comparaciones

		' Deleted fields are included, so a name that is only soft-deleted is not reported as new.
		aUCEMs = ObtenerCamposDeUsuariosEmpresa(True)
		For Each aUCEMEn As UsuarioCamposEmpresaMasterEntity In aUCEMs
			' Names are upper-cased once here, so each list item needs only one ToUpper before the
			' lookup.
			lsNombresDeCamposDeUsuarioEmpresaMasterEnBDD.Add(aUCEMEn.NombreUsuarioCamposEmpresaMaster.ToUpper)
		Next

		For Each strNombreNuevoCampoDeUsuarioEmpresaMaster As String In lsNombreNuevoCampoDeUsuarioEmpresaMaster
			If Not lsNombresDeCamposDeUsuarioEmpresaMasterEnBDD.Contains(strNombreNuevoCampoDeUsuarioEmpresaMaster.ToUpper) Then
				bExistenNuevosCamposDeUsuarioEmpresaMaster = True
				' The first unknown name settles the result, so the scan stops early.
				Exit For
			End If
		Next

		Return (bExistenNuevosCamposDeUsuarioEmpresaMaster)

	End Function

#End Region


#Region "Campos de Usuarios Entidad Banco"

	''' <summary>
	''' Lists the bank-entity field definitions of one company. Filtering and sort order follow the
	''' client version exactly.
	''' </summary>
	Public Shared Function ObtenerCamposDeUsuariosEntidadBanco(ByVal iActualEmpresaSeleccionadaID As Integer, Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCamposEntidadBancoMasterCollection

		Dim aUGMls As UsuarioCamposEntidadBancoMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposEntidadBancoMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		' The deleted filter is applied only when deleted rows are not wanted; the company filter
		' always applies.
		If Not bIncluirEliminados Then prdNoBorrado.AddWithAnd(UsuarioCamposEntidadBancoMasterFields.EsBorradoUsuarioCamposEntidadBancoMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadBancoMasterFields.EsBorradoUsuarioCamposEntidadBancoMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadBancoMasterFields.SecuenciaUsuarioCamposEntidadBancoMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadBancoMasterFields.NombreUsuarioCamposEntidadBancoMaster Or SortOperator.Ascending)

		aUGMls = New UsuarioCamposEntidadBancoMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 0, srtSecuenciaYNombre)

		Return (aUGMls)

	End Function

	''' <summary>
	''' Loads by primary key through the entity constructor; a missing ID yields an empty new
	''' entity.
	''' </summary>
	Public Shared Function ObtenerCampoDeUsuariosEntidadBancoMaster(ByVal iIDCampoDeUsuariosEntidadBancoMaster As Integer) As UsuarioCamposEntidadBancoMasterEntity

		Dim aGTOBRMas As UsuarioCamposEntidadBancoMasterEntity = Nothing

		aGTOBRMas = New UsuarioCamposEntidadBancoMasterEntity(iIDCampoDeUsuariosEntidadBancoMaster)

		Return (aGTOBRMas)

	End Function

	''' <summary>
	''' Returns True when no bank-entity field of this company already uses strNombre, ignoring
	''' field iNombreDueno when it is 0 or greater.
	''' </summary>
	Public Shared Function VerificaCampoDeUsuarioEntidadBancoNombreUnico(ByVal iActualEmpresaSeleccionadaID As Integer, _
		ByVal strNombre As String, _
		Optional ByVal iNombreDueno As Integer = -1) As Boolean

		Dim aGOBRs As UsuarioCamposEntidadBancoMasterCollection = Nothing
		Dim prdNombre As IPredicateExpression = Nothing

		prdNombre = New PredicateExpression
		prdNombre.Add(UsuarioCamposEntidadBancoMasterFields.NombreUsuarioCamposEntidadBancoMaster = strNombre)
		prdNombre.AddWithAnd(UsuarioCamposEntidadBancoMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		If iNombreDueno >= 0 Then prdNombre.AddWithAnd(UsuarioCamposEntidadBancoMasterFields.IdusuarioCamposEntidadBancoMaster <> iNombreDueno)
		aGOBRs = New UsuarioCamposEntidadBancoMasterCollection
		aGOBRs.GetMulti(prdNombre, 1)

		Return (aGOBRs.Count = 0)

	End Function

	''' <summary>
	''' Adds a bank-entity field and an empty value row for each bank entity the company has, in one
	''' transaction.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionEntidadBanco(ByVal iActualEmpresaSeleccionadaID As Integer, _
			ByVal usuarioCamposEntidadBancoMasterEntity As UsuarioCamposEntidadBancoMasterEntity)

		Dim trans As Transaction = Nothing
		Dim colEntidad As EntidadCollection = Nothing
		Dim aEntidad As EntidadEntity = Nothing
		Dim usuarioCamposEntidadBancoMasterEntidad As UsuarioCamposEntidadBancoMasterEntidadEntity = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarCampoDeUsuarionEntidadBanco")

		Try

			usuarioCamposEntidadBancoMasterEntity.Idempresa = iActualEmpresaSeleccionadaID
			usuarioCamposEntidadBancoMasterEntity.EsBorradoUsuarioCamposEntidadBancoMaster = False
			' The next free sequence within this company, for example 3 when the highest live one
			' is 2.
			usuarioCamposEntidadBancoMasterEntity.SecuenciaUsuarioCamposEntidadBancoMaster = TomarMaxSeSecuenciaUsuarioCamposEntidadBancoMasterParaEmpresa(iActualEmpresaSeleccionadaID) + 1
			trans.Add(usuarioCamposEntidadBancoMasterEntity)
			usuarioCamposEntidadBancoMasterEntity.Save()
			' Only entities of type Banco receive the value row; entities of other types are not
			' touched here.
			colEntidad = SoporteEntidades.ObtenerEntidades(iActualEmpresaSeleccionadaID, enDBEntidadTipo.Banco, True, False) 'obtiene todos los bancos
			For Each aEntidad In colEntidad
				' Each new value row is linked to its bank entity through the related collection
				' and to the master through its saved ID.
				usuarioCamposEntidadBancoMasterEntidad = aEntidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False).AddNew
				usuarioCamposEntidadBancoMasterEntidad.IdusuarioCamposEntidadBancoMaster = usuarioCamposEntidadBancoMasterEntity.IdusuarioCamposEntidadBancoMaster
				usuarioCamposEntidadBancoMasterEntidad.ValorUsuarioCamposEntidadBancoMasterEntidad = String.Empty
				trans.Add(usuarioCamposEntidadBancoMasterEntidad)
				usuarioCamposEntidadBancoMasterEntidad.Save()
			Next

			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Import variant: saves only the master row in the caller's transaction. No value rows are
	''' created, and company, sequence and deleted flag are not set.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionEntidadBancoPorImportacion(ByVal usuarioCamposEntidadBancoMasterEntity As UsuarioCamposEntidadBancoMasterEntity, _
		ByVal trans As Transaction)

		Try

			trans.Add(usuarioCamposEntidadBancoMasterEntity)
			usuarioCamposEntidadBancoMasterEntity.Save()

		Catch ex As Exception
			Throw New System.Exception(ex.Message, ex.InnerException)
		End Try

	End Sub

	''' <summary>
	''' Highest live sequence for bank-entity fields of the company, or 0 when there are none.
	''' </summary>
	Private Shared Function TomarMaxSeSecuenciaUsuarioCamposEntidadBancoMasterParaEmpresa(ByVal iActualEmpresaSeleccionadaID As Integer) As Integer

		Dim aUGMls As UsuarioCamposEntidadBancoMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposEntidadBancoMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		prdNoBorrado.AddWithAnd(UsuarioCamposEntidadBancoMasterFields.EsBorradoUsuarioCamposEntidadBancoMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression()
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadBancoMasterFields.SecuenciaUsuarioCamposEntidadBancoMaster Or SortOperator.Descending)

		aUGMls = New UsuarioCamposEntidadBancoMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 1, srtSecuenciaYNombre)

		If aUGMls.Count = 0 Then
			Return (0)
		Else
			Return (aUGMls(0).SecuenciaUsuarioCamposEntidadBancoMaster)
		End If

	End Function

	''' <summary>
	''' Saves an edited bank-entity field definition in its own transaction, with rollback and
	''' rethrow on failure.
	''' </summary>
	Public Shared Sub EditarCampoDeUsuarionEntidadBanco(ByVal usuarioCamposEntidadBancoMasterEntity As UsuarioCamposEntidadBancoMasterEntity)

		Dim trans As Transaction = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EditarCampoDeUsuarionEntidadBanco")

		Try

			trans.Add(usuarioCamposEntidadBancoMasterEntity)
			usuarioCamposEntidadBancoMasterEntity.Save()
			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Deletes a bank-entity field: same-company fields numbered after it move down one place, then
	''' the stored procedure runs.
	''' </summary>
	Public Shared Sub EliminarCampoDeUsuarionEntidadBanco(ByVal usuarioCamposEntidadBancoMaster As UsuarioCamposEntidadBancoMasterEntity, ByVal bEliminarLogs As Boolean)

		Dim trans As Transaction = Nothing
		Dim colUsuarioCamposEntidadBancoMaster As UsuarioCamposEntidadBancoMasterCollection = Nothing
		Dim cCPM As UsuarioCamposEntidadBancoMasterEntity = Nothing
		Dim prdPorSecuencia As IPredicateExpression = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarCampoDeUsuarionEntidadBanco")

		Try

			prdPorSecuencia = New PredicateExpression
			prdPorSecuencia.Add(UsuarioCamposEntidadBancoMasterFields.SecuenciaUsuarioCamposEntidadBancoMaster > usuarioCamposEntidadBancoMaster.SecuenciaUsuarioCamposEntidadBancoMaster)
			' The company condition keeps the renumbering inside the deleted field's company.
			prdPorSecuencia.AddWithAnd(UsuarioCamposEntidadBancoMasterFields.Idempresa = usuarioCamposEntidadBancoMaster.Idempresa)
			colUsuarioCamposEntidadBancoMaster = New UsuarioCamposEntidadBancoMasterCollection
			colUsuarioCamposEntidadBancoMaster.GetMulti(prdPorSecuencia)

			For Each cCPM In colUsuarioCamposEntidadBancoMaster
				trans.Add(cCPM)
				cCPM.SecuenciaUsuarioCamposEntidadBancoMaster -= 1
				cCPM.Save()
			Next

			' The procedure receives the field ID, a fixed False and bEliminarLogs. It runs
			' without trans, and the commit follows.
			ActionProcedures.SpEliminarUsuarioCamposEntidadBancoMaster(usuarioCamposEntidadBancoMaster.IdusuarioCamposEntidadBancoMaster, False, bEliminarLogs)

			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

#End Region


#Region "Campos de Usuarios Entidad Caja"

	''' <summary>
	''' Lists the cash-box entity field definitions of one company, live ones first, then by
	''' sequence and name.
	''' </summary>
	Public Shared Function ObtenerCamposDeUsuariosEntidadCaja(ByVal iActualEmpresaSeleccionadaID As Integer, Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCamposEntidadCajaMasterCollection

		Dim aUGMls As UsuarioCamposEntidadCajaMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposEntidadCajaMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		If Not bIncluirEliminados Then prdNoBorrado.AddWithAnd(UsuarioCamposEntidadCajaMasterFields.EsBorradoUsuarioCamposEntidadCajaMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadCajaMasterFields.EsBorradoUsuarioCamposEntidadCajaMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadCajaMasterFields.SecuenciaUsuarioCamposEntidadCajaMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadCajaMasterFields.NombreUsuarioCamposEntidadCajaMaster Or SortOperator.Ascending)

		aUGMls = New UsuarioCamposEntidadCajaMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 0, srtSecuenciaYNombre)

		Return (aUGMls)

	End Function

	Public Shared Function ObtenerCampoDeUsuariosEntidadCajaMaster(ByVal iIDCampoDeUsuariosEntidadCajaMaster As Integer) As UsuarioCamposEntidadCajaMasterEntity

		Dim aGTOBRMas As UsuarioCamposEntidadCajaMasterEntity = Nothing

		' The constructor fetches by primary key; an unknown ID gives an empty new entity, not
		' Nothing.
		aGTOBRMas = New UsuarioCamposEntidadCajaMasterEntity(iIDCampoDeUsuariosEntidadCajaMaster)

		Return (aGTOBRMas)

	End Function

	''' <summary>
	''' Company-scoped name check for cash-box entity fields. A deleted field's name still blocks
	''' reuse.
	''' </summary>
	Public Shared Function VerificaCampoDeUsuarioEntidadCajaNombreUnico(ByVal iActualEmpresaSeleccionadaID As Integer, _
		ByVal strNombre As String, _
		Optional ByVal iNombreDueno As Integer = -1) As Boolean

		Dim aGOBRs As UsuarioCamposEntidadCajaMasterCollection = Nothing
		Dim prdNombre As IPredicateExpression = Nothing

		prdNombre = New PredicateExpression
		prdNombre.Add(UsuarioCamposEntidadCajaMasterFields.NombreUsuarioCamposEntidadCajaMaster = strNombre)
		prdNombre.AddWithAnd(UsuarioCamposEntidadCajaMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		If iNombreDueno >= 0 Then prdNombre.AddWithAnd(UsuarioCamposEntidadCajaMasterFields.IdusuarioCamposEntidadCajaMaster <> iNombreDueno)
		aGOBRs = New UsuarioCamposEntidadCajaMasterCollection
		aGOBRs.GetMulti(prdNombre, 1)

		Return (aGOBRs.Count = 0)

	End Function

	''' <summary>
	''' Adds a cash-box entity field with the next sequence and an empty value for every cash-box
	''' entity of the company, in one transaction.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionEntidadCaja(ByVal iActualEmpresaSeleccionadaID As Integer, _
		ByVal usuarioCamposEntidadCajaMasterEntity As UsuarioCamposEntidadCajaMasterEntity)

		Dim trans As Transaction = Nothing
		Dim colEntidad As EntidadCollection = Nothing
		Dim aEntidad As EntidadEntity = Nothing
		Dim usuarioCamposEntidadCajaMasterEntidad As UsuarioCamposEntidadCajaMasterEntidadEntity = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarCampoDeUsuarionEntidadCaja")

		Try

			usuarioCamposEntidadCajaMasterEntity.Idempresa = iActualEmpresaSeleccionadaID
			usuarioCamposEntidadCajaMasterEntity.EsBorradoUsuarioCamposEntidadCajaMaster = False
			' For example, a company whose live cash-box fields end at sequence 6 gives the new
			' field 7.
			usuarioCamposEntidadCajaMasterEntity.SecuenciaUsuarioCamposEntidadCajaMaster = TomarMaxSeSecuenciaUsuarioCamposEntidadCajaMasterParaEmpresa(iActualEmpresaSeleccionadaID) + 1
			trans.Add(usuarioCamposEntidadCajaMasterEntity)
			usuarioCamposEntidadCajaMasterEntity.Save()
			' Only entities of type Caja are loaded, so bank entities get no value row for this
			' field.
			colEntidad = SoporteEntidades.ObtenerEntidades(iActualEmpresaSeleccionadaID, enDBEntidadTipo.Caja, True, False)
			For Each aEntidad In colEntidad
				usuarioCamposEntidadCajaMasterEntidad = aEntidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False).AddNew
				usuarioCamposEntidadCajaMasterEntidad.IdusuarioCamposEntidadCajaMaster = usuarioCamposEntidadCajaMasterEntity.IdusuarioCamposEntidadCajaMaster
				usuarioCamposEntidadCajaMasterEntidad.ValorUsuarioCamposEntidadCajaMasterEntidad = String.Empty
				trans.Add(usuarioCamposEntidadCajaMasterEntidad)
				usuarioCamposEntidadCajaMasterEntidad.Save()
			Next

			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Import variant: saves only the master row inside the caller's transaction. The caller must
	''' set company, sequence and deleted flag and handle commit or rollback.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionEntidadCajaPorImportacion(ByVal usuarioCamposEntidadCajaMasterEntity As UsuarioCamposEntidadCajaMasterEntity, _
		ByVal trans As Transaction)

		Try

			trans.Add(usuarioCamposEntidadCajaMasterEntity)
			usuarioCamposEntidadCajaMasterEntity.Save()

		Catch ex As Exception
			Throw New System.Exception(ex.Message, ex.InnerException)
		End Try

	End Sub

	''' <summary>
	''' Highest live cash-box field sequence in the company, or 0 when there are none.
	''' </summary>
	Private Shared Function TomarMaxSeSecuenciaUsuarioCamposEntidadCajaMasterParaEmpresa(ByVal iActualEmpresaSeleccionadaID As Integer) As Integer

		Dim aUGMls As UsuarioCamposEntidadCajaMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposEntidadCajaMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		prdNoBorrado.AddWithAnd(UsuarioCamposEntidadCajaMasterFields.EsBorradoUsuarioCamposEntidadCajaMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression()
		srtSecuenciaYNombre.Add(UsuarioCamposEntidadCajaMasterFields.SecuenciaUsuarioCamposEntidadCajaMaster Or SortOperator.Descending)

		aUGMls = New UsuarioCamposEntidadCajaMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 1, srtSecuenciaYNombre)

		If aUGMls.Count = 0 Then
			Return (0)
		Else
			Return (aUGMls(0).SecuenciaUsuarioCamposEntidadCajaMaster)
		End If

	End Function

	''' <summary>
	''' Saves an edited cash-box field definition within its own transaction.
	''' </summary>
	Public Shared Sub EditarCampoDeUsuarionEntidadCaja(ByVal usuarioCamposEntidadCajaMasterEntity As UsuarioCamposEntidadCajaMasterEntity)

		Dim trans As Transaction = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EditarCampoDeUsuarionEntidadCaja")

		Try

			trans.Add(usuarioCamposEntidadCajaMasterEntity)
			usuarioCamposEntidadCajaMasterEntity.Save()
			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Deletes a cash-box entity field after closing its sequence gap within the same company.
	''' </summary>
	Public Shared Sub EliminarCampoDeUsuarionEntidadCaja(ByVal usuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntity, ByVal bEliminarLogs As Boolean)

		Dim trans As Transaction = Nothing
		Dim colUsuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterCollection = Nothing
		Dim cCPM As UsuarioCamposEntidadCajaMasterEntity = Nothing
		Dim prdPorSecuencia As IPredicateExpression = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarCampoDeUsuarionEntidadCaja")

		Try

			prdPorSecuencia = New PredicateExpression
			prdPorSecuencia.Add(UsuarioCamposEntidadCajaMasterFields.SecuenciaUsuarioCamposEntidadCajaMaster > usuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster)
			prdPorSecuencia.AddWithAnd(UsuarioCamposEntidadCajaMasterFields.Idempresa = usuarioCamposEntidadCajaMaster.Idempresa)
			colUsuarioCamposEntidadCajaMaster = New UsuarioCamposEntidadCajaMasterCollection
			colUsuarioCamposEntidadCajaMaster.GetMulti(prdPorSecuencia)

			' Every matching row is enlisted in trans before its Save, so a failure undoes the
			' whole renumbering.
			For Each cCPM In colUsuarioCamposEntidadCajaMaster
				trans.Add(cCPM)
				cCPM.SecuenciaUsuarioCamposEntidadCajaMaster -= 1
				cCPM.Save()
			Next

			' The stored procedure call receives no transaction argument. The commit on the next
			' step covers the sequence updates.
			ActionProcedures.SpEliminarUsuarioCamposEntidadCajaMaster(usuarioCamposEntidadCajaMaster.IdusuarioCamposEntidadCajaMaster, False, bEliminarLogs)

			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

#End Region


#Region "Campos de Usuarios Proveedor"

	''' <summary>
	''' Lists the supplier field definitions of one company. Filtering and ordering match the client
	''' version.
	''' </summary>
	Public Shared Function ObtenerCamposDeUsuariosProveedor(ByVal iActualEmpresaSeleccionadaID As Integer, Optional ByVal bIncluirEliminados As Boolean = False) As UsuarioCamposProveedorMasterCollection

		Dim aUGMls As UsuarioCamposProveedorMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposProveedorMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		If Not bIncluirEliminados Then prdNoBorrado.AddWithAnd(UsuarioCamposProveedorMasterFields.EsBorradoUsuarioCamposProveedorMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression
		srtSecuenciaYNombre.Add(UsuarioCamposProveedorMasterFields.EsBorradoUsuarioCamposProveedorMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposProveedorMasterFields.SecuenciaUsuarioCamposProveedorMaster Or SortOperator.Ascending)
		srtSecuenciaYNombre.Add(UsuarioCamposProveedorMasterFields.NombreUsuarioCamposProveedorMaster Or SortOperator.Ascending)

		aUGMls = New UsuarioCamposProveedorMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 0, srtSecuenciaYNombre)

		Return (aUGMls)

	End Function

	Public Shared Function ObtenerCampoDeUsuariosProveedorMaster(ByVal iIDCampoDeUsuariosProveedorMaster As Integer) As UsuarioCamposProveedorMasterEntity

		Dim aGTOBRMas As UsuarioCamposProveedorMasterEntity = Nothing

		' The constructor fetches by primary key; callers must check for an empty entity when the
		' ID is unknown.
		aGTOBRMas = New UsuarioCamposProveedorMasterEntity(iIDCampoDeUsuariosProveedorMaster)

		Return (aGTOBRMas)

	End Function

	''' <summary>
	''' Returns True when no supplier field in this company has the name, ignoring field
	''' iNombreDueno when it is not negative. Deleted rows are included.
	''' </summary>
	Public Shared Function VerificaCampoDeUsuarioProveedorNombreUnico(ByVal iActualEmpresaSeleccionadaID As Integer, _
		ByVal strNombre As String, _
		Optional ByVal iNombreDueno As Integer = -1) As Boolean

		Dim aGOBRs As UsuarioCamposProveedorMasterCollection = Nothing
		Dim prdNombre As IPredicateExpression = Nothing

		prdNombre = New PredicateExpression
		prdNombre.Add(UsuarioCamposProveedorMasterFields.NombreUsuarioCamposProveedorMaster = strNombre)
		prdNombre.AddWithAnd(UsuarioCamposProveedorMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		If iNombreDueno >= 0 Then prdNombre.AddWithAnd(UsuarioCamposProveedorMasterFields.IdusuarioCamposProveedorMaster <> iNombreDueno)
		aGOBRs = New UsuarioCamposProveedorMasterCollection
		aGOBRs.GetMulti(prdNombre, 1)

		Return (aGOBRs.Count = 0)

	End Function

	''' <summary>
	''' Adds a supplier field and an empty value row for each supplier of the company in one
	''' transaction. The passed entity receives company, sequence and ID.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionProveedor(ByVal iActualEmpresaSeleccionadaID As Integer, _
		ByVal usuarioCamposProveedorMasterEntity As UsuarioCamposProveedorMasterEntity)

		Dim trans As Transaction = Nothing
		Dim colProveedor As ProveedorCollection = Nothing
		Dim aProveedor As ProveedorEntity = Nothing
		Dim usuarioCamposProveedorMasterProveedor As UsuarioCamposProveedorMasterProveedorEntity = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarCampoDeUsuarionProveedor")

		Try

			usuarioCamposProveedorMasterEntity.Idempresa = iActualEmpresaSeleccionadaID
			usuarioCamposProveedorMasterEntity.EsBorradoUsuarioCamposProveedorMaster = False
			' The next free place after the company's highest live supplier field; 1 when none
			' exist yet.
			usuarioCamposProveedorMasterEntity.SecuenciaUsuarioCamposProveedorMaster = TomarMaxSeSecuenciaUsuarioCamposProveedorMasterParaEmpresa(iActualEmpresaSeleccionadaID) + 1
			trans.Add(usuarioCamposProveedorMasterEntity)
			usuarioCamposProveedorMasterEntity.Save()
			' Suppliers are loaded after the master Save, so each value row can take the saved
			' master ID.
			colProveedor = SoporteProveedores.ObtenerProveedores(iActualEmpresaSeleccionadaID, True)
			For Each aProveedor In colProveedor
				usuarioCamposProveedorMasterProveedor = aProveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False).AddNew
				usuarioCamposProveedorMasterProveedor.IdusuarioCamposProveedorMaster = usuarioCamposProveedorMasterEntity.IdusuarioCamposProveedorMaster
				usuarioCamposProveedorMasterProveedor.ValorUsuarioCamposProveedorMasterProveedor = String.Empty
				trans.Add(usuarioCamposProveedorMasterProveedor)
				' The master and every value row commit or roll back together.
				usuarioCamposProveedorMasterProveedor.Save()
			Next

			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Import variant: only the master row is saved, in the caller's transaction, with no value
	''' rows and no sequence assignment.
	''' </summary>
	Public Shared Sub AgregarCampoDeUsuarionProveedorPorImportacion(ByVal usuarioCamposProveedorMasterEntity As UsuarioCamposProveedorMasterEntity, _
		ByVal trans As Transaction)

		Try

			trans.Add(usuarioCamposProveedorMasterEntity)
			usuarioCamposProveedorMasterEntity.Save()

		Catch ex As Exception
			Throw New System.Exception(ex.Message, ex.InnerException)
		End Try

	End Sub

	''' <summary>
	''' Returns the highest live supplier field sequence for the company, or 0 when the company has
	''' none.
	''' </summary>
	Private Shared Function TomarMaxSeSecuenciaUsuarioCamposProveedorMasterParaEmpresa(ByVal iActualEmpresaSeleccionadaID As Integer) As Integer

		Dim aUGMls As UsuarioCamposProveedorMasterCollection = Nothing
		Dim prdNoBorrado As IPredicateExpression = Nothing
		Dim srtSecuenciaYNombre As ISortExpression = Nothing

		prdNoBorrado = New PredicateExpression
		prdNoBorrado.Add(UsuarioCamposProveedorMasterFields.Idempresa = iActualEmpresaSeleccionadaID)
		prdNoBorrado.AddWithAnd(UsuarioCamposProveedorMasterFields.EsBorradoUsuarioCamposProveedorMaster = False)

		' sortear por secuencia TypeDefault
		srtSecuenciaYNombre = New SortExpression()
		srtSecuenciaYNombre.Add(UsuarioCamposProveedorMasterFields.SecuenciaUsuarioCamposProveedorMaster Or SortOperator.Descending)

		aUGMls = New UsuarioCamposProveedorMasterCollection
		aUGMls.GetMulti(prdNoBorrado, 1, srtSecuenciaYNombre)

		If aUGMls.Count = 0 Then
			Return (0)
		Else
			Return (aUGMls(0).SecuenciaUsuarioCamposProveedorMaster)
		End If

	End Function

	''' <summary>
	''' Saves an edited supplier field definition in its own transaction; a failure rolls back and
	''' rethrows.
	''' </summary>
	Public Shared Sub EditarCampoDeUsuarionProveedor(ByVal usuarioCamposProveedorMasterEntity As UsuarioCamposProveedorMasterEntity)

		Dim trans As Transaction = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EditarCampoDeUsuarionProveedor")

		Try

			trans.Add(usuarioCamposProveedorMasterEntity)
			usuarioCamposProveedorMasterEntity.Save()
			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

	''' <summary>
	''' Deletes a supplier field: later fields of the same company move down one place, then the
	''' stored procedure removes it.
	''' </summary>
	Public Shared Sub EliminarCampoDeUsuarionProveedor(ByVal usuarioCamposProveedorMaster As UsuarioCamposProveedorMasterEntity, ByVal bEliminarLogs As Boolean)

		Dim trans As Transaction = Nothing
		Dim colUsuarioCamposProveedorMaster As UsuarioCamposProveedorMasterCollection = Nothing
		Dim uCCM As UsuarioCamposProveedorMasterEntity = Nothing
		Dim prdPorSecuencia As IPredicateExpression = Nothing

		trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarCampoDeUsuarionProveedor")

		Try

			prdPorSecuencia = New PredicateExpression
			prdPorSecuencia.Add(UsuarioCamposProveedorMasterFields.SecuenciaUsuarioCamposProveedorMaster > usuarioCamposProveedorMaster.SecuenciaUsuarioCamposProveedorMaster)
			prdPorSecuencia.AddWithAnd(UsuarioCamposProveedorMasterFields.Idempresa = usuarioCamposProveedorMaster.Idempresa)
			colUsuarioCamposProveedorMaster = New UsuarioCamposProveedorMasterCollection
			colUsuarioCamposProveedorMaster.GetMulti(prdPorSecuencia)

			' For example, deleting sequence 2 when the company has 1, 2 and 3 leaves 1 and 2.
			For Each uCCM In colUsuarioCamposProveedorMaster
				trans.Add(uCCM)
				uCCM.SecuenciaUsuarioCamposProveedorMaster -= 1
				uCCM.Save()
			Next

			' The procedure runs without trans. The sequence changes commit only after it returns
			' without error.
			ActionProcedures.SpEliminarUsuarioCamposProveedorMaster(usuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster, False, bEliminarLogs)

			trans.Commit()

		Catch ex As Exception
			trans.Rollback()
			Throw New System.Exception(ex.Message, ex.InnerException)
		Finally
			trans.Dispose()
		End Try

	End Sub

#End Region

End Class

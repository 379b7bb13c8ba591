Option Strict Off
Option Explicit On

Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace EntityClasses
	' __LLBLGENPRO_USER_CODE_REGION_START AdditionalNamespaces
	' __LLBLGENPRO_USER_CODE_REGION_END
	
	'''<summary>
	''' Entity class which represents the entity 'Usuario'.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioEntity
		Inherits CommonEntityBase
		' __LLBLGENPRO_USER_CODE_REGION_START PrivateMembers

		' __LLBLGENPRO_USER_CODE_REGION_END
		
#Region "Class Member Declarations"
		Private WithEvents _changeLog As ChangeLogCollection
		Private _alwaysFetchChangeLog, _alreadyFetchedChangeLog As Boolean
		Private WithEvents _configUsuario As ConfigUsuarioCollection
		Private _alwaysFetchConfigUsuario, _alreadyFetchedConfigUsuario As Boolean
		Private WithEvents _empresaUsuario As EmpresaUsuarioCollection
		Private _alwaysFetchEmpresaUsuario, _alreadyFetchedEmpresaUsuario As Boolean
		Private WithEvents _importacion As ImportacionCollection
		Private _alwaysFetchImportacion, _alreadyFetchedImportacion As Boolean
		Private WithEvents _usuarioUsuarioGrupo As UsuarioUsuarioGrupoCollection
		Private _alwaysFetchUsuarioUsuarioGrupo, _alreadyFetchedUsuarioUsuarioGrupo As Boolean
		Private WithEvents _changeLogAccionTipoCollectionViaChangeLog As ChangeLogAccionTipoCollection
		Private _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog, _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog As Boolean
		Private WithEvents _changeLogAreaCollectionViaChangeLog As ChangeLogAreaCollection
		Private _alwaysFetchChangeLogAreaCollectionViaChangeLog, _alreadyFetchedChangeLogAreaCollectionViaChangeLog As Boolean
		Private WithEvents _empresaCollectionViaImportacion As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaImportacion, _alreadyFetchedEmpresaCollectionViaImportacion As Boolean
		Private WithEvents _empresaCollectionViaEmpresaUsuario As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaEmpresaUsuario, _alreadyFetchedEmpresaCollectionViaEmpresaUsuario As Boolean
		Private WithEvents _empresaCollectionViaChangeLog As EmpresaCollection
		Private _alwaysFetchEmpresaCollectionViaChangeLog, _alreadyFetchedEmpresaCollectionViaChangeLog As Boolean
		Private WithEvents _importacionAplicacionCollectionViaImportacion As ImportacionAplicacionCollection
		Private _alwaysFetchImportacionAplicacionCollectionViaImportacion, _alreadyFetchedImportacionAplicacionCollectionViaImportacion As Boolean
		Private WithEvents _usuarioGrupoCollectionViaUsuarioUsuarioGrupo As UsuarioGrupoCollection
		Private _alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo, _alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo As Boolean
		Private Shared _customProperties As Dictionary(Of String, String)
		Private Shared _fieldsCustomProperties As Dictionary(Of String, Dictionary(Of String, String))
#End Region

		''' <summary>Static CTor for setting up custom property hashtables. Is executed before the first instance of this entity class or derived classes is constructed.</summary>
		Shared Sub New()
			' This runs once before the first instance is built. The custom-property tables are
			' shared by all instances.
			SetupCustomPropertyHashtables()
		End Sub

		''' <summary>CTor</summary>
		Public Sub New()
			Me.InitClassEmpty(Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idusuario"></param>
		Public Sub New(ByVal idusuario As System.Int32)
			Me.InitClassFetch(idusuario, Nothing, Nothing)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idusuario"></param>
		''' <param name="prefetchPathToUse">Prefetch path to use for this fetch</param>
		Public Sub New(ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath)
			Me.InitClassFetch(idusuario, Nothing, prefetchPathToUse)
		End Sub

		''' <summary>CTor</summary>
		''' <param name="idusuario"></param>
		''' <param name="validator">The custom validator object for this UsuarioEntity</param>
		Public Sub New(ByVal idusuario As System.Int32, ByVal validator As IValidator)
			Me.InitClassFetch(idusuario, validator, Nothing)
		End Sub

		''' <summary>Protected CTor for deserialization</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The base constructor restores the fields and entity state before the collections are
			' read below.
			MyBase.New(info, context)
			' Deserialize collections, but only the ones which should be serialized. 
			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationCode
			' __LLBLGENPRO_USER_CODE_REGION_END
			_changeLog = CType(info.GetValue("_changeLog", GetType(ChangeLogCollection)), ChangeLogCollection)
			_alwaysFetchChangeLog = info.GetBoolean("_alwaysFetchChangeLog")
			_alreadyFetchedChangeLog = info.GetBoolean("_alreadyFetchedChangeLog")
			_configUsuario = CType(info.GetValue("_configUsuario", GetType(ConfigUsuarioCollection)), ConfigUsuarioCollection)
			_alwaysFetchConfigUsuario = info.GetBoolean("_alwaysFetchConfigUsuario")
			_alreadyFetchedConfigUsuario = info.GetBoolean("_alreadyFetchedConfigUsuario")
			_empresaUsuario = CType(info.GetValue("_empresaUsuario", GetType(EmpresaUsuarioCollection)), EmpresaUsuarioCollection)
			_alwaysFetchEmpresaUsuario = info.GetBoolean("_alwaysFetchEmpresaUsuario")
			_alreadyFetchedEmpresaUsuario = info.GetBoolean("_alreadyFetchedEmpresaUsuario")
			_importacion = CType(info.GetValue("_importacion", GetType(ImportacionCollection)), ImportacionCollection)
			_alwaysFetchImportacion = info.GetBoolean("_alwaysFetchImportacion")
			_alreadyFetchedImportacion = info.GetBoolean("_alreadyFetchedImportacion")
			_usuarioUsuarioGrupo = CType(info.GetValue("_usuarioUsuarioGrupo", GetType(UsuarioUsuarioGrupoCollection)), UsuarioUsuarioGrupoCollection)
			_alwaysFetchUsuarioUsuarioGrupo = info.GetBoolean("_alwaysFetchUsuarioUsuarioGrupo")
			_alreadyFetchedUsuarioUsuarioGrupo = info.GetBoolean("_alreadyFetchedUsuarioUsuarioGrupo")
			_changeLogAccionTipoCollectionViaChangeLog = CType(info.GetValue("_changeLogAccionTipoCollectionViaChangeLog", GetType(ChangeLogAccionTipoCollection)), ChangeLogAccionTipoCollection)
			_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = info.GetBoolean("_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog")
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog")

			_changeLogAreaCollectionViaChangeLog = CType(info.GetValue("_changeLogAreaCollectionViaChangeLog", GetType(ChangeLogAreaCollection)), ChangeLogAreaCollection)
			_alwaysFetchChangeLogAreaCollectionViaChangeLog = info.GetBoolean("_alwaysFetchChangeLogAreaCollectionViaChangeLog")
			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedChangeLogAreaCollectionViaChangeLog")

			_empresaCollectionViaImportacion = CType(info.GetValue("_empresaCollectionViaImportacion", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaImportacion = info.GetBoolean("_alwaysFetchEmpresaCollectionViaImportacion")
			_alreadyFetchedEmpresaCollectionViaImportacion = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaImportacion")

			_empresaCollectionViaEmpresaUsuario = CType(info.GetValue("_empresaCollectionViaEmpresaUsuario", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaEmpresaUsuario = info.GetBoolean("_alwaysFetchEmpresaCollectionViaEmpresaUsuario")
			_alreadyFetchedEmpresaCollectionViaEmpresaUsuario = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaEmpresaUsuario")

			_empresaCollectionViaChangeLog = CType(info.GetValue("_empresaCollectionViaChangeLog", GetType(EmpresaCollection)), EmpresaCollection)
			_alwaysFetchEmpresaCollectionViaChangeLog = info.GetBoolean("_alwaysFetchEmpresaCollectionViaChangeLog")
			_alreadyFetchedEmpresaCollectionViaChangeLog = info.GetBoolean("_alreadyFetchedEmpresaCollectionViaChangeLog")

			_importacionAplicacionCollectionViaImportacion = CType(info.GetValue("_importacionAplicacionCollectionViaImportacion", GetType(ImportacionAplicacionCollection)), ImportacionAplicacionCollection)
			_alwaysFetchImportacionAplicacionCollectionViaImportacion = info.GetBoolean("_alwaysFetchImportacionAplicacionCollectionViaImportacion")
			_alreadyFetchedImportacionAplicacionCollectionViaImportacion = info.GetBoolean("_alreadyFetchedImportacionAplicacionCollectionViaImportacion")

			_usuarioGrupoCollectionViaUsuarioUsuarioGrupo = CType(info.GetValue("_usuarioGrupoCollectionViaUsuarioUsuarioGrupo", GetType(UsuarioGrupoCollection)), UsuarioGrupoCollection)
			_alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = info.GetBoolean("_alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo")
			_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = info.GetBoolean("_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo")


			' __LLBLGENPRO_USER_CODE_REGION_START DeserializationCodeAfterFetches
			' __LLBLGENPRO_USER_CODE_REGION_END

			' these properties are marked as not serialized, and should therefore be set to a default value manually.
			Me.FixupDeserialization(FieldInfoProviderSingleton.GetInstance(), PersistenceInfoProviderSingleton.GetInstance())
		End Sub


		''' <summary>Performs the desync setup when a FK in the entity is set to the value of the parameter 'fieldIndex'.</summary>
		''' <param name="fieldIndex">Field index.</param>
		Protected Overrides Sub PerformDesyncSetupFKFieldChange(fieldIndex As Int32)
			Dim currentFieldEnum As UsuarioFieldIndex = CType(fieldIndex, UsuarioFieldIndex)
			' Only the base handling runs here.
			MyBase.PerformDesyncSetupFKFieldChange(fieldIndex)
		End Sub

		''' <summary>Gets the inheritance info provider instance of the project this entity instance is located in.</summary>
		''' <returns>Inheritance info provider instance of the project this entity instance is located in.</returns>
		Protected Overrides Function GetInheritanceInfoProvider() As Global.SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider
			Return InheritanceInfoProviderSingleton.GetInstance()
		End Function

		''' <summary>Applies any information needed op fixups for the entity, when it's completely read from the database/incl. dependent relations/fields.</summary>
		Protected Overrides Sub PostReadXmlFixups()
			' A collection counts as fetched only if the XML carried at least one element for it.
			' For example, a user read back with 3 ChangeLog rows and 0 ConfigUsuario rows has
			' ChangeLog marked fetched. The first read of ConfigUsuario will then still query the
			' database.
			_alreadyFetchedChangeLog = (_changeLog.Count > 0)
			_alreadyFetchedConfigUsuario = (_configUsuario.Count > 0)
			_alreadyFetchedEmpresaUsuario = (_empresaUsuario.Count > 0)
			_alreadyFetchedImportacion = (_importacion.Count > 0)
			_alreadyFetchedUsuarioUsuarioGrupo = (_usuarioUsuarioGrupo.Count > 0)
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = (_changeLogAccionTipoCollectionViaChangeLog.Count > 0)

			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = (_changeLogAreaCollectionViaChangeLog.Count > 0)

			_alreadyFetchedEmpresaCollectionViaImportacion = (_empresaCollectionViaImportacion.Count > 0)
			_alreadyFetchedEmpresaCollectionViaEmpresaUsuario = (_empresaCollectionViaEmpresaUsuario.Count > 0)
			_alreadyFetchedEmpresaCollectionViaChangeLog = (_empresaCollectionViaChangeLog.Count > 0)
			_alreadyFetchedImportacionAplicacionCollectionViaImportacion = (_importacionAplicacionCollectionViaImportacion.Count > 0)
			_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = (_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.Count > 0)
		End Sub

		''' <summary>Obtains the relation(s) for the field of the specified name.</summary>
		''' <param name="fieldName">Name of the field to obtain the relations for.</param>
		''' <returns>Corresponding RelationCollection.</returns>
		Public Overrides Function GetRelationsForFieldOfType(ByVal fieldName As System.String) As RelationCollection
			' This is an instance wrapper over the shared GetRelationsForField.
			Return Me.GetRelationsForField(fieldName)
		End Function

		''' <summary>Obtains the relation(s) for the field of the specified name.</summary>
		''' <param name="fieldName"> Name of the field. </param>
		''' <returns> Corresponding RelationCollection. </returns>
		Public Shared Function GetRelationsForField(ByVal fieldName As System.String) As RelationCollection
			' An unknown fieldName falls through the Select and returns an empty collection rather
			' than failing. Names are case-sensitive and must match the strings in MemberNames.
			Dim toReturn As RelationCollection = New RelationCollection()
			Select Case fieldName
				Case "ChangeLog"
					toReturn.Add(Relations.ChangeLogEntityUsingIdusuario)
				Case "ConfigUsuario"
					toReturn.Add(Relations.ConfigUsuarioEntityUsingIdusuario)
				Case "EmpresaUsuario"
					toReturn.Add(Relations.EmpresaUsuarioEntityUsingIdusuario)
				Case "Importacion"
					toReturn.Add(Relations.ImportacionEntityUsingIdusuario)
				Case "UsuarioUsuarioGrupo"
					toReturn.Add(Relations.UsuarioUsuarioGrupoEntityUsingIdusuario)

				Case "ChangeLogAccionTipoCollectionViaChangeLog"
					' This is a two-hop join. Usuario, aliased "UsuarioEntity__", joins ChangeLog,
					' aliased "ChangeLog_". Then "ChangeLog_" joins ChangeLogAccionTipo with no
					' alias. The m:n fetch filters on the first alias and the prefetch path reuses
					' the second, so all three places must change together.
					toReturn.Add(Relations.ChangeLogEntityUsingIdusuario, "UsuarioEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.ChangeLogAccionTipoEntityUsingIdchangeLogAccionTipo, "ChangeLog_", String.Empty, JoinHint.None)

				Case "ChangeLogAreaCollectionViaChangeLog"
					' This uses the same first hop and aliases as the case above. Only the target
					' relation from "ChangeLog_" differs.
					toReturn.Add(Relations.ChangeLogEntityUsingIdusuario, "UsuarioEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.ChangeLogAreaEntityUsingIdchangeLogArea, "ChangeLog_", String.Empty, JoinHint.None)

				Case "EmpresaCollectionViaImportacion"
					' Usuario joins Importacion, aliased "Importacion_", which then joins Empresa
					' without an alias. The prefetch path for this member sets the same
					' "Importacion_" alias.
					toReturn.Add(Relations.ImportacionEntityUsingIdusuario, "UsuarioEntity__", "Importacion_", JoinHint.None)
					toReturn.Add(ImportacionEntity.Relations.EmpresaEntityUsingIdempresa, "Importacion_", String.Empty, JoinHint.None)

				Case "EmpresaCollectionViaEmpresaUsuario"
					' Usuario joins EmpresaUsuario, aliased "EmpresaUsuario_", which then joins
					' Empresa. Empresa is also reached through Importacion and ChangeLog, but each
					' path keeps its own intermediate alias.
					toReturn.Add(Relations.EmpresaUsuarioEntityUsingIdusuario, "UsuarioEntity__", "EmpresaUsuario_", JoinHint.None)
					toReturn.Add(EmpresaUsuarioEntity.Relations.EmpresaEntityUsingIdempresa, "EmpresaUsuario_", String.Empty, JoinHint.None)

				Case "EmpresaCollectionViaChangeLog"
					' The first hop is the same as the other ChangeLog paths, then "ChangeLog_"
					' joins Empresa.
					toReturn.Add(Relations.ChangeLogEntityUsingIdusuario, "UsuarioEntity__", "ChangeLog_", JoinHint.None)
					toReturn.Add(ChangeLogEntity.Relations.EmpresaEntityUsingIdempresa, "ChangeLog_", String.Empty, JoinHint.None)

				Case "ImportacionAplicacionCollectionViaImportacion"
					' The first hop is the same as EmpresaCollectionViaImportacion, then
					' "Importacion_" joins ImportacionAplicacion.
					toReturn.Add(Relations.ImportacionEntityUsingIdusuario, "UsuarioEntity__", "Importacion_", JoinHint.None)
					toReturn.Add(ImportacionEntity.Relations.ImportacionAplicacionEntityUsingIdimportacionAplicacion, "Importacion_", String.Empty, JoinHint.None)

				Case "UsuarioGrupoCollectionViaUsuarioUsuarioGrupo"
					' Usuario joins UsuarioUsuarioGrupo, aliased "UsuarioUsuarioGrupo_", which
					' then joins UsuarioGrupo.
					toReturn.Add(Relations.UsuarioUsuarioGrupoEntityUsingIdusuario, "UsuarioEntity__", "UsuarioUsuarioGrupo_", JoinHint.None)
					toReturn.Add(UsuarioUsuarioGrupoEntity.Relations.UsuarioGrupoEntityUsingIdusuarioGrupo, "UsuarioUsuarioGrupo_", String.Empty, JoinHint.None)

			End Select
			Return toReturn
		End Function

		''' <summary>ISerializable member. Does custom serialization so event handlers do not get serialized.</summary>
		''' <param name="info"></param>
		''' <param name="context"></param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			Dim relatedEntityValue As IEntity
			Dim relatedEntitiesValue As IEntityCollection = Nothing
			relatedEntityValue = Nothing
			relatedEntitiesValue = Nothing
			' A user marked for deletion serializes Nothing in place of each collection. After
			' deserialization, those fields hold Nothing rather than an empty collection.
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _changeLog
			End If
			' The key strings here must match the ones read in the deserialization constructor
			' exactly. A renamed key makes info.GetValue throw when the entity is read back.
			info.AddValue("_changeLog", relatedEntitiesValue)
			info.AddValue("_alwaysFetchChangeLog", _alwaysFetchChangeLog)
			info.AddValue("_alreadyFetchedChangeLog", _alreadyFetchedChangeLog)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _configUsuario
			End If
			info.AddValue("_configUsuario", relatedEntitiesValue)
			info.AddValue("_alwaysFetchConfigUsuario", _alwaysFetchConfigUsuario)
			info.AddValue("_alreadyFetchedConfigUsuario", _alreadyFetchedConfigUsuario)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _empresaUsuario
			End If
			info.AddValue("_empresaUsuario", relatedEntitiesValue)
			info.AddValue("_alwaysFetchEmpresaUsuario", _alwaysFetchEmpresaUsuario)
			info.AddValue("_alreadyFetchedEmpresaUsuario", _alreadyFetchedEmpresaUsuario)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _importacion
			End If
			info.AddValue("_importacion", relatedEntitiesValue)
			info.AddValue("_alwaysFetchImportacion", _alwaysFetchImportacion)
			info.AddValue("_alreadyFetchedImportacion", _alreadyFetchedImportacion)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _usuarioUsuarioGrupo
			End If
			info.AddValue("_usuarioUsuarioGrupo", relatedEntitiesValue)
			info.AddValue("_alwaysFetchUsuarioUsuarioGrupo", _alwaysFetchUsuarioUsuarioGrupo)
			info.AddValue("_alreadyFetchedUsuarioUsuarioGrupo", _alreadyFetchedUsuarioUsuarioGrupo)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _changeLogAccionTipoCollectionViaChangeLog
			End If
			info.AddValue("_changeLogAccionTipoCollectionViaChangeLog", relatedEntitiesValue)
			info.AddValue("_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog", _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog", _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _changeLogAreaCollectionViaChangeLog
			End If
			info.AddValue("_changeLogAreaCollectionViaChangeLog", relatedEntitiesValue)
			info.AddValue("_alwaysFetchChangeLogAreaCollectionViaChangeLog", _alwaysFetchChangeLogAreaCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedChangeLogAreaCollectionViaChangeLog", _alreadyFetchedChangeLogAreaCollectionViaChangeLog)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _empresaCollectionViaImportacion
			End If
			info.AddValue("_empresaCollectionViaImportacion", relatedEntitiesValue)
			info.AddValue("_alwaysFetchEmpresaCollectionViaImportacion", _alwaysFetchEmpresaCollectionViaImportacion)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaImportacion", _alreadyFetchedEmpresaCollectionViaImportacion)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _empresaCollectionViaEmpresaUsuario
			End If
			info.AddValue("_empresaCollectionViaEmpresaUsuario", relatedEntitiesValue)
			info.AddValue("_alwaysFetchEmpresaCollectionViaEmpresaUsuario", _alwaysFetchEmpresaCollectionViaEmpresaUsuario)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaEmpresaUsuario", _alreadyFetchedEmpresaCollectionViaEmpresaUsuario)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _empresaCollectionViaChangeLog
			End If
			info.AddValue("_empresaCollectionViaChangeLog", relatedEntitiesValue)
			info.AddValue("_alwaysFetchEmpresaCollectionViaChangeLog", _alwaysFetchEmpresaCollectionViaChangeLog)
			info.AddValue("_alreadyFetchedEmpresaCollectionViaChangeLog", _alreadyFetchedEmpresaCollectionViaChangeLog)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _importacionAplicacionCollectionViaImportacion
			End If
			info.AddValue("_importacionAplicacionCollectionViaImportacion", relatedEntitiesValue)
			info.AddValue("_alwaysFetchImportacionAplicacionCollectionViaImportacion", _alwaysFetchImportacionAplicacionCollectionViaImportacion)
			info.AddValue("_alreadyFetchedImportacionAplicacionCollectionViaImportacion", _alreadyFetchedImportacionAplicacionCollectionViaImportacion)
			relatedEntitiesValue = Nothing
			If Not Me.MarkedForDeletion Then
				relatedEntitiesValue = _usuarioGrupoCollectionViaUsuarioUsuarioGrupo
			End If
			info.AddValue("_usuarioGrupoCollectionViaUsuarioUsuarioGrupo", relatedEntitiesValue)
			info.AddValue("_alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo", _alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo)
			info.AddValue("_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo", _alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo)
			' The base data is added after the collections. Order does not matter because
			' SerializationInfo is keyed by name.
			MyBase.GetObjectData(info, context)
		End Sub
		
		''' <summary> Sets the related entity property to the entity specified.
		''' Used by prefetch path logic.</summary>
		''' <param name="propertyName">Name of the property.</param>
		''' <param name="entity">Entity to set as an related entity</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntityProperty(ByVal propertyName As System.String, ByVal entity As IEntity)
			Select Case propertyName
				Case "ChangeLog"
					' The flag is set before the Add call on purpose. Me.ChangeLog runs
					' GetMultiChangeLog(False), and because the flag is already True that getter
					' returns the collection without querying the database. The flag is also set
					' when entity is Nothing, so a prefetch that found no rows still marks the
					' collection as loaded, and a later read does not run a lazy query.
					_alreadyFetchedChangeLog = true
					if not entity is nothing then
						Me.ChangeLog.Add(CType(entity, ChangeLogEntity))
					end if
				Case "ConfigUsuario"
					' The flag is set first, as for ChangeLog, so the ConfigUsuario getter used on
					' the next line returns the collection without a database query.
					_alreadyFetchedConfigUsuario = true
					if not entity is nothing then
						Me.ConfigUsuario.Add(CType(entity, ConfigUsuarioEntity))
					end if
				Case "EmpresaUsuario"
					' The flag is set first so the EmpresaUsuario getter used below does not
					' query. It is set even when entity is Nothing.
					_alreadyFetchedEmpresaUsuario = true
					if not entity is nothing then
						Me.EmpresaUsuario.Add(CType(entity, EmpresaUsuarioEntity))
					end if
				Case "Importacion"
					' The flag is set first so the Importacion getter used below does not query.
					' It is set even when entity is Nothing.
					_alreadyFetchedImportacion = true
					if not entity is nothing then
						Me.Importacion.Add(CType(entity, ImportacionEntity))
					end if
				Case "UsuarioUsuarioGrupo"
					' The flag is set first so the UsuarioUsuarioGrupo getter used below does not
					' query. It is set even when entity is Nothing.
					_alreadyFetchedUsuarioUsuarioGrupo = true
					if not entity is nothing then
						Me.UsuarioUsuarioGrupo.Add(CType(entity, UsuarioUsuarioGrupoEntity))
					end if

				Case "ChangeLogAccionTipoCollectionViaChangeLog"
					' The flag is set first so the getter below returns the collection without
					' running the join query over ChangeLog.
					_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = true
					if not entity is nothing then
						Me.ChangeLogAccionTipoCollectionViaChangeLog.Add(CType(entity, ChangeLogAccionTipoEntity))
					end if

				Case "ChangeLogAreaCollectionViaChangeLog"
					' The flag is set first so the getter below does not run the join query over
					' ChangeLog.
					_alreadyFetchedChangeLogAreaCollectionViaChangeLog = true
					if not entity is nothing then
						Me.ChangeLogAreaCollectionViaChangeLog.Add(CType(entity, ChangeLogAreaEntity))
					end if

				Case "EmpresaCollectionViaImportacion"
					' The flag is set first so the getter below does not run the join query over
					' Importacion.
					_alreadyFetchedEmpresaCollectionViaImportacion = true
					if not entity is nothing then
						Me.EmpresaCollectionViaImportacion.Add(CType(entity, EmpresaEntity))
					end if

				Case "EmpresaCollectionViaEmpresaUsuario"
					' The flag is set first so the getter below does not run the join query over
					' EmpresaUsuario.
					_alreadyFetchedEmpresaCollectionViaEmpresaUsuario = true
					if not entity is nothing then
						Me.EmpresaCollectionViaEmpresaUsuario.Add(CType(entity, EmpresaEntity))
					end if

				Case "EmpresaCollectionViaChangeLog"
					' The flag is set first so the getter below does not run the join query over
					' ChangeLog.
					_alreadyFetchedEmpresaCollectionViaChangeLog = true
					if not entity is nothing then
						Me.EmpresaCollectionViaChangeLog.Add(CType(entity, EmpresaEntity))
					end if

				Case "ImportacionAplicacionCollectionViaImportacion"
					' The flag is set first so the getter below does not run the join query over
					' Importacion.
					_alreadyFetchedImportacionAplicacionCollectionViaImportacion = true
					if not entity is nothing then
						Me.ImportacionAplicacionCollectionViaImportacion.Add(CType(entity, ImportacionAplicacionEntity))
					end if

				Case "UsuarioGrupoCollectionViaUsuarioUsuarioGrupo"
					' The flag is set first so the getter below does not run the join query over
					' UsuarioUsuarioGrupo.
					_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = true
					if not entity is nothing then
						Me.UsuarioGrupoCollectionViaUsuarioUsuarioGrupo.Add(CType(entity, UsuarioGrupoEntity))
					end if

			End Select
		End Sub

		''' <summary> Sets the related entity property to the entity specified.
		''' Used by prefetch path logic.</summary>
		''' <param name="relatedEntity">Entity to set as an related entity</param>
		''' <param name="fieldName">the field containing the relation between the two entities</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub SetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String)
			Select Case fieldName
				Case "ChangeLog"
					' Only the five 1:n collections are handled here, and the m:n names are
					' ignored. The alreadyFetched flag is not changed, so a later read can still
					' run the lazy query.
					_changeLog.Add(DirectCast(relatedEntity, ChangeLogEntity))
				Case "ConfigUsuario"
					_configUsuario.Add(DirectCast(relatedEntity, ConfigUsuarioEntity))
				Case "EmpresaUsuario"
					_empresaUsuario.Add(DirectCast(relatedEntity, EmpresaUsuarioEntity))
				Case "Importacion"
					_importacion.Add(DirectCast(relatedEntity, ImportacionEntity))
				Case "UsuarioUsuarioGrupo"
					_usuarioUsuarioGrupo.Add(DirectCast(relatedEntity, UsuarioUsuarioGrupoEntity))

			End Select
		End Sub

		''' <summary> Unsets the related entity property to the entity specified.
		''' Used by prefetch path logic.</summary>
		''' <param name="relatedEntity">Entity to unset as an related entity</param>
		''' <param name="fieldName">the field containing the relation between the two entities</param>
		<EditorBrowsableAttribute(EditorBrowsableState.Never)> _
		Public Overrides Sub UnsetRelatedEntity(ByVal relatedEntity As IEntity, ByVal fieldName As String, ByVal signalRelatedEntityManyToOne As Boolean)
			Select Case fieldName
				Case "ChangeLog"
					' Removal goes through the base class, passing signalRelatedEntityManyToOne
					' on. Names other than the five 1:n members do nothing.
					MyBase.PerformRelatedEntityRemoval(_changeLog, relatedEntity, signalRelatedEntityManyToOne)
				Case "ConfigUsuario"
					MyBase.PerformRelatedEntityRemoval(_configUsuario, relatedEntity, signalRelatedEntityManyToOne)
				Case "EmpresaUsuario"
					MyBase.PerformRelatedEntityRemoval(_empresaUsuario, relatedEntity, signalRelatedEntityManyToOne)
				Case "Importacion"
					MyBase.PerformRelatedEntityRemoval(_importacion, relatedEntity, signalRelatedEntityManyToOne)
				Case "UsuarioUsuarioGrupo"
					MyBase.PerformRelatedEntityRemoval(_usuarioUsuarioGrupo, relatedEntity, signalRelatedEntityManyToOne)
			End Select
		End Sub

		''' <summary>Gets a collection of all entities which depend on this entity to exist. E.g. EmployeeEntity has an SFK to a CompanyEntity instance, so the
		''' EmployeeEntity instance depends on the CompanyEntity instance to be saved before the EmployeeEntity can be saved.</summary>
		''' <returns></returns>
		Public Overrides Function GetDependingRelatedEntities() As List(Of IEntity)
			' This list is always empty. The class holds no single related entity, so nothing has
			' to be saved before a user.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()

			Return toReturn
		End Function

		''' <summary>Gets a collection of all entities which are depending on this entity. E.g. if this entity is a CustomerEntity, the related OrderEntity instances
		''' depend on this CustomerEntity instance as they contain an SFK to this entity.</summary>
		''' <returns></returns>
		Public Overrides Function GetDependentRelatedEntities() As List(Of IEntity)
			' This list is always empty. The five 1:n collections are reported through
			' GetMemberEntityCollections.
			Dim toReturn As List(Of IEntity) = New List(Of IEntity)()

			Return toReturn
		End Function


		''' <summary>Gets a list with all the EntityCollections which are members of the current entity instance.</summary>
		''' <returns> List with all the entity collections which are a member of this instance.</returns>
		Public Overrides Function GetMemberEntityCollections() As List(Of IEntityCollection)
			Dim toReturn As List(Of IEntityCollection) = New List(Of IEntityCollection)()
			' Only the five 1:n collections are listed. The m:n collections are filled through
			' joins and are not included.
			toReturn.Add(_changeLog)
			toReturn.Add(_configUsuario)
			toReturn.Add(_empresaUsuario)
			toReturn.Add(_importacion)
			toReturn.Add(_usuarioUsuarioGrupo)
			return toReturn
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key.</summary>
		''' <param name="idusuario"></param>
		''' <returns>True if succesful, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32) As Boolean
			' The overloads pass Nothing for the options they do not take and end in Fetch.
			return FetchUsingPK(idusuario, nothing, nothing, nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key. Also fetches the related entities specified by the prefetchPathToUse object.</summary>
		''' <param name="idusuario"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the path set globally.</param>
		''' <returns>True if succesful, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath) As Boolean
			return FetchUsingPK(idusuario, prefetchPathToUse, nothing, nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key. Also fetches the related entities specified by the prefetchPathToUse object.
		''' Uses the Transaction specified to fetch the contents inside a database transaction.</summary>
		''' <param name="idusuario"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the path set globally.</param>
		''' <param name="contextToUse">Context to use for any transaction in the action open by this entity</param>
		''' <returns>True if succesful, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context) As Boolean
			return Fetch(idusuario, prefetchPathToUse, contextToUse, nothing)
		End Function

		''' <summary>Fetches the contents of this entity from the persistent storage using the primary key. Also fetches the related entities specified by the prefetchPathToUse object.
		''' Uses the Transaction specified to fetch the contents inside a database transaction.</summary>
		''' <param name="idusuario"></param>
		''' <param name="prefetchPathToUse">The prefetch path to use, overruling the path set globally.</param>
		''' <param name="contextToUse">Context to use for any transaction in the action open by this entity</param>
		''' <param name="excludedIncludedFields">The excluded included fields object to use for this fetch. Can be Nothing.</param>
		''' <returns>True if succesful, false otherwise</returns>
		Public Function FetchUsingPK(ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			return Fetch(idusuario, prefetchPathToUse, contextToUse, excludedIncludedFields)
		End Function

		''' <summary>Refetches this entity from the persistent storage</summary>
		''' <returns>True if succesful, false otherwise.</returns>
		Public Overrides Function Refetch() As Boolean
			' This reloads the fields by the current Idusuario with no prefetch path. It returns
			' False when no row has that key. Related collections that are already loaded keep
			' their contents and their flags. To reload them, set the matching AlreadyFetched
			' property to False or call GetMulti with forceFetch True.
			return Fetch(Me.Idusuario, nothing, nothing, nothing)
		End Function


		''' <summary> Tests whether the original value of the field is null</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if the field's original value is null, false otherwise</returns>
		Public Function TestOriginalFieldValueForNull(ByVal fieldIndex As UsuarioFieldIndex) As Boolean
			' This reads the field's IsNull flag. TestCurrentFieldValueForNull below checks the
			' current value instead.
			Return CBool(Fields(CInt(fieldIndex)).IsNull)
		End Function

		''' <summary> Tests whether the current value of the field is null</summary>
		''' <param name="fieldIndex">Index of the field to test</param>
		''' <returns>true if the field's current value is null, false otherwise</returns>
		Public Function TestCurrentFieldValueForNull(ByVal fieldIndex As UsuarioFieldIndex) As Boolean
			Return CheckIfCurrentFieldValueIsNull(CInt(fieldIndex))
		End Function

		''' <summary>Retrieves all relations this entity has with other entities.</summary>
		''' <returns>List of IRelation instances which model the relationships with other entities this entity has</returns>
		Public Overrides Function GetAllRelations() As List(Of IEntityRelation)
			Return (New UsuarioRelations).GetAllRelations()
		End Function

		''' <summary>Retrieves all related entities of type 'ChangeLogEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiChangeLog(ByVal forceFetch As Boolean) As ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse, Nothing)
		End Function


		''' <summary>Retrieves all related entities of type 'ChangeLogEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ChangeLogEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ChangeLogCollection
			Return GetMultiChangeLog(forceFetch, _changeLog.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ChangeLogEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ChangeLogCollection
			' Or does not short-circuit here, but all three operands are plain Booleans. The query
			' runs when nothing has been loaded yet, when forceFetch is True, or when
			' AlwaysFetchChangeLog is set. It never runs while the entity is being serialized,
			' deserialized or shown in a designer, so those phases see only what is already in
			' memory.
			If ( not _alreadyFetchedChangeLog Or forceFetch Or _alwaysFetchChangeLog) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				' The collection joins this entity's transaction so its query runs inside that
				' transaction. This check is done only once per collection.
				If Me.ParticipatesInTransaction AndAlso Not _changeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_changeLog)
				End If
				' With forceFetch False the collection is not cleared first. Entities already in
				' it, for example ones added but not yet saved, stay, and the fetched rows are
				' added. With forceFetch True the collection is reloaded from empty.
				_changeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_changeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me fills the argument slot for the Usuario relation, which limits rows to this
				' user's Idusuario. The Nothing slots put no limit on the other relations. Filter,
				' when given, is applied on top.
				_changeLog.GetMultiManyToOne(nothing, nothing, nothing, Me, Filter)
				' This resets the setting so a later direct GetMulti on this collection clears it
				' as usual.
				_changeLog.SuppressClearInGetMulti=False
				' This line is reached only if the query returned. If the query throws, the flag
				' stays False and the next read tries again.
				_alreadyFetchedChangeLog = True
			End If
			return _changeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ChangeLog'. These settings will be taken into account
		''' when the property ChangeLog is requested or GetMultiChangeLog is called. </summary>
		Public Overridable Sub SetCollectionParametersChangeLog(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_changeLog.SortClauses=sortClauses
			' This takes effect on the next fetch only. Entities already loaded are not re-sorted
			' or trimmed.
			_changeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'ConfigUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiConfigUsuario(ByVal forceFetch As Boolean) As ConfigUsuarioCollection
			Return GetMultiConfigUsuario(forceFetch, _configUsuario.EntityFactoryToUse, Nothing)
		End Function


		''' <summary>Retrieves all related entities of type 'ConfigUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiConfigUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ConfigUsuarioCollection
			Return GetMultiConfigUsuario(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ConfigUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiConfigUsuario(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ConfigUsuarioCollection
			Return GetMultiConfigUsuario(forceFetch, _configUsuario.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ConfigUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiConfigUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ConfigUsuarioCollection
			If ( not _alreadyFetchedConfigUsuario Or forceFetch Or _alwaysFetchConfigUsuario) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _configUsuario.ParticipatesInTransaction Then
					Me.Transaction.Add(_configUsuario)
				End If
				' As for ChangeLog, entities already in the collection are kept unless forceFetch
				' is True.
				_configUsuario.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_configUsuario.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me is the only relation argument here. The order of relation slots differs per
				' collection and must follow that collection's GetMultiManyToOne.
				_configUsuario.GetMultiManyToOne(Me, Filter)
				_configUsuario.SuppressClearInGetMulti=False
				' This line is reached only if the query returned. A thrown query leaves the flag
				' False.
				_alreadyFetchedConfigUsuario = True
			End If
			return _configUsuario
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ConfigUsuario'. These settings will be taken into account
		''' when the property ConfigUsuario is requested or GetMultiConfigUsuario is called. </summary>
		Public Overridable Sub SetCollectionParametersConfigUsuario(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_configUsuario.SortClauses=sortClauses
			' This takes effect on the next fetch of ConfigUsuario only.
			_configUsuario.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'EmpresaUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean) As EmpresaUsuarioCollection
			Return GetMultiEmpresaUsuario(forceFetch, _empresaUsuario.EntityFactoryToUse, Nothing)
		End Function


		''' <summary>Retrieves all related entities of type 'EmpresaUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaUsuarioCollection
			Return GetMultiEmpresaUsuario(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As EmpresaUsuarioCollection
			Return GetMultiEmpresaUsuario(forceFetch, _empresaUsuario.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaUsuarioEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiEmpresaUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As EmpresaUsuarioCollection
			If ( not _alreadyFetchedEmpresaUsuario Or forceFetch Or _alwaysFetchEmpresaUsuario) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaUsuario.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaUsuario)
				End If
				' Existing entities are kept unless forceFetch is True.
				_empresaUsuario.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaUsuario.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me goes in the second slot. The first slot is left Nothing, so the other
				' relation is not restricted.
				_empresaUsuario.GetMultiManyToOne(nothing, Me, Filter)
				_empresaUsuario.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaUsuario = True
			End If
			return _empresaUsuario
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaUsuario'. These settings will be taken into account
		''' when the property EmpresaUsuario is requested or GetMultiEmpresaUsuario is called. </summary>
		Public Overridable Sub SetCollectionParametersEmpresaUsuario(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_empresaUsuario.SortClauses=sortClauses
			_empresaUsuario.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean) As ImportacionCollection
			Return GetMultiImportacion(forceFetch, _importacion.EntityFactoryToUse, Nothing)
		End Function


		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ImportacionCollection
			Return GetMultiImportacion(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As ImportacionCollection
			Return GetMultiImportacion(forceFetch, _importacion.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As ImportacionCollection
			If ( not _alreadyFetchedImportacion Or forceFetch Or _alwaysFetchImportacion) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _importacion.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacion)
				End If
				_importacion.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_importacion.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me goes in the third slot. The two Nothing slots before it leave the other
				' relations unrestricted.
				_importacion.GetMultiManyToOne(nothing, nothing, Me, Filter)
				_importacion.SuppressClearInGetMulti=False
				_alreadyFetchedImportacion = True
			End If
			return _importacion
		End Function

		''' <summary> Sets the collection parameters for the collection for 'Importacion'. These settings will be taken into account
		''' when the property Importacion is requested or GetMultiImportacion is called. </summary>
		Public Overridable Sub SetCollectionParametersImportacion(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_importacion.SortClauses=sortClauses
			_importacion.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		
		''' <summary>Retrieves all related entities of type 'UsuarioUsuarioGrupoEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean) As UsuarioUsuarioGrupoCollection
			Return GetMultiUsuarioUsuarioGrupo(forceFetch, _usuarioUsuarioGrupo.EntityFactoryToUse, Nothing)
		End Function


		''' <summary>Retrieves all related entities of type 'UsuarioUsuarioGrupoEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioUsuarioGrupoCollection
			Return GetMultiUsuarioUsuarioGrupo(forceFetch, entityFactoryToUse, Nothing)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioUsuarioGrupoEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal Filter As IPredicateExpression) As UsuarioUsuarioGrupoCollection
			Return GetMultiUsuarioUsuarioGrupo(forceFetch, _usuarioUsuarioGrupo.EntityFactoryToUse, Filter)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioUsuarioGrupoEntity' using a relation of type '1:n'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory, ByVal Filter As IPredicateExpression) As UsuarioUsuarioGrupoCollection
			If ( not _alreadyFetchedUsuarioUsuarioGrupo Or forceFetch Or _alwaysFetchUsuarioUsuarioGrupo) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _usuarioUsuarioGrupo.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioUsuarioGrupo)
				End If
				_usuarioUsuarioGrupo.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioUsuarioGrupo.EntityFactoryToUse = entityFactoryToUse
				End If
				' Me goes in the first slot, and the Nothing in the second slot leaves the group
				' relation unrestricted.
				_usuarioUsuarioGrupo.GetMultiManyToOne(Me, nothing, Filter)
				_usuarioUsuarioGrupo.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioUsuarioGrupo = True
			End If
			return _usuarioUsuarioGrupo
		End Function

		''' <summary> Sets the collection parameters for the collection for 'UsuarioUsuarioGrupo'. These settings will be taken into account
		''' when the property UsuarioUsuarioGrupo is requested or GetMultiUsuarioUsuarioGrupo is called. </summary>
		Public Overridable Sub SetCollectionParametersUsuarioUsuarioGrupo(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_usuarioUsuarioGrupo.SortClauses=sortClauses
			_usuarioUsuarioGrupo.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub
		

		''' <summary>Retrieves all related entities of type 'ChangeLogAccionTipoEntity' using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiChangeLogAccionTipoCollectionViaChangeLog(ByVal forceFetch As Boolean) As ChangeLogAccionTipoCollection
			Return GetMultiChangeLogAccionTipoCollectionViaChangeLog(forceFetch, _changeLogAccionTipoCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ChangeLogAccionTipoEntity' using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiChangeLogAccionTipoCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ChangeLogAccionTipoCollection
			If ( not _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog Or forceFetch Or _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _changeLogAccionTipoCollectionViaChangeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_changeLogAccionTipoCollectionViaChangeLog)
				End If
				Dim filter as new PredicateExpression()
				' The alias must equal the start alias "UsuarioEntity__" used in
				' GetRelationsForField. Otherwise the predicate refers to a table that is not in
				' the join. With Idusuario 7, the query returns the ChangeLogAccionTipo rows
				' reached through ChangeLog rows whose Idusuario is 7.
				filter.Add(new FieldCompareValuePredicate(UsuarioFields.Idusuario, ComparisonOperator.Equal, Idusuario, "UsuarioEntity__" ))
				_changeLogAccionTipoCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_changeLogAccionTipoCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				' The relations come from GetRelationsForField under the same name string. A
				' mismatched name gives an empty relation set, and the join is lost.
				_changeLogAccionTipoCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("ChangeLogAccionTipoCollectionViaChangeLog"))
				_changeLogAccionTipoCollectionViaChangeLog.SuppressClearInGetMulti=False
				_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = True
			End If
			return _changeLogAccionTipoCollectionViaChangeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ChangeLogAccionTipoCollectionViaChangeLog'. These settings will be
		''' taken into account when the property ChangeLogAccionTipoCollectionViaChangeLog is requested or GetMultiChangeLogAccionTipoCollectionViaChangeLog is called. </summary>
		Public Overridable Sub SetCollectionParametersChangeLogAccionTipoCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_changeLogAccionTipoCollectionViaChangeLog.SortClauses=sortClauses
			' This takes effect on the next join fetch only. Loaded entities are unchanged.
			_changeLogAccionTipoCollectionViaChangeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ChangeLogAreaEntity' using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiChangeLogAreaCollectionViaChangeLog(ByVal forceFetch As Boolean) As ChangeLogAreaCollection
			Return GetMultiChangeLogAreaCollectionViaChangeLog(forceFetch, _changeLogAreaCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ChangeLogAreaEntity' using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiChangeLogAreaCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ChangeLogAreaCollection
			If ( not _alreadyFetchedChangeLogAreaCollectionViaChangeLog Or forceFetch Or _alwaysFetchChangeLogAreaCollectionViaChangeLog) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _changeLogAreaCollectionViaChangeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_changeLogAreaCollectionViaChangeLog)
				End If
				Dim filter as new PredicateExpression()
				' The same alias rule applies: "UsuarioEntity__" must match the start alias of the
				' ChangeLogAreaCollectionViaChangeLog relations.
				filter.Add(new FieldCompareValuePredicate(UsuarioFields.Idusuario, ComparisonOperator.Equal, Idusuario, "UsuarioEntity__" ))
				_changeLogAreaCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_changeLogAreaCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				_changeLogAreaCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("ChangeLogAreaCollectionViaChangeLog"))
				_changeLogAreaCollectionViaChangeLog.SuppressClearInGetMulti=False
				_alreadyFetchedChangeLogAreaCollectionViaChangeLog = True
			End If
			return _changeLogAreaCollectionViaChangeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ChangeLogAreaCollectionViaChangeLog'. These settings will be
		''' taken into account when the property ChangeLogAreaCollectionViaChangeLog is requested or GetMultiChangeLogAreaCollectionViaChangeLog is called. </summary>
		Public Overridable Sub SetCollectionParametersChangeLogAreaCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_changeLogAreaCollectionViaChangeLog.SortClauses=sortClauses
			_changeLogAreaCollectionViaChangeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n', using a join over entity 'Importacion'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiEmpresaCollectionViaImportacion(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaImportacion(forceFetch, _empresaCollectionViaImportacion.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n', using a join over entity 'Importacion'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			If ( not _alreadyFetchedEmpresaCollectionViaImportacion Or forceFetch Or _alwaysFetchEmpresaCollectionViaImportacion) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaImportacion.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaImportacion)
				End If
				Dim filter as new PredicateExpression()
				' "UsuarioEntity__" must match the start alias of the
				' EmpresaCollectionViaImportacion relations. For Idusuario 7, this returns the
				' companies of the Importacion rows whose Idusuario is 7.
				filter.Add(new FieldCompareValuePredicate(UsuarioFields.Idusuario, ComparisonOperator.Equal, Idusuario, "UsuarioEntity__" ))
				_empresaCollectionViaImportacion.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaImportacion.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaImportacion.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaImportacion"))
				_empresaCollectionViaImportacion.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaImportacion = True
			End If
			return _empresaCollectionViaImportacion
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaImportacion'. These settings will be
		''' taken into account when the property EmpresaCollectionViaImportacion is requested or GetMultiEmpresaCollectionViaImportacion is called. </summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaImportacion(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_empresaCollectionViaImportacion.SortClauses=sortClauses
			_empresaCollectionViaImportacion.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n', using a join over entity 'EmpresaUsuario'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiEmpresaCollectionViaEmpresaUsuario(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaEmpresaUsuario(forceFetch, _empresaCollectionViaEmpresaUsuario.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n', using a join over entity 'EmpresaUsuario'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaEmpresaUsuario(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			If ( not _alreadyFetchedEmpresaCollectionViaEmpresaUsuario Or forceFetch Or _alwaysFetchEmpresaCollectionViaEmpresaUsuario) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaEmpresaUsuario.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaEmpresaUsuario)
				End If
				Dim filter as new PredicateExpression()
				' "UsuarioEntity__" must match the start alias of the
				' EmpresaCollectionViaEmpresaUsuario relations. The result is the companies linked
				' to this user through EmpresaUsuario.
				filter.Add(new FieldCompareValuePredicate(UsuarioFields.Idusuario, ComparisonOperator.Equal, Idusuario, "UsuarioEntity__" ))
				_empresaCollectionViaEmpresaUsuario.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaEmpresaUsuario.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaEmpresaUsuario.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaEmpresaUsuario"))
				_empresaCollectionViaEmpresaUsuario.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaEmpresaUsuario = True
			End If
			return _empresaCollectionViaEmpresaUsuario
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaEmpresaUsuario'. These settings will be
		''' taken into account when the property EmpresaCollectionViaEmpresaUsuario is requested or GetMultiEmpresaCollectionViaEmpresaUsuario is called. </summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaEmpresaUsuario(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_empresaCollectionViaEmpresaUsuario.SortClauses=sortClauses
			_empresaCollectionViaEmpresaUsuario.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiEmpresaCollectionViaChangeLog(ByVal forceFetch As Boolean) As EmpresaCollection
			Return GetMultiEmpresaCollectionViaChangeLog(forceFetch, _empresaCollectionViaChangeLog.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'EmpresaEntity' using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiEmpresaCollectionViaChangeLog(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As EmpresaCollection
			If ( not _alreadyFetchedEmpresaCollectionViaChangeLog Or forceFetch Or _alwaysFetchEmpresaCollectionViaChangeLog) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _empresaCollectionViaChangeLog.ParticipatesInTransaction Then
					Me.Transaction.Add(_empresaCollectionViaChangeLog)
				End If
				Dim filter as new PredicateExpression()
				' "UsuarioEntity__" must match the start alias of the
				' EmpresaCollectionViaChangeLog relations.
				filter.Add(new FieldCompareValuePredicate(UsuarioFields.Idusuario, ComparisonOperator.Equal, Idusuario, "UsuarioEntity__" ))
				_empresaCollectionViaChangeLog.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_empresaCollectionViaChangeLog.EntityFactoryToUse = entityFactoryToUse
				End If
				_empresaCollectionViaChangeLog.GetMulti(filter, GetRelationsForField("EmpresaCollectionViaChangeLog"))
				_empresaCollectionViaChangeLog.SuppressClearInGetMulti=False
				_alreadyFetchedEmpresaCollectionViaChangeLog = True
			End If
			return _empresaCollectionViaChangeLog
		End Function

		''' <summary> Sets the collection parameters for the collection for 'EmpresaCollectionViaChangeLog'. These settings will be
		''' taken into account when the property EmpresaCollectionViaChangeLog is requested or GetMultiEmpresaCollectionViaChangeLog is called. </summary>
		Public Overridable Sub SetCollectionParametersEmpresaCollectionViaChangeLog(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_empresaCollectionViaChangeLog.SortClauses=sortClauses
			_empresaCollectionViaChangeLog.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'ImportacionAplicacionEntity' using a relation of type 'm:n', using a join over entity 'Importacion'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiImportacionAplicacionCollectionViaImportacion(ByVal forceFetch As Boolean) As ImportacionAplicacionCollection
			Return GetMultiImportacionAplicacionCollectionViaImportacion(forceFetch, _importacionAplicacionCollectionViaImportacion.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'ImportacionAplicacionEntity' using a relation of type 'm:n', using a join over entity 'Importacion'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiImportacionAplicacionCollectionViaImportacion(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As ImportacionAplicacionCollection
			If ( not _alreadyFetchedImportacionAplicacionCollectionViaImportacion Or forceFetch Or _alwaysFetchImportacionAplicacionCollectionViaImportacion) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _importacionAplicacionCollectionViaImportacion.ParticipatesInTransaction Then
					Me.Transaction.Add(_importacionAplicacionCollectionViaImportacion)
				End If
				Dim filter as new PredicateExpression()
				' "UsuarioEntity__" must match the start alias of the
				' ImportacionAplicacionCollectionViaImportacion relations.
				filter.Add(new FieldCompareValuePredicate(UsuarioFields.Idusuario, ComparisonOperator.Equal, Idusuario, "UsuarioEntity__" ))
				_importacionAplicacionCollectionViaImportacion.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_importacionAplicacionCollectionViaImportacion.EntityFactoryToUse = entityFactoryToUse
				End If
				_importacionAplicacionCollectionViaImportacion.GetMulti(filter, GetRelationsForField("ImportacionAplicacionCollectionViaImportacion"))
				_importacionAplicacionCollectionViaImportacion.SuppressClearInGetMulti=False
				_alreadyFetchedImportacionAplicacionCollectionViaImportacion = True
			End If
			return _importacionAplicacionCollectionViaImportacion
		End Function

		''' <summary> Sets the collection parameters for the collection for 'ImportacionAplicacionCollectionViaImportacion'. These settings will be
		''' taken into account when the property ImportacionAplicacionCollectionViaImportacion is requested or GetMultiImportacionAplicacionCollectionViaImportacion is called. </summary>
		Public Overridable Sub SetCollectionParametersImportacionAplicacionCollectionViaImportacion(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_importacionAplicacionCollectionViaImportacion.SortClauses=sortClauses
			_importacionAplicacionCollectionViaImportacion.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub

		''' <summary>Retrieves all related entities of type 'UsuarioGrupoEntity' using a relation of type 'm:n', using a join over entity 'UsuarioUsuarioGrupo'</summary>
		''' <returns>A collection of related entities</returns>
		Public Function GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(ByVal forceFetch As Boolean) As UsuarioGrupoCollection
			Return GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(forceFetch, _usuarioGrupoCollectionViaUsuarioUsuarioGrupo.EntityFactoryToUse)
		End Function

		''' <summary>Retrieves all related entities of type 'UsuarioGrupoEntity' using a relation of type 'm:n', using a join over entity 'UsuarioUsuarioGrupo'</summary>
		''' <returns>A collection of related entities</returns>
		Public Overridable Function GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(ByVal forceFetch As Boolean, ByVal entityFactoryToUse As IEntityFactory) As UsuarioGrupoCollection
			If ( not _alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo Or forceFetch Or _alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo) AndAlso not Me.IsSerializing AndAlso not Me.IsDeserializing AndAlso not Me.InDesignMode Then
				If Me.ParticipatesInTransaction AndAlso Not _usuarioGrupoCollectionViaUsuarioUsuarioGrupo.ParticipatesInTransaction Then
					Me.Transaction.Add(_usuarioGrupoCollectionViaUsuarioUsuarioGrupo)
				End If
				Dim filter as new PredicateExpression()
				' "UsuarioEntity__" must match the start alias of the
				' UsuarioGrupoCollectionViaUsuarioUsuarioGrupo relations. The result is the groups
				' linked to this user through UsuarioUsuarioGrupo.
				filter.Add(new FieldCompareValuePredicate(UsuarioFields.Idusuario, ComparisonOperator.Equal, Idusuario, "UsuarioEntity__" ))
				_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.SuppressClearInGetMulti = Not forceFetch
				If entityFactoryToUse IsNot Nothing Then
					_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.EntityFactoryToUse = entityFactoryToUse
				End If
				_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.GetMulti(filter, GetRelationsForField("UsuarioGrupoCollectionViaUsuarioUsuarioGrupo"))
				_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.SuppressClearInGetMulti=False
				_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = True
			End If
			return _usuarioGrupoCollectionViaUsuarioUsuarioGrupo
		End Function

		''' <summary> Sets the collection parameters for the collection for 'UsuarioGrupoCollectionViaUsuarioUsuarioGrupo'. These settings will be
		''' taken into account when the property UsuarioGrupoCollectionViaUsuarioUsuarioGrupo is requested or GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo is called. </summary>
		Public Overridable Sub SetCollectionParametersUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(ByVal maxNumberOfItemsToReturn As Int64, ByVal sortClauses As ISortExpression)
			' set the collection parameters 
			_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.SortClauses=sortClauses
			_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.MaxNumberOfItemsToReturn=maxNumberOfItemsToReturn
		End Sub


		Protected Overrides Sub AddInternalsToContext()
			' The collections get the entity's active context so the entities they fetch share it
			' with this user. All twelve collections must be listed, including the m:n ones.
			_changeLog.ActiveContext = Me.ActiveContext
			_configUsuario.ActiveContext = Me.ActiveContext
			_empresaUsuario.ActiveContext = Me.ActiveContext
			_importacion.ActiveContext = Me.ActiveContext
			_usuarioUsuarioGrupo.ActiveContext = Me.ActiveContext
			_changeLogAccionTipoCollectionViaChangeLog.ActiveContext = Me.ActiveContext
			_changeLogAreaCollectionViaChangeLog.ActiveContext = Me.ActiveContext
			_empresaCollectionViaImportacion.ActiveContext = Me.ActiveContext
			_empresaCollectionViaEmpresaUsuario.ActiveContext = Me.ActiveContext
			_empresaCollectionViaChangeLog.ActiveContext = Me.ActiveContext
			_importacionAplicacionCollectionViaImportacion.ActiveContext = Me.ActiveContext
			_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.ActiveContext = Me.ActiveContext
		End Sub
		
		''' <summary>Performs the insert of the entity in the persistent storage.</summary>
		Protected Overrides Function InsertEntity() As Boolean
			Dim dao As UsuarioDAO = CType(CreateDAOInstance(), UsuarioDAO)
			' The insert runs with Me.Fields inside this entity's transaction.
			Return dao.AddNew(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Performs the update of the entity in the persistent storage.</summary>
		''' <returns></returns>
		Protected Overrides Function UpdateEntity() As Boolean
			Dim dao As UsuarioDAO = CType(CreateDAOInstance(), UsuarioDAO)
			return dao.UpdateExisting(Me.Fields, Me.Transaction)
		End Function

		''' <summary>Performs the update of the entity in the persistent storage.</summary>
		''' <param name="updateRestriction">Predicate expression which defines the filter for the update query</param>
		Protected Overrides Function UpdateEntity(ByVal updateRestriction As IPredicate) As Boolean
			Dim dao As UsuarioDAO = CType(CreateDAOInstance(), UsuarioDAO)
			' The update applies only if the row also matches updateRestriction.
			Return dao.UpdateExisting(Me.Fields, Me.Transaction, updateRestriction)
		End Function

		''' <summary>CTor which initializes the entity as new entity and which is empty.</summary>
		''' <param name="validatorToUse">The custom validator object which will be attached to the entity for validation logic.</param>
		Protected Overridable Sub InitClassEmpty(validatorToUse As IValidator)		
			' OnInitializing runs first, then the fields, IsNew and validator are set, then the
			' collections are created. This way InitClassMembers and OnInitClassMembersComplete
			' see a complete field set.
			OnInitializing()
			Me.Fields = CreateFields()
			' A fresh instance stays new until it is saved, so saving inserts rather than updates.
			Me.IsNew = true
			Me.Validator = validatorToUse
			InitClassMembers()
			
			' __LLBLGENPRO_USER_CODE_REGION_START InitClassEmpty
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Creates the fields collection for this class</summary>
		''' <returns></returns>
		Protected Overridable Function CreateFields() As IEntityFields
			' The field set is built from the Usuario entity type.
			Return EntityFieldsFactory.CreateEntityFieldsObject(CysaTo.EntityType.UsuarioEntity)
		End Function

		''' <summary>Creates a new ITransaction instance.</summary>
		''' <param name="levelOfIsolation">Desired level of isolation</param>
		''' <param name="name">Name of the transaction</param>
		Protected Overrides Function CreateTransaction(levelOfIsolation As System.Data.IsolationLevel, name As String) As ITransaction
			Return new Transaction(levelOfIsolation, name)
		End Function
		
		''' <summary>Creates a new type default value provider instance.</summary>
		Protected Overrides Function CreateTypeDefaultValueProvider() As ITypeDefaultValue
			Return new TypeDefaultValue()
		End Function

		''' <summary>Gets all related data objects, regardless of their types</summary>
		''' <returns>Dictionary with per name of the collection (propertyname) the related referenced entity or entity collection.</returns>
		Public Overrides Function GetRelatedData() As Dictionary(Of String, Object)
			Dim toReturn As Dictionary(Of String, Object) = New Dictionary(Of String, Object)()
			' The keys are the property names, the same strings as in MemberNames.
			toReturn.Add("ChangeLog", _changeLog)
			toReturn.Add("ConfigUsuario", _configUsuario)
			toReturn.Add("EmpresaUsuario", _empresaUsuario)
			toReturn.Add("Importacion", _importacion)
			toReturn.Add("UsuarioUsuarioGrupo", _usuarioUsuarioGrupo)
			toReturn.Add("ChangeLogAccionTipoCollectionViaChangeLog", _changeLogAccionTipoCollectionViaChangeLog)
			toReturn.Add("ChangeLogAreaCollectionViaChangeLog", _changeLogAreaCollectionViaChangeLog)
			toReturn.Add("EmpresaCollectionViaImportacion", _empresaCollectionViaImportacion)
			toReturn.Add("EmpresaCollectionViaEmpresaUsuario", _empresaCollectionViaEmpresaUsuario)
			toReturn.Add("EmpresaCollectionViaChangeLog", _empresaCollectionViaChangeLog)
			toReturn.Add("ImportacionAplicacionCollectionViaImportacion", _importacionAplicacionCollectionViaImportacion)
			toReturn.Add("UsuarioGrupoCollectionViaUsuarioUsuarioGrupo", _usuarioGrupoCollectionViaUsuarioUsuarioGrupo)
			Return toReturn
		End Function

		''' <summary>CTor which will initialize the entity using an entity validator.</summary>
		''' <param name="idusuario"></param>
		''' <param name="validator">The validator object for this UsuarioEntity</param>
		''' <param name="prefetchPathToUse">The prefetch path to use for this fetch</param>
		Protected Overridable Sub InitClassFetch(ByVal idusuario As System.Int32, ByVal validator As IValidator, ByVal prefetchPathToUse As IPrefetchPath)
			' The collections are created before the fetch, so a prefetch path can add related
			' entities into them during Fetch.
			OnInitializing()
			Me.Validator = validator
			InitClassMembers()
			Me.Fields = CreateFields()

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetchStart
			' __LLBLGENPRO_USER_CODE_REGION_END

			Dim wasSuccesful As Boolean = Fetch(idusuario, prefetchPathToUse, nothing, nothing)
			' A missing row does not throw. The constructor leaves IsNew True, so callers must
			' check IsNew to tell whether the user exists.
			Me.IsNew = not(wasSuccesful)

			' __LLBLGENPRO_USER_CODE_REGION_START InitClassFetchEnd
			' __LLBLGENPRO_USER_CODE_REGION_END

			OnInitialized()
		End Sub

		''' <summary>Initializes the class by loading the members needed for this class</summary>
		Private Sub InitClassMembers()
			' Each 1:n collection is tied to this entity under the name "Usuario", so entities
			' added to it are linked back to this user. The m:n collections below are not tied to
			' a containing entity.
			_changeLog = New ChangeLogCollection(New ChangeLogEntityFactory())
			_changeLog.SetContainingEntityInfo(Me, "Usuario")
			_alwaysFetchChangeLog = False
			_alreadyFetchedChangeLog = False
			_configUsuario = New ConfigUsuarioCollection(New ConfigUsuarioEntityFactory())
			_configUsuario.SetContainingEntityInfo(Me, "Usuario")
			_alwaysFetchConfigUsuario = False
			_alreadyFetchedConfigUsuario = False
			_empresaUsuario = New EmpresaUsuarioCollection(New EmpresaUsuarioEntityFactory())
			_empresaUsuario.SetContainingEntityInfo(Me, "Usuario")
			_alwaysFetchEmpresaUsuario = False
			_alreadyFetchedEmpresaUsuario = False
			_importacion = New ImportacionCollection(New ImportacionEntityFactory())
			_importacion.SetContainingEntityInfo(Me, "Usuario")
			_alwaysFetchImportacion = False
			_alreadyFetchedImportacion = False
			_usuarioUsuarioGrupo = New UsuarioUsuarioGrupoCollection(New UsuarioUsuarioGrupoEntityFactory())
			_usuarioUsuarioGrupo.SetContainingEntityInfo(Me, "Usuario")
			_alwaysFetchUsuarioUsuarioGrupo = False
			_alreadyFetchedUsuarioUsuarioGrupo = False
			' The m:n collections start empty and unfetched. They are filled only through their
			' GetMulti methods or a prefetch path.
			_changeLogAccionTipoCollectionViaChangeLog = New ChangeLogAccionTipoCollection(New ChangeLogAccionTipoEntityFactory())
			_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = False
			_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = False
			_changeLogAreaCollectionViaChangeLog = New ChangeLogAreaCollection(New ChangeLogAreaEntityFactory())
			_alwaysFetchChangeLogAreaCollectionViaChangeLog = False
			_alreadyFetchedChangeLogAreaCollectionViaChangeLog = False
			_empresaCollectionViaImportacion = New EmpresaCollection(New EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaImportacion = False
			_alreadyFetchedEmpresaCollectionViaImportacion = False
			_empresaCollectionViaEmpresaUsuario = New EmpresaCollection(New EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaEmpresaUsuario = False
			_alreadyFetchedEmpresaCollectionViaEmpresaUsuario = False
			_empresaCollectionViaChangeLog = New EmpresaCollection(New EmpresaEntityFactory())
			_alwaysFetchEmpresaCollectionViaChangeLog = False
			_alreadyFetchedEmpresaCollectionViaChangeLog = False
			_importacionAplicacionCollectionViaImportacion = New ImportacionAplicacionCollection(New ImportacionAplicacionEntityFactory())
			_alwaysFetchImportacionAplicacionCollectionViaImportacion = False
			_alreadyFetchedImportacionAplicacionCollectionViaImportacion = False
			_usuarioGrupoCollectionViaUsuarioUsuarioGrupo = New UsuarioGrupoCollection(New UsuarioGrupoEntityFactory())
			_alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = False
			_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = False


			' This runs after every collection exists, so injected members can use them.
			' OnInitClassMembersComplete is the last step.
			PerformDependencyInjection()
			
			OnInitClassMembersComplete()				
		End Sub

		''' <summary>Sets up the custom property hashtables. </summary>
		Private Shared Sub SetupCustomPropertyHashtables()
			' This runs once, from the shared constructor, before any instance exists. Every field
			' gets an empty dictionary. The keys must match the field property names of this
			' class.
			_customProperties = New Dictionary(Of String, String)()
			_fieldsCustomProperties = New Dictionary(Of String, Dictionary(Of String, String))()
			Dim fieldHashtable As Dictionary(Of String, String) = nothing
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("Idusuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NombreUsuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("InicialesUsuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("ContrasenaUsuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EmailUsuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("IdiomaUsuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("NotasUsuario", fieldHashtable)
			fieldHashtable = New Dictionary(Of String, String)()
			_fieldsCustomProperties.Add("EsBorradoUsuario", fieldHashtable)
		End Sub
		
		''' <summary>Fetches the contents of this entity from the persistent storage</summary>
		''' <param name="idusuario"></param>
		''' <param name="prefetchPathToUse"></param>
		''' <param name="contextToUse"></param>
		''' <param name="excludedIncludedFields"></param>
		''' <returns></returns>
		Private Function Fetch(ByVal idusuario As System.Int32, ByVal prefetchPathToUse As IPrefetchPath, ByVal contextToUse As Context, ByVal excludedIncludedFields As ExcludeIncludeFieldsList) As Boolean
			Try
				' OnFetchComplete sits in the Finally block, so it runs even when the fetch
				' throws. OnFetch and OnFetchComplete therefore always come in pairs.
				OnFetch()
				
				Dim dao As IDao = CreateDAOInstance()

				' __LLBLGENPRO_USER_CODE_REGION_START FetchPreConditions
				' __LLBLGENPRO_USER_CODE_REGION_END

				Me.Fields(CInt(UsuarioFieldIndex.Idusuario)).ForcedCurrentValueWrite(idusuario)

				' The primary key was written just before with ForcedCurrentValueWrite, which sets
				' it without the normal change checks. FetchExisting then reads the row with that
				' key, together with any prefetch path.
				dao.FetchExisting(Me, Me.Transaction, prefetchPathToUse, contextToUse, excludedIncludedFields)

				' Success is judged by the field state, not by an exception. If no row has the
				' key, the state is not Fetched and the method returns False.
				Dim wasSuccesful As Boolean = (Fields.State = EntityState.Fetched)

				' __LLBLGENPRO_USER_CODE_REGION_START FetchPostConditions
				' __LLBLGENPRO_USER_CODE_REGION_END

				return wasSuccesful
			Finally
				OnFetchComplete()
			End Try
		End Function

		''' <summary>Creates a new DAO instance so code which is in the base class can still use the proper DAO object.</summary>
		''' <returns></returns>
		Protected Overrides Function CreateDAOInstance() As IDao
		    Return DAOFactory.CreateUsuarioDAO()
		End Function

		''' <summary>Creates a new instance of the factory related to this entity</summary>
		''' <returns></returns>
		Protected Overrides Function CreateEntityFactory() As IEntityFactory
			Return New UsuarioEntityFactory
		End Function

		''' <summary>Gets the singleton of the Relations object which holds all relations of this entity.</summary>
		Public Shared ReadOnly Property Relations() As UsuarioRelations
			Get
				' Each access builds a new UsuarioRelations instance.
				Return New UsuarioRelations()
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'ChangeLogEntity', using a relation of type '1:n'</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLog() As IPrefetchPathElement
			Get
				' 32 is this entity's type value, the same number that LLBLGenProEntityTypeValue
				' returns. The relation is the single entry GetRelationsForField returns for
				' "ChangeLog". Indexing with (0) fails if that name no longer matches a Case.
				Return New PrefetchPathElement(New ChangeLogCollection(),CType(GetRelationsForField("ChangeLog")(0),IEntityRelation),
					32, 7, 0, Nothing, Nothing, Nothing, "ChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'ConfigUsuarioEntity', using a relation of type '1:n'</summary>
		Public Shared ReadOnly Property PrefetchPathConfigUsuario() As IPrefetchPathElement
			Get
				' (0) takes the single relation GetRelationsForField returns for "ConfigUsuario".
				' The name must match its Case label.
				Return New PrefetchPathElement(New ConfigUsuarioCollection(),CType(GetRelationsForField("ConfigUsuario")(0),IEntityRelation),
					32, 15, 0, Nothing, Nothing, Nothing, "ConfigUsuario", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'EmpresaUsuarioEntity', using a relation of type '1:n'</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaUsuario() As IPrefetchPathElement
			Get
				' (0) takes the single relation for "EmpresaUsuario". The name must match its Case
				' label.
				Return New PrefetchPathElement(New EmpresaUsuarioCollection(),CType(GetRelationsForField("EmpresaUsuario")(0),IEntityRelation),
					32, 18, 0, Nothing, Nothing, Nothing, "EmpresaUsuario", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'ImportacionEntity', using a relation of type '1:n'</summary>
		Public Shared ReadOnly Property PrefetchPathImportacion() As IPrefetchPathElement
			Get
				' (0) takes the single relation for "Importacion". The name must match its Case
				' label.
				Return New PrefetchPathElement(New ImportacionCollection(),CType(GetRelationsForField("Importacion")(0),IEntityRelation),
					32, 23, 0, Nothing, Nothing, Nothing, "Importacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'UsuarioUsuarioGrupoEntity', using a relation of type '1:n'</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioUsuarioGrupo() As IPrefetchPathElement
			Get
				' (0) takes the single relation for "UsuarioUsuarioGrupo". The name must match its
				' Case label.
				Return New PrefetchPathElement(New UsuarioUsuarioGrupoCollection(),CType(GetRelationsForField("UsuarioUsuarioGrupo")(0),IEntityRelation),
					32, 46, 0, Nothing, Nothing, Nothing, "UsuarioUsuarioGrupo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'ChangeLogAccionTipoEntity', using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLogAccionTipoCollectionViaChangeLog() As IPrefetchPathElement
			Get
				' The end alias of the first-hop relation is set to "ChangeLog_", the intermediate
				' alias GetRelationsForField uses for this member. This makes the prefetch join
				' line up with the m:n relations passed below.
				dim relationToModify as IEntityRelation = Relations.ChangeLogEntityUsingIdusuario
				relationToModify.SetAliases(String.Empty, "ChangeLog_")

				Return New PrefetchPathElement(New ChangeLogAccionTipoCollection(),relationToModify,
					32, 8, 0, Nothing, Nothing, GetRelationsForField("ChangeLogAccionTipoCollectionViaChangeLog"), 
					"ChangeLogAccionTipoCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'ChangeLogAreaEntity', using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		Public Shared ReadOnly Property PrefetchPathChangeLogAreaCollectionViaChangeLog() As IPrefetchPathElement
			Get
				' The end alias "ChangeLog_" must match the intermediate alias used for
				' ChangeLogAreaCollectionViaChangeLog.
				dim relationToModify as IEntityRelation = Relations.ChangeLogEntityUsingIdusuario
				relationToModify.SetAliases(String.Empty, "ChangeLog_")

				Return New PrefetchPathElement(New ChangeLogAreaCollection(),relationToModify,
					32, 9, 0, Nothing, Nothing, GetRelationsForField("ChangeLogAreaCollectionViaChangeLog"), 
					"ChangeLogAreaCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'EmpresaEntity', using a relation of type 'm:n', using a join over entity 'Importacion'</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaImportacion() As IPrefetchPathElement
			Get
				' The end alias "Importacion_" must match the intermediate alias used for
				' EmpresaCollectionViaImportacion.
				dim relationToModify as IEntityRelation = Relations.ImportacionEntityUsingIdusuario
				relationToModify.SetAliases(String.Empty, "Importacion_")

				Return New PrefetchPathElement(New EmpresaCollection(),relationToModify,
					32, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaImportacion"), 
					"EmpresaCollectionViaImportacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'EmpresaEntity', using a relation of type 'm:n', using a join over entity 'EmpresaUsuario'</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaEmpresaUsuario() As IPrefetchPathElement
			Get
				' The end alias "EmpresaUsuario_" must match the intermediate alias used for
				' EmpresaCollectionViaEmpresaUsuario.
				dim relationToModify as IEntityRelation = Relations.EmpresaUsuarioEntityUsingIdusuario
				relationToModify.SetAliases(String.Empty, "EmpresaUsuario_")

				Return New PrefetchPathElement(New EmpresaCollection(),relationToModify,
					32, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaEmpresaUsuario"), 
					"EmpresaCollectionViaEmpresaUsuario", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'EmpresaEntity', using a relation of type 'm:n', using a join over entity 'ChangeLog'</summary>
		Public Shared ReadOnly Property PrefetchPathEmpresaCollectionViaChangeLog() As IPrefetchPathElement
			Get
				' The end alias "ChangeLog_" must match the intermediate alias used for
				' EmpresaCollectionViaChangeLog.
				dim relationToModify as IEntityRelation = Relations.ChangeLogEntityUsingIdusuario
				relationToModify.SetAliases(String.Empty, "ChangeLog_")

				Return New PrefetchPathElement(New EmpresaCollection(),relationToModify,
					32, 17, 0, Nothing, Nothing, GetRelationsForField("EmpresaCollectionViaChangeLog"), 
					"EmpresaCollectionViaChangeLog", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'ImportacionAplicacionEntity', using a relation of type 'm:n', using a join over entity 'Importacion'</summary>
		Public Shared ReadOnly Property PrefetchPathImportacionAplicacionCollectionViaImportacion() As IPrefetchPathElement
			Get
				' The end alias "Importacion_" must match the intermediate alias used for
				' ImportacionAplicacionCollectionViaImportacion.
				dim relationToModify as IEntityRelation = Relations.ImportacionEntityUsingIdusuario
				relationToModify.SetAliases(String.Empty, "Importacion_")

				Return New PrefetchPathElement(New ImportacionAplicacionCollection(),relationToModify,
					32, 24, 0, Nothing, Nothing, GetRelationsForField("ImportacionAplicacionCollectionViaImportacion"), 
					"ImportacionAplicacionCollectionViaImportacion", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property

		''' <summary> Creates new PrefetchPathElement to fetch the related entity 'UsuarioGrupoEntity', using a relation of type 'm:n', using a join over entity 'UsuarioUsuarioGrupo'</summary>
		Public Shared ReadOnly Property PrefetchPathUsuarioGrupoCollectionViaUsuarioUsuarioGrupo() As IPrefetchPathElement
			Get
				' The end alias "UsuarioUsuarioGrupo_" must match the intermediate alias used for
				' UsuarioGrupoCollectionViaUsuarioUsuarioGrupo.
				dim relationToModify as IEntityRelation = Relations.UsuarioUsuarioGrupoEntityUsingIdusuario
				relationToModify.SetAliases(String.Empty, "UsuarioUsuarioGrupo_")

				Return New PrefetchPathElement(New UsuarioGrupoCollection(),relationToModify,
					32, 43, 0, Nothing, Nothing, GetRelationsForField("UsuarioGrupoCollectionViaUsuarioUsuarioGrupo"), 
					"UsuarioGrupoCollectionViaUsuarioUsuarioGrupo", SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToMany)
			End Get
		End Property
	
		''' <summary>Returns true if the current entity is a subtype of another entity.</summary>
		<Browsable(false), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
			Get
				' Usuario is not part of an inheritance hierarchy, so this is always False.
				Return False
			End Get
		End Property

		''' <summary>Gets the type of the hierarchy this entity is in. </summary>
		<Browsable(false), XmlIgnoreAttribute()> _
		Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
			Get
				Return InheritanceHierarchyType.None
			End Get
		End Property

		''' <summary>Returns the EntityType value of this entity.</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
			Get
				' This must stay equal to the 32 passed as the first argument to every
				' PrefetchPathElement in this class.
				Return 32
			End Get
		End Property
		
		''' <summary>The "LLBLGenProEntityName" property returns the name of the entity this object represents in the ORM Persistence Engine</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property LLBLGenProEntityName() As System.String
			Get 
				Return "UsuarioEntity"
			End Get
		End Property
		
		''' <summary>The custom properties for this entity type. Used to support databinding for untyped data</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property CustomPropertiesOfType() As Dictionary(Of String, String)
			Get
				Return UsuarioEntity.CustomProperties
			End Get
		End Property
		
		''' <summary>The custom properties for the type of this entity instance.</summary>
		Public Shared ReadOnly Property CustomProperties() As Dictionary(Of String, String)
			Get
				Return _customProperties
			End Get
		End Property
		
		''' <summary>The custom properties for the fields of this entity type. The returned Dictionary contains per fieldname a dictionary of name-value pairs. Used to support databinding for untyped data</summary>
		<Browsable(False), XmlIgnoreAttribute()> _
		Public Overrides ReadOnly Property FieldsCustomPropertiesOfType() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				Return UsuarioEntity.FieldsCustomProperties
			End Get
		End Property

		''' <summary>The custom properties for the fields of the type of this entity instance. The returned Dictionary contains per fieldname a dictionary of name-value pairs. Used to support databinding for untyped data</summary>
		Public Shared ReadOnly Property FieldsCustomProperties() As Dictionary(Of String, Dictionary(Of String, String))
			Get
				return _fieldsCustomProperties
			End Get
		End Property



		''' <summary>Represents the field mapped onto the database field 'Usuario.Idusuario'</summary>
		Public Overridable Property Idusuario As System.Int32
			Get
				' Idusuario is the primary key used by Fetch, by Refetch and by every m:n filter.
				' Setting it does not reload the entity or its collections.
				return CType(GetValue(CInt(UsuarioFieldIndex.Idusuario), True), System.Int32)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.Idusuario), value, true)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Usuario.NombreUsuario'</summary>
		Public Overridable Property NombreUsuario As System.String
			Get
				return CType(GetValue(CInt(UsuarioFieldIndex.NombreUsuario), True), System.String)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.NombreUsuario), value, true)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Usuario.InicialesUsuario'</summary>
		Public Overridable Property InicialesUsuario As System.String
			Get
				return CType(GetValue(CInt(UsuarioFieldIndex.InicialesUsuario), True), System.String)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.InicialesUsuario), value, true)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Usuario.ContrasenaUsuario'</summary>
		Public Overridable Property ContrasenaUsuario As System.String
			Get
				return CType(GetValue(CInt(UsuarioFieldIndex.ContrasenaUsuario), True), System.String)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.ContrasenaUsuario), value, true)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Usuario.EmailUsuario'</summary>
		Public Overridable Property EmailUsuario As System.String
			Get
				return CType(GetValue(CInt(UsuarioFieldIndex.EmailUsuario), True), System.String)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.EmailUsuario), value, true)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Usuario.IdiomaUsuario'</summary>
		Public Overridable Property IdiomaUsuario As System.String
			Get
				return CType(GetValue(CInt(UsuarioFieldIndex.IdiomaUsuario), True), System.String)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.IdiomaUsuario), value, true)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Usuario.NotasUsuario'</summary>
		Public Overridable Property NotasUsuario As System.String
			Get
				return CType(GetValue(CInt(UsuarioFieldIndex.NotasUsuario), True), System.String)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.NotasUsuario), value, true)
			End Set
		End Property

		''' <summary>Represents the field mapped onto the database field 'Usuario.EsBorradoUsuario'</summary>
		Public Overridable Property EsBorradoUsuario As System.Boolean
			Get
				return CType(GetValue(CInt(UsuarioFieldIndex.EsBorradoUsuario), True), System.Boolean)
			End Get
			Set
				SetValue(CInt(UsuarioFieldIndex.EsBorradoUsuario), value, true)
			End Set
		End Property


		''' <summary>Represents the Navigator property for the multi-valued relation to ChangeLogEntity, using a relation of type '1:n'. </summary>
		Public Overridable ReadOnly Property ChangeLog() As ChangeLogCollection
			Get
				' This is lazy: the collection loads on the first read and is then returned as is,
				' unless AlwaysFetchChangeLog is set.
				Return GetMultiChangeLog(False)
			End Get
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'ChangeLog' should always be refetched from the persistent storage, even
		''' if it's already retrieved.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchChangeLog() As Boolean
			Get
				Return _alwaysFetchChangeLog
			End Get
			Set
				' When True, every read of ChangeLog queries the database again. Entities already
				' in the collection are kept, because the read passes forceFetch False.
				_alwaysFetchChangeLog = value
			End Set
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'ChangeLog' already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedChangeLog() As Boolean
			Get
				Return _alreadyFetchedChangeLog
			End Get
			Set
				' Turning the flag from True to False empties the collection, so the next read
				' refetches the full set. Setting it to True does not load anything.
				if _alreadyFetchedChangeLog AndAlso not value AndAlso (_changeLog IsNot Nothing) then
					_changeLog.Clear()
				end if
				_alreadyFetchedChangeLog = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to ConfigUsuarioEntity, using a relation of type '1:n'. </summary>
		Public Overridable ReadOnly Property ConfigUsuario() As ConfigUsuarioCollection
			Get
				Return GetMultiConfigUsuario(False)
			End Get
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'ConfigUsuario' should always be refetched from the persistent storage, even
		''' if it's already retrieved.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchConfigUsuario() As Boolean
			Get
				Return _alwaysFetchConfigUsuario
			End Get
			Set
				_alwaysFetchConfigUsuario = value
			End Set
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'ConfigUsuario' already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedConfigUsuario() As Boolean
			Get
				Return _alreadyFetchedConfigUsuario
			End Get
			Set
				' Going from True to False clears ConfigUsuario, so the next read reloads it.
				' Setting True loads nothing.
				if _alreadyFetchedConfigUsuario AndAlso not value AndAlso (_configUsuario IsNot Nothing) then
					_configUsuario.Clear()
				end if
				_alreadyFetchedConfigUsuario = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to EmpresaUsuarioEntity, using a relation of type '1:n'. </summary>
		Public Overridable ReadOnly Property EmpresaUsuario() As EmpresaUsuarioCollection
			Get
				Return GetMultiEmpresaUsuario(False)
			End Get
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'EmpresaUsuario' should always be refetched from the persistent storage, even
		''' if it's already retrieved.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaUsuario() As Boolean
			Get
				Return _alwaysFetchEmpresaUsuario
			End Get
			Set
				_alwaysFetchEmpresaUsuario = value
			End Set
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'EmpresaUsuario' already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaUsuario() As Boolean
			Get
				Return _alreadyFetchedEmpresaUsuario
			End Get
			Set
				' Going from True to False clears EmpresaUsuario, so the next read reloads it.
				if _alreadyFetchedEmpresaUsuario AndAlso not value AndAlso (_empresaUsuario IsNot Nothing) then
					_empresaUsuario.Clear()
				end if
				_alreadyFetchedEmpresaUsuario = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to ImportacionEntity, using a relation of type '1:n'. </summary>
		Public Overridable ReadOnly Property Importacion() As ImportacionCollection
			Get
				Return GetMultiImportacion(False)
			End Get
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'Importacion' should always be refetched from the persistent storage, even
		''' if it's already retrieved.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchImportacion() As Boolean
			Get
				Return _alwaysFetchImportacion
			End Get
			Set
				_alwaysFetchImportacion = value
			End Set
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'Importacion' already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacion() As Boolean
			Get
				Return _alreadyFetchedImportacion
			End Get
			Set
				' Going from True to False clears Importacion, so the next read reloads it.
				if _alreadyFetchedImportacion AndAlso not value AndAlso (_importacion IsNot Nothing) then
					_importacion.Clear()
				end if
				_alreadyFetchedImportacion = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to UsuarioUsuarioGrupoEntity, using a relation of type '1:n'. </summary>
		Public Overridable ReadOnly Property UsuarioUsuarioGrupo() As UsuarioUsuarioGrupoCollection
			Get
				Return GetMultiUsuarioUsuarioGrupo(False)
			End Get
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'UsuarioUsuarioGrupo' should always be refetched from the persistent storage, even
		''' if it's already retrieved.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alwaysFetchUsuarioUsuarioGrupo
			End Get
			Set
				_alwaysFetchUsuarioUsuarioGrupo = value
			End Set
		End Property
		
		''' <summary>Gets / sets a value indicating whether the related entities collection for 'UsuarioUsuarioGrupo' already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alreadyFetchedUsuarioUsuarioGrupo
			End Get
			Set
				' Going from True to False clears UsuarioUsuarioGrupo, so the next read reloads
				' it.
				if _alreadyFetchedUsuarioUsuarioGrupo AndAlso not value AndAlso (_usuarioUsuarioGrupo IsNot Nothing) then
					_usuarioUsuarioGrupo.Clear()
				end if
				_alreadyFetchedUsuarioUsuarioGrupo = value
			End Set
		End Property


		''' <summary>Represents the Navigator property for the multi-valued relation to ChangeLogAccionTipoEntity, using a relation of type 'm:n', through a related entity 'ChangeLog'</summary>
		Public Overridable ReadOnly Property ChangeLogAccionTipoCollectionViaChangeLog() As ChangeLogAccionTipoCollection
			Get
				' This is lazy: the join query runs on the first read, or on every read when
				' AlwaysFetchChangeLogAccionTipoCollectionViaChangeLog is set.
				Return GetMultiChangeLogAccionTipoCollectionViaChangeLog(False)
			End Get
		End Property

		''' <summary> Gets / sets a value indicating whether the ChangeLogAccionTipoCollectionViaChangeLog should always be refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchChangeLogAccionTipoCollectionViaChangeLog() As Boolean
			Get
				Return _alwaysFetchChangeLogAccionTipoCollectionViaChangeLog
			End Get
			Set
				_alwaysFetchChangeLogAccionTipoCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary> Gets / sets a value indicating whether the ChangeLogAccionTipoCollectionViaChangeLog already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedChangeLogAccionTipoCollectionViaChangeLog() As Boolean
			Get
				Return _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog
			End Get
			Set
				' Going from True to False clears the collection, so the next read runs the join
				' query again.
				if _alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog AndAlso not value AndAlso (_changeLogAccionTipoCollectionViaChangeLog IsNot Nothing) then
					_changeLogAccionTipoCollectionViaChangeLog.Clear()
				end if
				_alreadyFetchedChangeLogAccionTipoCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to ChangeLogAreaEntity, using a relation of type 'm:n', through a related entity 'ChangeLog'</summary>
		Public Overridable ReadOnly Property ChangeLogAreaCollectionViaChangeLog() As ChangeLogAreaCollection
			Get
				Return GetMultiChangeLogAreaCollectionViaChangeLog(False)
			End Get
		End Property

		''' <summary> Gets / sets a value indicating whether the ChangeLogAreaCollectionViaChangeLog should always be refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchChangeLogAreaCollectionViaChangeLog() As Boolean
			Get
				Return _alwaysFetchChangeLogAreaCollectionViaChangeLog
			End Get
			Set
				_alwaysFetchChangeLogAreaCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary> Gets / sets a value indicating whether the ChangeLogAreaCollectionViaChangeLog already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedChangeLogAreaCollectionViaChangeLog() As Boolean
			Get
				Return _alreadyFetchedChangeLogAreaCollectionViaChangeLog
			End Get
			Set
				' Going from True to False clears the collection, so the next read runs the join
				' query again.
				if _alreadyFetchedChangeLogAreaCollectionViaChangeLog AndAlso not value AndAlso (_changeLogAreaCollectionViaChangeLog IsNot Nothing) then
					_changeLogAreaCollectionViaChangeLog.Clear()
				end if
				_alreadyFetchedChangeLogAreaCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to EmpresaEntity, using a relation of type 'm:n', through a related entity 'Importacion'</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaImportacion() As EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaImportacion(False)
			End Get
		End Property

		''' <summary> Gets / sets a value indicating whether the EmpresaCollectionViaImportacion should always be refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaImportacion() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaImportacion
			End Get
			Set
				_alwaysFetchEmpresaCollectionViaImportacion = value
			End Set
		End Property

		''' <summary> Gets / sets a value indicating whether the EmpresaCollectionViaImportacion already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaImportacion() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaImportacion
			End Get
			Set
				' Going from True to False clears the collection, so the next read runs the join
				' query again.
				if _alreadyFetchedEmpresaCollectionViaImportacion AndAlso not value AndAlso (_empresaCollectionViaImportacion IsNot Nothing) then
					_empresaCollectionViaImportacion.Clear()
				end if
				_alreadyFetchedEmpresaCollectionViaImportacion = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to EmpresaEntity, using a relation of type 'm:n', through a related entity 'EmpresaUsuario'</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaEmpresaUsuario() As EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaEmpresaUsuario(False)
			End Get
		End Property

		''' <summary> Gets / sets a value indicating whether the EmpresaCollectionViaEmpresaUsuario should always be refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaEmpresaUsuario() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaEmpresaUsuario
			End Get
			Set
				_alwaysFetchEmpresaCollectionViaEmpresaUsuario = value
			End Set
		End Property

		''' <summary> Gets / sets a value indicating whether the EmpresaCollectionViaEmpresaUsuario already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaEmpresaUsuario() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaEmpresaUsuario
			End Get
			Set
				' Going from True to False clears the collection, so the next read runs the join
				' query again.
				if _alreadyFetchedEmpresaCollectionViaEmpresaUsuario AndAlso not value AndAlso (_empresaCollectionViaEmpresaUsuario IsNot Nothing) then
					_empresaCollectionViaEmpresaUsuario.Clear()
				end if
				_alreadyFetchedEmpresaCollectionViaEmpresaUsuario = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to EmpresaEntity, using a relation of type 'm:n', through a related entity 'ChangeLog'</summary>
		Public Overridable ReadOnly Property EmpresaCollectionViaChangeLog() As EmpresaCollection
			Get
				Return GetMultiEmpresaCollectionViaChangeLog(False)
			End Get
		End Property

		''' <summary> Gets / sets a value indicating whether the EmpresaCollectionViaChangeLog should always be refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchEmpresaCollectionViaChangeLog() As Boolean
			Get
				Return _alwaysFetchEmpresaCollectionViaChangeLog
			End Get
			Set
				_alwaysFetchEmpresaCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary> Gets / sets a value indicating whether the EmpresaCollectionViaChangeLog already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedEmpresaCollectionViaChangeLog() As Boolean
			Get
				Return _alreadyFetchedEmpresaCollectionViaChangeLog
			End Get
			Set
				' Going from True to False clears the collection, so the next read runs the join
				' query again.
				if _alreadyFetchedEmpresaCollectionViaChangeLog AndAlso not value AndAlso (_empresaCollectionViaChangeLog IsNot Nothing) then
					_empresaCollectionViaChangeLog.Clear()
				end if
				_alreadyFetchedEmpresaCollectionViaChangeLog = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to ImportacionAplicacionEntity, using a relation of type 'm:n', through a related entity 'Importacion'</summary>
		Public Overridable ReadOnly Property ImportacionAplicacionCollectionViaImportacion() As ImportacionAplicacionCollection
			Get
				Return GetMultiImportacionAplicacionCollectionViaImportacion(False)
			End Get
		End Property

		''' <summary> Gets / sets a value indicating whether the ImportacionAplicacionCollectionViaImportacion should always be refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchImportacionAplicacionCollectionViaImportacion() As Boolean
			Get
				Return _alwaysFetchImportacionAplicacionCollectionViaImportacion
			End Get
			Set
				_alwaysFetchImportacionAplicacionCollectionViaImportacion = value
			End Set
		End Property

		''' <summary> Gets / sets a value indicating whether the ImportacionAplicacionCollectionViaImportacion already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedImportacionAplicacionCollectionViaImportacion() As Boolean
			Get
				Return _alreadyFetchedImportacionAplicacionCollectionViaImportacion
			End Get
			Set
				' Going from True to False clears the collection, so the next read runs the join
				' query again.
				if _alreadyFetchedImportacionAplicacionCollectionViaImportacion AndAlso not value AndAlso (_importacionAplicacionCollectionViaImportacion IsNot Nothing) then
					_importacionAplicacionCollectionViaImportacion.Clear()
				end if
				_alreadyFetchedImportacionAplicacionCollectionViaImportacion = value
			End Set
		End Property

		''' <summary>Represents the Navigator property for the multi-valued relation to UsuarioGrupoEntity, using a relation of type 'm:n', through a related entity 'UsuarioUsuarioGrupo'</summary>
		Public Overridable ReadOnly Property UsuarioGrupoCollectionViaUsuarioUsuarioGrupo() As UsuarioGrupoCollection
			Get
				' This is lazy: the join query runs on the first read, or on every read when
				' AlwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo is set.
				Return GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(False)
			End Get
		End Property
		''' <summary>UsuarioGrupoCollectionViaUsuarioUsuarioGrupo con el nombre que usan los llamadores.</summary>
		Public Function MultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo() As UsuarioGrupoCollection
			Return Me.UsuarioGrupoCollectionViaUsuarioUsuarioGrupo
		End Function

		''' <summary> Gets / sets a value indicating whether the UsuarioGrupoCollectionViaUsuarioUsuarioGrupo should always be refetched from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo
			End Get
			Set
				_alwaysFetchUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = value
			End Set
		End Property

		''' <summary> Gets / sets a value indicating whether the UsuarioGrupoCollectionViaUsuarioUsuarioGrupo already has been retrieved from the persistent storage.</summary>
		<Browsable(False)> _
		Public Property AlreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo() As Boolean
			Get
				Return _alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo
			End Get
			Set
				' Going from True to False clears the collection, so the next read runs the join
				' query again.
				if _alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo AndAlso not value AndAlso (_usuarioGrupoCollectionViaUsuarioUsuarioGrupo IsNot Nothing) then
					_usuarioGrupoCollectionViaUsuarioUsuarioGrupo.Clear()
				end if
				_alreadyFetchedUsuarioGrupoCollectionViaUsuarioUsuarioGrupo = value
			End Set
		End Property

		''' <summary>Names of the related members of this entity.</summary>
		Public NotInheritable Class MemberNames
			Private Sub New()
			End Sub

			''' <summary>
			''' These strings must equal the Case labels in SetRelatedEntityProperty,
			''' SetRelatedEntity, UnsetRelatedEntity and GetRelationsForField, and the keys in
			''' GetRelatedData.
			''' </summary>
			Public Shared ReadOnly ChangeLog As String = "ChangeLog"
			Public Shared ReadOnly ConfigUsuario As String = "ConfigUsuario"
			Public Shared ReadOnly EmpresaUsuario As String = "EmpresaUsuario"
			Public Shared ReadOnly Importacion As String = "Importacion"
			Public Shared ReadOnly UsuarioUsuarioGrupo As String = "UsuarioUsuarioGrupo"
			Public Shared ReadOnly ChangeLogAccionTipoCollectionViaChangeLog As String = "ChangeLogAccionTipoCollectionViaChangeLog"
			Public Shared ReadOnly ChangeLogAreaCollectionViaChangeLog As String = "ChangeLogAreaCollectionViaChangeLog"
			Public Shared ReadOnly EmpresaCollectionViaImportacion As String = "EmpresaCollectionViaImportacion"
			Public Shared ReadOnly EmpresaCollectionViaEmpresaUsuario As String = "EmpresaCollectionViaEmpresaUsuario"
			Public Shared ReadOnly EmpresaCollectionViaChangeLog As String = "EmpresaCollectionViaChangeLog"
			Public Shared ReadOnly ImportacionAplicacionCollectionViaImportacion As String = "ImportacionAplicacionCollectionViaImportacion"
			Public Shared ReadOnly UsuarioGrupoCollectionViaUsuarioUsuarioGrupo As String = "UsuarioGrupoCollectionViaUsuarioUsuarioGrupo"
		End Class

	End Class
End Namespace

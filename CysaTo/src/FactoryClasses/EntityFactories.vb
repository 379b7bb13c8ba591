Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses

Namespace FactoryClasses
	''' <summary>Abstract base class which is used for the entity factory classes so they all don't need the same base functionality.</summary>
	<Serializable()> _
	Public MustInherit Class EntityFactoryBase
		Inherits SD.LLBLGen.Pro.ORMSupportClasses.EntityFactoryCore
	
		''' <summary>
		''' The lookup key for InheritanceInfoProviderSingleton and the value ForEntityName returns.
		''' It must be the exact entity name the provider knows, or hierarchy relations and subtype
		''' factories are not found for this entity.
		''' </summary>
		private _entityName As String
		''' <summary>
		''' Drives field and collection creation. It must name the same entity as _entityName,
		''' because the two are never checked against each other here. A mismatch would make
		''' CreateFields describe a different entity than the one looked up by name.
		''' </summary>
		private _typeOfEntity As EntityType
		''' <summary>CTor</summary>
		''' <param name="entityName">Name of the entity.</param>
		''' <param name="typeOfEntity"></param>
		Public Sub New(entityName As String, typeOfEntity As EntityType)
			' Stored as given, with no check for Nothing or empty. Every later lookup by name uses
			' this exact string.
			_entityName = entityName
			' Stored as given. A subclass that passes the wrong member gets fields and collections
			' for that other entity, while Create still builds its own class.
			_typeOfEntity = typeOfEntity
		End Sub
		
		''' <summary>Factory method to produce a new IEntity instance by an integer value (the enum value EntityType is converted into an int first). 
		''' This method is used by TypedListDAO object and potentially by an IRetrievalQuery instance. </summary>
		''' <param name="entityTypeValue">The entity type value.</param>
		''' <returns>A new IEntity instance of the appropriate type, or Nothing if the entityType value passed was not a valid value</returns>
		Public Overrides Function CreateEntityFromEntityTypeValue(entityTypeValue As Integer) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			' The Integer is cast straight to EntityType, and a Visual Basic enum conversion
			' accepts any Integer without a range check. The entity produced depends only on this
			' argument, not on the entity this factory was built for. For example, calling it on
			' an AlarmaEntityFactory with the value of EntityType.ClienteEntity yields a client
			' entity.
			return GeneralEntityFactory.Create(CType(entityTypeValue, EntityType))
		End Function
		
		''' <summary>Creates the fields.</summary>
		''' <returns>IEntityFields object ready to use.</returns>
		Public Overrides Function CreateFields() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields
			' Built from the stored type rather than the name, so the fields always match
			' _typeOfEntity even if the name passed to the constructor disagrees.
			return EntityFieldsFactory.CreateEntityFieldsObject(_typeOfEntity)
		End Function
		
		''' <summary>Creates an IRelationCollection instance which contains the required join information to include hierarchical related entities of the specified entity, aliased
		''' with the specified object alias name. Is recursive per definition.</summary>
		''' <param name="objectAlias">The alias to apply to the entity.</param>
		Public Overrides Function CreateHierarchyRelations( objectAlias As String) As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection
			' Looked up by name only. The alias is passed through unchanged and applied to the
			' joins of this hierarchy.
			return InheritanceInfoProviderSingleton.GetInstance().GetHierarchyRelations(_entityName, objectAlias)
		End Function
		
		''' <summary>Gets the entity factory of the entity to create. Is used when creating entities using the entity inheritance framework.</summary>
		''' <param name="fieldValues">The array of entity field values to inspect to determine the entity type to produce.</param>
		''' <param name="entityFieldStartIndexesPerEntity">Dictionary which contains for each entityname which has fields in fieldValues the start index in that array.</param>
		''' <returns>the entity factory of the entity to create. </returns>
		Public Overrides Function GetEntityFactory( fieldValues() As Object, entityFieldStartIndexesPerEntity As System.Collections.Generic.Dictionary(Of String, Integer)) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory
			' The provider picks a factory from the fetched row values, using the per-entity start
			' indexes to find each entity's fields in that array. The result is cast to
			' IEntityFactory, so whatever the provider returns must implement that interface or
			' the cast throws.
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory = CType(InheritanceInfoProviderSingleton.GetInstance().GetEntityFactory(_entityName, fieldValues, entityFieldStartIndexesPerEntity), SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
			' When the provider finds no factory, this one is used instead. Because of this
			' fallback the method never returns Nothing, and the row is built as this factory's
			' own entity type.
			if toReturn Is Nothing  Then
				toReturn = Me
			End If
			return toReturn
		End Function
		
		''' <summary>Creates a new IEntityCollection object ready for use.</summary>
		''' <returns>The new IEntityCollection object</returns>
		Public Overrides Function CreateEntityCollection() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityCollection
			' The collection kind follows _typeOfEntity, so it holds the same entity that
			' CreateFields describes.
			return GeneralEntityCollectionFactory.Create(_typeOfEntity)
		End Function
		
		''' <summary>Returns the TypeName of the EntityType of this factory. </summary>
		''' <value>The name of the entityType.</value>
		Public Overrides ReadOnly Property ForEntityName() As String
			Get
				' Returns the constructor string unchanged, the same one used for the inheritance
				' lookups above.
				return _entityName
			End Get
		End Property
	End Class
	''' <summary>Factory to create new, empty AlarmaEntity objects.</summary>
	<Serializable()> _
	Public Class AlarmaEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The name string and the enum member must both denote AlarmaEntity. The string feeds
			' the inheritance lookups, and the enum feeds fields and collections.
			MyBase.New("AlarmaEntity", EntityType.AlarmaEntity)
		End Sub
		
		''' <summary>Creates a new, empty AlarmaEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			' Every call constructs a separate instance; nothing is reused between calls.
			toReturn = New CysaTo.EntityClasses.AlarmaEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty AlarmaEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			' Goes through Create(), so any override of it also applies here. The passed fields
			' then replace the set the constructor created.
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			' No Nothing check and no check that the fields belong to AlarmaEntity are made before
			' assignment, so callers must pass fields built for this entity type.
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty AlarmaEntidadEntity objects.</summary>
	<Serializable()> _
	Public Class AlarmaEntidadEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string must stay identical to the enum member's name; a typo only breaks the
			' name-based inheritance lookups, not field creation.
			MyBase.New("AlarmaEntidadEntity", EntityType.AlarmaEntidadEntity)
		End Sub
		
		''' <summary>Creates a new, empty AlarmaEntidadEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.AlarmaEntidadEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty AlarmaEntidadEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty AlarmaIconEntity objects.</summary>
	<Serializable()> _
	Public Class AlarmaIconEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity, as in every factory here.
			MyBase.New("AlarmaIconEntity", EntityType.AlarmaIconEntity)
		End Sub
		
		''' <summary>Creates a new, empty AlarmaIconEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.AlarmaIconEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty AlarmaIconEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty AlarmaTipoEntity objects.</summary>
	<Serializable()> _
	Public Class AlarmaTipoEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string is the inheritance lookup key; keep it in step with
			' EntityType.AlarmaTipoEntity.
			MyBase.New("AlarmaTipoEntity", EntityType.AlarmaTipoEntity)
		End Sub
		
		''' <summary>Creates a new, empty AlarmaTipoEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.AlarmaTipoEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty AlarmaTipoEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ApunteEntity objects.</summary>
	<Serializable()> _
	Public Class ApunteEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must both denote ApunteEntity, or fields and hierarchy lookups
			' diverge.
			MyBase.New("ApunteEntity", EntityType.ApunteEntity)
		End Sub
		
		''' <summary>Creates a new, empty ApunteEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ApunteEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ApunteEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ApunteEstatusEntity objects.</summary>
	<Serializable()> _
	Public Class ApunteEstatusEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string must match the enum member exactly, including case as the provider
			' compares it.
			MyBase.New("ApunteEstatusEntity", EntityType.ApunteEstatusEntity)
		End Sub
		
		''' <summary>Creates a new, empty ApunteEstatusEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ApunteEstatusEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ApunteEstatusEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ApunteTipoEntity objects.</summary>
	<Serializable()> _
	Public Class ApunteTipoEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("ApunteTipoEntity", EntityType.ApunteTipoEntity)
		End Sub
		
		''' <summary>Creates a new, empty ApunteTipoEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ApunteTipoEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ApunteTipoEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ChangeLogEntity objects.</summary>
	<Serializable()> _
	Public Class ChangeLogEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string is the inheritance lookup key; keep it in step with
			' EntityType.ChangeLogEntity.
			MyBase.New("ChangeLogEntity", EntityType.ChangeLogEntity)
		End Sub
		
		''' <summary>Creates a new, empty ChangeLogEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ChangeLogEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ChangeLogEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ChangeLogAccionTipoEntity objects.</summary>
	<Serializable()> _
	Public Class ChangeLogAccionTipoEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("ChangeLogAccionTipoEntity", EntityType.ChangeLogAccionTipoEntity)
		End Sub
		
		''' <summary>Creates a new, empty ChangeLogAccionTipoEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ChangeLogAccionTipoEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ChangeLogAccionTipoEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ChangeLogAreaEntity objects.</summary>
	<Serializable()> _
	Public Class ChangeLogAreaEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("ChangeLogAreaEntity", EntityType.ChangeLogAreaEntity)
		End Sub
		
		''' <summary>Creates a new, empty ChangeLogAreaEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ChangeLogAreaEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ChangeLogAreaEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ClienteEntity objects.</summary>
	<Serializable()> _
	Public Class ClienteEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string is the inheritance lookup key; keep it in step with
			' EntityType.ClienteEntity.
			MyBase.New("ClienteEntity", EntityType.ClienteEntity)
		End Sub
		
		''' <summary>Creates a new, empty ClienteEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ClienteEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ClienteEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ConceptoEntity objects.</summary>
	<Serializable()> _
	Public Class ConceptoEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must both denote ConceptoEntity.
			MyBase.New("ConceptoEntity", EntityType.ConceptoEntity)
		End Sub
		
		''' <summary>Creates a new, empty ConceptoEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ConceptoEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ConceptoEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ConceptoApunteTipoEntity objects.</summary>
	<Serializable()> _
	Public Class ConceptoApunteTipoEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("ConceptoApunteTipoEntity", EntityType.ConceptoApunteTipoEntity)
		End Sub
		
		''' <summary>Creates a new, empty ConceptoApunteTipoEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ConceptoApunteTipoEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ConceptoApunteTipoEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ConceptoGrupoEntity objects.</summary>
	<Serializable()> _
	Public Class ConceptoGrupoEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("ConceptoGrupoEntity", EntityType.ConceptoGrupoEntity)
		End Sub
		
		''' <summary>Creates a new, empty ConceptoGrupoEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ConceptoGrupoEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ConceptoGrupoEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ConfigSistemaEntity objects.</summary>
	<Serializable()> _
	Public Class ConfigSistemaEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string is the inheritance lookup key; keep it in step with
			' EntityType.ConfigSistemaEntity.
			MyBase.New("ConfigSistemaEntity", EntityType.ConfigSistemaEntity)
		End Sub
		
		''' <summary>Creates a new, empty ConfigSistemaEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ConfigSistemaEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ConfigSistemaEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty ConfigUsuarioEntity objects.</summary>
	<Serializable()> _
	Public Class ConfigUsuarioEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("ConfigUsuarioEntity", EntityType.ConfigUsuarioEntity)
		End Sub
		
		''' <summary>Creates a new, empty ConfigUsuarioEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.ConfigUsuarioEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty ConfigUsuarioEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty DiaNoLaborableMasterEntity objects.</summary>
	<Serializable()> _
	Public Class DiaNoLaborableMasterEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("DiaNoLaborableMasterEntity", EntityType.DiaNoLaborableMasterEntity)
		End Sub
		
		''' <summary>Creates a new, empty DiaNoLaborableMasterEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.DiaNoLaborableMasterEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty DiaNoLaborableMasterEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty EmpresaEntity objects.</summary>
	<Serializable()> _
	Public Class EmpresaEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string is the inheritance lookup key; keep it in step with
			' EntityType.EmpresaEntity.
			MyBase.New("EmpresaEntity", EntityType.EmpresaEntity)
		End Sub
		
		''' <summary>Creates a new, empty EmpresaEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.EmpresaEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty EmpresaEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty EmpresaUsuarioEntity objects.</summary>
	<Serializable()> _
	Public Class EmpresaUsuarioEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("EmpresaUsuarioEntity", EntityType.EmpresaUsuarioEntity)
		End Sub
		
		''' <summary>Creates a new, empty EmpresaUsuarioEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.EmpresaUsuarioEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty EmpresaUsuarioEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty EntidadEntity objects.</summary>
	<Serializable()> _
	Public Class EntidadEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("EntidadEntity", EntityType.EntidadEntity)
		End Sub
		
		''' <summary>Creates a new, empty EntidadEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.EntidadEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty EntidadEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty EntidadTipoEntity objects.</summary>
	<Serializable()> _
	Public Class EntidadTipoEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("EntidadTipoEntity", EntityType.EntidadTipoEntity)
		End Sub
		
		''' <summary>Creates a new, empty EntidadTipoEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.EntidadTipoEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty EntidadTipoEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty GrupoEmpresaEntity objects.</summary>
	<Serializable()> _
	Public Class GrupoEmpresaEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' The string is the inheritance lookup key; keep it in step with
			' EntityType.GrupoEmpresaEntity.
			MyBase.New("GrupoEmpresaEntity", EntityType.GrupoEmpresaEntity)
		End Sub
		
		''' <summary>Creates a new, empty GrupoEmpresaEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.GrupoEmpresaEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty GrupoEmpresaEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
	''' <summary>Factory to create new, empty GrupoEmpresaEmpresaEntity objects.</summary>
	<Serializable()> _
	Public Class GrupoEmpresaEmpresaEntityFactory 
		Inherits EntityFactoryBase
	
		''' <summary>CTor</summary>
		Public Sub New()
			' Name and enum member must denote the same entity.
			MyBase.New("GrupoEmpresaEmpresaEntity", EntityType.GrupoEmpresaEmpresaEntity)
		End Sub
		
		''' <summary>Creates a new, empty GrupoEmpresaEmpresaEntity object ready for use.</summary>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create() As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity 
			toReturn = New CysaTo.EntityClasses.GrupoEmpresaEmpresaEntity()
			return toReturn
		End Function
		
		''' <summary>Creates a new, empty GrupoEmpresaEmpresaEntity object ready for use.</summary>
		''' <param name="fields">Fields object to set into the returned entity.</param>
		''' <returns>The new IEntity object</returns>
		Public Overloads Overrides Function Create(fields As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields) As SD.LLBLGen.Pro.ORMSupportClasses.IEntity
			dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntity = Create()
			toReturn.Fields = fields
			return toReturn
		End Function
	End Class
End Namespace

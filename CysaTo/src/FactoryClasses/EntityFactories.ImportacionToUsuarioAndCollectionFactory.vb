Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System
Imports System.Data.SqlClient
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.CollectionClasses

Namespace FactoryClasses
	''' <summary>
	''' Factory to create new, empty ImportacionEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name string and the EntityType member given to the base must describe the same
			' entity that Create() instantiates. Both are literals, so renaming the entity means
			' editing the string, the enum member and the New expression together.
			MyBase.New("ImportacionEntity", CysaTo.EntityType.ImportacionEntity)
		End Sub

		''' <summary>Factory method which creates a new ImportacionEntity object</summary>
		''' <returns>A new ImportacionEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			' A new instance is built on every call and returned typed as IEntity, so callers that
			' need ImportacionEntity members must cast the result.
			Dim toReturn As IEntity = New CysaTo.EntityClasses.ImportacionEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new ImportacionEntity object, and sets the passed in field collection
		''' to the ImportacionEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new ImportacionEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Going through the parameterless Create keeps one place that decides the concrete
			' class. If that overload changes or is overridden, this overload follows it without
			' edits.
			Dim toReturn As IEntity = [Create]()
			' The caller's field set is attached as given. Nothing here checks that it was built
			' for ImportacionEntity, so this method accepts a mismatched set.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty ImportacionAplicacionEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionAplicacionEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' As in every factory here, "ImportacionAplicacionEntity" and
			' EntityType.ImportacionAplicacionEntity must name the class that Create() builds.
			MyBase.New("ImportacionAplicacionEntity", CysaTo.EntityType.ImportacionAplicacionEntity)
		End Sub

		''' <summary>Factory method which creates a new ImportacionAplicacionEntity object</summary>
		''' <returns>A new ImportacionAplicacionEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.ImportacionAplicacionEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new ImportacionAplicacionEntity object, and sets the passed in field collection
		''' to the ImportacionAplicacionEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new ImportacionAplicacionEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Reusing Create() keeps the concrete ImportacionAplicacionEntity type decided in a
			' single place.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty ImportacionCampoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionCampoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The entity name and EntityType member must stay in step with the
			' ImportacionCampoEntity class created below.
			MyBase.New("ImportacionCampoEntity", CysaTo.EntityType.ImportacionCampoEntity)
		End Sub

		''' <summary>Factory method which creates a new ImportacionCampoEntity object</summary>
		''' <returns>A new ImportacionCampoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.ImportacionCampoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new ImportacionCampoEntity object, and sets the passed in field collection
		''' to the ImportacionCampoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new ImportacionCampoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The passed fields replace nothing checked here. They are assigned as given, so a set
			' for another entity is not rejected at this point.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty ImportacionCampoTipoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionCampoTipoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name literal and enum member must both refer to ImportacionCampoTipoEntity, the
			' type Create() returns.
			MyBase.New("ImportacionCampoTipoEntity", CysaTo.EntityType.ImportacionCampoTipoEntity)
		End Sub

		''' <summary>Factory method which creates a new ImportacionCampoTipoEntity object</summary>
		''' <returns>A new ImportacionCampoTipoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.ImportacionCampoTipoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new ImportacionCampoTipoEntity object, and sets the passed in field collection
		''' to the ImportacionCampoTipoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new ImportacionCampoTipoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Building through Create() means a change to the concrete class needs to be made only
			' once.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty ImportacionTipoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ImportacionTipoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' Pair the name "ImportacionTipoEntity" with EntityType.ImportacionTipoEntity. A
			' mismatch would make the factory report one entity while producing another.
			MyBase.New("ImportacionTipoEntity", CysaTo.EntityType.ImportacionTipoEntity)
		End Sub

		''' <summary>Factory method which creates a new ImportacionTipoEntity object</summary>
		''' <returns>A new ImportacionTipoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.ImportacionTipoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new ImportacionTipoEntity object, and sets the passed in field collection
		''' to the ImportacionTipoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new ImportacionTipoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The fields are assigned as given, with no type check in this method.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty InfoSistemaEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class InfoSistemaEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name string and EntityType member must match InfoSistemaEntity, the class
			' instantiated in Create().
			MyBase.New("InfoSistemaEntity", CysaTo.EntityType.InfoSistemaEntity)
		End Sub

		''' <summary>Factory method which creates a new InfoSistemaEntity object</summary>
		''' <returns>A new InfoSistemaEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.InfoSistemaEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new InfoSistemaEntity object, and sets the passed in field collection
		''' to the InfoSistemaEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new InfoSistemaEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Delegating to Create() keeps both overloads producing the same concrete class.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty PlanEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class PlanEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' "PlanEntity" and EntityType.PlanEntity must describe the PlanEntity built below.
			' Renaming requires changing all three together.
			MyBase.New("PlanEntity", CysaTo.EntityType.PlanEntity)
		End Sub

		''' <summary>Factory method which creates a new PlanEntity object</summary>
		''' <returns>A new PlanEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			' Returned as IEntity, so PlanEntity members are reachable only after a cast.
			Dim toReturn As IEntity = New CysaTo.EntityClasses.PlanEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new PlanEntity object, and sets the passed in field collection
		''' to the PlanEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new PlanEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Reuses Create() so that only one line decides the concrete class.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty PlanFrecuenciaTipoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class PlanFrecuenciaTipoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name and enum member must match PlanFrecuenciaTipoEntity, the type returned by
			' Create().
			MyBase.New("PlanFrecuenciaTipoEntity", CysaTo.EntityType.PlanFrecuenciaTipoEntity)
		End Sub

		''' <summary>Factory method which creates a new PlanFrecuenciaTipoEntity object</summary>
		''' <returns>A new PlanFrecuenciaTipoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.PlanFrecuenciaTipoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new PlanFrecuenciaTipoEntity object, and sets the passed in field collection
		''' to the PlanFrecuenciaTipoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new PlanFrecuenciaTipoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The caller's field set is attached directly. No check is made here that it belongs
			' to PlanFrecuenciaTipoEntity.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty ProveedorEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class ProveedorEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' "ProveedorEntity" and EntityType.ProveedorEntity must stay paired with the
			' ProveedorEntity class created below.
			MyBase.New("ProveedorEntity", CysaTo.EntityType.ProveedorEntity)
		End Sub

		''' <summary>Factory method which creates a new ProveedorEntity object</summary>
		''' <returns>A new ProveedorEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.ProveedorEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new ProveedorEntity object, and sets the passed in field collection
		''' to the ProveedorEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new ProveedorEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Goes through Create() so that both overloads always agree on the concrete type.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name literal and EntityType member must both identify UsuarioEntity, the class
			' Create() instantiates.
			MyBase.New("UsuarioEntity", CysaTo.EntityType.UsuarioEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioEntity object</summary>
		''' <returns>A new UsuarioEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			' Each call returns a distinct UsuarioEntity, typed as IEntity. Callers cast to reach
			' its members.
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioEntity object, and sets the passed in field collection
		''' to the UsuarioEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The fields are assigned as given. This method does not verify that they were built
			' for UsuarioEntity.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposClienteMasterEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposClienteMasterEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name and enum member must match UsuarioCamposClienteMasterEntity, the type built
			' in Create().
			MyBase.New("UsuarioCamposClienteMasterEntity", CysaTo.EntityType.UsuarioCamposClienteMasterEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposClienteMasterEntity object</summary>
		''' <returns>A new UsuarioCamposClienteMasterEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposClienteMasterEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposClienteMasterEntity object, and sets the passed in field collection
		''' to the UsuarioCamposClienteMasterEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposClienteMasterEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Delegates to Create() so the concrete class is chosen in one place.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposClienteMasterClienteEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposClienteMasterClienteEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The literal "UsuarioCamposClienteMasterClienteEntity" must match the enum member and
			' the class below. The long names differ from the neighbouring factory only by a
			' suffix, so check the suffix when editing.
			MyBase.New("UsuarioCamposClienteMasterClienteEntity", CysaTo.EntityType.UsuarioCamposClienteMasterClienteEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposClienteMasterClienteEntity object</summary>
		''' <returns>A new UsuarioCamposClienteMasterClienteEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposClienteMasterClienteEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposClienteMasterClienteEntity object, and sets the passed in field collection
		''' to the UsuarioCamposClienteMasterClienteEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposClienteMasterClienteEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' Fields are attached without a type check in this method.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposEmpresaMasterEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEmpresaMasterEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name and EntityType member must both refer to UsuarioCamposEmpresaMasterEntity,
			' the class instantiated in Create().
			MyBase.New("UsuarioCamposEmpresaMasterEntity", CysaTo.EntityType.UsuarioCamposEmpresaMasterEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposEmpresaMasterEntity object</summary>
		''' <returns>A new UsuarioCamposEmpresaMasterEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposEmpresaMasterEntity object, and sets the passed in field collection
		''' to the UsuarioCamposEmpresaMasterEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposEmpresaMasterEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Reusing Create() keeps the two overloads producing the same concrete type.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposEmpresaMasterEmpresaEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEmpresaMasterEmpresaEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name "UsuarioCamposEmpresaMasterEmpresaEntity" differs from the previous factory
			' only by its suffix. The string, the enum member and the New expression must all
			' carry the same suffix.
			MyBase.New("UsuarioCamposEmpresaMasterEmpresaEntity", CysaTo.EntityType.UsuarioCamposEmpresaMasterEmpresaEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposEmpresaMasterEmpresaEntity object</summary>
		''' <returns>A new UsuarioCamposEmpresaMasterEmpresaEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposEmpresaMasterEmpresaEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposEmpresaMasterEmpresaEntity object, and sets the passed in field collection
		''' to the UsuarioCamposEmpresaMasterEmpresaEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposEmpresaMasterEmpresaEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The caller's fields are set as given, with no check that they belong to this entity.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposEntidadBancoMasterEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadBancoMasterEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name and enum member must match UsuarioCamposEntidadBancoMasterEntity, the type
			' returned by Create().
			MyBase.New("UsuarioCamposEntidadBancoMasterEntity", CysaTo.EntityType.UsuarioCamposEntidadBancoMasterEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposEntidadBancoMasterEntity object</summary>
		''' <returns>A new UsuarioCamposEntidadBancoMasterEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposEntidadBancoMasterEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposEntidadBancoMasterEntity object, and sets the passed in field collection
		''' to the UsuarioCamposEntidadBancoMasterEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposEntidadBancoMasterEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Building through Create() means the concrete class is named in a single place.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposEntidadBancoMasterEntidadEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadBancoMasterEntidadEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The string, the EntityType member and the class in Create() must all end in
			' MasterEntidadEntity. The neighbouring factory ends in MasterEntity, so the names are
			' easy to confuse.
			MyBase.New("UsuarioCamposEntidadBancoMasterEntidadEntity", CysaTo.EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposEntidadBancoMasterEntidadEntity object</summary>
		''' <returns>A new UsuarioCamposEntidadBancoMasterEntidadEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposEntidadBancoMasterEntidadEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposEntidadBancoMasterEntidadEntity object, and sets the passed in field collection
		''' to the UsuarioCamposEntidadBancoMasterEntidadEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposEntidadBancoMasterEntidadEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The fields are assigned as given. This method does not reject a set built for
			' another entity.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposEntidadCajaMasterEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadCajaMasterEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name literal and EntityType member must match
			' UsuarioCamposEntidadCajaMasterEntity, the class created below.
			MyBase.New("UsuarioCamposEntidadCajaMasterEntity", CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposEntidadCajaMasterEntity object</summary>
		''' <returns>A new UsuarioCamposEntidadCajaMasterEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposEntidadCajaMasterEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposEntidadCajaMasterEntity object, and sets the passed in field collection
		''' to the UsuarioCamposEntidadCajaMasterEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposEntidadCajaMasterEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Delegates to Create() so both overloads agree on the concrete class.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposEntidadCajaMasterEntidadEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposEntidadCajaMasterEntidadEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name, the enum member and the class in Create() must all be the
			' MasterEntidadEntity variant, not the MasterEntity one above.
			MyBase.New("UsuarioCamposEntidadCajaMasterEntidadEntity", CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntidadEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposEntidadCajaMasterEntidadEntity object</summary>
		''' <returns>A new UsuarioCamposEntidadCajaMasterEntidadEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposEntidadCajaMasterEntidadEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposEntidadCajaMasterEntidadEntity object, and sets the passed in field collection
		''' to the UsuarioCamposEntidadCajaMasterEntidadEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposEntidadCajaMasterEntidadEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The caller's field set is attached without a type check here.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposProveedorMasterEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposProveedorMasterEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name and EntityType member must both identify
			' UsuarioCamposProveedorMasterEntity, the type Create() builds.
			MyBase.New("UsuarioCamposProveedorMasterEntity", CysaTo.EntityType.UsuarioCamposProveedorMasterEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposProveedorMasterEntity object</summary>
		''' <returns>A new UsuarioCamposProveedorMasterEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposProveedorMasterEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposProveedorMasterEntity object, and sets the passed in field collection
		''' to the UsuarioCamposProveedorMasterEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposProveedorMasterEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Reuses Create() so a change of concrete class is made once.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioCamposProveedorMasterProveedorEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioCamposProveedorMasterProveedorEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' "UsuarioCamposProveedorMasterProveedorEntity" must match its enum member and the
			' class below. It differs from the previous factory only by the Proveedor suffix.
			MyBase.New("UsuarioCamposProveedorMasterProveedorEntity", CysaTo.EntityType.UsuarioCamposProveedorMasterProveedorEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioCamposProveedorMasterProveedorEntity object</summary>
		''' <returns>A new UsuarioCamposProveedorMasterProveedorEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioCamposProveedorMasterProveedorEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioCamposProveedorMasterProveedorEntity object, and sets the passed in field collection
		''' to the UsuarioCamposProveedorMasterProveedorEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioCamposProveedorMasterProveedorEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The fields are assigned as given, with no check that they were made for this entity.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioGrupoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioGrupoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name and enum member must match UsuarioGrupoEntity, the class instantiated in
			' Create().
			MyBase.New("UsuarioGrupoEntity", CysaTo.EntityType.UsuarioGrupoEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioGrupoEntity object</summary>
		''' <returns>A new UsuarioGrupoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			' A new UsuarioGrupoEntity is returned on each call, typed as IEntity.
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioGrupoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioGrupoEntity object, and sets the passed in field collection
		''' to the UsuarioGrupoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioGrupoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Goes through Create() so the concrete type is chosen in one place.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioGrupoUsuarioPermisoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioGrupoUsuarioPermisoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name, the EntityType member and the class in Create() must all be
			' UsuarioGrupoUsuarioPermisoEntity. The UsuarioPermisoEntity factory below uses a
			' similar name.
			MyBase.New("UsuarioGrupoUsuarioPermisoEntity", CysaTo.EntityType.UsuarioGrupoUsuarioPermisoEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioGrupoUsuarioPermisoEntity object</summary>
		''' <returns>A new UsuarioGrupoUsuarioPermisoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioGrupoUsuarioPermisoEntity object, and sets the passed in field collection
		''' to the UsuarioGrupoUsuarioPermisoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioGrupoUsuarioPermisoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The caller's fields are attached directly, with no type check in this method.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioPermisoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioPermisoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name literal and enum member must match UsuarioPermisoEntity, the type built
			' below.
			MyBase.New("UsuarioPermisoEntity", CysaTo.EntityType.UsuarioPermisoEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioPermisoEntity object</summary>
		''' <returns>A new UsuarioPermisoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioPermisoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioPermisoEntity object, and sets the passed in field collection
		''' to the UsuarioPermisoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioPermisoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			' Delegating to Create() keeps both overloads producing the same class.
			Dim toReturn As IEntity = [Create]()
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class

	''' <summary>
	''' Factory to create new, empty UsuarioUsuarioGrupoEntity objects.
	''' </summary>
	<Serializable()> _
	Public Class UsuarioUsuarioGrupoEntityFactory
		Inherits EntityFactoryBase

		''' <summary>CTor</summary>
		Public Sub New()
			' The name, the EntityType member and the class in Create() must all be
			' UsuarioUsuarioGrupoEntity, not UsuarioGrupoEntity.
			MyBase.New("UsuarioUsuarioGrupoEntity", CysaTo.EntityType.UsuarioUsuarioGrupoEntity)
		End Sub

		''' <summary>Factory method which creates a new UsuarioUsuarioGrupoEntity object</summary>
		''' <returns>A new UsuarioUsuarioGrupoEntity object</returns>
		Public Overrides Function [Create]() As IEntity
			Dim toReturn As IEntity = New CysaTo.EntityClasses.UsuarioUsuarioGrupoEntity()
			Return toReturn
		End Function

		''' <summary>Factory method which creates a new UsuarioUsuarioGrupoEntity object, and sets the passed in field collection
		''' to the UsuarioUsuarioGrupoEntity object.</summary>
		''' <param name="fields">The fields to assign.</param>
		''' <returns>A new UsuarioUsuarioGrupoEntity object with one-time usable fields.</returns>
		Public Overrides Function [Create](ByVal fields As IEntityFields) As IEntity
			Dim toReturn As IEntity = [Create]()
			' The fields are assigned as given. This method does not check them against
			' UsuarioUsuarioGrupoEntity.
			toReturn.Fields = fields
			Return toReturn
		End Function
	End Class


	''' <summary>General purpose factory to produce IEntityCollection instances.</summary>
	<Serializable()> _
	Public Class GeneralEntityCollectionFactory
		''' <summary>
		''' Creates a new IEntityCollection instance for the type specified
		''' </summary>
		''' <param name="typeToUse">The entity type.</param>
		Public Shared Function [Create](ByVal typeToUse As CysaTo.EntityType) As IEntityCollection
			' Each call builds a new, empty collection and keeps nothing between calls, so two
			' calls with the same type never share an instance. Every case must pair an EntityType
			' member with the collection class of that same entity. All branches return
			' IEntityCollection, so a swapped pair still compiles and the mismatch only appears
			' where the collection is used.
			Select Case typeToUse
		            Case CysaTo.EntityType.AlarmaEntity
		                Return New CysaTo.CollectionClasses.AlarmaCollection()
		            Case CysaTo.EntityType.AlarmaEntidadEntity
		                Return New CysaTo.CollectionClasses.AlarmaEntidadCollection()
		            Case CysaTo.EntityType.AlarmaIconEntity
		                Return New CysaTo.CollectionClasses.AlarmaIconCollection()
		            Case CysaTo.EntityType.AlarmaTipoEntity
		                Return New CysaTo.CollectionClasses.AlarmaTipoCollection()
		            Case CysaTo.EntityType.ApunteEntity
		                Return New CysaTo.CollectionClasses.ApunteCollection()
		            Case CysaTo.EntityType.ApunteEstatusEntity
		                Return New CysaTo.CollectionClasses.ApunteEstatusCollection()
		            Case CysaTo.EntityType.ApunteTipoEntity
		                Return New CysaTo.CollectionClasses.ApunteTipoCollection()
		            Case CysaTo.EntityType.ChangeLogEntity
		                Return New CysaTo.CollectionClasses.ChangeLogCollection()
		            Case CysaTo.EntityType.ChangeLogAccionTipoEntity
		                Return New CysaTo.CollectionClasses.ChangeLogAccionTipoCollection()
		            Case CysaTo.EntityType.ChangeLogAreaEntity
		                Return New CysaTo.CollectionClasses.ChangeLogAreaCollection()
		            Case CysaTo.EntityType.ClienteEntity
		                Return New CysaTo.CollectionClasses.ClienteCollection()
		            Case CysaTo.EntityType.ConceptoEntity
		                Return New CysaTo.CollectionClasses.ConceptoCollection()
		            Case CysaTo.EntityType.ConceptoApunteTipoEntity
		                Return New CysaTo.CollectionClasses.ConceptoApunteTipoCollection()
		            Case CysaTo.EntityType.ConceptoGrupoEntity
		                Return New CysaTo.CollectionClasses.ConceptoGrupoCollection()
		            Case CysaTo.EntityType.ConfigSistemaEntity
		                Return New CysaTo.CollectionClasses.ConfigSistemaCollection()
		            Case CysaTo.EntityType.ConfigUsuarioEntity
		                Return New CysaTo.CollectionClasses.ConfigUsuarioCollection()
		            Case CysaTo.EntityType.DiaNoLaborableMasterEntity
		                Return New CysaTo.CollectionClasses.DiaNoLaborableMasterCollection()
		            Case CysaTo.EntityType.EmpresaEntity
		                Return New CysaTo.CollectionClasses.EmpresaCollection()
		            Case CysaTo.EntityType.EmpresaUsuarioEntity
		                Return New CysaTo.CollectionClasses.EmpresaUsuarioCollection()
		            Case CysaTo.EntityType.EntidadEntity
		                Return New CysaTo.CollectionClasses.EntidadCollection()
		            Case CysaTo.EntityType.EntidadTipoEntity
		                Return New CysaTo.CollectionClasses.EntidadTipoCollection()
		            Case CysaTo.EntityType.GrupoEmpresaEntity
		                Return New CysaTo.CollectionClasses.GrupoEmpresaCollection()
		            Case CysaTo.EntityType.GrupoEmpresaEmpresaEntity
		                Return New CysaTo.CollectionClasses.GrupoEmpresaEmpresaCollection()
		            Case CysaTo.EntityType.ImportacionEntity
		                Return New CysaTo.CollectionClasses.ImportacionCollection()
		            Case CysaTo.EntityType.ImportacionAplicacionEntity
		                Return New CysaTo.CollectionClasses.ImportacionAplicacionCollection()
		            Case CysaTo.EntityType.ImportacionCampoEntity
		                Return New CysaTo.CollectionClasses.ImportacionCampoCollection()
		            Case CysaTo.EntityType.ImportacionCampoTipoEntity
		                Return New CysaTo.CollectionClasses.ImportacionCampoTipoCollection()
		            Case CysaTo.EntityType.ImportacionTipoEntity
		                Return New CysaTo.CollectionClasses.ImportacionTipoCollection()
		            Case CysaTo.EntityType.InfoSistemaEntity
		                Return New CysaTo.CollectionClasses.InfoSistemaCollection()
		            Case CysaTo.EntityType.PlanEntity
		                Return New CysaTo.CollectionClasses.PlanCollection()
		            Case CysaTo.EntityType.PlanFrecuenciaTipoEntity
		                Return New CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection()
		            Case CysaTo.EntityType.ProveedorEntity
		                Return New CysaTo.CollectionClasses.ProveedorCollection()
		            Case CysaTo.EntityType.UsuarioEntity
		                Return New CysaTo.CollectionClasses.UsuarioCollection()
		            Case CysaTo.EntityType.UsuarioCamposClienteMasterEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposClienteMasterCollection()
		            Case CysaTo.EntityType.UsuarioCamposClienteMasterClienteEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposClienteMasterClienteCollection()
		            Case CysaTo.EntityType.UsuarioCamposEmpresaMasterEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterCollection()
		            Case CysaTo.EntityType.UsuarioCamposEmpresaMasterEmpresaEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposEmpresaMasterEmpresaCollection()
		            Case CysaTo.EntityType.UsuarioCamposEntidadBancoMasterEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection()
		            Case CysaTo.EntityType.UsuarioCamposEntidadBancoMasterEntidadEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterEntidadCollection()
		            Case CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection()
		            Case CysaTo.EntityType.UsuarioCamposEntidadCajaMasterEntidadEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterEntidadCollection()
		            Case CysaTo.EntityType.UsuarioCamposProveedorMasterEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection()
		            Case CysaTo.EntityType.UsuarioCamposProveedorMasterProveedorEntity
		                Return New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterProveedorCollection()
		            Case CysaTo.EntityType.UsuarioGrupoEntity
		                Return New CysaTo.CollectionClasses.UsuarioGrupoCollection()
		            Case CysaTo.EntityType.UsuarioGrupoUsuarioPermisoEntity
		                Return New CysaTo.CollectionClasses.UsuarioGrupoUsuarioPermisoCollection()
		            Case CysaTo.EntityType.UsuarioPermisoEntity
		                Return New CysaTo.CollectionClasses.UsuarioPermisoCollection()
		            Case CysaTo.EntityType.UsuarioUsuarioGrupoEntity
		                Return New CysaTo.CollectionClasses.UsuarioUsuarioGrupoCollection()
				' Any EntityType value without a case above ends up here and yields Nothing rather
				' than raising an exception, so callers must check the result before using it. For
				' example, CType(-1, GTAccesoCapaDatos.EntityType) returns Nothing. A member added
				' to EntityType later also lands here until a matching case is written.
				Case Else
					Return Nothing
			End Select
		End Function
	End Class
End Namespace

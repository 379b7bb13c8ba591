Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Namespace HelperClasses

	''' <summary>Field Factory for the UsuarioPermisoEntity entity. </summary>
	Public Class UsuarioPermisoFields
		''' <summary>Creates a new UsuarioPermisoFields instance</summary>
		Public Sub New()
		End Sub	

		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdusuarioPermiso property of UsuarioPermisoEntity</summary>
		Public Shared ReadOnly Property IdusuarioPermiso() As EntityField
			Get
				' Every property in these classes follows one pattern. It passes a member of its
				' own entity's field-index enum to the factory and narrows the result with CType.
				' If the factory returns something that is not an EntityField, CType throws
				' InvalidCastException rather than yielding Nothing, so the error surfaces here
				' and not later in the query.
				Return CType(EntityFieldFactory.Create(UsuarioPermisoFieldIndex.IdusuarioPermiso), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdidiomaUsuarioPermiso property of UsuarioPermisoEntity</summary>
		Public Shared ReadOnly Property IdidiomaUsuarioPermiso() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(UsuarioPermisoFieldIndex.IdidiomaUsuarioPermiso), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the NombreUsuarioPermiso property of UsuarioPermisoEntity</summary>
		Public Shared ReadOnly Property NombreUsuarioPermiso() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(UsuarioPermisoFieldIndex.NombreUsuarioPermiso), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the NotasUsuarioPermiso property of UsuarioPermisoEntity</summary>
		Public Shared ReadOnly Property NotasUsuarioPermiso() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(UsuarioPermisoFieldIndex.NotasUsuarioPermiso), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the GrupoUsuarioPermiso property of UsuarioPermisoEntity</summary>
		Public Shared ReadOnly Property GrupoUsuarioPermiso() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(UsuarioPermisoFieldIndex.GrupoUsuarioPermiso), EntityField)
			End Get
		End Property
	End Class
	''' <summary>Field Factory for the UsuarioUsuarioGrupoEntity entity. </summary>
	Public Class UsuarioUsuarioGrupoFields
		''' <summary>Creates a new UsuarioUsuarioGrupoFields instance</summary>
		Public Sub New()
		End Sub	

		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Idusuario property of UsuarioUsuarioGrupoEntity</summary>
		Public Shared ReadOnly Property Idusuario() As EntityField
			Get
				' Both properties in this class read from UsuarioUsuarioGrupoFieldIndex. A new
				' field added to the entity needs a matching enum member before a property like
				' this can be written for it.
				Return CType(EntityFieldFactory.Create(UsuarioUsuarioGrupoFieldIndex.Idusuario), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdusuarioGrupo property of UsuarioUsuarioGrupoEntity</summary>
		Public Shared ReadOnly Property IdusuarioGrupo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(UsuarioUsuarioGrupoFieldIndex.IdusuarioGrupo), EntityField)
			End Get
		End Property
	End Class
	''' <summary>Field Factory for the ViewConceptoEntity entity. </summary>
	Public Class ViewConceptoFields
		''' <summary>Creates a new ViewConceptoFields instance</summary>
		Public Sub New()
		End Sub	

		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Idconcepto property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property Idconcepto() As EntityField
			Get
				' Idconcepto also appears in ViewConceptoApunteTipoFields. Each copy must keep
				' using its own entity's enum, because an index names a field only within its own
				' entity. Matching names do not make the two indexes interchangeable.
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.Idconcepto), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Idempresa property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' Idempresa also appears in ViewEntidadTesoreriaDiaraFields. This one must stay on
				' ViewConceptoFieldIndex for the same reason as Idconcepto.
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.Idempresa), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the NombreConcepto property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property NombreConcepto() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.NombreConcepto), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the NotasConcepto property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property NotasConcepto() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.NotasConcepto), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the EsActivoConcepto property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property EsActivoConcepto() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.EsActivoConcepto), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdconceptoGrupo property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property IdconceptoGrupo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.IdconceptoGrupo), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the NombreConceptoGrupo property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property NombreConceptoGrupo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.NombreConceptoGrupo), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdapunteTipo property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property IdapunteTipo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.IdapunteTipo), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the ConceptoGrupoYnombre property of ViewConceptoEntity</summary>
		Public Shared ReadOnly Property ConceptoGrupoYnombre() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoFieldIndex.ConceptoGrupoYnombre), EntityField)
			End Get
		End Property
	End Class
	''' <summary>Field Factory for the ViewConceptoApunteTipoEntity entity. </summary>
	Public Class ViewConceptoApunteTipoFields
		''' <summary>Creates a new ViewConceptoApunteTipoFields instance</summary>
		Public Sub New()
		End Sub	

		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Idconcepto property of ViewConceptoApunteTipoEntity</summary>
		Public Shared ReadOnly Property Idconcepto() As EntityField
			Get
				' This is the ViewConceptoApunteTipoEntity field, not the one in
				' ViewConceptoFields. Keep ViewConceptoApunteTipoFieldIndex here even though the
				' property name is the same.
				Return CType(EntityFieldFactory.Create(ViewConceptoApunteTipoFieldIndex.Idconcepto), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdapunteTipo property of ViewConceptoApunteTipoEntity</summary>
		Public Shared ReadOnly Property IdapunteTipo() As EntityField
			Get
				' IdapunteTipo also exists in ViewConceptoFields, and the same rule applies: each
				' class keeps its own enum.
				Return CType(EntityFieldFactory.Create(ViewConceptoApunteTipoFieldIndex.IdapunteTipo), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdidiomaApunteTipo property of ViewConceptoApunteTipoEntity</summary>
		Public Shared ReadOnly Property IdidiomaApunteTipo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoApunteTipoFieldIndex.IdidiomaApunteTipo), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the SecuenciaApunteTipo property of ViewConceptoApunteTipoEntity</summary>
		Public Shared ReadOnly Property SecuenciaApunteTipo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewConceptoApunteTipoFieldIndex.SecuenciaApunteTipo), EntityField)
			End Get
		End Property
	End Class
	''' <summary>Field Factory for the ViewEntidadTesoreriaDiaraEntity entity. </summary>
	Public Class ViewEntidadTesoreriaDiaraFields
		''' <summary>Creates a new ViewEntidadTesoreriaDiaraFields instance</summary>
		Public Sub New()
		End Sub	

		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Identidad property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Identidad() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Identidad), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the IdentidadTipo property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property IdentidadTipo() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.IdentidadTipo), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the NombreEntidad property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property NombreEntidad() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.NombreEntidad), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Idempresa property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Idempresa() As EntityField
			Get
				' This must stay on ViewEntidadTesoreriaDiaraFieldIndex, not
				' ViewConceptoFieldIndex, even though both views expose a field with this name.
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Idempresa), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Fecha property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Fecha() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Fecha), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Cobro property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Cobro() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Cobro), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Incremento property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Incremento() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Incremento), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Pago property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Pago() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Pago), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Decremento property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Decremento() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Decremento), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the Transferencia property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property Transferencia() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.Transferencia), EntityField)
			End Get
		End Property
		''' <summary>Returns a new EntityField object which has as fieldname the propertyname of the EntidadTotal property of ViewEntidadTesoreriaDiaraEntity</summary>
		Public Shared ReadOnly Property EntidadTotal() As EntityField
			Get
				Return CType(EntityFieldFactory.Create(ViewEntidadTesoreriaDiaraFieldIndex.EntidadTotal), EntityField)
			End Get
		End Property
	End Class

	''' <summary> Singleton implementation of the FieldInfoProvider. This class can't be inherited. </summary>
	Friend NotInheritable Class FieldInfoProviderSingleton
		''' <summary>
		''' The CLR type initializer creates this provider once, even if several threads touch the
		''' class at the same time. Because the class has no Shared Sub New, the runtime may run
		''' that initializer before the first call to GetInstance. If the FieldInfoProviderCore
		''' constructor throws, every later use of this class throws TypeInitializationException,
		''' and there is no retry.
		''' </summary>
		Private Shared ReadOnly _providerInstance As IFieldInfoProvider = New FieldInfoProviderCore()
		''' <summary>
		''' Together with NotInheritable, this means no instance of this class can ever exist, so
		''' the only way in is through the Shared members.
		''' </summary>
		Private Sub New()
			' This is a singleton, therefore the ctor is set to private. Public ctor isn't allowed.
		End Sub
		''' <summary>
		''' Every caller gets the same object reference, so any state the provider holds is shared
		''' by all threads and all queries in the process.
		''' </summary>
		Public Shared Function [GetInstance]() As IFieldInfoProvider
			Return _providerInstance
		End Function
	End Class
End Namespace

Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: ConfigUsuario. </summary>
	Public Class ConfigUsuarioRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Creates all relations of this entity</summary>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			' Holds only the Usuario link, and the list is rebuilt on every call.
			Dim toReturn As System.Collections.Generic.List(Of IEntityRelation) = New System.Collections.Generic.List(Of IEntityRelation)()
			toReturn.Add(Me.UsuarioEntityUsingIdusuario)
			return toReturn
		End Function

		Public Overridable ReadOnly Property UsuarioEntityUsingIdusuario() As IEntityRelation
			Get
				' The relation is read from ConfigUsuario, the foreign-key side, hence False; each
				' ConfigUsuario row points at one Usuario.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToOne, "Usuario", False)
				' The primary-key field goes first and the foreign-key field second, so
				' Usuario.Idusuario leads even though the relation starts here.
				relation.AddEntityFieldPair(Of EntityField)(UsuarioFields.Idusuario, ConfigUsuarioFields.Idusuario)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ConfigUsuarioEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the relation to the given subtype, if any.</summary>
		Public Overridable Function GetSubTypeRelation(subTypeEntityName As String) As IEntityRelation
			' No inheritance hierarchy, so any subtype name gives Nothing.
			Return Nothing
		End Function

		''' <summary>Returns the relation to the supertype, if any.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace

' Supplies the relation metadata that joins EmpresaUsuario to Empresa by Idempresa and to Usuario
' by Idusuario. This puts EmpresaUsuario on the FK side of two relations. GetAllRelations reads
' both relation properties in a fixed order. Each property builds a fresh EntityRelation on every
' read, and inheritance info for both ends comes from the shared InheritanceInfoProviderSingleton.
' The subtype and supertype lookups return Nothing.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: EmpresaUsuario. </summary>
	Public Class EmpresaUsuarioRelations

		''' <summary>CTor</summary>
		Public Sub New()
		End Sub

		''' <summary>Creates all relations of this entity</summary>
		Public Overridable Function GetAllRelations() As System.Collections.Generic.List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
			Dim toReturn As System.Collections.Generic.List(Of IEntityRelation) = New System.Collections.Generic.List(Of IEntityRelation)()
			' The order is fixed: index 0 holds the Empresa relation and index 1 the Usuario
			' relation.
			toReturn.Add(Me.EmpresaEntityUsingIdempresa)
			toReturn.Add(Me.UsuarioEntityUsingIdusuario)
			return toReturn
		End Function

		Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As IEntityRelation
			Get
				' A new object is built on each Get, so changes made to a returned relation do not
				' carry over to later reads.
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToOne, "Empresa", False)
				relation.AddEntityFieldPair(Of EntityField)(EmpresaFields.Idempresa, EmpresaUsuarioFields.Idempresa)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaUsuarioEntity", True)
				return relation
			End Get
		End Property

		Public Overridable ReadOnly Property UsuarioEntityUsingIdusuario() As IEntityRelation
			Get
				Dim relation As IEntityRelation = New EntityRelation(RelationType.OneToOne, "Usuario", False)
				' Usuario's Idusuario is paired as the PK-side field with EmpresaUsuario's
				' Idusuario as the FK-side field.
				relation.AddEntityFieldPair(Of EntityField)(UsuarioFields.Idusuario, EmpresaUsuarioFields.Idusuario)
				relation.InheritanceInfoPkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioEntity", False)
				relation.InheritanceInfoFkSideEntity = InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaUsuarioEntity", True)
				return relation
			End Get
		End Property

		''' <summary>Returns the relation to the given subtype, if any.</summary>
		Public Overridable Function GetSubTypeRelation(subTypeEntityName As String) As IEntityRelation
			' Returns Nothing for any subtype name.
			Return Nothing
		End Function

		''' <summary>Returns the relation to the supertype, if any.</summary>
		Public Overridable Function GetSuperTypeRelation() As IEntityRelation
			Return Nothing
		End Function

	End Class
End Namespace

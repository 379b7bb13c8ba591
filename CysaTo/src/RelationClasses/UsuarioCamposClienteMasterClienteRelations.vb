Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: UsuarioCamposClienteMasterCliente. </summary>
	Public Class UsuarioCamposClienteMasterClienteRelations
        
		#Region "Class Member Declarations"
		#End Region


        ''' <summary>Returns all the available IEntityRelation objects which represent the relationships the entity of this factory, or derived entities in the inheritance tree below this entity, have as source entity.</summary>
        Public Overridable Function GetAllRelations() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
            ' A new list and new relation objects are built on every call, so a caller may change
            ' the result without affecting later calls.
            Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
            ' This entity holds two foreign keys, one to Cliente and one to
            ' UsuarioCamposClienteMaster, so each row links one client to one field set.
            toReturn.Add(Me.ClienteEntityUsingIdcliente)
            toReturn.Add(Me.UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster)
        
			Return toReturn
		End Function

        Public Overridable ReadOnly Property ClienteEntityUsingIdcliente() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' False marks this entity as the foreign-key side. "Cliente" is the mapped field
				' name the relation fills.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Cliente", False)
				' The primary-key field comes first and the foreign-key field second.
				toReturn.AddEntityFieldPair(ClienteFields.Idcliente, UsuarioCamposClienteMasterClienteFields.Idcliente)

				' Entity names are plain strings, so a renamed entity is not caught by the
				' compiler. True marks the entity this class belongs to.
				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ClienteEntity", False)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterClienteEntity", True)

				return toReturn
			End Get
		End Property
		
        Public Overridable ReadOnly Property UsuarioCamposClienteMasterEntityUsingIdusuarioCamposClienteMaster() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This uses the same field pair as the OneToMany relation in
				' UsuarioCamposClienteMasterRelations, so change both together.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "UsuarioCamposClienteMaster", False)
				toReturn.AddEntityFieldPair(UsuarioCamposClienteMasterFields.IdusuarioCamposClienteMaster, UsuarioCamposClienteMasterClienteFields.IdusuarioCamposClienteMaster)

				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterEntity", False)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterClienteEntity", True)

				return toReturn
			End Get
		End Property


        ''' <summary>Returns the relation to the subtype with the entity name specified</summary>
        ''' <param name="subTypeEntityName">Name of the subtype entity</param>
        Public Overridable Function GetSubTypeRelation(ByVal subTypeEntityName As String) As IEntityRelation
            'Do nothing, return null;
            Return Nothing
        End Function

        ''' <summary>Returns the relation to the supertype of this entity</summary>
        Public Overridable Function GetSuperTypeRelation() As IEntityRelation
            'Return empty defaut;
            Return Nothing
        End Function
	End Class

End Namespace

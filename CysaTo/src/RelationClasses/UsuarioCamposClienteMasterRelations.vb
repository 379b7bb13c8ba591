Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: UsuarioCamposClienteMaster. </summary>
	Public Class UsuarioCamposClienteMasterRelations
        
		#Region "Class Member Declarations"
		#End Region


        ''' <summary>Returns all the available IEntityRelation objects which represent the relationships the entity of this factory, or derived entities in the inheritance tree below this entity, have as source entity.</summary>
        Public Overridable Function GetAllRelations() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
            ' The list is built fresh on each call. The one-to-many link to the client rows comes
            ' first, then the owning Empresa.
            Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
            toReturn.Add(Me.UsuarioCamposClienteMasterClienteEntityUsingIdusuarioCamposClienteMaster)
            toReturn.Add(Me.EmpresaEntityUsingIdempresa)
        
			Return toReturn
		End Function

        Public Overridable ReadOnly Property UsuarioCamposClienteMasterClienteEntityUsingIdusuarioCamposClienteMaster() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' True marks this entity as the primary-key side, so one field set has many client
				' link rows.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "UsuarioCamposClienteMasterCliente", True)
				' This pair must match the ManyToOne relation in
				' UsuarioCamposClienteMasterClienteRelations, or joins from either side will
				' disagree.
				toReturn.AddEntityFieldPair(UsuarioCamposClienteMasterFields.IdusuarioCamposClienteMaster, UsuarioCamposClienteMasterClienteFields.IdusuarioCamposClienteMaster)

				' The inheritance flags are the reverse of the mirror relation, because True
				' always goes to the entity this class belongs to.
				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterEntity", True)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterClienteEntity", False)

				return toReturn
			End Get
		End Property
		
        Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' Each field set belongs to one Empresa through its own Idempresa foreign key.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", False)
				toReturn.AddEntityFieldPair(EmpresaFields.Idempresa, UsuarioCamposClienteMasterFields.Idempresa)

				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposClienteMasterEntity", True)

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

Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: UsuarioCamposProveedorMasterProveedor. </summary>
	Public Class UsuarioCamposProveedorMasterProveedorRelations
        
		#Region "Class Member Declarations"
		#End Region


        ''' <summary>Returns all the available IEntityRelation objects which represent the relationships the entity of this factory, or derived entities in the inheritance tree below this entity, have as source entity.</summary>
        Public Overridable Function GetAllRelations() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
            ' A new list and new relation objects are built on every call, so the caller may
            ' modify the result freely.
            Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
            ' This entity holds two foreign keys, one to Proveedor and one to
            ' UsuarioCamposProveedorMaster, so each row links one supplier to one field set.
            toReturn.Add(Me.ProveedorEntityUsingIdproveedor)
            toReturn.Add(Me.UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster)
        
			Return toReturn
		End Function

        Public Overridable ReadOnly Property ProveedorEntityUsingIdproveedor() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' False marks this entity as the foreign-key side. "Proveedor" is the mapped field
				' name the relation fills.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Proveedor", False)
				' The primary-key field comes first and the foreign-key field second.
				toReturn.AddEntityFieldPair(ProveedorFields.Idproveedor, UsuarioCamposProveedorMasterProveedorFields.Idproveedor)

				' String names are resolved at run time, so a renamed entity is not caught by the
				' compiler. True marks the entity this class belongs to.
				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("ProveedorEntity", False)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterProveedorEntity", True)

				return toReturn
			End Get
		End Property
		
        Public Overridable ReadOnly Property UsuarioCamposProveedorMasterEntityUsingIdusuarioCamposProveedorMaster() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' The primary-key side is UsuarioCamposProveedorMaster, and this row's
				' IdusuarioCamposProveedorMaster is the foreign key into it.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "UsuarioCamposProveedorMaster", False)
				toReturn.AddEntityFieldPair(UsuarioCamposProveedorMasterFields.IdusuarioCamposProveedorMaster, UsuarioCamposProveedorMasterProveedorFields.IdusuarioCamposProveedorMaster)

				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterEntity", False)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposProveedorMasterProveedorEntity", True)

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

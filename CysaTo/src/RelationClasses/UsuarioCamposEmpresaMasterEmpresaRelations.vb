Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: UsuarioCamposEmpresaMasterEmpresa. </summary>
	Public Class UsuarioCamposEmpresaMasterEmpresaRelations
        
		#Region "Class Member Declarations"
		#End Region


        ''' <summary>Returns all the available IEntityRelation objects which represent the relationships the entity of this factory, or derived entities in the inheritance tree below this entity, have as source entity.</summary>
        Public Overridable Function GetAllRelations() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
            ' A new list and new relation objects are built on every call, so the caller owns what
            ' it gets back.
            Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
            ' Each row carries two foreign keys, one to Empresa and one to
            ' UsuarioCamposEmpresaMaster, so it joins one company to one field set.
            toReturn.Add(Me.EmpresaEntityUsingIdempresa)
            toReturn.Add(Me.UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster)
        
			Return toReturn
		End Function

        Public Overridable ReadOnly Property EmpresaEntityUsingIdempresa() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' False marks this entity as the foreign-key side. "Empresa" is the mapped field
				' name the relation fills.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "Empresa", False)
				' The primary-key field comes first and the foreign-key field second.
				toReturn.AddEntityFieldPair(EmpresaFields.Idempresa, UsuarioCamposEmpresaMasterEmpresaFields.Idempresa)

				' Names are looked up as strings at run time, and True marks the entity this class
				' belongs to.
				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("EmpresaEntity", False)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEmpresaMasterEmpresaEntity", True)

				return toReturn
			End Get
		End Property
		
        Public Overridable ReadOnly Property UsuarioCamposEmpresaMasterEntityUsingIdusuarioCamposEmpresaMaster() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' This uses the same field pair as the OneToMany relation in
				' UsuarioCamposEmpresaMasterRelations, so keep both in step.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.ManyToOne, "UsuarioCamposEmpresaMaster", False)
				toReturn.AddEntityFieldPair(UsuarioCamposEmpresaMasterFields.IdusuarioCamposEmpresaMaster, UsuarioCamposEmpresaMasterEmpresaFields.IdusuarioCamposEmpresaMaster)

				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEmpresaMasterEntity", False)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEmpresaMasterEmpresaEntity", True)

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

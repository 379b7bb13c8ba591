Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.DaoClasses

Namespace RelationClasses
	''' <summary>Implements the relations factory for the entity: UsuarioCamposEmpresaMaster. </summary>
	Public Class UsuarioCamposEmpresaMasterRelations
        
		#Region "Class Member Declarations"
		#End Region


        ''' <summary>Returns all the available IEntityRelation objects which represent the relationships the entity of this factory, or derived entities in the inheritance tree below this entity, have as source entity.</summary>
        Public Overridable Function GetAllRelations() As List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)
            ' This list holds a single relation, unlike the other master entities, which also
            ' return one to Empresa.
            Dim toReturn As New List(Of SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation)()
            toReturn.Add(Me.UsuarioCamposEmpresaMasterEmpresaEntityUsingIdusuarioCamposEmpresaMaster)
        
			Return toReturn
		End Function

        Public Overridable ReadOnly Property UsuarioCamposEmpresaMasterEmpresaEntityUsingIdusuarioCamposEmpresaMaster() As SD.LLBLGen.Pro.ORMSupportClasses.IEntityRelation
			Get
				' True marks this entity as the primary-key side, so one field set has many
				' company link rows.
				Dim toReturn As IEntityRelation = New EntityRelation(SD.LLBLGen.Pro.ORMSupportClasses.RelationType.OneToMany, "UsuarioCamposEmpresaMasterEmpresa", True)
				' This pair must match the ManyToOne relation in
				' UsuarioCamposEmpresaMasterEmpresaRelations.
				toReturn.AddEntityFieldPair(UsuarioCamposEmpresaMasterFields.IdusuarioCamposEmpresaMaster, UsuarioCamposEmpresaMasterEmpresaFields.IdusuarioCamposEmpresaMaster)

				' True goes to the entity this class belongs to, here the primary-key side.
				toReturn.InheritanceInfoPkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEmpresaMasterEntity", True)
				toReturn.InheritanceInfoFkSideEntity = CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance().GetInheritanceInfo("UsuarioCamposEmpresaMasterEmpresaEntity", False)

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

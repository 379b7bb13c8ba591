Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.DQE.SqlServer
Imports CysaTo.DaoClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses

namespace FactoryClasses
	''' <summary>Collection of class factories for the various elements used in the code.</summary>
	Public Class ElementCreator
		Inherits ElementCreatorBase
		Implements IElementCreator
	
		#Region "IElementCreator methods"

		''' <summary>Creates a new EntityFactory instance for the entity ofType entityTypeValue</summary>
		''' <param name="entityTypeValue">Type value of the entity to produce the factory for</param>
		''' <returns>Requested EntityFactory instance.</returns>
		Public Function GetFactory(ByVal entityTypeValue As Integer) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory Implements IElementCreator.GetFactory
			' The cast holds because GetFactoryImpl returns what EntityFactoryFactory hands out,
			' which is typed as IEntityFactory.
			Return CType(GetFactoryImpl(entityTypeValue), SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
		End Function

		''' <summary>Creates a new EntityFactory instance for the the entity of the type specified with the parameter typeOfEntity</summary>
		''' <param name="typeOfEntity">Type of the entity to produce the factory for.</param>
		''' <returns>Requested EntityFactory instance.</returns>
		Public Function GetFactory(ByVal typeOfEntity as System.Type) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory Implements IElementCreator.GetFactory
			' Yields Nothing for a type not registered in EntityFactoryFactory; CType passes
			' Nothing through unchanged.
			Return CType(GetFactoryImpl(typeOfEntity), SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
		End Function
		
		''' <summary>Creates a new IEntityFields object which will have numberOfFields items in its collection, referred to as Fields</summary>
		''' <param name="numberOfFields">The number of fields the resultset will get</param>
		''' <returns>ready to use IEntityFields implementation.</returns>
		Public Function CreateResultsetFields(ByVal numberOfFields As Integer) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFields Implements IElementCreator.CreateResultsetFields
			' The count fixes how many field slots the resultset has. For example, 3 gives slots
			' at indexes 0 to 2.
			Return new ResultsetFields(numberOfFields)
		End Function


		''' <summary>Creates a new DAO instance so code which is bound to interfaces can create a DAO instance.</summary>
		''' <returns>A new DAO instance</returns>
		Public Function GetTypedListDao() As SD.LLBLGen.Pro.ORMSupportClasses.IDao Implements SD.LLBLGen.Pro.ORMSupportClasses.IElementCreator.GetTypedListDao
			' A new DAO is created on every call; nothing here caches or shares it.
			Return new TypedListDAO()
		End Function

		#end Region

		#Region "ElementCreatorBase methods"

		''' <summary>Creates a new DynamicRelation instance</summary>
		''' <param name="leftOperand">The left operand of the relation.</param>
		''' <returns>A new IDynamicRelation instance</returns>
		''' <remarks>TypedListDQE only!</remarks>
		Public Overrides Function CreateDynamicRelation(ByVal leftOperand As SD.LLBLGen.Pro.ORMSupportClasses.DerivedTableDefinition) As SD.LLBLGen.Pro.ORMSupportClasses.IDynamicRelation
			return new DynamicRelation(leftOperand)
		End Function

		''' <summary>Creates a new DynamicRelation instance</summary>
		''' <param name="leftOperand">The left operand of the relation.</param>
		''' <param name="joinType">The join type to use</param>
		''' <param name="rightOperand">The right operand.</param>
		''' <param name="onClause">The on clause to use for the join.</param>
		''' <returns>A new IDynamicRelation instance</returns>
		''' <remarks>TypedListDQE only!</remarks>
		Public Overrides Function CreateDynamicRelation(ByVal leftOperand As SD.LLBLGen.Pro.ORMSupportClasses.DerivedTableDefinition, ByVal joinType As SD.LLBLGen.Pro.ORMSupportClasses.JoinHint, ByVal rightOperand As SD.LLBLGen.Pro.ORMSupportClasses.DerivedTableDefinition, ByVal onClause As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As SD.LLBLGen.Pro.ORMSupportClasses.IDynamicRelation
			' Both sides are derived tables in this overload. The overloads below resolve one or
			' both sides from entity names instead.
			return new DynamicRelation(leftOperand, joinType, rightOperand, onClause)
		End Function
		
		''' <summary>Creates a new DynamicRelation instance</summary>
		''' <param name="leftOperand">The left operand of the relation. Will be an instance of DerivedTableDefinition for projection usage</param>
		''' <param name="joinType">The join type to use</param>
		''' <param name="rightOperandEntityName">Name of the right operand.</param>
		''' <param name="aliasRightOperand">The alias of the entity to use for the right operand of this relation.</param>
		''' <param name="onClause">The on clause to use for the join.</param>
		''' <returns>A new IDynamicRelation instance</returns>
		''' <remarks>Used by DynamicQuery Engine</remarks>
		Public overrides Function CreateDynamicRelation(ByVal leftOperand As SD.LLBLGen.Pro.ORMSupportClasses.DerivedTableDefinition, ByVal joinType As SD.LLBLGen.Pro.ORMSupportClasses.JoinHint, ByVal rightOperandEntityName As String, ByVal aliasRightOperand As String, ByVal onClause As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As SD.LLBLGen.Pro.ORMSupportClasses.IDynamicRelation
			' The name must match an EntityType member exactly. ignoreCase is False, so a case
			' mismatch or an unknown name throws ArgumentException. Enum.Parse also accepts a
			' numeric string and maps it straight to that enum value.
			return new DynamicRelation(leftOperand, joinType, CType([System].Enum.Parse(GetType(EntityType), rightOperandEntityName, False), CysaTo.EntityType), aliasRightOperand, onClause)
		End Function

		''' <summary>Creates a new DynamicRelation instance</summary>
		''' <param name="leftOperandEntityName">The left operand of the relation.</param>
		''' <param name="joinType">The join type to use</param>
		''' <param name="rightOperandEntityName">The right operand.</param>
		''' <param name="aliasLeftOperand">The alias of the entity to use for the left operand of this relation.</param>
		''' <param name="aliasRightOperand">The alias of the entity to use for the right operand of this relation.</param>
		''' <param name="onClause">The on clause to use for the join.</param>
		''' <returns>A new IDynamicRelation instance</returns>
		''' <remarks>Used by DynamicQuery Engine</remarks>
		Public overrides Function CreateDynamicRelation(byval leftOperandEntityName as String, ByVal joinType As SD.LLBLGen.Pro.ORMSupportClasses.JoinHint, ByVal rightOperandEntityName As String, ByVal aliasLeftOperand As String, ByVal aliasRightOperand As String, ByVal onClause As SD.LLBLGen.Pro.ORMSupportClasses.IPredicate) As SD.LLBLGen.Pro.ORMSupportClasses.IDynamicRelation
			' Both names go through the same case-sensitive parse, left operand first. Either one
			' failing throws ArgumentException before any relation is built.
			Return new DynamicRelation(CType([System].Enum.Parse(GetType(EntityType), leftOperandEntityName, False), CysaTo.EntityType), joinType, CType([System].Enum.Parse(GetType(EntityType), rightOperandEntityName, False), CysaTo.EntityType), aliasLeftOperand, aliasRightOperand, onClause)
		End Function

		''' <summary>Creates and returns an instance implementing IInheritanceInfoProvider. </summary>
		''' <returns>A new instance of a class implementing the IInheritanceInfoProvider interface used by DQ</returns>
		Public overrides Function ObtainInheritanceInfoProviderInstance() As SD.LLBLGen.Pro.ORMSupportClasses.IInheritanceInfoProvider
			return CysaTo.HelperClasses.InheritanceInfoProviderSingleton.GetInstance()
		End Function
		
		''' <summary>Creates a new EntityFactory instance for the entity of type entityTypeValue</summary>
		''' <param name="entityTypeValue">Type value of the entity to produce the factory for</param>
		''' <returns>Requested EntityFactory instance.</returns>
		Protected Overrides Function GetFactoryImpl(ByVal entityTypeValue As Integer) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactoryCore
			' The integer is cast to EntityType unchecked. A value with no case in
			' GeneralEntityFactory.Create, such as one outside the enum, throws
			' NullReferenceException during the lookup instead of returning Nothing.
			Return CysaTo.FactoryClasses.EntityFactoryFactory.GetFactory(CType(entityTypeValue, CysaTo.EntityType))
		End Function

		''' <summary>Creates a new EntityFactory instance for the the entity of the type specified with the parameter typeOfEntity</summary>
		''' <param name="typeOfEntity">Type of the entity to produce the factory for.</param>
		''' <returns>Requested EntityFactory instance.</returns>
		Protected Overrides Function GetFactoryImpl(byVal typeOfEntity as System.Type) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactoryCore
			' Reads the dictionary built once in the EntityFactoryFactory shared constructor, so
			' no entity is created on this path.
			Return CysaTo.FactoryClasses.EntityFactoryFactory.GetFactory(typeOfEntity)
		End Function

		#end Region

	end class
end Namespace

Imports System
Imports System.Collections.Generic
Imports SD.LLBLGen.Pro.ORMSupportClasses

namespace FactoryClasses

	''' <summary>Singleton implementation of the EntityFactoryFactory. This class is used to produce factories to produce elements based on their type.</summary>
	<Serializable()> _
	Public Class EntityFactoryFactory
		Private Shared _factoryPerType as Dictionary(Of Type, SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)
		''' <summary>
		''' Runs once, before the first use of the class. Keys are the runtime types of the created
		''' entities, so each EntityType value must map to a distinct entity class; a repeated type
		''' makes Add throw and the class unusable.
		''' </summary>
		Shared Sub New()
			_factoryPerType = new Dictionary(Of Type, SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory)()
			Dim arrayOfEntity as System.Array = [System].Enum.GetValues(GetType(EntityType))
			For Each enumValue As Integer In arrayOfEntity
				dim toAdd as IEntity = GeneralEntityFactory.Create(CType(enumValue, EntityType))
				_factoryPerType.Add(toAdd.GetType(), toAdd.GetEntityFactory())
			Next
		End Sub
		''' <summary>Gets the IEntityFactory instance which will produce instances of the type specified</summary>
		''' <param name="typeOfEntity">The type of the entity to produce a factory for.</param>
		''' <returns>the requested factory.</returns>
		Public Shared Function GetFactory(ByVal typeOfEntity as Type) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory
			Dim toReturn as SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory = Nothing
			' An unregistered type gives Nothing instead of throwing.
			_factoryPerType.TryGetValue(typeOfEntity, toReturn)
			return toReturn
		End Function

		''' <summary>Gets the IEntityFactory instance which will produce instances of the type specified</summary>
		''' <param name="typeOfEntity">The type of the entity to produce a factory for.</param>
		''' <returns>the requested factory.</returns>
		Public Shared Function GetFactory(ByVal typeOfEntity as EntityType) As SD.LLBLGen.Pro.ORMSupportClasses.IEntityFactory
			' Builds a throwaway entity only to learn its type. For a value Create does not
			' handle, Create returns Nothing and GetType throws NullReferenceException.
			Return EntityFactoryFactory.GetFactory(GeneralEntityFactory.Create(typeOfEntity).GetType())
		End Function
	End Class
End Namespace

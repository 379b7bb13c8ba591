' Holds one shared inheritance-info provider, built by the shared constructor and handed out by
' GetInstance. Building the core provider fills the base class's hierarchy store at once, and
' field sets come from EntityFieldsFactory by entity name.
Imports System
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses

Namespace HelperClasses
	''' <summary>Singleton implementation of the InheritanceInfoProvider. This class is thread safe.</summary>
	Public NotInheritable Class InheritanceInfoProviderSingleton
		Private Shared ReadOnly _providerInstance As IInheritanceInfoProvider

		Private Sub New()
		End Sub

		''' <summary>
		''' Runs once per application domain before first use, so all callers of GetInstance share
		''' one provider.
		''' </summary>
		Shared Sub New()
			_providerInstance = New InheritanceInfoProviderCore()
		End Sub

		Public Shared Function GetInstance() As IInheritanceInfoProvider
			Return _providerInstance
		End Function
	End Class
	Friend Class InheritanceInfoProviderCore
		Inherits InheritanceInfoProviderBase
#Region "Class Factory method implementation"
		Friend Sub New()
			Me.Init()
		End Sub

		Private Sub Init()
			MyBase.BuildHierarchyInfoStore()
		End Sub

		Public Overrides Function GetEntityFields(ByVal entityName As String) As IEntityFieldCore()
			Return EntityFieldsFactory.CreateFields(entityName)
		End Function
#End Region
	End Class
End Namespace

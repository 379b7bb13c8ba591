' Keeps one shared persistence-info provider for internal use, created once by the shared
' constructor and returned unchanged by each GetInstance call; the private constructor blocks
' other instances.
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace HelperClasses
	''' <summary>Singleton implementation of the PersistenceInfoProvider. This class is thread safe.</summary>
	Friend NotInheritable Class PersistenceInfoProviderSingleton
		Private Shared ReadOnly _providerInstance As IPersistenceInfoProvider

		Private Sub New()
		End Sub

		Shared Sub New()
			_providerInstance = New PersistenceInfoProviderCore()
		End Sub

		Public Shared Function GetInstance() As IPersistenceInfoProvider
			Return _providerInstance
		End Function
	End Class
End Namespace

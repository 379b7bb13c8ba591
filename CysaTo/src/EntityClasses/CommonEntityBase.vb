Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses

Namespace EntityClasses
	''' <summary>Base comun de las 47 entidades generadas: toda su logica esta en EntityBase.</summary>
	<Serializable()>
	Public MustInherit Class CommonEntityBase
		Inherits EntityBase

#Region " Constructores "
		''' <summary> CTor</summary>
		Protected Sub New()
			MyBase.New()
		End Sub

		''' <summary> CTor</summary>
		''' <remarks>For framework usage.</remarks>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
#End Region

	End Class
End Namespace

Namespace HelperClasses

	''' <summary>
	''' Simple helper class which is used to obtain default values for types, to be used in business rules.
	''' </summary>
	<Serializable()> _
	Public Class TypeDefaultValue
		Implements SD.LLBLGen.Pro.ORMSupportClasses.ITypeDefaultValue

		''' <summary>
		''' Returns default value for the type passed.
		''' </summary>
		''' <param name="defaultValueType">Type to get the default value for</param>
		''' <returns>The default value for the type</returns>
		Public Function DefaultValue(ByVal defaultValueType As Type) As Object _
				Implements SD.LLBLGen.Pro.ORMSupportClasses.ITypeDefaultValue.DefaultValue

			Return GetDefaultValue(defaultValueType)
		End Function

		''' <summary>
		''' Returns default value for the type passed.
		''' </summary>
		''' <param name="defaultValueType">Type to get the default value for</param>
		''' <returns>The default value for the type</returns>
		Public Shared Function GetDefaultValue(ByVal defaultValueType As Type) As Object
			Dim toReturn As Object = Nothing
			' A Nothing type gives TypeCode.Empty, which no case matches, so the result is
			' Nothing.
			Select Case Type.GetTypeCode(defaultValueType)
				Case TypeCode.Boolean
					toReturn = False
				Case TypeCode.Byte
					toReturn = CType(0, Byte)
				Case TypeCode.DateTime
					toReturn = DateTime.MinValue
				Case TypeCode.Decimal
					toReturn = 0.0D
				Case TypeCode.Double
					toReturn = CType(0, Double)
				Case TypeCode.Int16
					toReturn = CType(0, Int16)
				Case TypeCode.Int32
					toReturn = CType(0, Int32)
				Case TypeCode.Int64
					toReturn = CType(0, Int64)
				Case TypeCode.Object
					' Nullable types and all other classes also report TypeCode.Object. Only byte
					' arrays and Guid are matched here; every other such type returns Nothing.
					Select Case defaultValueType.UnderlyingSystemType.FullName
						Case "System.Byte[]"
							' A new empty array is made on each call, so no caller can alter
							' another caller's default.
							toReturn = New Byte() {}
						Case "System.Guid"
							toReturn = System.Guid.Empty
					End Select
				Case TypeCode.String
					toReturn = String.Empty
				Case TypeCode.Single
					toReturn = CType(0, Single)
			End Select
			' Char, SByte and the unsigned integer types have no case, so they also return Nothing
			' rather than zero.
			Return toReturn
		End Function

	End Class
End Namespace

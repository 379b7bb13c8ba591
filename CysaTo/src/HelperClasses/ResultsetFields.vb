Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Runtime.Serialization
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses

Namespace HelperClasses
	''' <summary>
	''' ResultsetFields class for the creation of resultset (projection) definitions. Use the methods named DefineField to 
	''' add the fields to the projection you want to create. You can use a resultsetfields object to create a projection on
	''' a resultset, and a resultset to materialize an entity, for example.
	''' </summary>
	<Serializable()> _
	Public Class ResultsetFields
		Inherits EntityFields
		Implements ISerializable

		''' <summary>CTor, creates a public set of field definitions to collect data and combine that with a public projection.</summary>
		''' <param name="amountFields">The amount of fields to project on</param>
		Public Sub New(ByVal amountFields As Integer)
			' The cast gives Nothing a definite type, so the call binds to the base constructor
			' overload that takes a Dictionary(Of String, Integer). The constructor creates all
			' amountFields slots, and DefineField then fills them by index from 0 to amountFields
			' - 1. For example, amountFields = 3 allows indexes 0, 1 and 2. The shared instance
			' from InheritanceInfoProviderSingleton is passed, so every ResultsetFields uses the
			' same provider.
			MyBase.New(amountFields, InheritanceInfoProviderSingleton.GetInstance(), CType(Nothing, Dictionary(Of String, Integer)))
		End Sub

		''' <summary>
		''' CTor for deserialization
		''' </summary>
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			' The field count is read before anything else because the base constructor must
			' allocate that many slots before the loop below assigns into them. The key names here
			' and in GetObjectData must stay identical, or SerializationInfo throws on the missing
			' entry and deserialization fails.
			MyBase.New(info.GetInt32("_amountFields"), InheritanceInfoProviderSingleton.GetInstance(), CType(Nothing, Dictionary(Of String, Integer)))
			' All fields come back as the single ArrayList written by GetObjectData. Its length
			' equals the count read above, since both were taken from the same Count during
			' serialization.
			Dim fieldArray As ArrayList = CType(info.GetValue("_fields", GetType(ArrayList)), ArrayList)
			Dim i As Integer = 0
			' Slots are assigned in the stored order, so each field returns to the position it had
			' in the resultset. A zero count leaves the slots as the base constructor created
			' them.
			Do While i <  fieldArray.Count
				' Each stored element must be an IEntityField. Any other object makes DirectCast
				' throw InvalidCastException and aborts deserialization.
				Me(i) = DirectCast(fieldArray(i), IEntityField)
				i = i + 1
			Loop
		End Sub

		''' <summary>
		''' Stores the amount of fields and the field definitions for serialization.
		''' </summary>
		Public Overloads Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
			' The count is written under the key that the deserialization constructor reads first.
			' It is the full slot count, including slots that DefineField never filled.
			info.AddValue("_amountFields", MyBase.Count)
			' Capacity is preset to the field count, so the list does not grow while it is filled.
			Dim fieldArray As ArrayList = New ArrayList(MyBase.Count)
			Dim i As Integer = 0
			Do While i <  MyBase.Count
				' Order matters here, because the deserialization constructor puts element i back
				' at slot i.
				fieldArray.Add(Me(i))
				i = i + 1
			Loop
			' The explicit ArrayList type matches the type requested by info.GetValue in the
			' deserialization constructor. Every field object in the list must itself be
			' serializable, or serializing the whole set fails.
			info.AddValue("_fields", fieldArray, GetType(ArrayList))
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Alarma.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Alarma are an empty entity alias and AggregateFunction.None, applied
			' through the five-argument form.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Alarma.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias selects which aliased Alarma source the field
			' belongs to when the query joins it more than once.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Alarma.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Every Alarma overload ends here, and only this one calls the base class. Any
			' AlarmaFieldIndex member is accepted, not only the one named in the summary.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_AlarmaEntidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for AlarmaEntidad are an empty entity alias and no aggregate, applied
			' through the five-argument form.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_AlarmaEntidad.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased AlarmaEntidad source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_AlarmaEntidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All AlarmaEntidad overloads funnel into this one before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_AlarmaIcon.Icono</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaIconFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for AlarmaIcon are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_AlarmaIcon.Icono. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaIconFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased AlarmaIcon source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_AlarmaIcon.Icono</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaIconFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this AlarmaIcon overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_AlarmaTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for AlarmaTipo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_AlarmaTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased AlarmaTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_AlarmaTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As AlarmaTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All AlarmaTipo overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Apunte.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Apunte are an empty entity alias and AggregateFunction.None.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Apunte.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks which joined Apunte occurrence is meant.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Apunte.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this Apunte overload calls the base class, so a change here affects every
			' Apunte form.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ApunteEstatus.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteEstatusFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ApunteEstatus are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ApunteEstatus.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteEstatusFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ApunteEstatus source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ApunteEstatus.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteEstatusFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All ApunteEstatus overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ApunteTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ApunteTipo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ApunteTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ApunteTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ApunteTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this ApunteTipo overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ChangeLog.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ChangeLog are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ChangeLog.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ChangeLog source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ChangeLog.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All ChangeLog overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ChangeLogAccionTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogAccionTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ChangeLogAccionTipo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ChangeLogAccionTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogAccionTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ChangeLogAccionTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ChangeLogAccionTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogAccionTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this ChangeLogAccionTipo overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ChangeLogArea.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogAreaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ChangeLogArea are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ChangeLogArea.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogAreaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ChangeLogArea source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ChangeLogArea.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ChangeLogAreaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All ChangeLogArea overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Cliente.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ClienteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Cliente are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Cliente.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ClienteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Cliente source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Cliente.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ClienteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this Cliente overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Concepto.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Concepto are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Concepto.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Concepto source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Concepto.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Concepto overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ConceptoApunteTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ConceptoApunteTipo are an empty entity alias and no aggregate. This
			' enum is distinct from ViewConceptoApunteTipoFieldIndex, which has its own overloads
			' further down.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ConceptoApunteTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ConceptoApunteTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ConceptoApunteTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this ConceptoApunteTipo overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field ConceptoGrupo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ConceptoGrupo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field ConceptoGrupo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ConceptoGrupo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field ConceptoGrupo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConceptoGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All ConceptoGrupo overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field ConfigSistema.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConfigSistemaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ConfigSistema are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field ConfigSistema.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConfigSistemaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ConfigSistema source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field ConfigSistema.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConfigSistemaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this ConfigSistema overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field ConfigUsuario.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConfigUsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ConfigUsuario are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field ConfigUsuario.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConfigUsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ConfigUsuario source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field ConfigUsuario.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ConfigUsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All ConfigUsuario overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_DiaNoLaborableMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DiaNoLaborableMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for DiaNoLaborableMaster are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_DiaNoLaborableMaster.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DiaNoLaborableMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased DiaNoLaborableMaster source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_DiaNoLaborableMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As DiaNoLaborableMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this DiaNoLaborableMaster overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Empresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Empresa are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Empresa.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Empresa source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Empresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Empresa overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field EmpresaUsuario.EmpresaId</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EmpresaUsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for EmpresaUsuario are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field EmpresaUsuario.EmpresaId. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EmpresaUsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased EmpresaUsuario source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field EmpresaUsuario.EmpresaId</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EmpresaUsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this EmpresaUsuario overload calls the base class. Any EmpresaUsuarioFieldIndex
			' member is accepted, not only EmpresaId.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_Entidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Entidad are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_Entidad.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Entidad source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_Entidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Entidad overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_EntidadTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EntidadTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for EntidadTipo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_EntidadTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EntidadTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased EntidadTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_EntidadTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As EntidadTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this EntidadTipo overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field GrupoEmpresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As GrupoEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for GrupoEmpresa are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field GrupoEmpresa.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As GrupoEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased GrupoEmpresa source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field GrupoEmpresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As GrupoEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All GrupoEmpresa overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field GrupoEmpresaEmpresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As GrupoEmpresaEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for GrupoEmpresaEmpresa are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field GrupoEmpresaEmpresa.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As GrupoEmpresaEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased GrupoEmpresaEmpresa source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field GrupoEmpresaEmpresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As GrupoEmpresaEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this GrupoEmpresaEmpresa overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Importacion.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Importacion are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Importacion.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Importacion source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Importacion.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Importacion overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ImportacionAplicacion.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionAplicacionFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ImportacionAplicacion are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionAplicacion.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionAplicacionFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ImportacionAplicacion source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionAplicacion.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionAplicacionFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this ImportacionAplicacion overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ImportacionCampo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionCampoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ImportacionCampo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionCampo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionCampoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ImportacionCampo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionCampo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionCampoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All ImportacionCampo overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ImportacionCampoTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionCampoTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ImportacionCampoTipo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionCampoTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionCampoTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ImportacionCampoTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionCampoTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionCampoTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this ImportacionCampoTipo overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_ImportacionTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for ImportacionTipo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased ImportacionTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_ImportacionTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ImportacionTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All ImportacionTipo overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field InfoSistema.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As InfoSistemaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for InfoSistema are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field InfoSistema.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As InfoSistemaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased InfoSistema source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field InfoSistema.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As InfoSistemaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this InfoSistema overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_Plan.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As PlanFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Plan are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_Plan.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As PlanFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Plan source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_Plan.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As PlanFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Plan overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_PlanFrecuenciaTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As PlanFrecuenciaTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for PlanFrecuenciaTipo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_PlanFrecuenciaTipo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As PlanFrecuenciaTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased PlanFrecuenciaTipo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_PlanFrecuenciaTipo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As PlanFrecuenciaTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this PlanFrecuenciaTipo overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Proveedor.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProveedorFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Proveedor are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Proveedor.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProveedorFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Proveedor source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Proveedor.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ProveedorFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All Proveedor overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field Usuario.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for Usuario are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Usuario.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased Usuario source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field Usuario.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this Usuario overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioCamposClienteMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposClienteMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposClienteMaster are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposClienteMaster.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposClienteMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased UsuarioCamposClienteMaster
			' source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposClienteMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposClienteMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All UsuarioCamposClienteMaster overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_UsuarioCamposClienteMasterCliente.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposClienteMasterClienteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposClienteMasterCliente are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposClienteMasterCliente.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposClienteMasterClienteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased
			' UsuarioCamposClienteMasterCliente source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposClienteMasterCliente.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposClienteMasterClienteFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this UsuarioCamposClienteMasterCliente overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioCamposEmpresaMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEmpresaMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposEmpresaMaster are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposEmpresaMaster.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEmpresaMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased UsuarioCamposEmpresaMaster
			' source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposEmpresaMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEmpresaMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All UsuarioCamposEmpresaMaster overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_UsuarioCamposEmpresaMasterEmpresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEmpresaMasterEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposEmpresaMasterEmpresa are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposEmpresaMasterEmpresa.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEmpresaMasterEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased
			' UsuarioCamposEmpresaMasterEmpresa source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposEmpresaMasterEmpresa.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEmpresaMasterEmpresaFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this UsuarioCamposEmpresaMasterEmpresa overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioCamposEntidadBancoMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposEntidadBancoMaster are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposEntidadBancoMaster.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased
			' UsuarioCamposEntidadBancoMaster source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposEntidadBancoMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadBancoMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All UsuarioCamposEntidadBancoMaster overloads end here before reaching the base
			' class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_UsuarioCamposEntidadBancoMasterEntidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposEntidadBancoMasterEntidad are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposEntidadBancoMasterEntidad.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased
			' UsuarioCamposEntidadBancoMasterEntidad source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposEntidadBancoMasterEntidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadBancoMasterEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this UsuarioCamposEntidadBancoMasterEntidad overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioCamposEntidadCajaMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposEntidadCajaMaster are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposEntidadCajaMaster.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased
			' UsuarioCamposEntidadCajaMaster source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposEntidadCajaMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadCajaMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All UsuarioCamposEntidadCajaMaster overloads end here before reaching the base
			' class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_UsuarioCamposEntidadCajaMasterEntidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposEntidadCajaMasterEntidad are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposEntidadCajaMasterEntidad.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased
			' UsuarioCamposEntidadCajaMasterEntidad source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposEntidadCajaMasterEntidad.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposEntidadCajaMasterEntidadFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this UsuarioCamposEntidadCajaMasterEntidad overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioCamposProveedorMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposProveedorMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposProveedorMaster are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposProveedorMaster.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposProveedorMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased UsuarioCamposProveedorMaster
			' source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioCamposProveedorMaster.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposProveedorMasterFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All UsuarioCamposProveedorMaster overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field vw_UsuarioCamposProveedorMasterProveedor.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposProveedorMasterProveedorFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioCamposProveedorMasterProveedor are an empty entity alias and no
			' aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposProveedorMasterProveedor.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposProveedorMasterProveedorFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased
			' UsuarioCamposProveedorMasterProveedor source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field vw_UsuarioCamposProveedorMasterProveedor.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioCamposProveedorMasterProveedorFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this UsuarioCamposProveedorMasterProveedor overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioGrupo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioGrupo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioGrupo.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased UsuarioGrupo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioGrupo.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All UsuarioGrupo overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioGrupoUsuarioPermiso.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioGrupoUsuarioPermisoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioGrupoUsuarioPermiso are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioGrupoUsuarioPermiso.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioGrupoUsuarioPermisoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased UsuarioGrupoUsuarioPermiso
			' source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioGrupoUsuarioPermiso.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioGrupoUsuarioPermisoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this UsuarioGrupoUsuarioPermiso overload calls the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioPermiso.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioPermisoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioPermiso are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioPermiso.Id. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioPermisoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased UsuarioPermiso source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioPermiso.Id</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioPermisoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' All UsuarioPermiso overloads end here before reaching the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. The difference with the 
		''' other overload is that this method doesn't use aggregates. Mapped on field UsuarioUsuarioGrupo.UsuarioId</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioUsuarioGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Defaults for UsuarioUsuarioGrupo are an empty entity alias and no aggregate.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioUsuarioGrupo.UsuarioId. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioUsuarioGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String)
			' No aggregate is applied. entityAlias picks the aliased UsuarioUsuarioGrupo source.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, entityAlias, AggregateFunction.None)
		End Sub

		''' <summary>Defines the field on the lhs is actually an alias, constant or expression. Mapped on field UsuarioUsuarioGrupo.UsuarioId</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As UsuarioUsuarioGrupoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal entityAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Only this UsuarioUsuarioGrupo overload calls the base class. Any
			' UsuarioUsuarioGrupoFieldIndex member is accepted, not only UsuarioId.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, entityAlias, aggregateFunctionToApply)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoFieldIndex,
		''' without alias and without aggregate function.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoFieldIndex, ByVal indexInResultset As Integer)
			' Passes an empty alias and AggregateFunction.None through the four-argument
			' ViewConcepto overload. None of the View overloads take an entity alias, so fields
			' defined through them cannot be tied to an aliased occurrence of their source.
			DefineField(fieldToDefine, indexInResultset, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoFieldIndex,
		''' applying the given aggregate function.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoFieldIndex, ByVal indexInResultset As Integer, ByVal aggregateFunctionToApply As AggregateFunction)
			' Calls the base overload that takes no alias at all. With Option Strict On, an
			' AggregateFunction third argument binds here and a String binds to the alias form, so
			' the two three-argument forms never collide.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, aggregateFunctionToApply)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoFieldIndex. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' This form sets an alias without an aggregate, and AggregateFunction.None is filled
			' in.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, AggregateFunction.None)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoFieldIndex. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' This is the only ViewConcepto path that hands both an alias and an aggregate to the
			' base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, aggregateFunctionToApply)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoApunteTipoFieldIndex,
		''' without alias and without aggregate function.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoApunteTipoFieldIndex, ByVal indexInResultset As Integer)
			' Uses the same defaults as the ViewConcepto form: an empty alias, no aggregate and no
			' entity alias.
			DefineField(fieldToDefine, indexInResultset, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoApunteTipoFieldIndex,
		''' applying the given aggregate function.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal aggregateFunctionToApply As AggregateFunction)
			' This aggregate-only form goes straight to the base class and does not pass through
			' the alias overloads.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, aggregateFunctionToApply)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoApunteTipoFieldIndex. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Aliased but not aggregated, this form ends in the four-argument
			' ViewConceptoApunteTipo overload.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, AggregateFunction.None)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewConceptoApunteTipoFieldIndex. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewConceptoApunteTipoFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' Passes the alias and the aggregate to the base class together.
			' ViewConceptoApunteTipoFieldIndex is a different enum from
			' ConceptoApunteTipoFieldIndex, so the two sets of overloads never overlap.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, aggregateFunctionToApply)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewEntidadTesoreriaDiaraFieldIndex,
		''' without alias and without aggregate function.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewEntidadTesoreriaDiaraFieldIndex, ByVal indexInResultset As Integer)
			' Passes an empty alias and no aggregate through the four-argument
			' ViewEntidadTesoreriaDiara overload.
			DefineField(fieldToDefine, indexInResultset, String.Empty, AggregateFunction.None)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewEntidadTesoreriaDiaraFieldIndex,
		''' applying the given aggregate function.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewEntidadTesoreriaDiaraFieldIndex, ByVal indexInResultset As Integer, ByVal aggregateFunctionToApply As AggregateFunction)
			' This aggregate-only form skips the alias overloads and calls the base class
			' directly.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, aggregateFunctionToApply)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewEntidadTesoreriaDiaraFieldIndex. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewEntidadTesoreriaDiaraFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String)
			' Sets the alias only and fills in AggregateFunction.None.
			DefineField(fieldToDefine, indexInResultset, fieldAlias, AggregateFunction.None)
		End Sub

		''' <summary> Defines the field identified by the fieldIndex value passed as instance of type ViewEntidadTesoreriaDiaraFieldIndex. 
		''' Used when the projection of the field has to be aliased on the resultset.</summary>
		Public Overloads Sub DefineField(ByVal fieldToDefine As ViewEntidadTesoreriaDiaraFieldIndex, ByVal indexInResultset As Integer, ByVal fieldAlias As String, ByVal aggregateFunctionToApply As AggregateFunction)
			' This is the single ViewEntidadTesoreriaDiara overload that hands both the alias and
			' the aggregate to the base class.
			MyBase.DefineField(EntityFieldFactory.Create(fieldToDefine), indexInResultset, fieldAlias, aggregateFunctionToApply)
		End Sub
		
	End Class
End Namespace

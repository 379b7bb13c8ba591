' Gives EntidadEntity, through LLBLGen Pro, access to its related data: shared strings naming each
' relation member, lazily obtained collections of entities reached through the intermediate
' Apunte, Apunte_, Plan and UsuarioCampos relations, and two single references, Empresa and
' EntidadTipo. A collection property is read by calling its GetMulti method with False. Its
' AlwaysFetch flag is only stored. Its AlreadyFetched flag empties the cached collection when it
' changes from True to False, so the data can be obtained again. The single references route
' assignment through the related entity's SetRelatedEntity or UnsetRelatedEntity under the name
' "Entidad", except while deserializing, when the SetupSync method is called directly. The closing
' overrides report fixed type metadata.
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Xml.Serialization

Namespace EntityClasses
    Partial Public Class EntidadEntity
        Inherits CommonEntityBase

#Region "Member names"
        ''' <summary>Names of the members of this entity</summary>
        Public NotInheritable Class MemberNames
            ''' <summary>Member name Empresa</summary>
            Public Shared ReadOnly Empresa As String = "Empresa"
            ''' <summary>Member name EntidadTipo</summary>
            Public Shared ReadOnly EntidadTipo As String = "EntidadTipo"
            ''' <summary>Member name AlarmaEntidad</summary>
            Public Shared ReadOnly AlarmaEntidad As String = "AlarmaEntidad"
            ''' <summary>Member name Apunte_</summary>
            Public Shared ReadOnly Apunte_ As String = "Apunte_"
            ''' <summary>Member name Apunte</summary>
            Public Shared ReadOnly Apunte As String = "Apunte"
            ''' <summary>Member name Plan</summary>
            Public Shared ReadOnly Plan As String = "Plan"
            ''' <summary>Member name UsuarioCamposEntidadBancoMasterEntidad</summary>
            Public Shared ReadOnly UsuarioCamposEntidadBancoMasterEntidad As String = "UsuarioCamposEntidadBancoMasterEntidad"
            ''' <summary>Member name UsuarioCamposEntidadCajaMasterEntidad</summary>
            Public Shared ReadOnly UsuarioCamposEntidadCajaMasterEntidad As String = "UsuarioCamposEntidadCajaMasterEntidad"
            ''' <summary>Member name AlarmaCollectionViaAlarmaEntidad</summary>
            Public Shared ReadOnly AlarmaCollectionViaAlarmaEntidad As String = "AlarmaCollectionViaAlarmaEntidad"
            ''' <summary>Member name ApunteEstatusCollectionViaApunte</summary>
            Public Shared ReadOnly ApunteEstatusCollectionViaApunte As String = "ApunteEstatusCollectionViaApunte"
            ''' <summary>Member name ApunteEstatusCollectionViaApunte_</summary>
            Public Shared ReadOnly ApunteEstatusCollectionViaApunte_ As String = "ApunteEstatusCollectionViaApunte_"
            ''' <summary>Member name ApunteTipoCollectionViaApunte_</summary>
            Public Shared ReadOnly ApunteTipoCollectionViaApunte_ As String = "ApunteTipoCollectionViaApunte_"
            ''' <summary>Member name ApunteTipoCollectionViaPlan</summary>
            Public Shared ReadOnly ApunteTipoCollectionViaPlan As String = "ApunteTipoCollectionViaPlan"
            ''' <summary>Member name ApunteTipoCollectionViaApunte</summary>
            Public Shared ReadOnly ApunteTipoCollectionViaApunte As String = "ApunteTipoCollectionViaApunte"
            ''' <summary>Member name ClienteCollectionViaApunte</summary>
            Public Shared ReadOnly ClienteCollectionViaApunte As String = "ClienteCollectionViaApunte"
            ''' <summary>Member name ClienteCollectionViaPlan</summary>
            Public Shared ReadOnly ClienteCollectionViaPlan As String = "ClienteCollectionViaPlan"
            ''' <summary>Member name ClienteCollectionViaApunte_</summary>
            Public Shared ReadOnly ClienteCollectionViaApunte_ As String = "ClienteCollectionViaApunte_"
            ''' <summary>Member name EmpresaCollectionViaPlan</summary>
            Public Shared ReadOnly EmpresaCollectionViaPlan As String = "EmpresaCollectionViaPlan"
            ''' <summary>Member name EmpresaCollectionViaApunte</summary>
            Public Shared ReadOnly EmpresaCollectionViaApunte As String = "EmpresaCollectionViaApunte"
            ''' <summary>Member name EmpresaCollectionViaApunte_</summary>
            Public Shared ReadOnly EmpresaCollectionViaApunte_ As String = "EmpresaCollectionViaApunte_"
            ''' <summary>Member name ImportacionCollectionViaApunte</summary>
            Public Shared ReadOnly ImportacionCollectionViaApunte As String = "ImportacionCollectionViaApunte"
            ''' <summary>Member name ImportacionCollectionViaApunte_</summary>
            Public Shared ReadOnly ImportacionCollectionViaApunte_ As String = "ImportacionCollectionViaApunte_"
            ''' <summary>Member name PlanCollectionViaApunte_</summary>
            Public Shared ReadOnly PlanCollectionViaApunte_ As String = "PlanCollectionViaApunte_"
            ''' <summary>Member name PlanCollectionViaApunte</summary>
            Public Shared ReadOnly PlanCollectionViaApunte As String = "PlanCollectionViaApunte"
            ''' <summary>Member name PlanFrecuenciaTipoCollectionViaPlan</summary>
            Public Shared ReadOnly PlanFrecuenciaTipoCollectionViaPlan As String = "PlanFrecuenciaTipoCollectionViaPlan"
            ''' <summary>Member name ProveedorCollectionViaPlan</summary>
            Public Shared ReadOnly ProveedorCollectionViaPlan As String = "ProveedorCollectionViaPlan"
            ''' <summary>Member name ProveedorCollectionViaApunte</summary>
            Public Shared ReadOnly ProveedorCollectionViaApunte As String = "ProveedorCollectionViaApunte"
            ''' <summary>Member name ProveedorCollectionViaApunte_</summary>
            Public Shared ReadOnly ProveedorCollectionViaApunte_ As String = "ProveedorCollectionViaApunte_"
            ''' <summary>Member name UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad</summary>
            Public Shared ReadOnly UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad As String = "UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad"
            ''' <summary>Member name UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad</summary>
            Public Shared ReadOnly UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad As String = "UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad"

            ''' <summary>
            ''' The private constructor stops instances from being created, so MemberNames only
            ''' holds shared strings. Each string equals the name of the member it labels, so Apunte
            ''' and Apunte_ are two distinct members. Renaming a property leaves its constant out of
            ''' step unless the constant is changed with it.
            ''' </summary>
            Private Sub New()
            End Sub
        End Class
#End Region

        ''' <summary>
        ''' Marks whether the ApunteEstatus collection reached via Apunte is cached.
        ''' Browsable(False) hides it from design-time property grids. Setting it True loads
        ''' nothing; the only side effect this setter has is the clear described below.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedApunteEstatusCollectionViaApunte() As Boolean
            Get
                Return _alreadyFetchedApunteEstatusCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                ' The collection is cleared only on a True-to-False change, and only once the
                ' collection object exists. Example: the flag is True and the collection holds 5
                ' items; setting False empties it to 0. If the flag is already False, setting
                ' False again clears nothing, even if items were added since. A Nothing collection
                ' is skipped, so this line never dereferences a missing object.
                If _alreadyFetchedApunteEstatusCollectionViaApunte AndAlso Not value AndAlso (Not _apunteEstatusCollectionViaApunte Is Nothing) Then
                    ' Empties the existing collection object in place rather than replacing it, so
                    ' a caller that kept a reference to it sees it become empty too.
                    _apunteEstatusCollectionViaApunte.Clear()
                End If
                ' Stored after the optional clear on every call, including False-to-True and
                ' True-to-True, which change nothing else.
                _alreadyFetchedApunteEstatusCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only accessor for the underscore-named Apunte path, with its own backing field and
        ''' flags separate from the non-underscore ApunteEstatus member. Overridable lets a derived
        ''' entity replace how the collection is obtained.
        ''' </summary>
        Public Overridable ReadOnly Property ApunteEstatusCollectionViaApunte_() As Global.CysaTo.CollectionClasses.ApunteEstatusCollection
            Get
                ' Passes False, so a plain property read does not itself request a forced reload;
                ' every read still goes through GetMultiApunteEstatusCollectionViaApunte_.
                Return GetMultiApunteEstatusCollectionViaApunte_(False)
            End Get
        End Property

        ''' <summary>
        ''' The setter only stores the flag; it neither loads nor clears anything, unlike the
        ''' AlreadyFetched setter that follows.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchApunteEstatusCollectionViaApunte_() As Boolean
            Get
                Return _alwaysFetchApunteEstatusCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchApunteEstatusCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' Same True-to-False clearing rule as the non-underscore flag, applied to
        ''' _apunteEstatusCollectionViaApunte_. The two ApunteEstatus caches are cleared
        ''' independently, so resetting one leaves the other's items in place.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedApunteEstatusCollectionViaApunte_() As Boolean
            Get
                Return _alreadyFetchedApunteEstatusCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                If _alreadyFetchedApunteEstatusCollectionViaApunte_ AndAlso Not value AndAlso (Not _apunteEstatusCollectionViaApunte_ Is Nothing) Then
                    _apunteEstatusCollectionViaApunte_.Clear()
                End If
                _alreadyFetchedApunteEstatusCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' ApunteTipo entities reached through the underscore Apunte path.
        ''' ApunteTipoCollectionViaApunte further down has the same element type but a different
        ''' backing field and loader, so changes to one never show in the other.
        ''' </summary>
        Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte_() As Global.CysaTo.CollectionClasses.ApunteTipoCollection
            Get
                ' Returns whatever object the loader yields. Because the AlreadyFetched setter
                ' clears that same object in place, a reference kept from here can later become
                ' empty.
                Return GetMultiApunteTipoCollectionViaApunte_(False)
            End Get
        End Property

        ''' <summary>
        ''' Independent of AlreadyFetchedApunteTipoCollectionViaApunte_: changing one never changes
        ''' the other, so both may be True at once.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchApunteTipoCollectionViaApunte_() As Boolean
            Get
                Return _alwaysFetchApunteTipoCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchApunteTipoCollectionViaApunte_ = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedApunteTipoCollectionViaApunte_() As Boolean
            Get
                Return _alreadyFetchedApunteTipoCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                ' Example: after a load the flag is True. Setting it False with the collection
                ' created clears it, and the next property read calls
                ' GetMultiApunteTipoCollectionViaApunte_ again on the emptied object.
                If _alreadyFetchedApunteTipoCollectionViaApunte_ AndAlso Not value AndAlso (Not _apunteTipoCollectionViaApunte_ Is Nothing) Then
                    _apunteTipoCollectionViaApunte_.Clear()
                End If
                _alreadyFetchedApunteTipoCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' ApunteTipo entities reached through Plan rather than Apunte; this is the only ApunteTipo
        ''' path in this file that goes through Plan.
        ''' </summary>
        Public Overridable ReadOnly Property ApunteTipoCollectionViaPlan() As Global.CysaTo.CollectionClasses.ApunteTipoCollection
            Get
                ' False again leaves the decision to load to GetMultiApunteTipoCollectionViaPlan;
                ' the property adds no caching of its own.
                Return GetMultiApunteTipoCollectionViaPlan(False)
            End Get
        End Property

        ''' <summary>
        ''' Stored flag only; it holds no reference to the collection and has no effect until other
        ''' code reads it.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchApunteTipoCollectionViaPlan() As Boolean
            Get
                Return _alwaysFetchApunteTipoCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchApunteTipoCollectionViaPlan = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedApunteTipoCollectionViaPlan() As Boolean
            Get
                Return _alreadyFetchedApunteTipoCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                ' Resets only the Plan-path ApunteTipo cache; the two Apunte-path ApunteTipo
                ' caches keep their items.
                If _alreadyFetchedApunteTipoCollectionViaPlan AndAlso Not value AndAlso (Not _apunteTipoCollectionViaPlan Is Nothing) Then
                    _apunteTipoCollectionViaPlan.Clear()
                End If
                _alreadyFetchedApunteTipoCollectionViaPlan = value
            End Set
        End Property

        ''' <summary>
        ''' Non-underscore Apunte path for ApunteTipo, separate from ApunteTipoCollectionViaApunte_
        ''' above.
        ''' </summary>
        Public Overridable ReadOnly Property ApunteTipoCollectionViaApunte() As Global.CysaTo.CollectionClasses.ApunteTipoCollection
            Get
                Return GetMultiApunteTipoCollectionViaApunte(False)
            End Get
        End Property

        ''' <summary>
        ''' Plain stored flag, as for the other AlwaysFetch properties here.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchApunteTipoCollectionViaApunte() As Boolean
            Get
                Return _alwaysFetchApunteTipoCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchApunteTipoCollectionViaApunte = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedApunteTipoCollectionViaApunte() As Boolean
            Get
                Return _alreadyFetchedApunteTipoCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                ' A collection that was never created (field still Nothing) is left as is, and
                ' only the flag changes.
                If _alreadyFetchedApunteTipoCollectionViaApunte AndAlso Not value AndAlso (Not _apunteTipoCollectionViaApunte Is Nothing) Then
                    _apunteTipoCollectionViaApunte.Clear()
                End If
                _alreadyFetchedApunteTipoCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' Cliente entities reached through Apunte. Cliente is also reachable through Plan and
        ''' Apunte_, each with its own field, loader and flags.
        ''' </summary>
        Public Overridable ReadOnly Property ClienteCollectionViaApunte() As Global.CysaTo.CollectionClasses.ClienteCollection
            Get
                ' Every read calls GetMultiClienteCollectionViaApunte with False; any reuse of
                ' earlier results must come from that method and the flags it uses.
                Return GetMultiClienteCollectionViaApunte(False)
            End Get
        End Property

        ''' <summary>
        ''' Setting this flag does not touch _alreadyFetchedClienteCollectionViaApunte or the
        ''' collection.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchClienteCollectionViaApunte() As Boolean
            Get
                Return _alwaysFetchClienteCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchClienteCollectionViaApunte = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedClienteCollectionViaApunte() As Boolean
            Get
                Return _alreadyFetchedClienteCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                ' Both conditions must hold before anything is cleared: the flag was True, and the
                ' collection object exists. Setting True never clears.
                If _alreadyFetchedClienteCollectionViaApunte AndAlso Not value AndAlso (Not _clienteCollectionViaApunte Is Nothing) Then
                    _clienteCollectionViaApunte.Clear()
                End If
                _alreadyFetchedClienteCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' Cliente entities reached through Plan instead of Apunte.
        ''' </summary>
        Public Overridable ReadOnly Property ClienteCollectionViaPlan() As Global.CysaTo.CollectionClasses.ClienteCollection
            Get
                Return GetMultiClienteCollectionViaPlan(False)
            End Get
        End Property

        ''' <summary>
        ''' Plain stored flag; no validation, and no side effect on the collection.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchClienteCollectionViaPlan() As Boolean
            Get
                Return _alwaysFetchClienteCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchClienteCollectionViaPlan = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedClienteCollectionViaPlan() As Boolean
            Get
                Return _alreadyFetchedClienteCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                ' Clears _clienteCollectionViaPlan only; the Apunte-path Cliente caches are
                ' untouched.
                If _alreadyFetchedClienteCollectionViaPlan AndAlso Not value AndAlso (Not _clienteCollectionViaPlan Is Nothing) Then
                    _clienteCollectionViaPlan.Clear()
                End If
                _alreadyFetchedClienteCollectionViaPlan = value
            End Set
        End Property

        ''' <summary>
        ''' Underscore Apunte path for Cliente, a member distinct from ClienteCollectionViaApunte.
        ''' </summary>
        Public Overridable ReadOnly Property ClienteCollectionViaApunte_() As Global.CysaTo.CollectionClasses.ClienteCollection
            Get
                Return GetMultiClienteCollectionViaApunte_(False)
            End Get
        End Property

        ''' <summary>
        ''' Plain stored flag.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchClienteCollectionViaApunte_() As Boolean
            Get
                Return _alwaysFetchClienteCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchClienteCollectionViaApunte_ = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedClienteCollectionViaApunte_() As Boolean
            Get
                Return _alreadyFetchedClienteCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                ' Same guarded clear, on _clienteCollectionViaApunte_.
                If _alreadyFetchedClienteCollectionViaApunte_ AndAlso Not value AndAlso (Not _clienteCollectionViaApunte_ Is Nothing) Then
                    _clienteCollectionViaApunte_.Clear()
                End If
                _alreadyFetchedClienteCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' A collection of EmpresaEntity reached through Plan. It is unrelated in storage to the
        ''' single Empresa reference below, so resetting this cache leaves Empresa set.
        ''' </summary>
        Public Overridable ReadOnly Property EmpresaCollectionViaPlan() As Global.CysaTo.CollectionClasses.EmpresaCollection
            Get
                Return GetMultiEmpresaCollectionViaPlan(False)
            End Get
        End Property

        ''' <summary>
        ''' Plain stored flag; setting it False does not clear anything.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchEmpresaCollectionViaPlan() As Boolean
            Get
                Return _alwaysFetchEmpresaCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchEmpresaCollectionViaPlan = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedEmpresaCollectionViaPlan() As Boolean
            Get
                Return _alreadyFetchedEmpresaCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                ' Clears the Plan-path Empresa collection in place on a True-to-False change only.
                If _alreadyFetchedEmpresaCollectionViaPlan AndAlso Not value AndAlso (Not _empresaCollectionViaPlan Is Nothing) Then
                    _empresaCollectionViaPlan.Clear()
                End If
                _alreadyFetchedEmpresaCollectionViaPlan = value
            End Set
        End Property

        ''' <summary>
        ''' Empresa entities reached through Apunte, separate from the Plan and Apunte_ paths.
        ''' </summary>
        Public Overridable ReadOnly Property EmpresaCollectionViaApunte() As Global.CysaTo.CollectionClasses.EmpresaCollection
            Get
                Return GetMultiEmpresaCollectionViaApunte(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchEmpresaCollectionViaApunte() As Boolean
            Get
                Return _alwaysFetchEmpresaCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchEmpresaCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' Example: a flag of True with _empresaCollectionViaApunte still Nothing, set False:
        ''' nothing is cleared, because the Nothing check stops the Clear call.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlreadyFetchedEmpresaCollectionViaApunte() As Boolean
            Get
                Return _alreadyFetchedEmpresaCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                If _alreadyFetchedEmpresaCollectionViaApunte AndAlso Not value AndAlso (Not _empresaCollectionViaApunte Is Nothing) Then
                    _empresaCollectionViaApunte.Clear()
                End If
                _alreadyFetchedEmpresaCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' Underscore Apunte path for Empresa entities.
        ''' </summary>
        Public Overridable ReadOnly Property EmpresaCollectionViaApunte_() As Global.CysaTo.CollectionClasses.EmpresaCollection
            Get
                Return GetMultiEmpresaCollectionViaApunte_(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchEmpresaCollectionViaApunte_() As Boolean
            Get
                Return _alwaysFetchEmpresaCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchEmpresaCollectionViaApunte_ = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedEmpresaCollectionViaApunte_() As Boolean
            Get
                Return _alreadyFetchedEmpresaCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                ' Guarded clear for the underscore Empresa cache; the flag is updated even when no
                ' clear happens.
                If _alreadyFetchedEmpresaCollectionViaApunte_ AndAlso Not value AndAlso (Not _empresaCollectionViaApunte_ Is Nothing) Then
                    _empresaCollectionViaApunte_.Clear()
                End If
                _alreadyFetchedEmpresaCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' Importacion entities reached through Apunte; Importacion has no Plan path here, only the
        ''' two Apunte paths.
        ''' </summary>
        Public Overridable ReadOnly Property ImportacionCollectionViaApunte() As Global.CysaTo.CollectionClasses.ImportacionCollection
            Get
                Return GetMultiImportacionCollectionViaApunte(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchImportacionCollectionViaApunte() As Boolean
            Get
                Return _alwaysFetchImportacionCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchImportacionCollectionViaApunte = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedImportacionCollectionViaApunte() As Boolean
            Get
                Return _alreadyFetchedImportacionCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                ' A True-to-False reset empties _importacionCollectionViaApunte in place.
                If _alreadyFetchedImportacionCollectionViaApunte AndAlso Not value AndAlso (Not _importacionCollectionViaApunte Is Nothing) Then
                    _importacionCollectionViaApunte.Clear()
                End If
                _alreadyFetchedImportacionCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' Underscore Apunte path for Importacion, with its own field and flags.
        ''' </summary>
        Public Overridable ReadOnly Property ImportacionCollectionViaApunte_() As Global.CysaTo.CollectionClasses.ImportacionCollection
            Get
                Return GetMultiImportacionCollectionViaApunte_(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchImportacionCollectionViaApunte_() As Boolean
            Get
                Return _alwaysFetchImportacionCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchImportacionCollectionViaApunte_ = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedImportacionCollectionViaApunte_() As Boolean
            Get
                Return _alreadyFetchedImportacionCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                ' Same reset rule for the underscore Importacion cache.
                If _alreadyFetchedImportacionCollectionViaApunte_ AndAlso Not value AndAlso (Not _importacionCollectionViaApunte_ Is Nothing) Then
                    _importacionCollectionViaApunte_.Clear()
                End If
                _alreadyFetchedImportacionCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' Plan entities reached through the underscore Apunte path. This is a collection property,
        ''' distinct from the "Plan" name listed in MemberNames.
        ''' </summary>
        Public Overridable ReadOnly Property PlanCollectionViaApunte_() As Global.CysaTo.CollectionClasses.PlanCollection
            Get
                Return GetMultiPlanCollectionViaApunte_(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchPlanCollectionViaApunte_() As Boolean
            Get
                Return _alwaysFetchPlanCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchPlanCollectionViaApunte_ = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedPlanCollectionViaApunte_() As Boolean
            Get
                Return _alreadyFetchedPlanCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                ' Resets only the underscore Plan cache; PlanCollectionViaApunte keeps its items.
                If _alreadyFetchedPlanCollectionViaApunte_ AndAlso Not value AndAlso (Not _planCollectionViaApunte_ Is Nothing) Then
                    _planCollectionViaApunte_.Clear()
                End If
                _alreadyFetchedPlanCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' Plan entities reached through the non-underscore Apunte path.
        ''' </summary>
        Public Overridable ReadOnly Property PlanCollectionViaApunte() As Global.CysaTo.CollectionClasses.PlanCollection
            Get
                Return GetMultiPlanCollectionViaApunte(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchPlanCollectionViaApunte() As Boolean
            Get
                Return _alwaysFetchPlanCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchPlanCollectionViaApunte = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedPlanCollectionViaApunte() As Boolean
            Get
                Return _alreadyFetchedPlanCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                ' Same guarded clear, on _planCollectionViaApunte.
                If _alreadyFetchedPlanCollectionViaApunte AndAlso Not value AndAlso (Not _planCollectionViaApunte Is Nothing) Then
                    _planCollectionViaApunte.Clear()
                End If
                _alreadyFetchedPlanCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' PlanFrecuenciaTipo entities reached through Plan; Plan is the only path to them in this
        ''' file.
        ''' </summary>
        Public Overridable ReadOnly Property PlanFrecuenciaTipoCollectionViaPlan() As Global.CysaTo.CollectionClasses.PlanFrecuenciaTipoCollection
            Get
                Return GetMultiPlanFrecuenciaTipoCollectionViaPlan(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchPlanFrecuenciaTipoCollectionViaPlan() As Boolean
            Get
                Return _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchPlanFrecuenciaTipoCollectionViaPlan = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedPlanFrecuenciaTipoCollectionViaPlan() As Boolean
            Get
                Return _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                ' A True-to-False change clears this collection; other changes only store the
                ' flag.
                If _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan AndAlso Not value AndAlso (Not _planFrecuenciaTipoCollectionViaPlan Is Nothing) Then
                    _planFrecuenciaTipoCollectionViaPlan.Clear()
                End If
                _alreadyFetchedPlanFrecuenciaTipoCollectionViaPlan = value
            End Set
        End Property

        ''' <summary>
        ''' Proveedor entities reached through Plan. Proveedor is also reachable through both Apunte
        ''' paths.
        ''' </summary>
        Public Overridable ReadOnly Property ProveedorCollectionViaPlan() As Global.CysaTo.CollectionClasses.ProveedorCollection
            Get
                Return GetMultiProveedorCollectionViaPlan(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchProveedorCollectionViaPlan() As Boolean
            Get
                Return _alwaysFetchProveedorCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchProveedorCollectionViaPlan = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedProveedorCollectionViaPlan() As Boolean
            Get
                Return _alreadyFetchedProveedorCollectionViaPlan
            End Get
            Set(ByVal value As Boolean)
                ' Clears only the Plan-path Proveedor cache.
                If _alreadyFetchedProveedorCollectionViaPlan AndAlso Not value AndAlso (Not _proveedorCollectionViaPlan Is Nothing) Then
                    _proveedorCollectionViaPlan.Clear()
                End If
                _alreadyFetchedProveedorCollectionViaPlan = value
            End Set
        End Property

        ''' <summary>
        ''' Proveedor entities reached through the non-underscore Apunte path.
        ''' </summary>
        Public Overridable ReadOnly Property ProveedorCollectionViaApunte() As Global.CysaTo.CollectionClasses.ProveedorCollection
            Get
                Return GetMultiProveedorCollectionViaApunte(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchProveedorCollectionViaApunte() As Boolean
            Get
                Return _alwaysFetchProveedorCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchProveedorCollectionViaApunte = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedProveedorCollectionViaApunte() As Boolean
            Get
                Return _alreadyFetchedProveedorCollectionViaApunte
            End Get
            Set(ByVal value As Boolean)
                ' Guarded clear of _proveedorCollectionViaApunte; a Nothing field is skipped.
                If _alreadyFetchedProveedorCollectionViaApunte AndAlso Not value AndAlso (Not _proveedorCollectionViaApunte Is Nothing) Then
                    _proveedorCollectionViaApunte.Clear()
                End If
                _alreadyFetchedProveedorCollectionViaApunte = value
            End Set
        End Property

        ''' <summary>
        ''' Underscore Apunte path for Proveedor.
        ''' </summary>
        Public Overridable ReadOnly Property ProveedorCollectionViaApunte_() As Global.CysaTo.CollectionClasses.ProveedorCollection
            Get
                Return GetMultiProveedorCollectionViaApunte_(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchProveedorCollectionViaApunte_() As Boolean
            Get
                Return _alwaysFetchProveedorCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchProveedorCollectionViaApunte_ = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedProveedorCollectionViaApunte_() As Boolean
            Get
                Return _alreadyFetchedProveedorCollectionViaApunte_
            End Get
            Set(ByVal value As Boolean)
                ' Same reset rule for the underscore Proveedor cache.
                If _alreadyFetchedProveedorCollectionViaApunte_ AndAlso Not value AndAlso (Not _proveedorCollectionViaApunte_ Is Nothing) Then
                    _proveedorCollectionViaApunte_.Clear()
                End If
                _alreadyFetchedProveedorCollectionViaApunte_ = value
            End Set
        End Property

        ''' <summary>
        ''' UsuarioCamposEntidadBancoMaster entities reached through the
        ''' UsuarioCamposEntidadBancoMasterEntidad relation, the only path to them here.
        ''' </summary>
        Public Overridable ReadOnly Property UsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad() As Global.CysaTo.CollectionClasses.UsuarioCamposEntidadBancoMasterCollection
            Get
                Return GetMultiUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad() As Boolean
            Get
                Return _alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad() As Boolean
            Get
                Return _alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad
            End Get
            Set(ByVal value As Boolean)
                ' True-to-False resets empty this collection in place, as with the other
                ' collection caches.
                If _alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad AndAlso Not value AndAlso (Not _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad Is Nothing) Then
                    _usuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad.Clear()
                End If
                _alreadyFetchedUsuarioCamposEntidadBancoMasterCollectionViaUsuarioCamposEntidadBancoMasterEntidad = value
            End Set
        End Property

        ''' <summary>
        ''' UsuarioCamposEntidadCajaMaster entities reached through their own intermediate relation,
        ''' parallel to the Banco one but with separate storage.
        ''' </summary>
        Public Overridable ReadOnly Property UsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad() As Global.CysaTo.CollectionClasses.UsuarioCamposEntidadCajaMasterCollection
            Get
                Return GetMultiUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad(False)
            End Get
        End Property

        <Browsable(False)> _
        Public Property AlwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad() As Boolean
            Get
                Return _alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad() As Boolean
            Get
                Return _alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad
            End Get
            Set(ByVal value As Boolean)
                ' Guarded clear for the Caja collection; the Banco collection is unaffected.
                If _alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad AndAlso Not value AndAlso (Not _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad Is Nothing) Then
                    _usuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad.Clear()
                End If
                _alreadyFetchedUsuarioCamposEntidadCajaMasterCollectionViaUsuarioCamposEntidadCajaMasterEntidad = value
            End Set
        End Property

        ''' <summary>
        ''' A single related Empresa, not a collection. This setter never writes _empresa itself;
        ''' any change to that field comes from the calls made here.
        ''' </summary>
        <Browsable(False)> _
        Public Overridable Property Empresa() As EmpresaEntity
            Get
                ' Reads go through GetSingleEmpresa with False, so the getter's result depends on
                ' that method and the AlwaysFetch, AlreadyFetched and ReturnsNewIfNotFound flags
                ' it can consult.
                Return GetSingleEmpresa(False)
            End Get
            Set(ByVal value As EmpresaEntity)
                ' During deserialization the relation is wired straight through SetupSyncEmpresa,
                ' bypassing the SetRelatedEntity and UnsetRelatedEntity calls used otherwise.
                If (Me.IsDeserializing) Then
                    SetupSyncEmpresa(value)
                Else
                    ' Example: _empresa holds A. Assigning Nothing calls A.UnsetRelatedEntity(Me,
                    ' "Entidad"). If _empresa is already Nothing, assigning Nothing does nothing.
                    If (value Is Nothing) Then
                        If (Not _empresa Is Nothing) Then
                            _empresa.UnsetRelatedEntity(Me, "Entidad")
                        End If
                    Else
                        ' Example: _empresa holds A. Assigning B calls B.SetRelatedEntity(Me,
                        ' "Entidad"). Assigning A again makes no call, so a repeated assignment of
                        ' the same instance has no effect.
                        If (Not _empresa Is value) Then
                            ' The cast to IEntity reaches SetRelatedEntity through the interface.
                            ' The relation is set from the Empresa side, naming this entity's role
                            ' as "Entidad".
                            DirectCast(value, IEntity).SetRelatedEntity(Me, "Entidad")
                        End If
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Stored flag only; changing it does not fetch or drop the Empresa reference.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchEmpresa() As Boolean
            Get
                Return _alwaysFetchEmpresa
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchEmpresa = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedEmpresa() As Boolean
            Get
                Return _alreadyFetchedEmpresa
            End Get
            Set(ByVal value As Boolean)
                ' Unlike the collections, the single related entity is unsynced and dropped by
                ' reference, not cleared, so a caller that already holds the EmpresaEntity keeps
                ' its fields.
                If _alreadyFetchedEmpresa AndAlso Not value Then
                    DesetupSyncEmpresa(True, False)
                End If
                ' Set after any desync, so by the time the flag reads False the reference has
                ' already been dropped.
                _alreadyFetchedEmpresa = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored here. The ReturnsNewIfNotFound flag is not used by this file's setters, only
        ''' kept for other code such as GetSingleEmpresa to read.
        ''' </summary>
        <Browsable(False)> _
        Public Property EmpresaReturnsNewIfNotFound() As Boolean
            Get
                Return _empresaReturnsNewIfNotFound
            End Get
            Set(ByVal value As Boolean)
                _empresaReturnsNewIfNotFound = value
            End Set
        End Property

        ''' <summary>
        ''' A single related EntidadTipo, handled exactly like Empresa: the setter routes changes
        ''' through the related entity and does not assign _entidadTipo directly.
        ''' </summary>
        <Browsable(False)> _
        Public Overridable Property EntidadTipo() As EntidadTipoEntity
            Get
                Return GetSingleEntidadTipo(False)
            End Get
            Set(ByVal value As EntidadTipoEntity)
                ' While deserializing, SetupSyncEntidadTipo is called even when value is Nothing;
                ' the Nothing check below applies only outside deserialization.
                If (Me.IsDeserializing) Then
                    SetupSyncEntidadTipo(value)
                Else
                    ' Assigning Nothing detaches the current EntidadTipo through its
                    ' UnsetRelatedEntity, and does nothing if none is set.
                    If (value Is Nothing) Then
                        If (Not _entidadTipo Is Nothing) Then
                            _entidadTipo.UnsetRelatedEntity(Me, "Entidad")
                        End If
                    Else
                        ' The reference comparison (Is) means only a different instance triggers
                        ' SetRelatedEntity; an equal but separate object still does.
                        If (Not _entidadTipo Is value) Then
                            DirectCast(value, IEntity).SetRelatedEntity(Me, "Entidad")
                        End If
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Plain stored flag, independent of AlreadyFetchedEntidadTipo.
        ''' </summary>
        <Browsable(False)> _
        Public Property AlwaysFetchEntidadTipo() As Boolean
            Get
                Return _alwaysFetchEntidadTipo
            End Get
            Set(ByVal value As Boolean)
                _alwaysFetchEntidadTipo = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property AlreadyFetchedEntidadTipo() As Boolean
            Get
                Return _alreadyFetchedEntidadTipo
            End Get
            Set(ByVal value As Boolean)
                ' Drops the EntidadTipo reference through DesetupSyncEntidadTipo only on a
                ' True-to-False change, the same as for Empresa.
                If _alreadyFetchedEntidadTipo AndAlso Not value Then
                    DesetupSyncEntidadTipo(True, False)
                End If
                _alreadyFetchedEntidadTipo = value
            End Set
        End Property

        ''' <summary>
        ''' Stored flag read elsewhere; this file's setters ignore it.
        ''' </summary>
        <Browsable(False)> _
        Public Property EntidadTipoReturnsNewIfNotFound() As Boolean
            Get
                Return _entidadTipoReturnsNewIfNotFound
            End Get
            Set(ByVal value As Boolean)
                _entidadTipoReturnsNewIfNotFound = value
            End Set
        End Property

        ''' <summary>
        ''' Reports that this entity takes part in no inheritance hierarchy. XmlIgnore keeps these
        ''' metadata properties out of XML serialization.
        ''' </summary>
        <XmlIgnore(), Browsable(False)> _
        Protected Overrides ReadOnly Property LLBLGenProIsInHierarchyOfType() As InheritanceHierarchyType
            Get
                Return InheritanceHierarchyType.None
            End Get
        End Property

        ''' <summary>
        ''' Consistent with InheritanceHierarchyType.None: a type with no hierarchy is not a
        ''' subtype.
        ''' </summary>
        <Browsable(False), XmlIgnore()> _
        Protected Overrides ReadOnly Property LLBLGenProIsSubType() As Boolean
            Get
                Return False
            End Get
        End Property

        <XmlIgnore(), Browsable(False)> _
        Public Overrides ReadOnly Property LLBLGenProEntityTypeValue() As Integer
            Get
                ' A fixed integer returned for every instance, identifying this entity type to the
                ' framework. It does not depend on instance state.
                Return 19
            End Get
        End Property

    End Class
End Namespace

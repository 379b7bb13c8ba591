' Validates a GTListBoxCheck by requiring at least one checked item when the field is required,
' and tracks edits against the items checked at construction. Both constructors funnel into the
' private InitializeValidacion. It takes the current checked items, hands them to the base
' initializer and then subscribes to the control's key and item-check events. Afterwards
' ValidateInternal checks how many items are checked, _OnItemCheck calls SetIsDirty on every
' toggle, and EsCampoCambiar compares the current checked items with ValorOriginal.
Imports MimeNix
Imports Infragistics.Win.UltraWinEditors
Imports MitaVo

Imports RalvoNia
Public Class CampoValidacionListBoxCheck
    Inherits CampoValidacionBase

    '*
    '*  CONSTRUCTORES
    '*
    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal clbTarget As GTListBoxCheck, ByVal iIDIdiomaCampoNombre As Integer)

        ' Without the flag the field is optional, so an empty selection still validates.
        InitializeValidacion(owner, errProveedor, validacionTipo, clbTarget, iIDIdiomaCampoNombre, False)
    End Sub

    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal clbTarget As GTListBoxCheck, ByVal iIDIdiomaCampoNombre As Integer, ByVal bIsRequired As Boolean)

        InitializeValidacion(owner, errProveedor, validacionTipo, clbTarget, iIDIdiomaCampoNombre, bIsRequired)
    End Sub

    Private Overloads Sub InitializeValidacion( _
            ByVal owner As ICampoValidacion, _
            ByVal errProveedor As System.Windows.Forms.ErrorProvider, _
            ByVal validacionTipo As enValidacionTipo, _
            ByVal clbTarget As GTListBoxCheck, _
            ByVal iIDIdiomaCampoNombre As Integer, _
            ByVal bIsRequired As Boolean)

        Dim lsCheckedOriginal As List(Of SimpleItemCheckList) = Nothing
        ' With no control the value passed on stays Nothing, and no handlers are attached below.
        If Not clbTarget Is Nothing Then lsCheckedOriginal = clbTarget.CheckedItems
        ' Passes no field-name text and -1 for both length limits, which have no meaning for a
        ' list. The checked items go in as the last argument, and EsCampoCambiar later reads
        ' ValorOriginal back as a list of the same type.
        InitializeValidacion(owner, errProveedor, enCampoTipo.ListBoxCheck, validacionTipo, clbTarget, iIDIdiomaCampoNombre, String.Empty, bIsRequired, -1, -1, lsCheckedOriginal)

        If Not clbTarget Is Nothing Then

            AddHandler clbTarget.KeyDown, AddressOf _KeyDown
            AddHandler clbTarget.OnItemCheck, AddressOf _OnItemCheck
        End If
    End Sub

    '*
    '*  OVERRIDES/EVENTS
    '*
    Protected Overrides Function ValidateInternal() As Boolean
        Dim bIsValido As Boolean

        Dim clbValidar As MimeNix.GTListBoxCheck = Nothing

        '  Inicializo
        '
        bIsValido = True

        If TargetControl Is Nothing Then Return True

        clbValidar = TargetControl
        ' Counts through CheckedItemsParaIntegerList, while change detection and ValorNuevo use
        ' CheckedItems.
        Select Case clbValidar.CheckedItemsParaIntegerList.Count

            Case Is <= 0

                ' Only required fields fail on an empty selection; the error is text resource
                ' 16008 formatted with the field name.
                If IsRequired Then

                    '  Mensaje de error
                    '
                    Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16008, New String() {Me.CampoNombre}))
                    bIsValido = False
                End If

            Case Else

        End Select

        Return bIsValido
    End Function

    Public Overrides Sub SetFocus()

        Try
            CType(TargetControl, MimeNix.GTListBoxCheck).Focus()

        Catch
        End Try
    End Sub

    Protected Overrides Function AllowComma(ByVal sender As Object) As Boolean

        Return False
    End Function

    Protected Overrides Function AllowMinus(ByVal sender As Object) As Boolean

        Return False
    End Function

    Public Overrides ReadOnly Property EsCampoCambiar() As Boolean

        Get
            Dim bEsCambiar As Boolean = False
            Dim lstCamposOriginales As List(Of SimpleItemCheckList) = CType(Me.ValorOriginal, List(Of SimpleItemCheckList))
            Dim lstCamposNuevos As List(Of SimpleItemCheckList) = CType(Me.TargetControl, GTListBoxCheck).CheckedItems
            Dim itChk As SimpleItemCheckList = Nothing

            If Me.EsCambiar Then

                ' A different count means changed; with equal counts every original item must
                ' appear among the new ones. Example: original {A, B} against new {B, A} is
                ' unchanged because order is ignored, while new {A, C} is changed since B is
                ' missing.
                If (lstCamposOriginales.Count <> lstCamposNuevos.Count) Then

                    bEsCambiar = True
                Else

                    For Each itChk In lstCamposOriginales

                        If (lstCamposNuevos.Contains(itChk) = False) Then

                            bEsCambiar = True
                            Exit For
                        End If
                    Next
                End If
            Else

                bEsCambiar = False
            End If

            Return bEsCambiar
        End Get
    End Property

    Public Overrides ReadOnly Property ValorNuevo() As Object

        Get
            Return (CType(TargetControl, GTListBoxCheck).CheckedItems)
        End Get
    End Property

    '*
    '*  EVENTOS
    '*
    Private Sub _OnItemCheck(ByVal sender As GTListBoxCheck, ByVal item As SimpleItemCheckList)

        ' Any item check calls SetIsDirty, even if the final selection ends up matching the
        ' original.
        Me.SetIsDirty()
    End Sub

End Class

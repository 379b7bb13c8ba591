' Connects a checkable combo box to the shared validation base. Initialization copies the
' currently checked items as the original value and hands them to the base initializer with a
' fixed field kind. It then hooks key-down and item-check events: each check toggle marks the
' field dirty, and keys pressed while the list is closed become Enter, Escape or function-key
' notifications. Validation fails with a localized message only when the field is required and
' nothing is checked. The change test compares the original and current checked lists by count and
' membership.
Imports RalvoNia
Imports MitaVo
Public Class CampoValidacionComboBoxCheck : Inherits CampoValidacionBase

#Region "Declarations, constructors and initializers"

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal cbcTarget As MimeNix.GTComboBoxCheck, _
                  ByVal iIDIdiomaCampoNombre As Int32)

      ' This short overload creates the field as not required.
      Me.InitializeValidacion(owner, errProveedor, cbcTarget, iIDIdiomaCampoNombre, False)

   End Sub

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal cbcTarget As MimeNix.GTComboBoxCheck, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bIsRequired As Boolean)

      Me.InitializeValidacion(owner, errProveedor, cbcTarget, iIDIdiomaCampoNombre, bIsRequired)

   End Sub

   Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, _
                                              ByVal errProveedor As ErrorProvider, _
                                              ByVal cbcTarget As MimeNix.GTComboBoxCheck, _
                                              ByVal iIDIdiomaCampoNombre As Int32, _
                                              ByVal bIsRequired As Boolean)

      Dim lsCheckedOriginal As List(Of SimpleItemCheckList) = Nothing
      ' The checked list is read before the base initializer runs and becomes the original value
      ' that EsCampoCambiar compares against; with no control the original stays Nothing.
      If cbcTarget IsNot Nothing Then lsCheckedOriginal = cbcTarget.CheckedItems
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              enCampoTipo.ComboBoxCheck, _
                              enValidacionTipo.AllCharaceters, _
                              cbcTarget, _
                              iIDIdiomaCampoNombre, _
                              String.Empty, _
                              bIsRequired, _
                              -1, _
                              -1, _
                              lsCheckedOriginal)

      ' Handlers are attached only when a control exists, so a validator built with Nothing never
      ' reacts to events.
      If cbcTarget IsNot Nothing Then
         AddHandler cbcTarget.KeyDown, AddressOf _KeyDownInternal
         AddHandler cbcTarget.OnItemCheck, AddressOf _ItemCheck
      End If

   End Sub

#End Region 'Declarations, constructors and initializers

#Region "Validation related"

   ''' <summary>
   ''' Main validate procedure
   ''' </summary>
   Protected Overrides Function ValidateInternal() As Boolean

      Dim cbcTo As MimeNix.GTComboBoxCheck = Nothing
      Dim bResult As Boolean = True

      ' With no control there is nothing to check, so the field counts as valid.
      If Me.TargetControl Is Nothing Then
         Return True
      Else
         cbcTo = CType(Me.TargetControl, MimeNix.GTComboBoxCheck)
      End If

      ' Both operands are evaluated because this is And, not AndAlso. For example, a required
      ' field with zero checked items shows text 16008 built with the field name and returns
      ' False, while an optional field with zero items passes.
      If cbcTo.CheckedItems.Count <= 0 And Me.IsRequired() Then
         'Is a requeried field and no item checked -> error
         Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16008, CampoNombre))
         bResult = False
      End If

      Return bResult

   End Function

   ''' <summary>
   ''' Stablish the focus in the TargetControl
   ''' </summary>
   Public Overrides Sub SetFocus()

      Try
         Dim cbcSender As MimeNix.GTComboBoxCheck = CType(Me.TargetControl, MimeNix.GTComboBoxCheck)
         cbcSender.Focus()
      Catch
      End Try

   End Sub

   ''' <summary>
   ''' Not allow Decimal symbol incoming
   ''' </summary>
   Protected Overrides Function AllowComma(ByVal sender As Object) As Boolean
      Return False
   End Function

   ''' <summary>
   ''' Not allow minus symbol incoming
   ''' </summary>
   Protected Overrides Function AllowMinus(ByVal sender As Object) As Boolean
      Return False
   End Function

   Public Overrides ReadOnly Property EsCampoCambiar() As Boolean
      Get
         Dim bResult As Boolean = False
         Dim listItemOrig As List(Of SimpleItemCheckList) = CType(Me.ValorOriginal, List(Of SimpleItemCheckList))
         Dim listItemNew As List(Of SimpleItemCheckList) = CType(Me.TargetControl, MimeNix.GTComboBoxCheck).CheckedItems
         Dim itemChecked As SimpleItemCheckList = Nothing

         ' When EsCambiar is False the field always reports unchanged, whatever the lists hold.
         If Me.EsCambiar() Then
            ' Example: original {A, B} and current {A} differ in count, so the result is True;
            ' with equal counts, {A, B} against {A, C} fails the Contains test on B and is also
            ' True.
            If listItemOrig.Count <> listItemNew.Count Then
               bResult = True
            Else
               For Each itemChecked In listItemOrig
                  ' Contains relies on the item type's own equality, and the loop stops at the
                  ' first original item that is missing.
                  If Not listItemNew.Contains(itemChecked) Then
                     bResult = True
                     Exit For
                  End If
               Next
            End If
         Else
            bResult = False
         End If
         Return bResult
      End Get
   End Property

   Public Overrides ReadOnly Property ValorNuevo() As Object
      Get
         ' Returns the control's live checked list, not a copy made here.
         Return CType(Me.TargetControl, MimeNix.GTComboBoxCheck).CheckedItems
      End Get
   End Property

   Protected Overridable Sub _ItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, _
                                        ByVal item As RalvoNia.SimpleItemCheckList)
      ' Every check toggle flags the field as modified, even when it restores the original
      ' selection.
      Me.SetIsDirty()
   End Sub

   ''' <summary>
   ''' Trap Enter, by passing multiline textboxs
   ''' Trap escape by passing buttons id  Cancel is set
   ''' </summary>
   Protected Overridable Sub _KeyDownInternal(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

      ' While the list is open, keys are left to the control and raise none of this class's
      ' notifications.
      If CType(Me.TargetControl, MimeNix.GTComboBoxCheck).EsDroppedDown Then
         Exit Sub 'Pass it on this it's handle by form
      End If

      'Catch only those F keys pressed alone
      If e.Modifiers <> Keys.None Then Exit Sub
      ' Only Enter, Escape and F1 to F12 pressed without modifiers are forwarded; any other key is
      ' ignored.
      Select Case e.KeyCode
         Case Keys.Enter
            Me.RaiseOnEnter()
         Case Keys.Escape
            Me.RaiseOnEscape()
         Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, _
         Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12
            Me.RaiseOnFunctionKeyDown(e.KeyCode)
      End Select

   End Sub

#End Region 'Validation related

End Class

' Connects a drop-down-only combo box to the shared validation base. All five constructors feed
' one initializer and fill missing arguments with defaults: no placeholder, empty placeholder text
' and not required. The initializer copies the selected item as the original value and runs the
' base initializer. It can write a parenthesized placeholder into the control's text, then hooks
' selection-change and key-down events. Validation requires a selected index only when the field
' is required. The change test compares the selected item by reference, and keys pressed while the
' list is closed become Enter, Escape or function-key notifications.
Imports RalvoNia
Imports MitaVo
Public Class CampoValidacionComboBoxDropDownList : Inherits CampoValidacionBase

#Region "Declarations, constructors and initializers"

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal cboTarget As MimeNix.GTComboBoxDropDownList, _
                  ByVal iIDIdiomaCampoNombre As Int32)

      ' Defaults: no placeholder text, the localized placeholder if one is later requested, and
      ' not required.
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              cboTarget, _
                              iIDIdiomaCampoNombre, _
                              False, _
                              String.Empty, _
                              False)

   End Sub

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal cboTarget As MimeNix.GTComboBoxDropDownList, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bUseSelectTarget As Boolean)

      ' Turns on the placeholder with the default localized text and leaves the field optional.
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              cboTarget, _
                              iIDIdiomaCampoNombre, _
                              bUseSelectTarget, _
                              String.Empty, _
                              False)

   End Sub

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal cboTarget As MimeNix.GTComboBoxDropDownList, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bUseSelectTarget As Boolean, _
                  ByVal strSelectTargetText As String)

      ' Supplies custom placeholder text but keeps the field optional.
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              cboTarget, _
                              iIDIdiomaCampoNombre, _
                              bUseSelectTarget, _
                              strSelectTargetText, _
                              False)

   End Sub

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal cboTarget As MimeNix.GTComboBoxDropDownList, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bUseSelectTarget As Boolean, _
                  ByVal bIsRequired As Boolean)

      ' Sets the required flag while the placeholder, if enabled, uses the default localized text.
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              cboTarget, _
                              iIDIdiomaCampoNombre, _
                              bUseSelectTarget, _
                              String.Empty, _
                              bIsRequired)

   End Sub

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal cboTarget As MimeNix.GTComboBoxDropDownList, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bUseSelectTarget As Boolean, _
                  ByVal strSelectTargetText As String, _
                  ByVal bIsRequired As Boolean)

      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              cboTarget, _
                              iIDIdiomaCampoNombre, _
                              bUseSelectTarget, _
                              strSelectTargetText, _
                              bIsRequired)

   End Sub

   Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, _
                                              ByVal errProveedor As ErrorProvider, _
                                              ByVal cboTarget As MimeNix.GTComboBoxDropDownList, _
                                              ByVal iIDIdiomaCampoNombre As Int32, _
                                              ByVal bUseSelectTarget As Boolean, _
                                              ByVal strSelectTargetText As String, _
                                              ByVal bIsRequired As Boolean)

      Dim itemOriginal As SimpleItem = Nothing
      ' The selected item is read before the placeholder text is written, so the stored original
      ' is the real selection and not the placeholder.
      If cboTarget IsNot Nothing Then itemOriginal = cboTarget.SelectedItem
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              enCampoTipo.ComboBoxDropDownList, _
                              enValidacionTipo.AllCharaceters, _
                              cboTarget, _
                              iIDIdiomaCampoNombre, _
                              String.Empty, _
                              bIsRequired, _
                              -1, _
                              -1, _
                              itemOriginal)

      If cboTarget IsNot Nothing Then
         If bUseSelectTarget Then
            ' Empty text falls back to localized text 17001. For example, passing "All" makes the
            ' control show "(All)"; in both cases the text is wrapped in parentheses.
            If strSelectTargetText.Length = 0 Then
               cboTarget.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
            Else
               cboTarget.Text = "(" & strSelectTargetText & ")"
            End If
         End If
         ' Any change of selection marks the field dirty, and this handler is attached only when a
         ' control was given.
         AddHandler cboTarget.OnSelectedItemChanged, AddressOf _OnSelectedItemChanged
         AddHandler cboTarget.KeyDown, AddressOf _KeyDownInternal
      End If

   End Sub

#End Region 'Declarations, constructors and initializers

#Region "Validation related"

   ''' <summary>
   ''' Main validate procedure
   ''' </summary>
   Protected Overrides Function ValidateInternal() As Boolean

      Dim cboTo As MimeNix.GTComboBoxDropDownList = Nothing
      Dim bResult As Boolean = True

      ' A validator without a control always passes.
      If Me.TargetControl Is Nothing Then
         Return True
      Else
         cboTo = CType(Me.TargetControl, MimeNix.GTComboBoxDropDownList)
      End If

      ' A negative SelectedIndex means no list item is selected. For a required field this shows
      ' text 16008 with the field name and fails; an optional field passes with no selection.
      If cboTo.SelectedIndex < 0 And Me.IsRequired() Then
         'Is a requeried field and no item selected -> error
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
         Dim cboSender As MimeNix.GTComboBoxDropDownList = CType(Me.TargetControl, MimeNix.GTComboBoxDropDownList)
         cboSender.Focus()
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
         ' ValorOriginal holds the item captured at initialization, or Nothing if nothing was
         ' selected then.
         Dim itemOrig As SimpleItem = CType(Me.ValorOriginal, SimpleItem)
         Dim itemNew As SimpleItem = CType(Me.TargetControl, MimeNix.GTComboBoxDropDownList).SelectedItem

         If Me.EsCambiar Then
            ' The test is by reference, so a different SimpleItem instance with the same content
            ' counts as changed. Reselecting the very same instance, or having Nothing both before
            ' and after, counts as unchanged.
            bResult = Not itemOrig Is itemNew
         Else
            bResult = False
         End If

         Return bResult
      End Get
   End Property

   Public Overrides ReadOnly Property ValorNuevo() As Object
      Get
         ' Returns the selected item itself, which is Nothing when no item is selected.
         Return CType(Me.TargetControl, MimeNix.GTComboBoxDropDownList).SelectedItem
      End Get
   End Property

   Protected Overridable Sub _OnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
      ' Flags the field as modified on each selection change, including one back to the original
      ' item.
      Me.SetIsDirty()
   End Sub

   ''' <summary>
   ''' Trap Enter, by passing multiline textboxs
   ''' Trap escape by passing buttons id  Cancel is set
   ''' </summary>
   Protected Overridable Sub _KeyDownInternal(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

      ' While the list is open, keys are left to the control so that list navigation does not
      ' trigger Enter or Escape actions.
      If CType(Me.TargetControl, MimeNix.GTComboBoxDropDownList).EsDroppedDown Then
         Exit Sub 'Pass it on this it's handle by form
      End If

      'Catch only those F keys pressed alone
      If e.Modifiers <> Keys.None Then Exit Sub
      ' Only Enter, Escape and F1 to F12 pressed without modifiers are forwarded; all other keys
      ' pass untouched.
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

' Connects an image view to the shared validation base. Initialization copies the current image as
' the original value, runs the base initializer with the image field kind and hooks key-down,
' image-click and image-changed events. A changed image marks the field dirty, and a click passes
' an empty message to SetError. Validation fails with a localized message when the field is
' required and there is no image. Change detection compares image references, and the decimal
' symbol and minus are always refused.
Imports MitaVo
Public Class CampoValidacionImageView : Inherits CampoValidacionBase

#Region "Declarations and constructors"

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal imvTarget As MimeNix.GTImageView, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bIsRequired As Boolean)

      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              imvTarget, _
                              iIDIdiomaCampoNombre, _
                              bIsRequired)

   End Sub

   Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, _
                                              ByVal errProveedor As ErrorProvider, _
                                              ByVal imvTarget As MimeNix.GTImageView, _
                                              ByVal iIDIdiomaCampoNombre As Int32, _
                                              ByVal bIsRequired As Boolean)

      Dim imgOriginal As Image = Nothing
      ' The image reference is kept as the original value, and EsCampoCambiar later compares
      ' against it by identity.
      If imvTarget IsNot Nothing Then imgOriginal = imvTarget.Image
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              enCampoTipo.ImageView, _
                              enValidacionTipo.AllCharaceters, _
                              imvTarget, _
                              iIDIdiomaCampoNombre, _
                              String.Empty, _
                              bIsRequired, _
                              -1, _
                              -1, _
                              imgOriginal)

      If imvTarget IsNot Nothing Then
         AddHandler imvTarget.KeyDown, AddressOf _InternalKeyDown
         AddHandler imvTarget.OnImageClick, AddressOf _InternalOnImageClick
         AddHandler imvTarget.OnImageChanged, AddressOf _OnImageChanged
      End If

   End Sub

#End Region 'Declarations and constructors

#Region "Validation related"

   ''' <summary>
   ''' Main validate procedure
   ''' </summary>
   Protected Overrides Function ValidateInternal() As Boolean

      Dim imvTo As MimeNix.GTImageView = Nothing
      Dim bResult As Boolean = True

      ' A validator without a control always passes.
      If Me.TargetControl Is Nothing Then
         Return True
      Else
         imvTo = CType(Me.TargetControl, MimeNix.GTImageView)
      End If

      ' A required field with no image shows text 16022 with the field name and fails; an optional
      ' one passes either way.
      If imvTo.Image Is Nothing And Me.IsRequired() Then
         'Is a requeried field and no image -> error
         Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16022, CampoNombre))
         bResult = False
      End If

      Return bResult

   End Function

   ''' <summary>
   ''' Stablish the focus in the TargetControl
   ''' </summary>
   Public Overrides Sub SetFocus()

      Dim imvSender As MimeNix.GTImageView = Nothing

      Try
         imvSender = CType(Me.TargetControl, MimeNix.GTImageView)
         imvSender.Focus()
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
         ' Unlike the combo box validators, this test does not consult EsCambiar. It compares
         ' references, so assigning a new Image object counts as a change even if its pixels are
         ' identical.
         Return Not CType(Me.ValorOriginal, Image) Is _
         CType(Me.TargetControl, MimeNix.GTImageView).Image
      End Get
   End Property

   Public Overrides ReadOnly Property ValorNuevo() As Object
      Get
         Return CType(Me.TargetControl, MimeNix.GTImageView).Image
      End Get
   End Property

   Protected Overridable Sub _OnImageChanged(ByVal sender As MimeNix.GTImageView, ByVal image As Image)
      ' Every image change flags the field as modified, including a change back to the original
      ' object.
      Me.SetIsDirty()
   End Sub

   ''' <summary>
   ''' Trap Enter, by passing multiline textboxs
   ''' Trap escape by passing buttons id  Cancel is set
   ''' </summary>
   Private Sub _InternalKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

      'Catch only those keys pressed alone (no shift no control no alt)
      If e.Modifiers <> Keys.None Then Exit Sub
      ' There is no drop-down state to check here, so Enter, Escape and F1 to F12 pressed without
      ' modifiers are always forwarded.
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

#Region "Helper functions & subs"

   Private Sub _InternalOnImageClick(ByVal sender As MimeNix.GTImageView)
      ' Passes an empty message to SetError whenever the image is clicked.
      Me.SetError(String.Empty)
   End Sub

#End Region 'Helper functions & subs

End Class

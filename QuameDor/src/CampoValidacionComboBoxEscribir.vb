''' <summary>
''' Connects an editable combo box to the shared validation base, using the validation kind the
''' caller chooses. Every constructor feeds one initializer, which copies the text as the original
''' value, runs the base initializer, applies a positive maximum length and wires the base key and
''' text handlers plus a local enter handler. For DoublesOnly and Moneda it also wires leave,
''' key-press and key-down handlers. Together these show a plain number while editing, map '.' and
''' ',' to the user's decimal symbol, cap integer and decimal digits, and reformat the number on
''' leave. AllowComma and AllowMinus judge the text with the current selection removed.
''' EsCampoCambiar compares values according to the validation kind.
''' </summary>
Public Class CampoValidacionComboBoxEscribir : Inherits CampoValidacionBase

#Region "Declarations, constructors and initializers"

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal validacionTipo As enValidacionTipo, _
                  ByVal cbeTarget As MimeNix.GTComboBoxEscribir, _
                  ByVal iIDIdiomaCampoNombre As Int32)

      ' Defaults: no field-name text, not required, and -1 for both lengths.
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              validacionTipo, _
                              cbeTarget, _
                              iIDIdiomaCampoNombre, _
                              String.Empty, _
                              False, _
                              -1, _
                              -1)

   End Sub


   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal validacionTipo As enValidacionTipo, _
                  ByVal cbeTarget As MimeNix.GTComboBoxEscribir, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bIsRequired As Boolean)

      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              validacionTipo, _
                              cbeTarget, _
                              iIDIdiomaCampoNombre, _
                              String.Empty, _
                              bIsRequired, _
                              -1, _
                              -1)

   End Sub

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal validacionTipo As enValidacionTipo, _
                  ByVal cbeTarget As MimeNix.GTComboBoxEscribir, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal bIsRequired As Boolean, _
                  ByVal iMaxLength As Int32)

      ' Only the maximum length is configurable; every constructor passes -1 as the minimum
      ' length.
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              validacionTipo, _
                              cbeTarget, _
                              iIDIdiomaCampoNombre, _
                              String.Empty, _
                              bIsRequired, _
                              iMaxLength, _
                              -1)

   End Sub

   Public Sub New(ByVal owner As ICampoValidacion, _
                  ByVal errProveedor As ErrorProvider, _
                  ByVal validacionTipo As enValidacionTipo, _
                  ByVal cbeTarget As MimeNix.GTComboBoxEscribir, _
                  ByVal iIDIdiomaCampoNombre As Int32, _
                  ByVal strCampoNombre As String, _
                  ByVal bIsRequired As Boolean, _
                  ByVal iMaxLength As Int32)

      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              validacionTipo, _
                              cbeTarget, _
                              iIDIdiomaCampoNombre, _
                              strCampoNombre, _
                              bIsRequired, _
                              iMaxLength, _
                              -1)

   End Sub

   Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, _
                                              ByVal errProveedor As ErrorProvider, _
                                              ByVal validacionTipo As enValidacionTipo, _
                                              ByVal cbeTarget As MimeNix.GTComboBoxEscribir, _
                                              ByVal iIDIdiomaCampoNombre As Int32, _
                                              ByVal strCampoNombre As String, _
                                              ByVal bIsRequired As Boolean, _
                                              ByVal iMaxLength As Int32, _
                                              ByVal iMinLength As Int32)

      Dim strTextoOriginal As String = Nothing
      ' The text is copied before any handler is attached, so later edits are compared against
      ' this snapshot.
      If cbeTarget IsNot Nothing Then strTextoOriginal = cbeTarget.Text
      Me.InitializeValidacion(owner, _
                              errProveedor, _
                              enCampoTipo.ComboBoxEsribir, _
                              validacionTipo, _
                              cbeTarget, _
                              iIDIdiomaCampoNombre, _
                              strCampoNombre, _
                              bIsRequired, _
                              iMaxLength, _
                              iMinLength, _
                              strTextoOriginal)


      If cbeTarget IsNot Nothing Then
         ' Only a positive maximum is written to the control; -1 leaves the control's own limit as
         ' it is.
         If iMaxLength > 0 Then
            cbeTarget.MaxLength = iMaxLength
         End If
         'This Lines enable inmediate excecution of classes Key gettings
         'Just like Cut and pasting keys out

         AddHandler cbeTarget.KeyDown, AddressOf MyBase._KeyDown
         AddHandler cbeTarget.TextChanged, AddressOf MyBase._TextChanged
         AddHandler cbeTarget.Enter, AddressOf _EnterLocal
         ' For numeric kinds KeyDown gets a second handler, which runs after the base handler
         ' because handlers are invoked in the order they were added.
         If validacionTipo = enValidacionTipo.DoublesOnly _
         Or validacionTipo = enValidacionTipo.Moneda Then
            AddHandler cbeTarget.Leave, AddressOf _LeaveLocal
            AddHandler cbeTarget.KeyPress, AddressOf _KeyPressLocal
            AddHandler cbeTarget.KeyDown, AddressOf _KeyDownLocal
            cbeTarget.IgnorarCopia = True
         End If
      End If

   End Sub

#End Region 'Declarations, constructors and initializers

#Region "Validation related"

   ''' <summary>
   ''' Main validate procedure
   ''' </summary>
   Protected Overrides Function ValidateInternal() As Boolean

      Dim cbeTo As MimeNix.GTComboBoxEscribir = Nothing

      ' A validator without a control always passes.
      If Me.TargetControl Is Nothing Then
         Return True
      Else
         cbeTo = CType(Me.TargetControl, MimeNix.GTComboBoxEscribir)
      End If

      ' All text rules for the chosen kind are applied by the base's ValidacionStandard on the
      ' current text.
      If Me.ValidacionStandard(cbeTo.Text) Then
         Return True
      Else
         Return False
      End If

   End Function

   ''' <summary>
   ''' Stablish the focus in the TargetControl
   ''' </summary>
   Public Overrides Sub SetFocus()

      Dim cbeSender As MimeNix.GTComboBoxEscribir = Nothing

      Try
         cbeSender = CType(Me.TargetControl, MimeNix.GTComboBoxEscribir)

         ' The text is selected before focusing, so the next keystroke replaces the whole value.
         cbeSender.SelectAll()
         cbeSender.Focus()
      Catch
      End Try

   End Sub

   ''' <summary>
   ''' Not allow Decimal symbol incoming
   ''' </summary>
   Protected Overrides Function AllowComma(ByVal sender As Object) As Boolean
      Dim bResult As Boolean = False
      Dim cbeSender As MimeNix.GTComboBoxEscribir
      Dim strNewButerValue As String = String.Empty

      Try
         If Me.TargetControl Is Nothing Then
            Return False
         Else
            cbeSender = CType(Me.TargetControl, MimeNix.GTComboBoxEscribir)
         End If
         ' This builds the text as it would be after the typed character replaces the selection.
         ' For example, "12,5" with the selection starting at 2 and length 2 gives "12".
         strNewButerValue = cbeSender.Text.Substring(0, cbeSender.SelectionStart) & _
                            cbeSender.Text.Substring(cbeSender.SelectionStart + cbeSender.SelectionLength)
         ' A decimal symbol is allowed only if three things hold: the remaining text has none, the
         ' caret is not at 0 in front of an existing minus, and the kind is DoublesOnly or Moneda.
         ' Any exception leaves the result False.
         bResult = Not strNewButerValue.Contains(AlroVio.SistemaPreferencias.UsuarioConectado.SimboloDecimal) _
                   And Not (strNewButerValue.Contains("-") And cbeSender.SelectionStart = 0) _
                   And (Me.ValidacionTipo = enValidacionTipo.DoublesOnly _
                        Or Me.ValidacionTipo = enValidacionTipo.Moneda)
      Catch
      End Try
      Return bResult

   End Function

   ''' <summary>
   ''' Not allow minus symbol incoming
   ''' </summary>
   Protected Overrides Function AllowMinus(ByVal sender As Object) As Boolean
      Dim bResult As Boolean = False
      Dim cbeSender As MimeNix.GTComboBoxEscribir
      Dim strNewButerValue As String = String.Empty

      Try
         If Me.TargetControl Is Nothing Then
            Return False
         Else
            cbeSender = CType(Me.TargetControl, MimeNix.GTComboBoxEscribir)
         End If

         ' The remaining text is built the same way as in AllowComma, with the selection removed.
         strNewButerValue = cbeSender.Text.Substring(0, cbeSender.SelectionStart) & _
                            cbeSender.Text.Substring(cbeSender.SelectionStart + cbeSender.SelectionLength)

         ' A minus is allowed only at position 0, only when no minus remains, and only for Moneda,
         ' so DoublesOnly never accepts one. For example, "-5" with the caret at 0 and no
         ' selection is refused.
         bResult = Not (strNewButerValue.Contains("-")) _
                    And cbeSender.SelectionStart = 0 _
                   And (Me.ValidacionTipo = enValidacionTipo.Moneda)
      Catch
      End Try

      Return bResult
   End Function

   Public Overrides ReadOnly Property EsCampoCambiar() As Boolean
      Get
         Dim bResult As Boolean = False
         Dim strValorOriginal As String = CType(Me.ValorOriginal, String)
         Dim strValorNuevo As String = CType(Me.TargetControl, MimeNix.GTComboBoxEscribir).Text

         Try
            If Me.EsCambiar Then
               ' AllCharaceters compares exact text. Numeric kinds compare parsed doubles, so two
               ' spellings of the same value count as unchanged, and IntegersOnly ignores
               ' surrounding spaces. Any other kind leaves the result False.
               Select Case Me.ValidacionTipo
                  Case enValidacionTipo.AllCharaceters
                     bResult = Not (strValorOriginal = strValorNuevo)
                  Case enValidacionTipo.DoublesOnly, enValidacionTipo.Moneda
                     bResult = Not (AlroVio.PresentacionNumeros.GetStringAsDouble(strValorOriginal) = AlroVio.PresentacionNumeros.GetStringAsDouble(strValorNuevo))
                  Case enValidacionTipo.IntegersOnly
                     bResult = Not (strValorOriginal.Trim = strValorNuevo.Trim)
               End Select
            Else
               bResult = False
            End If
         Catch
            ' Any exception during the comparison is reported as a change.
            bResult = True
         End Try

         Return bResult

      End Get
   End Property

   Public Overrides ReadOnly Property ValorNuevo() As Object
      Get
         ' Returns the raw text, which for numeric kinds may hold the formatting applied on leave.
         Return CType(Me.TargetControl, MimeNix.GTComboBoxEscribir).Text
      End Get
   End Property

   Private Sub _EnterLocal(ByVal sender As Object, ByVal e As System.EventArgs)

      Dim cbeSender As MimeNix.GTComboBoxEscribir = Nothing
      Dim dblNuevoValor As Double = -1

      cbeSender = CType(sender, MimeNix.GTComboBoxEscribir)
      ' A sender that casts to Nothing ends the handler without selecting any text.
      If cbeSender Is Nothing Then Exit Sub

      Select Case Me.ValidacionTipo
         Case enValidacionTipo.DoublesOnly, enValidacionTipo.Moneda
            ' On entry, a valid number is rewritten without thousands separators so the user edits
            ' plain digits; non-numeric text is left as it is.
            If AlroVio.PresentacionNumeros.EsDouble(cbeSender.Text.Trim) Then
               dblNuevoValor = AlroVio.PresentacionNumeros.GetStringAsDouble(CType(sender, MimeNix.GTComboBoxEscribir).Text)
               'No caractar de moneda
               cbeSender.Text = AlroVio.PresentacionNumeros.GetDoubleAsString(dblNuevoValor, False) 'False --> No Miles
            End If
      End Select

      ' The text is selected for every validation kind, not only numeric ones.
      cbeSender.SelectAll()

   End Sub

   Private Sub _KeyPressLocal(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      Select Case Me.ValidacionTipo
         Case enValidacionTipo.DoublesOnly, enValidacionTipo.Moneda
            ' Both '.' and ',' become the first character of the user's decimal symbol, so either
            ' key types a decimal point.
            If e.KeyChar = "." Or e.KeyChar = "," Then
               e.KeyChar = CChar(AlroVio.SistemaPreferencias.UsuarioConectado.SimboloDecimal)
            End If
      End Select
   End Sub

   Private Sub _KeyDownLocal(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

      Dim cbeSender As MimeNix.GTComboBoxEscribir = Nothing
      Dim iIndexOfDot As Int32 = -1
      Dim strNewBuffer As String = String.Empty

      ' Key values 48 to 57 are the top-row digits and 96 to 105 are the numeric keypad digits;
      ' all other keys and all non-numeric kinds skip these limits.
      If (Me.ValidacionTipo = enValidacionTipo.DoublesOnly Or Me.ValidacionTipo = enValidacionTipo.Moneda) _
         AndAlso _
         ((e.KeyValue >= 48 And e.KeyValue <= 57) Or _
         (e.KeyValue >= 96 And e.KeyValue <= 105)) Then

         cbeSender = CType(Me.TargetControl, MimeNix.GTComboBoxEscribir)
         Try
            'Text to be picture
            strNewBuffer = cbeSender.Text.Substring(0, cbeSender.SelectionStart) & _
                           cbeSender.Text.Substring(cbeSender.SelectionStart + cbeSender.SelectionLength)

            ' The position of the decimal symbol in the text that would remain decides whether the
            ' caret is in the integer part or the decimal part.
            iIndexOfDot = strNewBuffer.IndexOf(AlroVio.SistemaPreferencias.UsuarioConectado.SimboloDecimal)
            ' A caret right of the symbol means decimal digits are being typed; a caret exactly at
            ' the symbol counts as the integer part.
            If iIndexOfDot >= 0 And cbeSender.SelectionStart > iIndexOfDot Then

               'User is type decimals -> Right from dot
               If (strNewBuffer.Length - iIndexOfDot) > AlroVio.SistemaPreferencias.UsuarioConectado.NroDecimales Then
                  'Suppress if Max Decimal reached
                  e.SuppressKeyPress = True
                  Exit Sub
               End If

            Else
               'User in type Integers -> Left from dot
               If (iIndexOfDot + 1) > 14 Or _
               (iIndexOfDot < 0 And (strNewBuffer.Length + 1) > 14) Then
                  'Proposed new Lengh is bigger that allowed -> dont type
                  e.SuppressKeyPress = True
               End If
            End If

         Catch
         End Try
      End If

   End Sub

   Private Sub _LeaveLocal(ByVal sender As Object, ByVal e As System.EventArgs)

      Dim cbeSender As MimeNix.GTComboBoxEscribir = Nothing
      Dim dblNuevoValor As Double = -1

      ' On leave, a valid number is reformatted with the flag set to True, the reverse of the
      ' enter handler. Negative values survive only for Moneda, so a negative DoublesOnly value is
      ' cleared.
      If Me.ValidacionTipo = enValidacionTipo.DoublesOnly Or Me.ValidacionTipo = enValidacionTipo.Moneda Then
         cbeSender = CType(sender, MimeNix.GTComboBoxEscribir)
         If AlroVio.PresentacionNumeros.EsDouble(cbeSender.Text.Trim) Then
            dblNuevoValor = AlroVio.PresentacionNumeros.GetStringAsDouble(CType(sender, MimeNix.GTComboBoxEscribir).Text)
            If dblNuevoValor >= 0 Or Me.ValidacionTipo = enValidacionTipo.Moneda Then
               cbeSender.Text = AlroVio.PresentacionNumeros.GetDoubleAsString(dblNuevoValor, True)
            Else
               cbeSender.Text = String.Empty
            End If
         Else
            ' Text that is not a valid number is discarded.
            If cbeSender.Text.Length > 0 Then
               cbeSender.Text = String.Empty
            End If
         End If
      End If

   End Sub

#End Region 'Validation related

End Class

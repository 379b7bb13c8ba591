' Validates a GTTextBox and, for the DoublesOnly and Moneda types, filters and reformats numeric
' input as the user types. All four constructors go through the private InitializeValidacion,
' which passes the starting text to the base initializer, applies MaxLength and wires the event
' handlers. Numeric fields get extra handlers: _KeyPressLocal maps '.' and ',' to the user's
' decimal symbol, and _KeyDownLocal caps the integer and decimal digits. _EnterLocal and
' _LeaveLocal rewrite the text through PresentacionNumeros. Validation itself is left to the base
' ValidacionStandard, and EsCampoCambiar compares text in a way that depends on the validation
' type.
Imports MimeNix

Public Class CampoValidacionTextBox
    Inherits CampoValidacionBase

    '*
    '*  CONSTRUCTORES
    '*
    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBox, ByVal iIDIdiomaCampoNombre As Integer)

        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, String.Empty, False, -1, -1)
    End Sub

    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBox, ByVal iIDIdiomaCampoNombre As Integer, ByVal bIsRequired As Boolean)

        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, String.Empty, bIsRequired, -1, -1)
    End Sub

    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBox, ByVal iIDIdiomaCampoNombre As Integer, ByVal bIsRequired As Boolean, ByVal iMaxLength As Integer)

        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, String.Empty, bIsRequired, iMaxLength, -1)
    End Sub

    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBox, ByVal iIDIdiomaCampoNombre As Integer, ByVal strCampoNombre As String, ByVal bIsRequired As Boolean, ByVal iMaxLength As Integer)

        ' Only this overload takes an explicit field name; the others pass an empty string. Every
        ' public constructor passes -1 as the minimum length.
        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, strCampoNombre, bIsRequired, iMaxLength, -1)
    End Sub

    Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBox, ByVal iIDIdiomaCampoNombre As Integer, ByVal strCampoNombre As String, ByVal bIsRequired As Boolean, ByVal iMaxLength As Integer, ByVal iMinLength As Integer)

        Dim strTextoOriginal As String = Nothing
        If Not txtTarget Is Nothing Then strTextoOriginal = txtTarget.Text
        InitializeValidacion(owner, errProveedor, enCampoTipo.TextBox, validacionTipo, txtTarget, iIDIdiomaCampoNombre, strCampoNombre, bIsRequired, iMaxLength, iMinLength, strTextoOriginal)

        If Not txtTarget Is Nothing Then

            ' MaxLength is applied only when positive, so -1 leaves the control's own limit in
            ' place.
            If iMaxLength > 0 Then txtTarget.MaxLength = iMaxLength

            ' The base _KeyDown and _TextChanged handlers are attached for every validation type.
            ' _EnterLocal is too, but it only reformats numeric types.
            AddHandler txtTarget.KeyDown, AddressOf _KeyDown
            AddHandler txtTarget.TextChanged, AddressOf _TextChanged

            AddHandler txtTarget.Enter, AddressOf _EnterLocal


            ' Si se quiere validar formato numerico debe lanzar evento para verificar el texto ingresado.
            '
            If validacionTipo = enValidacionTipo.DoublesOnly Or validacionTipo = enValidacionTipo.Moneda Then

                AddHandler txtTarget.Leave, AddressOf _LeaveLocal
                AddHandler txtTarget.KeyPress, AddressOf _KeyPressLocal
                ' This second KeyDown handler runs after the base _KeyDown, since event handlers
                ' fire in the order they were added.
                AddHandler txtTarget.KeyDown, AddressOf _KeyDownLocal
                txtTarget.IgnorarCopia = True
            End If

        End If
    End Sub

    '*
    '*  OVERRIDES/EVENTS
    '*
    Protected Overrides Function ValidateInternal() As Boolean

        Dim txtValidar As MimeNix.GTTextBox = Nothing

        If TargetControl Is Nothing Then Return True

        txtValidar = CType(TargetControl, MimeNix.GTTextBox)

        If ValidacionStandard(txtValidar.Text) Then Return True

        Return False
    End Function

    Public Overrides Sub SetFocus()
        Dim txtEnfocar As GTTextBox = Nothing

        Try
            txtEnfocar = TargetControl
            ' Selecting before focusing leaves the whole text highlighted. Any failure, such as a
            ' target of another control type, is ignored.
            txtEnfocar.SelectAll()
            txtEnfocar.Focus()

        Catch
        End Try
    End Sub

    Protected Overrides Function AllowComma(ByVal sender As Object) As Boolean
        Dim bAllow As Boolean = False
        Dim strText As String = String.Empty
        Dim txtValidar As MimeNix.GTTextBox = Nothing

        Try
            If Not TargetControl Is Nothing Then

                txtValidar = TargetControl
                ' This is the text that would remain once the typed character replaces the
                ' selection. Example: "12,5" with ",5" selected (start 2, length 2) leaves "12",
                ' so a new decimal symbol is allowed.
                strText = txtValidar.Text.Substring(0, txtValidar.SelectionStart) + txtValidar.Text.Substring(txtValidar.SelectionStart + txtValidar.SelectionLength)
                ' A decimal symbol is accepted only for numeric types, only when none remains, and
                ' not at position 0 of a negative value, where it would land before the minus
                ' sign. Any exception yields False.
                bAllow = Not strText.Contains(AlroVio.SistemaPreferencias.UsuarioConectado.SimboloDecimal) And (Not (strText.Contains("-") And txtValidar.SelectionStart = 0)) And (ValidacionTipo = enValidacionTipo.DoublesOnly Or ValidacionTipo = enValidacionTipo.Moneda)
            End If

        Catch
        End Try

        Return bAllow
    End Function

    Protected Overrides Function AllowMinus(ByVal sender As Object) As Boolean
        Dim bAllow As Boolean = False
        Dim strText As String = String.Empty
        Dim txtValidar As MimeNix.GTTextBox = Nothing

        Try
            If Not TargetControl Is Nothing Then
                txtValidar = TargetControl
                strText = txtValidar.Text.Substring(0, txtValidar.SelectionStart) + txtValidar.Text.Substring(txtValidar.SelectionStart + txtValidar.SelectionLength)
                ' A minus is accepted only for Moneda, only at position 0 and only when no minus
                ' remains, so DoublesOnly values can never be typed negative.
                bAllow = Not strText.Contains("-") And txtValidar.SelectionStart = 0 And ValidacionTipo = enValidacionTipo.Moneda
            End If

        Catch
        End Try

        Return bAllow
    End Function

    Public Overrides ReadOnly Property EsCampoCambiar() As Boolean
        Get
            Dim bEsCambiar As Boolean = False
            Dim strCamposOriginales As String = Me.ValorOriginal
            Dim strCamposNuevos As String = CType(Me.TargetControl, MimeNix.GTTextBox).Text

            Try
                If Me.EsCambiar Then

                    ' AllCharaceters compares the exact text. Numeric types compare the parsed
                    ' doubles, so different spellings of the same number count as unchanged.
                    ' IntegersOnly ignores surrounding spaces. Any other type leaves the result
                    ' False.
                    Select Case Me.ValidacionTipo

                        Case enValidacionTipo.AllCharaceters
                            bEsCambiar = Not (strCamposOriginales = strCamposNuevos)

                        Case enValidacionTipo.DoublesOnly, enValidacionTipo.Moneda
                            bEsCambiar = Not (AlroVio.PresentacionNumeros.GetStringAsDouble(strCamposOriginales) = AlroVio.PresentacionNumeros.GetStringAsDouble(strCamposNuevos))

                        Case enValidacionTipo.IntegersOnly
                            bEsCambiar = Not (strCamposOriginales.Trim = strCamposNuevos.Trim)

                        Case Else

                    End Select

                Else

                    bEsCambiar = False
                End If

            Catch
                ' Any failure counts as a change. For example, an IntegersOnly field whose
                ' original text was Nothing throws on Trim and is reported as changed.
                bEsCambiar = True
            End Try

            Return bEsCambiar
        End Get
    End Property

    Public Overrides ReadOnly Property ValorNuevo() As Object
        Get
            Return (CType(TargetControl, MimeNix.GTTextBox).Text)
        End Get
    End Property

    '*
    '*  EVENTOS
    '*
    Private Sub _EnterLocal(ByVal sender As Object, ByVal e As EventArgs)
        Dim txtActivo As GTTextBox = Nothing
        Dim dblValor As Double = -1

        txtActivo = sender

        If txtActivo Is Nothing Then Exit Sub

        Select Case Me.ValidacionTipo

            Case enValidacionTipo.DoublesOnly, enValidacionTipo.Moneda

                ' On entry a numeric value is rewritten through GetDoubleAsString with False,
                ' whereas _LeaveLocal passes True. Text that does not parse is left as typed.
                If AlroVio.PresentacionNumeros.EsDouble(txtActivo.Text.Trim) Then

                    dblValor = AlroVio.PresentacionNumeros.GetStringAsDouble(CType(sender, MimeNix.GTTextBox).Text)
                    txtActivo.Text = AlroVio.PresentacionNumeros.GetDoubleAsString(dblValor, False)
                End If

        End Select

        ' The text is selected on entry for every validation type.
        txtActivo.SelectAll()
    End Sub

    Private Sub _KeyPressLocal(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Select Case Me.ValidacionTipo

            Case enValidacionTipo.DoublesOnly, enValidacionTipo.Moneda

                ' Both keys produce the user's decimal symbol, so either can be used whatever
                ' separator is configured.
                If (e.KeyChar = ".") Or (e.KeyChar = ",") Then

                    e.KeyChar = AlroVio.SistemaPreferencias.UsuarioConectado.SimboloDecimal
                End If

        End Select
    End Sub

    Private Sub _KeyDownLocal(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim txtActivo As GTTextBox = Nothing
        Dim iIdxCaracterSeparador As Integer = -1
        Dim strTextoFinal As String = String.Empty

        ' Only digit keys are limited: key values 0x30 to 0x39 are the top-row digits and 0x60 to
        ' 0x69 the keypad digits.
        If (Me.ValidacionTipo = enValidacionTipo.DoublesOnly Or Me.ValidacionTipo = enValidacionTipo.Moneda) AndAlso ((e.KeyValue >= &H30 And e.KeyValue <= &H39) Or (e.KeyValue >= &H60 And e.KeyValue <= &H69)) Then

            txtActivo = Me.TargetControl

            Try
                strTextoFinal = txtActivo.Text.Substring(0, txtActivo.SelectionStart) + txtActivo.Text.Substring(txtActivo.SelectionStart + txtActivo.SelectionLength)
                iIdxCaracterSeparador = strTextoFinal.IndexOf(AlroVio.SistemaPreferencias.UsuarioConectado.SimboloDecimal)

                If iIdxCaracterSeparador >= 0 And txtActivo.SelectionStart > iIdxCaracterSeparador Then
                    ' This branch handles typing after the separator, where Length minus the
                    ' separator index counts the decimals plus one. With two decimals allowed,
                    ' "12,34" gives 5 - 2 = 3 > 2 and the key is suppressed, while "12,3" gives 2
                    ' and accepts a second decimal.
                    If ((strTextoFinal.Length - iIdxCaracterSeparador) > AlroVio.SistemaPreferencias.UsuarioConectado.NroDecimales) Then

                        e.SuppressKeyPress = True
                        Exit Sub
                    End If
                Else

                    ' This branch handles typing before the separator or with none, where at most
                    ' 14 characters, counting any minus sign, may come first. A 14-character text
                    ' without a separator gives 14 + 1 > 14 and blocks the digit.
                    If ((iIdxCaracterSeparador + 1 > 14) Or (iIdxCaracterSeparador < 0 And strTextoFinal.Length + 1 > 14)) Then

                        e.SuppressKeyPress = True
                    End If
                End If

            Catch
            End Try
        End If
    End Sub

    Private Sub _LeaveLocal(ByVal sender As Object, ByVal e As EventArgs)
        Dim txtActivo As GTTextBox = Nothing
        Dim dblValor As Double = -1

        If (Me.ValidacionTipo = enValidacionTipo.DoublesOnly Or Me.ValidacionTipo = enValidacionTipo.Moneda) Then

            txtActivo = sender
            If (AlroVio.PresentacionNumeros.EsDouble(txtActivo.Text.Trim) = True) Then

                dblValor = AlroVio.PresentacionNumeros.GetStringAsDouble(CType(sender, MimeNix.GTTextBox).Text)
                ' Negative values survive leaving the field only for Moneda; a DoublesOnly value
                ' such as -5 is cleared. Text that does not parse as a number is cleared as well.
                If dblValor >= 0 Or Me.ValidacionTipo = enValidacionTipo.Moneda Then
                    txtActivo.Text = AlroVio.PresentacionNumeros.GetDoubleAsString(dblValor, True)
                Else

                    txtActivo.Text = String.Empty
                End If
            Else

                If txtActivo.Text.Length > 0 Then txtActivo.Text = String.Empty
            End If
        End If
    End Sub

End Class

' Validates a GTTextBoxMultiline and stops a plain Enter key press from reaching the control. The
' four constructors differ only in which of the required flag, maximum length and minimum length
' they pass. All reach the private InitializeValidacion, which passes the starting text to the
' base initializer and attaches the key and text handlers. Validation is left to the base
' ValidacionStandard, and EsCampoCambiar compares the text exactly, with no per-type handling.
Imports MimeNix
Imports System.Windows.Forms

Public Class CampoValidacionTextBoxMultiline
    Inherits CampoValidacionBase

    '*
    '*  CONSTRUCTORES
    '*
    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBoxMultiline, ByVal iIDIdiomaCampoNombre As Integer)

        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, False, -1, -1)
    End Sub

    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBoxMultiline, ByVal iIDIdiomaCampoNombre As Integer, ByVal bIsRequired As Boolean)

        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, bIsRequired, -1, -1)
    End Sub

    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBoxMultiline, ByVal iIDIdiomaCampoNombre As Integer, ByVal bIsRequired As Boolean, ByVal iMaxLength As Integer)

        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, bIsRequired, iMaxLength, -1)
    End Sub

    Public Sub New(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBoxMultiline, ByVal iIDIdiomaCampoNombre As Integer, ByVal bIsRequired As Boolean, ByVal iMaxLength As Integer, ByVal iMinLength As Integer)

        ' Only this overload lets callers set a minimum length; the others pass -1.
        InitializeValidacion(owner, errProveedor, validacionTipo, txtTarget, iIDIdiomaCampoNombre, bIsRequired, iMaxLength, iMinLength)
    End Sub

    Private Overloads Sub InitializeValidacion(ByVal owner As ICampoValidacion, ByVal errProveedor As System.Windows.Forms.ErrorProvider, ByVal validacionTipo As enValidacionTipo, ByVal txtTarget As GTTextBoxMultiline, ByVal iIDIdiomaCampoNombre As Integer, ByVal bIsRequired As Boolean, ByVal iMaxLength As Integer, ByVal iMinLength As Integer)

        Dim strTextoOriginal As String = Nothing
        If Not txtTarget Is Nothing Then strTextoOriginal = txtTarget.Text
        ' The field name text is always empty here, unlike the single-line text box, which can
        ' take one.
        InitializeValidacion(owner, errProveedor, enCampoTipo.TextBoxMultiLine, validacionTipo, txtTarget, iIDIdiomaCampoNombre, String.Empty, bIsRequired, iMaxLength, iMinLength, strTextoOriginal)

        If Not txtTarget Is Nothing Then

            ' MaxLength is applied only when positive.
            If iMaxLength > 0 Then txtTarget.MaxLength = iMaxLength

            AddHandler txtTarget.KeyDown, AddressOf _KeyDown
            ' _KeyDownExtra runs after the base _KeyDown, since handlers fire in the order they
            ' were added.
            AddHandler txtTarget.KeyDown, AddressOf _KeyDownExtra
            AddHandler txtTarget.TextChanged, AddressOf _TextChanged
        End If
    End Sub

    '*
    '*  OVERRIDES/EVENTS
    '*
    Protected Overrides Function ValidateInternal() As Boolean
        Dim txtValidar As MimeNix.GTTextBoxMultiline = Nothing

        If TargetControl Is Nothing Then Return True

        txtValidar = CType(TargetControl, MimeNix.GTTextBoxMultiline)

        If ValidacionStandard(txtValidar.Text) Then Return True

        Return False
    End Function

    Public Overrides Sub SetFocus()
        Dim txtEnfocar As GTTextBoxMultiline = Nothing

        Try
            txtEnfocar = TargetControl
            ' Selects all the text before focusing; any failure is ignored.
            txtEnfocar.SelectAll()
            txtEnfocar.Focus()

        Catch
        End Try
    End Sub

    Protected Overrides Function AllowComma(ByVal sender As Object) As Boolean
        Dim bAllow As Boolean = False
        Dim strText As String = String.Empty
        Dim txtValidar As MimeNix.GTTextBoxMultiline = Nothing

        Try
            If Not TargetControl Is Nothing Then

                txtValidar = TargetControl
                ' These are the same rules as the single-line text box. The text with the
                ' selection removed must hold no decimal symbol, the caret must not sit before a
                ' leading minus, and the type must be DoublesOnly or Moneda. No numeric handlers
                ' are attached here, yet these checks still follow ValidacionTipo.
                strText = txtValidar.Text.Substring(0, txtValidar.SelectionStart) + txtValidar.Text.Substring(txtValidar.SelectionStart + txtValidar.SelectionLength)
                bAllow = Not strText.Contains(AlroVio.SistemaPreferencias.UsuarioConectado.SimboloDecimal) And (Not (strText.Contains("-") And txtValidar.SelectionStart = 0)) And (ValidacionTipo = enValidacionTipo.DoublesOnly Or ValidacionTipo = enValidacionTipo.Moneda)
            End If

        Catch
        End Try

        Return bAllow
    End Function


    Protected Overrides Function AllowMinus(ByVal sender As Object) As Boolean
        Dim bAllow As Boolean = False
        Dim strText As String = String.Empty
        Dim txtValidar As MimeNix.GTTextBoxMultiline = Nothing

        Try
            If Not TargetControl Is Nothing Then
                txtValidar = TargetControl
                strText = txtValidar.Text.Substring(0, txtValidar.SelectionStart) + txtValidar.Text.Substring(txtValidar.SelectionStart + txtValidar.SelectionLength)
                ' A minus is accepted only for Moneda, only at position 0 and only when none
                ' remains; any exception yields False.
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
            Dim strCamposNuevos As String = CType(Me.TargetControl, MimeNix.GTTextBoxMultiline).Text

            If Me.EsCambiar Then

                ' The comparison is exact whatever ValidacionTipo is. With the VB string operator
                ' an original of Nothing equals empty text, so a field that started and stays
                ' empty reports no change.
                bEsCambiar = Not (strCamposOriginales = strCamposNuevos)
            Else

                bEsCambiar = False
            End If

            Return bEsCambiar
        End Get
    End Property

    Public Overrides ReadOnly Property ValorNuevo() As Object
        Get
            Return (CType(TargetControl, MimeNix.GTTextBoxMultiline).Text)
        End Get
    End Property

    '*
    '*  EVENTOS
    '*
    Private Sub _KeyDownExtra(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode

            ' Cursor movement and deletion keys return early, so they are never suppressed.
            Case Keys.Left, Keys.Right, Keys.Back, Keys.Delete
                Exit Sub
        End Select

        Select Case e.Modifiers

            Case Keys.None

                ' Only Enter with no modifier is suppressed. Shift+Enter or Ctrl+Enter pass
                ' through because Modifiers is then not None.
                Select Case e.KeyCode

                    Case Keys.Enter

                        e.SuppressKeyPress = True
                        Exit Sub

                End Select

        End Select
    End Sub
End Class

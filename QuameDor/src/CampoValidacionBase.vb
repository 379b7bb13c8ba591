' Provides the shared base for field validators that each wrap one WinForms control, report user
' actions to an owner and check the control's text. A subclass calls InitializeValidacion once.
' That call stores the settings and wires the four events to the owner's handlers. The subclass
' then hooks its control's events to _KeyDown, _TextChanged or its own handlers. Edits go through
' SetIsDirty, which records the change and clears the ErrorProvider message. Validate runs the
' subclass's ValidateInternal, which can use ValidacionStandard and SetError to show a message and
' mark the field failed, while ValorNuevoEsValorOriginal resets the baseline that subclasses
' compare against in EsCampoCambiar.
Imports System.Windows.Forms

Imports MitaVo

Public MustInherit Class CampoValidacionBase

    ''' <summary>
    ''' InitializeValidacion connects each of these events to the owner's handler of the same name;
    ''' with no owner they reach only other subscribers.
    ''' </summary>
    Public Event OnFunctionKeyDown(ByVal key As Keys)
    Public Event OnDirty()
    Public Event OnEnter()
    Public Event OnEscape()


    ''' <summary>
    ''' Aliases share the number of their base member, so a field built with GTTextBox reports a
    ''' CampoTipo equal to TextBox and the two cannot be told apart.
    ''' </summary>
    Public Enum enCampoTipo
        Undefined = 0
        TextBox = 1
        TextBoxMultiLine = 2
        UltraCheckEditor = 3
        ListBoxCheck = 11
        ComboBoxCheck = 21
        ComboBoxDropDownList = 22
        ComboBoxIcono = 23
        ComboBoxCalendario = 24
        ComboBoxEsribir = 25
        Botone = 30
        ImageView = 31
        ' Tipos que frmBase distingue al recoger el ChangeLog y que ninguna clase de validación
        ' de este proyecto crea.
        GTCalendarioBox = 40
        GTCalendarioBoxExtendido = 41
        GTComboBoxCheckBinario = 42
        GTTextBoxNumericoCantidadConUMCombo = 43
        UltraTextEditor = 44
        ' Otros nombres de los mismos tipos, con el nombre del control GT.
        GTTextBox = TextBox
        GTComboBoxCheck = ComboBoxCheck
        GTComboBoxDropDownList = ComboBoxDropDownList
        GTComboBoxIcono = ComboBoxIcono
        GTComboBoxCalendario = ComboBoxCalendario
    End Enum


    ''' <summary>
    ''' Only the base values carry behaviour: _KeyDown and ValidacionStandard compare against
    ''' IntegersOnly, DoublesOnly and Moneda, so each alias acts exactly like the member it equals.
    ''' For example, Saldo filters keys like Moneda.
    ''' </summary>
    Public Enum enValidacionTipo
        AllCharaceters = 1
        IntegersOnly = 2
        DoublesOnly = 3
        Moneda = 4
        ' Otros nombres de los mismos tipos, como los usan las pantallas. Que el campo sea
        ' requerido y su largo máximo se pasan aparte (bIsRequired, iMaxLength).
        NoNulo = AllCharaceters
        Requerido = AllCharaceters
        RequeridoTexto = AllCharaceters
        Obligatorio = AllCharaceters
        Obligatoria = AllCharaceters
        ObligatorioYLongitud = AllCharaceters
        CampoRequerido_EmptyTrim = AllCharaceters
        validaSoloRequerido = AllCharaceters
        Texto = AllCharaceters
        TextoNoNulo = AllCharaceters
        TextoValido = AllCharaceters
        TextoLibre = AllCharaceters
        CampoTextoLibre = AllCharaceters
        TextoSimpleConNumeros = AllCharaceters
        SoloTextoContenido = AllCharaceters
        ValidacionCampoTexto = AllCharaceters
        enVTexto = AllCharaceters
        Cualquier = AllCharaceters
        Manual = AllCharaceters
        alfanumerica = AllCharaceters
        AlphaNumerico = AllCharaceters
        AlfabeticoNumerico = AllCharaceters
        Estandard = AllCharaceters
        sCadEstandard = AllCharaceters
        STANDARD = AllCharaceters
        Basico = AllCharaceters
        leve = AllCharaceters
        StringToUpper = AllCharaceters
        SoloTrim = AllCharaceters
        porLongitud = AllCharaceters
        ValidarLargo = AllCharaceters
        Entero = IntegersOnly
        Numerico = IntegersOnly
        [Decimal] = DoublesOnly
        Float = DoublesOnly
        NUMERICO_DOUBLE = DoublesOnly
        NumeroReal = DoublesOnly
        TextoNumeroPositivoConDecimales = DoublesOnly
        ' Moneda es el único tipo que acepta el signo menos.
        DoubleConSigno = Moneda
        Saldo = Moneda
        CampoImporte = Moneda
        Porcentaje = Moneda
    End Enum

#Region " Atributos Privadas "
    ''' <summary>
    ''' True only while RaiseOnEnter is raising OnEnter; SetIsDirty reads it to leave the error
    ''' message alone during that time.
    ''' </summary>
    Private _bOnEnter As Boolean = False
    Private _ctrlTarget As Control = Nothing
    Private _iIDIdiomaCampoNombre As Integer
    Private _strCampoNombre As String = String.Empty
    Private _bIsRequired As Boolean = False
    Private _bManejarChangeLog As Boolean = True
    ''' <summary>
    ''' Set by SetIsDirty and never cleared in this class; subclasses read it through EsCambiar.
    ''' </summary>
    Private _bEsCambiar As Boolean = False
    ''' <summary>
    ''' Starts True, so a field counts as passed until Validate or SetError runs.
    ''' </summary>
    Private _bPassedValidacion As Boolean = True
    Private _objValorOriginal As Object = Nothing
    ''' <summary>
    ''' Zero or below turns the matching length check in ValidacionStandard off.
    ''' </summary>
    Private _iMaxLength As Integer = -1
    Private _iMinLength As Integer = -1
    Private _validacionTipo As enValidacionTipo = enValidacionTipo.AllCharaceters
    Private _campoTipo As enCampoTipo = enCampoTipo.Undefined
    Private _errProveedor As ErrorProvider = Nothing
    Private _errorIconAlignment As ErrorIconAlignment = ErrorIconAlignment.TopRight

#End Region

#Region " Metodos Publicos Abstractas "
    ''' <summary>
    ''' ValorNuevo is also what ValorNuevoEsValorOriginal copies into ValorOriginal, so its type
    ''' must match what a subclass's EsCampoCambiar expects there.
    ''' </summary>
    Public MustOverride ReadOnly Property EsCampoCambiar() As Boolean
    Public MustOverride ReadOnly Property ValorNuevo() As Object
    Public MustOverride Sub SetFocus()
#End Region

#Region " Metodos Protegidas Abstractas "
    ''' <summary>
    ''' Called by _KeyDown only for DoublesOnly and Moneda fields, with the control that raised
    ''' KeyDown; returning False suppresses the separator or minus key.
    ''' </summary>
    Protected MustOverride Function AllowComma(ByVal sender As Object) As Boolean
    Protected MustOverride Function AllowMinus(ByVal sender As Object) As Boolean
    Protected MustOverride Function ValidateInternal() As Boolean
#End Region

#Region " Inicialzar la Validacion "
    ''' <summary>
    ''' Must run before the field is used, since it is the only place that sets the target control,
    ''' error provider, types and baseline. A second call adds the owner handlers again, so each
    ''' event would then reach the owner twice.
    ''' </summary>
    Protected Sub InitializeValidacion(ByVal owner As ICampoValidacion, _
                                       ByVal errProveedor As ErrorProvider, _
                                       ByVal campoTipo As enCampoTipo, _
                                       ByVal validacionTipo As enValidacionTipo, _
                                       ByVal ctrlTarget As Control, _
                                       ByVal iIDIdiomaCampoNombre As Integer, _
                                       ByVal strCampoNombre As String, _
                                       ByVal bIsRequired As Boolean, _
                                       ByVal iMaxLength As Integer, _
                                       ByVal iMinLength As Integer, _
                                       ByVal objValorOriginal As Object)


        ' Conectar los eventos del objeto dueno
        If owner Is Nothing = False Then
            AddHandler Me.OnDirty, AddressOf owner._OnDirty
            AddHandler Me.OnEnter, AddressOf owner._OnEnter
            AddHandler Me.OnEscape, AddressOf owner._OnEscape
            AddHandler Me.OnFunctionKeyDown, AddressOf owner._OnFunctionKeyDown
        End If

        ' Toamr los parametros.
        _errProveedor = errProveedor
        _campoTipo = campoTipo
        _validacionTipo = validacionTipo
        _ctrlTarget = ctrlTarget
        _iIDIdiomaCampoNombre = iIDIdiomaCampoNombre
        ' A positive language id wins: the name comes from SoporteDeIdiomas and strCampoNombre is
        ' ignored. Zero or negative keeps the given text.
        If _iIDIdiomaCampoNombre > 0 Then
            _strCampoNombre = SoporteDeIdiomas.TomarTexto(iIDIdiomaCampoNombre)
        Else
            _strCampoNombre = strCampoNombre
        End If
        _bIsRequired = bIsRequired
        _iMaxLength = iMaxLength
        _iMinLength = iMinLength
        _objValorOriginal = objValorOriginal

    End Sub
#End Region

#Region " Metodos Protegidas "
    ''' <summary>
    ''' The owner's OnDirty handler runs before the error message is cleared.
    ''' </summary>
    Protected Sub SetIsDirty()
        ' Set a flag that indicates that this field has been changed
        _bEsCambiar = True
        RaiseEvent OnDirty()

        ' Inside an OnEnter dispatch the message is kept, so an error set by an Enter handler is
        ' not wiped when that handler's work changes the field.
        If _errProveedor Is Nothing = False And _
           _ctrlTarget Is Nothing = False And _
           _bOnEnter = False Then
            _errProveedor.SetError(_ctrlTarget, String.Empty)
        End If

    End Sub

#Region " RaiseEvents "
    ''' <summary>
    ''' Shared KeyDown filter that subclasses hook to their control. Editing keys pass first; then
    ''' unmodified Enter, Escape and F1–F12 go to the owner and stop. Only after that are numeric
    ''' fields filtered by setting SuppressKeyPress, which keeps the character from being typed.
    ''' </summary>
    Protected Overridable Sub _KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' These six keys return before any check, with or without modifiers, so the caret can
        ' always move and text can always be deleted, even in numeric fields.
        Select Case e.KeyCode
            Case Keys.Left : Return
            Case Keys.Right : Return
            Case Keys.Back : Return
            Case Keys.Delete : Return
            Case Keys.Home : Return
            Case Keys.End : Return
        End Select

        ' Check for function keys
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Enter
                    Me.RaiseOnEnter()
                    Exit Sub

                Case Keys.Escape
                    Me.RaiseOnEscape()
                    Exit Sub

                Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12
                    Me.RaiseOnFunctionKeyDown(e.KeyCode)
                    Exit Sub

            End Select
        End If

        If _validacionTipo = enValidacionTipo.IntegersOnly Or _
           _validacionTipo = enValidacionTipo.DoublesOnly Or _
           _validacionTipo = enValidacionTipo.Moneda Then
            ' Any combination that includes Shift is blocked, which stops shifted digit keys from
            ' producing symbols. Ctrl or Alt without Shift is let through, e.g. Ctrl+V.
            If e.Modifiers <> Keys.None Then

                If e.Shift Then
                    e.SuppressKeyPress = True
                End If

            Else

                If _validacionTipo = enValidacionTipo.IntegersOnly Then
                    ' KeyValue 48–57 are the top-row digit keys and 96–105 the keypad digits;
                    ' anything else, such as a letter (65), is suppressed.
                    If Not ((e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105)) Then
                        e.SuppressKeyPress = True
                    End If

                ElseIf _validacionTipo = enValidacionTipo.DoublesOnly Or _
                       _validacionTipo = enValidacionTipo.Moneda Then
                    ' 188, 190 and 110 are the comma, period and keypad decimal keys; all three
                    ' are treated as the decimal separator and left to AllowComma.
                    If e.KeyValue = 188 Or e.KeyValue = 190 Or e.KeyValue = 110 Then
                        'COMMA
                        If AllowComma(sender) = False Then e.SuppressKeyPress = True

                    ElseIf (e.KeyValue = 189 Or e.KeyValue = 109) And _validacionTipo = enValidacionTipo.Moneda Then
                        'MINUS
                        If AllowMinus(sender) = False Then e.SuppressKeyPress = True

                    ElseIf Not ((e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105)) Then
                        ' Reached for every other non-digit, including the minus keys on a
                        ' DoublesOnly field: 189 is in neither digit range there, so it is
                        ' suppressed.
                        e.SuppressKeyPress = True
                    End If
                End If
            End If
        End If

    End Sub

    Protected Overridable Sub _TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.SetIsDirty()
    End Sub

    ''' <summary>
    ''' Setting _bOnEnter around the event lets SetIsDirty calls made by the owner's OnEnter
    ''' handlers keep the current error message.
    ''' </summary>
    Protected Sub RaiseOnEnter()
        _bOnEnter = True
        RaiseEvent OnEnter()
        _bOnEnter = False
    End Sub

    Protected Sub RaiseOnEscape()
        RaiseEvent OnEscape()
    End Sub

    Protected Sub RaiseOnFunctionKeyDown(ByVal key As Keys)
        RaiseEvent OnFunctionKeyDown(key)
    End Sub
#End Region


#End Region


#Region " Metodos publicos "

    ''' <summary>
    ''' Takes ValorNuevo as the new baseline for subclasses' EsCampoCambiar; _bEsCambiar is left as
    ''' it is.
    ''' </summary>
    Public Sub ValorNuevoEsValorOriginal()
        ' Esto tiene que ser llamdo cuando se resetea el control.
        _objValorOriginal = Me.ValorNuevo
    End Sub

    ''' <summary>
    ''' Always marks the field failed, even for an empty string, which only clears the icon.
    ''' Alignment and zero padding are reapplied on each call, so an ErrorIconAlignment change shows
    ''' at the next error.
    ''' </summary>
    Public Sub SetError(ByVal strError As String)
        _bPassedValidacion = False

        If _errProveedor Is Nothing = False And _
           _ctrlTarget Is Nothing = False Then
            _errProveedor.SetIconAlignment(_ctrlTarget, _errorIconAlignment)
            _errProveedor.SetIconPadding(_ctrlTarget, 0)
            _errProveedor.SetError(_ctrlTarget, strError)
        End If
    End Sub

    ''' <summary>
    ''' If ValidateInternal calls SetError and still returns True, that True overwrites the False
    ''' that SetError stored.
    ''' </summary>
    Public Function Validate() As Boolean
        _bPassedValidacion = ValidateInternal()

        Return _bPassedValidacion
    End Function

#End Region

#Region " Metodos Validacion "
    ''' <summary>
    ''' Applies checks in a fixed order and stops at the first failure, setting its message through
    ''' SetError: required, minimum length, maximum length, then content by ValidacionTipo. Lengths
    ''' count the trimmed text, so MinLength 3 with "  ab " gives "ab" of length 2 and fails. Empty
    ''' text that is not required passes the content checks but still fails a MinLength above zero.
    ''' </summary>
    Protected Function ValidacionStandard(ByVal strText As String) As Boolean

        ' strText must not be Nothing, because Trim is called on it directly.
        Dim strData As String = String.Empty

        ' Obtenir los datos actuales
        strData = strText.Trim

        ' Validar que tiene datos cuando este requerido
        If _bIsRequired And strData.Length = 0 Then
            ' Message texts come from SoporteDeIdiomas by id, with the field name, and for the
            ' length checks the limit, as arguments.
            Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16001, _strCampoNombre))
            Return False
        End If

        ' Validar el minimo de largo
        If _iMinLength > 0 And _iMinLength > strData.Length Then
            Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16002, _strCampoNombre, _iMinLength.ToString))
            Return False
        End If

        ' Validar el maximo de largo
        If _iMaxLength > 0 And _iMaxLength < strData.Length Then
            Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16003, _strCampoNombre, _iMaxLength.ToString))
            Return False
        End If

        ' Validar el contenido.
        If _validacionTipo = enValidacionTipo.IntegersOnly And _
                (AlroVio.PresentacionNumeros.EsInteger(strData) = False And strData.Length > 0 Or _
                 (strData.Length = 0 And _bIsRequired)) Then
            ' Reads as (not an integer And not empty) Or (empty And required), since And binds
            ' tighter than Or. The second part cannot fire here, because required empty text has
            ' already returned above.
            Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16004, _strCampoNombre))
            Return False
        End If
        If _validacionTipo = enValidacionTipo.DoublesOnly And _
                (AlroVio.PresentacionNumeros.EsDouble(strData) = False And strData.Length > 0 Or _
                 (strData.Length = 0 And _bIsRequired)) Then
            Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16005, _strCampoNombre))
            Return False
        End If
        ' Moneda uses the same EsDouble test and message as DoublesOnly; the two differ only in
        ' _KeyDown, where Moneda also allows the minus key.
        If _validacionTipo = enValidacionTipo.Moneda And _
                (AlroVio.PresentacionNumeros.EsDouble(strData) = False And strData.Length > 0 Or _
                 (strData.Length = 0 And _bIsRequired)) Then
            Me.SetError(SoporteDeIdiomas.TomarTextoConArgs(16005, _strCampoNombre))
            Return False
        End If

        ' Return the result.
        Return True

    End Function

#End Region

#Region " Properties "

    Public Property ErrorIconAlignment() As ErrorIconAlignment
        Get
            Return _errorIconAlignment
        End Get
        Set(ByVal value As ErrorIconAlignment)
            _errorIconAlignment = value
        End Set
    End Property

    Public ReadOnly Property PassedValidacion() As Boolean
        Get
            Return _bPassedValidacion
        End Get
    End Property

    ''' <summary>
    ''' ValidacionStandard reads this on each call, so a new value applies at the next validation.
    ''' </summary>
    Public Property MaxLength() As Integer
        Get
            Return _iMaxLength
        End Get
        Set(ByVal Value As Integer)
            _iMaxLength = Value
        End Set
    End Property


    Public Property ValidacionTipo() As enValidacionTipo
        Get
            Return _validacionTipo
        End Get
        Set(ByVal value As enValidacionTipo)
            _validacionTipo = value
        End Set
    End Property

    Public Property MinLength() As Integer
        Get
            Return _iMinLength
        End Get
        Set(ByVal Value As Integer)
            _iMinLength = Value
        End Set
    End Property

    Public ReadOnly Property TargetControl() As Control
        Get
            Return _ctrlTarget
        End Get
    End Property

    ''' <summary>
    ''' Setting the id does not refetch CampoNombre, which InitializeValidacion resolved once.
    ''' </summary>
    Public Property IdiomaCampoNombre() As Integer
        Get
            Return _iIDIdiomaCampoNombre
        End Get
        Set(ByVal Value As Integer)
            _iIDIdiomaCampoNombre = Value
        End Set
    End Property

    Public Property CampoNombre() As String
        Get
            Return _strCampoNombre
        End Get
        Set(ByVal Value As String)
            _strCampoNombre = Value
        End Set
    End Property

    Public Property IsRequired() As Boolean
        Get
            Return _bIsRequired
        End Get
        Set(ByVal Value As Boolean)
            _bIsRequired = Value
        End Set
    End Property

    Public Property ManejarChangeLog() As Boolean
        Get
            Return _bManejarChangeLog
        End Get
        Set(ByVal Value As Boolean)
            _bManejarChangeLog = Value
        End Set
    End Property


    Public ReadOnly Property ValorOriginal() As Object
        Get
            Return _objValorOriginal
        End Get
    End Property

    Public ReadOnly Property CampoTipo() As enCampoTipo
        Get
            Return _campoTipo
        End Get
    End Property

    Protected ReadOnly Property EsCambiar() As Boolean
        Get
            Return _bEsCambiar
        End Get
    End Property

#End Region

End Class

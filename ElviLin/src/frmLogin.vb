' A borderless login dialog that pre-fills a user name, checks the typed name and password against
' user records, and can check that the user holds each required permission. It then applies a
' license gate before recording the connected user. Both constructors run screen setup, event
' wiring and validation setup in that order, and validation setup computes the initial license
' flag from InfoSistema rows read through deOueIxeSs. Accept comes from the accept button or
' _OnEnter, and cancel from the cancel button, Escape or _OnEscape. Callers read
' ResultadoDePantalla after the form closes; it is OK only when every check passes.
Imports QuameDor
Imports MimeNix
Imports DorraVik
Imports MitaVo.SoporteDeIdiomas
Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports RalvoNia
Imports RalvoNia.Seguridad
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatosSoporte.enDBUsuarioPermiso
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GTAccesoCapaDatosSoporte

Public Class frmLogin
    Implements ICampoValidacion

    ''' <summary>
    ''' Validators are keyed by control Name. HandleAceptar reads PassedValidacion from both
    ''' entries, so both text boxes must be registered before any accept.
    ''' </summary>
    Private _dicCampoValidacion As Dictionary(Of String, CampoValidacionBase) = Nothing
    ''' <summary>
    ''' Nothing skips the permission check. Otherwise each key must appear in the user's permission
    ''' list, and its value is the text inserted into the error message.
    ''' </summary>
    Private _dicPermisoRequerido As Dictionary(Of enDBUsuarioPermiso, String) = Nothing

    ''' <summary>
    ''' Drag state: mouse down sets the grab point, and mouse move shifts the form by the cursor's
    ''' offset from it.
    ''' </summary>
    Private _bIsMoving As Boolean = False    'Variables para mover el formulario, sin border ni titulo...
    Private _pLastKnownMouseMovePoint As Point = New Point

    ''' <summary>
    ''' Starts as Cancel, so closing the form by any path other than a full accept reports a cancel.
    ''' </summary>
    Private _resultadoDePantalla As enResultadoDePantalla = enResultadoDePantalla.Cancel

    ''' <summary>
    ''' Captions are loaded once in InicializarPantalla and drawn on every OnPaint.
    ''' </summary>
    Private _strTituloLogin As String = String.Empty
    Private _strInicialesONombre As String = String.Empty
    Private _strContrasena As String = String.Empty

    ''' <summary>
    ''' Set by sTxeL during InicializarValidacion. While it is False, HandleAceptar tries to grant
    ''' it through the user's groups.
    ''' </summary>
    Private _bdeTueL As Boolean = False 'PAGAR LA LICENCIA

    'no hay permisos
    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        '
        _dicPermisoRequerido = Nothing

        'Add any initialization after the InitializeComponent() call.
        InicializarPantalla()
        InicializarEventosDePantalla()
        InicializarValidacion()

    End Sub
    ''' <summary>
    ''' Identical setup, except that the given permissions are enforced on accept.
    ''' </summary>
    Public Sub New(ByVal dicPermisoRequerido As Dictionary(Of enDBUsuarioPermiso, String))

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        '
        _dicPermisoRequerido = dicPermisoRequerido

        'Add any initialization after the InitializeComponent() call.
        InicializarPantalla()
        InicializarEventosDePantalla()
        InicializarValidacion()

    End Sub
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim iUsuarioDefault As String = String.Empty
        Dim oUsuario As UsuarioEntity = Nothing


        ' A non-empty configured value wins; an empty one falls back to the initials of the first
        ' defined user, or to blank if there is none.
        iUsuarioDefault = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.INICIALES_USUARIO_DEFAULT_LOGIN)

        If iUsuarioDefault.Length > 0 Then
            txtNombreDeUsuarios.Text = iUsuarioDefault
        Else
            oUsuario = SoporteUsuarios.ObtenerPrimerUsuarioDefinido()

            If oUsuario IsNot Nothing Then
                txtNombreDeUsuarios.Text = oUsuario.InicialesUsuario
            Else
                txtNombreDeUsuarios.Text = String.Empty
            End If
        End If

        'En Windows 7, la pantalla no sale en el frente

        Try
            ' Any exception is swallowed, so failing to bring the form forward never stops it from
            ' loading.
            Me.Activate()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub InicializarPantalla()

        Me.BackColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaInternal 'Color.Beige

        Me._strTituloLogin = TomarTexto(40200)
        Me._strInicialesONombre = TomarTexto(40400)
        Me._strContrasena = TomarTexto(12022)

        'Para cambiar algun color o forma, hay que ir a MimeNix, hacer los cambios, volver a compilar el control e incorporarlo a ElviLin        
        Me.btnAceptar.ButtonText = TomarTexto(3000)
        Me.btnCancelar.ButtonText = TomarTexto(3001)

    End Sub
    Private Sub InicializarValidacion()

        _dicCampoValidacion = New Dictionary(Of String, CampoValidacionBase)

        ' Both fields are mandatory, and their text ids match the captions set in
        ' InicializarPantalla.
        _dicCampoValidacion.Add(txtNombreDeUsuarios.Name, New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Obligatorio, txtNombreDeUsuarios, 40400, True, 49))
        _dicCampoValidacion.Add(txtContrasena.Name, New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Obligatorio, txtContrasena, 12022, False, 49))

        ' Runs once per form instance, after the validators exist.
        _bdeTueL = sTxeL()

    End Sub
    Private Sub InicializarEventosDePantalla()

        ' The form and both buttons share one handler, so Escape cancels whichever of them has
        ' focus.
        AddHandler Me.KeyDown, AddressOf Me._KeyDown
        AddHandler btnAceptar.KeyDown, AddressOf Me._KeyDown
        AddHandler btnCancelar.KeyDown, AddressOf Me._KeyDown

        'Botones
        AddHandler btnAceptar.OnButtonClicked, AddressOf _btnAceptarOnButtonClicked
        AddHandler btnCancelar.OnButtonClicked, AddressOf _btnCancelarOnButtonClicked

    End Sub
    Private Sub _btnCancelarOnButtonClicked(sender As GTBoton)

        Me.HandleCancelar()

    End Sub
    Private Sub _btnAceptarOnButtonClicked(sender As GTBoton)

        Me.HandleAceptar()

    End Sub
    Private Sub _KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Only a bare Escape cancels; Escape combined with Shift, Ctrl or Alt is ignored.
        Select Case e.Modifiers

            Case Keys.None
                Select Case e.KeyCode

                    Case Keys.Escape
                        Me.HandleCancelar()

                End Select

        End Select

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim rect As Rectangle
        Dim roundedCornerDraw As RoundedCornersDrawing

        '-----------------
        'Fondo e,...cabeceras
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Insets the background 15 px on each side. For example, a 400x300 client area gives a
        ' 370x270 rectangle at (15,15).
        rect = New Rectangle(Me.ClientRectangle.Top + 15, Me.ClientRectangle.Left + 15, _
                 Me.ClientRectangle.Width - 30, Me.ClientRectangle.Height - 30)

        roundedCornerDraw = New RoundedCornersDrawing
        roundedCornerDraw.DrawRectangle( _
            e.Graphics, rect, _
            ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1, ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2, ColorYFuenteSchemaAntes.TipoDeDegradadoFondoLoginBasicoCapaExterna, _
            ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaBorde, ColorYFuenteSchemaAntes.AnchoFondoLoginBasicoCapaExternaBorde, _
            ColorYFuenteSchemaAntes.DiametroFondoLoginBasicoExterna)

        ' Each paint takes a fresh image from My.Resources and disposes it right after drawing.
        Using imgUsuario As Image = My.Resources.UsuarioLogin_48x48
            e.Graphics.DrawImage(imgUsuario, 35, 35, imgUsuario.Width, imgUsuario.Height)
        End Using
        Using imgLogo As Image = My.Resources.DalneniaLogoLogin
            ' Places the logo flush with the right edge at the top.
            e.Graphics.DrawImage(imgLogo, Me.ClientRectangle.Width - imgLogo.Width, 0, imgLogo.Width, imgLogo.Height)
        End Using

        e.Graphics.DrawString(_strTituloLogin, ColorYFuenteSchemaAntes.FuenteLoginCabecera, ColorYFuenteSchemaAntes.FuenteLoginCabeceraPincel, 93, 48)

        ' Captions are painted on the form rather than held in Label controls, so moving a text
        ' box moves its caption on the next repaint.
        LlevarCamposTitulo(e.Graphics, _strInicialesONombre, txtNombreDeUsuarios.Left, txtNombreDeUsuarios.Top)
        LlevarCamposTitulo(e.Graphics, _strContrasena, txtContrasena.Left, txtContrasena.Top)

    End Sub
    Private Sub LlevarCamposTitulo(ByVal graphic As Graphics, ByVal strTitulo As String, ByVal iCampoLeft As Integer, ByVal iCampoTop As Integer)

        ' Ensures a single trailing colon, so "Usuario" becomes "Usuario:" while "Usuario:" is
        ' left as is.
        If strTitulo.Trim.EndsWith(":") = False Then
            strTitulo = strTitulo.Trim & ":"
        End If

        ' The caption sits 2 px left of and 17 px above its box, so a box at (100,80) gets its
        ' caption at (98,63).
        graphic.DrawString(strTitulo.Trim, ColorYFuenteSchemaAntes.FuenteCamposTitulos, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, iCampoLeft - 2, iCampoTop - 17)

    End Sub
    Private Sub HandleCancelar()

        _resultadoDePantalla = enResultadoDePantalla.Cancel
        Me.Close()

    End Sub
    ''' <summary>
    ''' Runs the checks in order: field validation, user lookup, password match, permissions, then
    ''' license. Each failure sets an error on a field, and later steps test PassedValidacion, so
    ''' only a run with no errors closes the form with OK.
    ''' </summary>
    Private Sub HandleAceptar()

        Dim strUsuario As String = txtNombreDeUsuarios.Text.Trim
        ' Unlike the user name, the password is not trimmed, so leading and trailing spaces count.
        Dim strContrasena As String = txtContrasena.Text

        Dim oUsuariosColl As UsuarioCollection = Nothing

        Dim oUsuarioGrupo As UsuarioGrupoEntity

        Dim oUsuario As UsuarioEntity = Nothing
        Dim oUsuarioOK As UsuarioEntity = Nothing

        Dim bEncontreContrasena As Boolean = False

        Dim pPermiso As enDBUsuarioPermiso
        Dim listaPermisos As List(Of Integer)
        Dim cValidacionBase As CampoValidacionBase = Nothing

        pPermiso = Nothing
        listaPermisos = Nothing
        ' Runs every validator first, so empty fields are flagged before any database lookup.
        For Each cValidacionBase In _dicCampoValidacion.Values
            cValidacionBase.Validate()
        Next

        'Reviso si retornó información valida, o sinó, que sea por que se eligió un nombre actual desde la ultima LAN del usuario
        If _dicCampoValidacion(txtNombreDeUsuarios.Name).PassedValidacion = True Then

            'Debe haber solo un usuario con ese nombre
            oUsuariosColl = SoporteLogin.ObtenerUsuariosParaNombreOInicial(strUsuario, False)

            If oUsuariosColl.Count <= 0 Then
                _dicCampoValidacion(txtNombreDeUsuarios.Name).SetError(TomarTextoConArgs(41600, txtNombreDeUsuarios.Text))
                _dicCampoValidacion(txtNombreDeUsuarios.Name).SetFocus()
                txtNombreDeUsuarios.Focus()
                txtNombreDeUsuarios.SelectAll()
            Else

                'Hay por lo menos uno...
                '2 o más, reviso la contraseña de cada uno, el que tenga la misma y no haya sido borrado de una LAN anterior
                For Each oUsuario In oUsuariosColl
                    If oUsuario.ContrasenaUsuario = strContrasena Then
                        oUsuarioOK = oUsuario
                        bEncontreContrasena = True
                        Exit For
                    End If
                Next

                ' With no match, only the password field gets the error, and oUsuarioOK stays
                ' Nothing.
                If bEncontreContrasena = False Then
                    _dicCampoValidacion(txtContrasena.Name).SetError(TomarTexto(41601))
                    _dicCampoValidacion(txtContrasena.Name).SetFocus()
                End If
            End If
        End If

        ' And evaluates every operand; the permission lookup runs only when both fields passed.
        If _dicPermisoRequerido IsNot Nothing And _
            _dicCampoValidacion(txtNombreDeUsuarios.Name).PassedValidacion = True And _
            _dicCampoValidacion(txtContrasena.Name).PassedValidacion = True Then

            'Busco las posibilidades de permisos del usuario actual
            listaPermisos = SoporteLogin.ObtenerPermisosUsuario(oUsuarioOK.Idusuario, False)

            'Reviso qué me pidieron
            For Each pPermiso In _dicPermisoRequerido.Keys
                ' The loop does not stop at the first missing permission, so each missing one sets
                ' the error again.
                If listaPermisos.Contains(pPermiso) = False Then
                    _dicCampoValidacion(txtNombreDeUsuarios.Name).SetError( _
                        TomarTextoConArgs(41602, txtNombreDeUsuarios.Text, _dicPermisoRequerido.Item(pPermiso)))
                    _dicCampoValidacion(txtNombreDeUsuarios.Name).SetFocus()
                    txtNombreDeUsuarios.Focus()
                    txtNombreDeUsuarios.SelectAll()
                End If
            Next

        End If

        'Reviso si ingresó bien o no
        If (_dicCampoValidacion(txtNombreDeUsuarios.Name).PassedValidacion = True And _
           _dicCampoValidacion(txtContrasena.Name).PassedValidacion = True) Then

            'Sino pasó todas las validaciones por licencia
            If _bdeTueL = False Then

                _bdeTueL = False

                'Busco si alguno de los gruos me da VendeEn
                For Each oUsuarioGrupo In oUsuarioOK.GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(True)

                    If oUsuarioGrupo.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(True).Count = 40 Then
                        _bdeTueL = True
                        Exit For
                    End If
                Next

                If _bdeTueL = False Then

                    'Coloco el error y vuelvo a revisar
                    _dicCampoValidacion(txtNombreDeUsuarios.Name).SetError(TomarTexto(81615) & " " & TomarTexto(81617))
                    _dicCampoValidacion(txtNombreDeUsuarios.Name).SetFocus()
                    txtNombreDeUsuarios.Focus()
                    txtNombreDeUsuarios.SelectAll()
                End If

            End If

            ' The flag is a field, so once granted it stays True for later attempts on the same
            ' form.
            If _bdeTueL = True Then

                'Ok, ya está todo correcto...
                SistemaPreferencias.UsuarioConectado.LlevarUsuario(oUsuarioOK)
                SchemaFuente.LlevarTamanosGrid(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, SistemaPreferencias.UsuarioConectado.TamanoDeLaFuente)

                Me._resultadoDePantalla = enResultadoDePantalla.OK
                Me.Close()
            End If
        End If

    End Sub
    Private Sub frmLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' The test holds when e.Button equals its own intersection with Left, which is the case
        ' for a plain left press.
        If e.Button = (MouseButtons.Left And e.Button) Then
            _bIsMoving = True
            _pLastKnownMouseMovePoint = e.Location
            Cursor = Cursors.NoMove2D
        End If

    End Sub
    Private Sub frmLogin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        If _bIsMoving = True Then

            ' Adds the cursor's offset from the grab point. A grab at (50,20) followed by a move
            ' to (60,25) shifts the form 10 px right and 5 px down, which keeps the grab point
            ' under the cursor.
            Me.Left = Me.Left + (e.Location.X - _pLastKnownMouseMovePoint.X)
            Me.Top = Me.Top + (e.Location.Y - _pLastKnownMouseMovePoint.Y)

        End If

    End Sub
    Private Sub frmLogin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        _bIsMoving = False
        Cursor = Cursors.Default

    End Sub
    Public ReadOnly Property ResultadoDePantalla() As enResultadoDePantalla
        Get
            Return _resultadoDePantalla
        End Get
    End Property
    ''' <summary>
    ''' Function keys and dirty notifications are deliberately ignored on this screen.
    ''' </summary>
    Public Sub _OnFunctionKeyDown(ByVal key As System.Windows.Forms.Keys) Implements QuameDor.ICampoValidacion._OnFunctionKeyDown

    End Sub
    Public Sub _OnDirty() Implements QuameDor.ICampoValidacion._OnDirty

    End Sub
    ''' <summary>
    ''' Enter reported through the validation interface behaves exactly like the accept button.
    ''' </summary>
    Public Sub _OnEnter() Implements QuameDor.ICampoValidacion._OnEnter

        Me.HandleAceptar()

    End Sub
    Public Sub _OnEscape() Implements QuameDor.ICampoValidacion._OnEscape

        Me.HandleCancelar()

    End Sub
    ''' <summary>
    ''' Reads InfoSistema rows 5 and 4. An empty row 5 goes straight to the grace-period check.
    ''' Otherwise row 5 is decoded into a time, row 4 is re-encoded with SistemaPreferencias.FX and
    ''' that time, and the result must equal row 5 exactly. Any mismatch falls back to deNxeL with
    ''' the current PC time.
    ''' </summary>
    Private Function sTxeL() As Boolean

        Dim dtpXerTi2 As DateTime 'Llevar fecha de PC
        Dim dtpXerTi1 As DateTime

        Dim sPiCeSxeL1 As String
        Dim sPiCeSxeL2 As String
        Dim sPiCeSxeL12 As String

        Dim sKxi7fxerti As String = String.Empty

        sPiCeSxeL1 = String.Empty
        sPiCeSxeL2 = String.Empty
        sPiCeSxeL12 = String.Empty

        dtpXerTi1 = Nothing
        dtpXerTi2 = Nothing
        dtpXerTi2 = Now

        sPiCeSxeL12 = deOueIxeSs(5)
        sPiCeSxeL2 = deOueIxeSs(4)

        If sPiCeSxeL12.Length > 0 Then
            If sPiCeSxeL12.Length = 0 Or sPiCeSxeL2.Length = 0 Then

                'Dentro del periodo de Gracia...
                Return deNxeL(dtpXerTi2)

            Else

                sKxi7fxerti = SistemaPreferencias.FX

                Lccre.DcrCV(sPiCeSxeL12, dtpXerTi1)
                Lccre.EcrCV(sPiCeSxeL2, sKxi7fxerti, dtpXerTi1, sPiCeSxeL1)

                If sPiCeSxeL1 <> sPiCeSxeL12 Then
                    Return deNxeL(dtpXerTi2)
                Else
                    Return True
                End If

            End If
        Else

            Return deNxeL(dtpXerTi2)

        End If

    End Function
    ''' <summary>
    ''' Grace-period check that needs rows 2 and 3, converted to two times through Lccre. It fails
    ''' if either row is empty, if either year is below its fixed minimum, if the first time is
    ''' later than the second, or if the second is later than the given time.
    ''' </summary>
    Private Function deNxeL(ByVal dtNxqortw As DateTime) As Boolean

        'Cuando se instala o formatea,...
        Dim bIJeuiS As Boolean = True

        Dim dtPier1 As DateTime 'Fecha cuando se instala DALNENIA
        Dim dPiCeSxeL2 As String = String.Empty

        Dim dtVier2 As DateTime = Nothing 'Fecha cuando se compila el nuevo sistema
        Dim deTeL As String = String.Empty

        dPiCeSxeL2 = deOueIxeSs(2)
        deTeL = deOueIxeSs(3)

        If dPiCeSxeL2.Length = 0 Or deTeL.Length = 0 Then bIJeuiS = False

        If bIJeuiS = True Then

            dtPier1 = Lccre.ObtenerTI(dPiCeSxeL2)
            dtVier2 = Lccre.ObtenerTUVU(deTeL)

            If dtPier1.Year < 1977 Or dtVier2.Year < 1972 Then bIJeuiS = False

            If dtPier1 > dtVier2 Then bIJeuiS = False

        End If

        'Si hubo problema en el cálculo de tiempos
        If bIJeuiS = True Then If dtVier2 > dtNxqortw Then bIJeuiS = False

        If bIJeuiS = True Then
            ' Allows up to 30 calendar-day boundaries after the first time. For example, 30 days
            ' elapsed gives 0 and passes, while 31 days gives -1 and fails.
            If (30 - DateDiff(DateInterval.Day, dtPier1, dtNxqortw)) >= 0 Then
                bIJeuiS = True
            Else
                bIJeuiS = False
            End If

        End If

        Return bIJeuiS

    End Function
    ''' <summary>
    ''' Fetches the InfoSistema row with this id. Zero or several matches return an empty string,
    ''' which callers treat as missing data.
    ''' </summary>
    Private Function deOueIxeSs(ByVal ideIueS As Integer) As String

        'Buscar años anteriores, mandar todos los IJIkExtra para que me traigan una cadena y ahí sí manipular el tiempo
        Dim oInfoSistemaColl As InfoSistemaCollection = Nothing
        Dim predicado As IPredicateExpression = Nothing

        predicado = New PredicateExpression

        predicado.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, ideIueS))
        'All: no van, exite sólo un nombre de empresa, y inutil día de nacimiento del gene, mas bien foto
        oInfoSistemaColl = New InfoSistemaCollection
        oInfoSistemaColl.GetMulti(predicado)

        If oInfoSistemaColl.Count = 1 Then
            Return oInfoSistemaColl(0).ValorInfoSistema
        Else
            'Por lo menos no importa, independientemente de la fecha en que compila y pone el software, mira la fecha de la maquina local
            Return String.Empty
        End If

    End Function

End Class

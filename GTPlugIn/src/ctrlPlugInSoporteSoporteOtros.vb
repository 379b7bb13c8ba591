''' <summary>
''' Soporte Apoyo
''' </summary>
''' <remarks></remarks>
Public Class ctrlPlugInSoporteSoporteOtros
    Inherits ctrlPlugInBase


#Region " Variables de Clase. "

    Private Const TEXTO_LinkDescripcion As String = "LinkDescripcion"
    ''' <summary>
    ''' These keys identify the texts in the background. Resize moves the texts by the same keys, so
    ''' a key drawn in LlevarTexto and one moved in Resize must match.
    ''' </summary>
    Private Const TEXTO_SoporteInquiero As String = "SoporteInquiero"
    Private Const TEXTO_SoporteForo As String = "SoporteForo"

    ''' <summary>
    ''' Parameters in this link are separated by $ rather than &amp;. Both click handlers replace
    ''' every $ with &amp; before opening it, so any $ inside a value would become &amp; too.
    ''' </summary>
    Private Const CFGD_LinkSoporteInquiero As String = _
        "http://www.inquiero.com/nv/inquiero/anonymous2.asp?skclient=$lang=es$con=0$online=0$bonline=0$hdcli=$usrrand=1949349000018882260$login=INQUIERO_LOGIN_ID$surpre=$sur=$oper=$cat=$cob=$txtcolor=$bgcolor=999999$buttoncolor=$ref=$ref2=$tframe=$url=http%3A//www.soporte-gt.example/php/BarraSup.php$hd=$hduser=$URLOffline=$URLbusy=$TransferMsg=1$disableRD=$t=$k="

    Private Const CFGD_LinkSoporteForo As String = _
        "http://foro-gt.soporte.example"

#End Region

#Region " Variables Internas De la Clase "

    'Fondo del Control
    Private _fondoDeControl As DorraVik.BackgroundSkinPlugIn = Nothing

    ''' <summary>
    ''' False until the first user, list or new-day channel fires. Until then the Inquiero button is
    ''' hidden and its click does nothing.
    ''' </summary>
    Private _blLicenciaValida As Boolean = False
    ''' <summary>
    ''' Only read together with _blLicenciaValida. Before any validation it holds the Date default.
    ''' </summary>
    Private _dtFechaLicencia As Date
    Private _frmActualPantalla As Form = Nothing
    ''' <summary>
    ''' Set to Nada before each message box is shown and read when that box closes.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region

    Private Enum enActualPantallaAccion
        Nada
    End Enum

#Region " Inicializacion de la Clase. "

    ''' <summary>
    ''' Constructor de la clase.
    ''' </summary>
    ''' <remarks>
    ''' Inicializar los componentes adicionales para el plugIn.
    ''' </remarks>
    Public Sub New()
        Call MyBase.New()

        'Inicializar los componentes del diseñador.
        Me.InitializeComponent()

        'Acomodar el PlugIn para que ocupe todo el espacio.
        Me.Dock = System.Windows.Forms.DockStyle.Fill

        'Inicializar Herramientas
        Call Me.InicializarHerramientas()
        'Inicializar el fondo del control.
        Call Me.InicializarFondoDeControl()
        'Inicializar Titulos 
        Call Me.InicializarTitulos()
        'Inicializar Canales De Envio.
        Call Me.InicializarCDS()
        'Inicializar Grillas
        Call Me.InicializarGrids()
        'Inicialización de opciones del control. (valores x defecto)
        Call Me.InicializarControles()
        'Inicializar Eventos ligados a la carga de los controles.
        Call Me.InicializarEventosDeControles()

        ' Resize repositions texts only once this is True. Setting Dock to Fill above can raise
        ' Resize before the constructor ends, so this assignment must stay last.
        Me.EsInicializar = True

    End Sub

    ''' <summary>
    ''' Inicialización de las herramientas.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarHerramientas()

    End Sub

    ''' <summary>
    ''' Crear el fondo del control.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarFondoDeControl()
        'Crear el Background para pintar todo el Fondo del Control
        _fondoDeControl = New DorraVik.BackgroundSkinPlugIn
        'Definir el tamaño del background.
        _fondoDeControl.BackgroundDefineBox(False, Me.Size, _
            0, -1, _
            0, -1)
        'Fondo del control.
        Me.ControlBackgroundPaint = _fondoDeControl

    End Sub

    ''' <summary>
    ''' Inicialización de los titulos del control.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarTitulos()

        ' Text 4218 also serves as the header in LlevarTexto and as the title of the error boxes.
        Me.HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(4218)
        Me.HeaderImageLarge = My.Resources.SoporteOtros_48x48
        Me.HeaderImageSmall = My.Resources.SoporteOtros_16x16

    End Sub

    ''' <summary>
    ''' Inicialización de canales de envio de datos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarCDS()
        'Cambio De Idioma.
        Me.AgregarCDS(AlroVio.enCDS.ActIdioma, New _
            CDSEscribo(AddressOf Me._CDS_ActIdioma))
        'Cuando Se Conecta Un Usuario / Cuando se Desconecta Un Usurio (Actualizar Lista).
        Me.AgregarCDS(AlroVio.enCDS.ActUsuarioConectado, New _
            CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActAL_ActDiaNuevo))
        'Cuando se actualiza la lista de usuarios conectados.
        Me.AgregarCDS(AlroVio.enCDS.ActListaUsuariosConectados, New _
            CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActAL_ActDiaNuevo))
        'Si se pasa al dia siguiente.
        Me.AgregarCDS(AlroVio.enCDS.ActDiaNuevo, New _
            CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActAL_ActDiaNuevo))

    End Sub

    ''' <summary>
    ''' Inicialización de los grids secundarios que tiene el control.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarGrids()

    End Sub

    ''' <summary>
    ''' Inicialización De valores iniciales en los controles.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarControles()

        'Manejo de la imagen del Boton Inquiero.
        Me.btnSoporteInquiero.OverrideButtonImage( _
            My.Resources.SoporteInquiero_64x64, Nothing)
        'Manejo de la imagen del Boton Foro.
        Me.btnSoporteForo.OverrideButtonImage( _
            My.Resources.SoporteForo_64x64, Nothing)

    End Sub

    ''' <summary>
    ''' Inicializar los eventos que esten ligados a los controles.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarEventosDeControles()

        'Boton De Foro.
        AddHandler Me.btnSoporteForo.OnButtonClicked, AddressOf Me._btnSoporteForoOnButtonClicked
        'Boton De Soporte de Inquiero.
        AddHandler Me.btnSoporteInquiero.OnButtonClicked, AddressOf Me._btnSoporteInquieroOnButtonClicked

    End Sub

#End Region

#Region " Pintar Controles. "

    ''' <summary>
    ''' Renombrar todos los controles, según el idioma.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LlevarTexto()
        Dim strTexto As String
        Dim enuFont As Font
        Dim intDobleMargen As Integer

        'Intializaciones.
        Dim rcArea As Rectangle = Nothing
        enuFont = Nothing
        strTexto = String.Empty
        ' Worked example with the designer layout: Foro Top 80 and Height 80, Inquiero Top 200, so
        ' (200 - 160) / 2 = 20. Each text box then reaches 20 above and below its button, 120 high
        ' in all, and the two boxes meet at 180 without overlapping.
        intDobleMargen = -1

        'Cambiar el nombre del Menu.
        Me.HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(4218)

        'Poner los tooltips.
        Me.ttMain.SetToolTip( _
            Me.btnSoporteForo, MitaVo.SoporteDeIdiomas.TomarTexto(71000))
        ' The tooltips are set again on every language change together with the drawn texts.
        Me.ttMain.SetToolTip( _
            Me.btnSoporteInquiero, MitaVo.SoporteDeIdiomas.TomarTexto(71001))

        'Obtener Doble Margen para proceso.
        intDobleMargen = CInt((Me.btnSoporteInquiero.Top - (Me.btnSoporteForo.Top + Me.btnSoporteForo.Height)) / 2)

        'Escribir Texto Link De Foro.
        strTexto = MitaVo.SoporteDeIdiomas.TomarTexto(70001)
        'Escribir el Texto.
        _fondoDeControl.LlevarTextoLibre( _
            TEXTO_SoporteForo, strTexto, _
            New RectangleF(Me.btnSoporteForo.Left + Me.btnSoporteForo.Width + 10, _
                Me.btnSoporteForo.Top - intDobleMargen, _
                Me.Width - 200, _
                Me.btnSoporteForo.Height + (intDobleMargen * 2)), _
            StringAlignment.Near, _
            New Font(DorraVik.ColorYFuenteSchemaAntes.FuenteNombre, 9.75!, (FontStyle.Bold Or FontStyle.Italic), GraphicsUnit.Point), _
            Brushes.Black, True)

        'Claro Solo Si Se cumple lo que pide el Inquiero.
        If Me._blLicenciaValida And Microsoft.VisualBasic.DateDiff(DateInterval.Day, Me._dtFechaLicencia, Microsoft.VisualBasic.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) <= 30 Then

            'Escribir Texto Link De Soporte.
            strTexto = MitaVo.SoporteDeIdiomas.TomarTexto(70000)

            'Poner Visible el Boton.
            Me.btnSoporteInquiero.Visible = True
        Else

            ' The Inquiero text is written in both branches. Here it is empty while the button is
            ' hidden.
            strTexto = String.Empty

            'Poner Invisible el Boton.
            Me.btnSoporteInquiero.Visible = False
        End If

        'Escribir el Texto.
        _fondoDeControl.LlevarTextoLibre( _
            TEXTO_SoporteInquiero, strTexto, _
            New RectangleF(Me.btnSoporteInquiero.Left + Me.btnSoporteInquiero.Width + 10, _
                Me.btnSoporteInquiero.Top - intDobleMargen, _
                Me.Width - 200, _
                Me.btnSoporteInquiero.Height + (intDobleMargen * 2)), _
            StringAlignment.Near, _
            New Font(DorraVik.ColorYFuenteSchemaAntes.FuenteNombre, 9.75!, (FontStyle.Bold Or FontStyle.Italic), GraphicsUnit.Point), _
            Brushes.Black, True)

        'Pintarme.
        Me.Refresh()

    End Sub

#End Region

#Region " Recepcion de los canales de envio de datos. (CDS's) "

    ''' <summary>
    ''' Informarme que se ha cambiado de Idioma.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _CDS_ActIdioma( _
        ByVal obj As Object)

        ' A language change only redraws the texts. It does not check the licence again.
        Call Me.LlevarTexto()

    End Sub

    ''' <summary>
    ''' Enterarse que cambio la lista de usuarios conectados.
    ''' </summary>
    ''' <param name="data"></param>
    ''' <remarks></remarks>
    Private Sub _CDS_ActUsuarioConectado_ActAL_ActDiaNuevo( _
        ByVal data As Object)

        ' Validation has to run before LlevarTexto, which reads _blLicenciaValida. The new-day
        ' channel is what hides the button once the 30-day window runs out while the application
        ' stays open.
        Me._blLicenciaValida = Me.ValidarLicencia()
        Me.LlevarTexto()

    End Sub

    ''' <summary>
    ''' Actualizar los estados de las Herramientas. (Habilitada, Tooltip, etc...)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    ''' <summary>
    ''' Se ha activado Una Herramienta de Este PlugIn.
    ''' </summary>
    ''' <param name="strNombreDeHerramienta">Nombre De la Herramienta</param>
    ''' <remarks></remarks>
    Protected Overrides Sub HerramientaActivada( _
        ByVal strNombreDeHerramienta As String)

    End Sub

    'Acciones del formulario abierto por el plugin.
    Private Sub _FormClosed( _
    ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs)

        'Desubscribirme del evento de cierre.
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        'Accion a ejecutar.
        Select Case Me._actualPantallaAccion

            ' Nada is the only value of enActualPantallaAccion, so every close lands here and runs
            ' no action.
            Case Else
                'No Definida, pues no hace nada.

        End Select

        'Cerrar el formulario.
        _frmActualPantalla.Dispose()
        ' Cleared so the field never points to a disposed form. The send that follows uses False
        ' to pair with the True sent when the box was opened.
        _frmActualPantalla = Nothing

        'Desbloquear Menu plugin
        Me._CDSEnviar(AlroVio.enCDS.DesbloquearPlugIn, False, True)

    End Sub

#End Region

#Region " Manejo de los Controles del Usuario. "

    ''' <summary>
    ''' BotonDeSoporte.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub _btnSoporteInquieroOnButtonClicked( _
        ByVal sender As MimeNix.GTBoton)

        ' This is the negation of the visibility test in LlevarTexto, so the two must be changed
        ' together. DateDiff by day truncates: a check 30 days and 23 hours old counts as 30 and
        ' passes. A licence date in the future gives a negative count and also passes.
        Dim strLink As String = String.Empty
        Dim strExceptMsgData As String = String.Empty

        'INquiero.
        If Not Me._blLicenciaValida Or _
            Microsoft.VisualBasic.DateDiff(DateInterval.Day, Me._dtFechaLicencia, Microsoft.VisualBasic.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 30 Then

            'No esta en condiciones de reportar.
            Exit Sub
        Else

            ' The inner Try covers only reading the setting and falls back to the built-in link.
            ' The outer Try catches a failed Process.Start and reports the link that was tried.
            Try

                Try

                    'Traer Link para Poner en pantalla.
                    strLink = _
                        CStr(System.Configuration.ConfigurationManager.AppSettings.Item("LinkSoporteInquiero"))

                    ' A missing key and a blank or whitespace-only value both fall back to the
                    ' built-in link.
                    If Not strLink Is Nothing Then

                        If Not strLink.Trim.Length > 0 Then

                            'Ponerle el valor guardado localmente.
                            strLink = CFGD_LinkSoporteInquiero

                        End If

                    Else

                        'Ponerle el valor guardado localmente.
                        strLink = CFGD_LinkSoporteInquiero

                    End If

                Catch ex As Exception

                    'Ponerle el valor guardado localmente.
                    strLink = CFGD_LinkSoporteInquiero

                End Try

                'Hay que tener en cuenta reemplazar los $ por &
                strLink = strLink.Replace("$", "&")

                'Abrir el link en su programa asociado.
                System.Diagnostics.Process.Start(strLink)

            Catch ex As Exception

                ' The innermost exception message is added after a blank line to the text shown to
                ' the user.
                strExceptMsgData = _
                    Environment.NewLine + Environment.NewLine + _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                'Mostrar Mensaje de Error.
                Me._frmActualPantalla = New ElviLin.frmMsgBox( _
                    MitaVo.SoporteDeIdiomas.TomarTexto(4218), _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(71600, strLink, strExceptMsgData), _
                    ElviLin.frmMsgBox.enMsgBoxTipo.[Error], _
                    ElviLin.frmMsgBox.enMsgBoxBotones.Aceptar)

                ' The form is shown without blocking, so the rest of the cleanup happens in
                ' _FormClosed.
                Me._frmActualPantalla.Show(Me)
                Me._actualPantallaAccion = enActualPantallaAccion.Nada
                ' _FormClosed removes this handler, disposes the form and unblocks the plug-in
                ' menu.
                AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

                'Bloquar Menu plugin
                Me._CDSEnviar(AlroVio.enCDS.DesbloquearPlugIn, True, True)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' BotonDeSoporte.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub _btnSoporteForoOnButtonClicked( _
        ByVal sender As MimeNix.GTBoton)

        Dim strLink As String = String.Empty
        Dim strExceptMsgData As String = String.Empty

        Try

            Try

                'Traer Link para Poner en pantalla.
                strLink = _
                    CStr(System.Configuration.ConfigurationManager.AppSettings.Item("LinkSoporteForo"))

                ' A missing key and a blank or whitespace-only value both fall back to the
                ' built-in link. Unlike the Inquiero button, the forum needs no licence.
                If Not strLink Is Nothing Then

                    If Not strLink.Trim.Length > 0 Then

                        'Ponerle el valor guardado localmente.
                        strLink = CFGD_LinkSoporteForo

                    End If

                Else

                    'Ponerle el valor guardado localmente.
                    strLink = CFGD_LinkSoporteForo

                End If

            Catch ex As Exception

                'Ponerle el valor guardado localmente.
                strLink = CFGD_LinkSoporteForo

            End Try

            'Hay que tener en cuenta reemplazar los $ por &
            strLink = strLink.Replace("$", "&")

            'Abrir el link en su programa asociado.
            System.Diagnostics.Process.Start(strLink)

        Catch ex As Exception

            strExceptMsgData = _
                Environment.NewLine + Environment.NewLine + _
                TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            'Mostrar Mensaje de Error.
            Me._frmActualPantalla = New ElviLin.frmMsgBox( _
                MitaVo.SoporteDeIdiomas.TomarTexto(4218), _
                MitaVo.SoporteDeIdiomas.TomarTextoConArgs(71600, strLink, strExceptMsgData), _
                ElviLin.frmMsgBox.enMsgBoxTipo.[Error], _
                ElviLin.frmMsgBox.enMsgBoxBotones.Aceptar)

            ' The form is shown without blocking, so the rest of the cleanup happens in
            ' _FormClosed.
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada
            ' _FormClosed removes this handler, disposes the form and unblocks the plug-in menu.
            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            'Bloquar Menu plugin
            Me._CDSEnviar(AlroVio.enCDS.DesbloquearPlugIn, True, True)

        End Try

    End Sub

    ''' <summary>
    ''' Evento que se activa al redimensionar el formulario.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctrlPlugInSoporteSoporteOtros_Resize( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.Resize
        ' Same margin rule as in LlevarTexto. With the designer layout it comes to 20.
        Dim intDobleMargen As Integer = -1

        ' Skips repositioning until the constructor has created _fondoDeControl.
        If Me.EsInicializar Then

            'Obtener Doble Margen para proceso.
            intDobleMargen = CInt((Me.btnSoporteInquiero.Top - (Me.btnSoporteForo.Top + Me.btnSoporteForo.Height)) / 2)

            'Reubicar el texto en el background.
            _fondoDeControl.LlevarTexto( _
                TEXTO_SoporteForo, _
                New RectangleF(Me.btnSoporteForo.Left + Me.btnSoporteForo.Width + 10, _
                    Me.btnSoporteForo.Top - intDobleMargen, _
                    Me.Width - 200, _
                    Me.btnSoporteForo.Height + (intDobleMargen * 2)))
            'Reubicar el texto en el background.
            _fondoDeControl.LlevarTexto( _
                TEXTO_SoporteInquiero, _
                New RectangleF(Me.btnSoporteInquiero.Left + Me.btnSoporteInquiero.Width + 10, _
                    Me.btnSoporteInquiero.Top - intDobleMargen, _
                    Me.Width - 200, _
                    Me.btnSoporteInquiero.Height + (intDobleMargen * 2)))

        End If

    End Sub

#End Region

#Region " Blindajes "

    ''' <summary>
    ''' Returns True only when info 5 and info 4 are both non-empty and the value rebuilt from info
    ''' 4 equals info 5. Every path assigns blRetorno, so its initial True never reaches the caller.
    ''' </summary>
    Private Function ValidarLicencia() As Boolean

        Dim blRetorno As Boolean = True
        Dim strAtt As String = String.Empty
        Dim strMTO As String = String.Empty
        Dim strCV As String = String.Empty
        Dim strSRL As String = String.Empty

        'Cargarme los valores que necesito. Si devuelvo string.empty hubo error.
        strCV = Me.ObtenerInfoSistema(5)
        ' An empty result means no row or more than one row for that id. Either case makes the
        ' licence invalid.
        strMTO = Me.ObtenerInfoSistema(4)

        'Si strCV esta vacio me voy.
        If strCV.Length > 0 Then

            'Probar Igualdad.
            If strCV.Length = 0 Or strMTO.Length = 0 Then
                blRetorno = False
            Else

                'Cargar datos necesarios..
                strAtt = AlroVio.SistemaPreferencias.FX

                'Extraer Datos.
                Call RalvoNia.Lccre.DcrCV(strCV, Me._dtFechaLicencia)
                ' Order matters: the licence date comes from info 5 on the line above and is then
                ' used to rebuild strSRL.
                Call RalvoNia.Lccre.EcrCV(strMTO, strAtt, Me._dtFechaLicencia, strSRL)

                ' Any difference, including a strSRL left empty, makes the licence invalid.
                If strSRL <> strCV Then
                    blRetorno = False
                Else
                    blRetorno = True
                End If

            End If

        Else

            blRetorno = False

        End If

        Return blRetorno

    End Function

    ''' <summary>
    ''' Returns the stored value only when exactly one row has this id. No rows or duplicate rows
    ''' give String.Empty, which callers treat as an error.
    ''' </summary>
    Private Function ObtenerInfoSistema(ByVal intIdInfoSistema As Integer) As String

        Dim prdctFiltro As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        prdctFiltro = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        prdctFiltro.Add( _
            New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate( _
                CysaTo.HelperClasses.InfoSistemaFields.IdinfoSistema, _
                SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, _
                intIdInfoSistema))

        Dim colInfoSistema As CysaTo.CollectionClasses.InfoSistemaCollection = Nothing
        colInfoSistema = New CysaTo.CollectionClasses.InfoSistemaCollection

        colInfoSistema.GetMulti(prdctFiltro)

        ' Count is tested rather than relying on Item(0), so a missing id never throws here.
        If colInfoSistema.Count = 1 Then
            'OK
            Return colInfoSistema.Item(0).ValorInfoSistema
        End If

        Return String.Empty

    End Function

#End Region

End Class

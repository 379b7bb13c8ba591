Imports MimeNix
Imports CysaTo.EntityClasses
Imports QuameDor
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.RelationClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports System.Threading
Imports RalvoNia
Imports TelsaTra
Imports DalvoLio
Imports AlroVio
Imports DorraVik
Imports GTAccesoCapaDatosSoporte
Imports GTExportarImportar
Imports MitaVo

Public Class frmEmpresaExportar
    Inherits ElviLin.frmBase

#Region "Variables agrupadas necesarias"
    Private _strMsjErrorVerificacion As String = String.Empty
    Private _iIDEmpresa As Integer = -1
#End Region

#Region "Constructor de la forma"
    ''' <summary>
    ''' The font sizes must be set before the positions that depend on them. EsInitializado is set
    ''' last, which lets the click handler ignore events raised during setup.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal empresa As EmpresaEntity)


        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        '   Modo de la pantalla
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.PantallaNueva
        ' empresa must not be Nothing. Its id is only used to preselect that company in the combo.
        _iIDEmpresa = empresa.Idempresa

        '   Inicializacion de pantalla del formulario
        Me.InicializarPantalla()

        '   Inicialización de configuraciones de controles
        Me.InicializarControlesPresentacionVisual()

        '   Inicializacion de Posiciones de controles de formulario
        Me.InicializarControlesPosicion()

        '   Inicializamos los eventos de pantalla
        Me.InicializarEventosDePantalla()

        '   Inicializamos valores de controles
        Me.InicializarControles()

        '   Inicializacion de nombre de campos
        Me.InicializarCamposTitulos()

        '   Inicialización de toda la validación
        Me.InicializarValidacion()

        '   Finalizando ya el formulario
        Me.EsInitializado = True

    End Sub
#End Region

#Region "Metodos agrupados de inicializacion"

    Private Sub InicializarPantalla()
        '   Permite cambiar el tamaño de la pantalla
        Me.PermiteCambiarTamano = False

        '   Para que permita el cerrar la pantalla
        Me.PermiteCerrar = True

        '   La pantalla no mira la propiedad IsDirty para proceder a CERRARLA
        Me.IgnorarIsDirty = True

        '   Fondo de pantalla, que además indica el tipo de FORMULARIO, que puede ser
        '       Orientacion Horizontal o Vertical
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()

        '   El nombre del Header que presenta el formulario
        Me.Header = SoporteDeIdiomas.TomarTexto(46200)

        '   La Imagen del Header que tiene el formulario
        Me.HeaderImage = My.Resources.EmpresaExportar_48x48
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        '   Inicializacion de algunos componentes
        Dim fuente As Font = Nothing
        Dim iAlturaCampos As Int32 = -1
        Dim iContenidoTextoTamano As Int32 = -1
        Dim iItemTamano As Int32 = -1

        '   Obtenemos la fuente
        fuente = SchemaFuente.FuenteCamposContenido
        iAlturaCampos = SchemaFuente.CampoTamano
        iContenidoTextoTamano = SchemaFuente.CamposContenidoTextoTamano
        iItemTamano = SchemaFuente.CampoTamanoItem

        '   Asignamos
        Me.txtArchivo.Font = fuente
        Me.btnSeleccionarArchivo.Font = fuente
        Me.cboEmpresa.Font = fuente
        Me.txtNotas.Font = fuente

        '   Tamaño de los controles
        Me.txtArchivo.Height = iAlturaCampos
        ' The button is 8 pixels wider than it is tall, with its corner radius half of the height
        ' less 6. A height of 22 gives a 30 x 22 button with radius 8. CInt rounds halves to even,
        ' so a height of 23 also gives 8.
        Me.btnSeleccionarArchivo.FixedSize = New Size(iAlturaCampos + 8, iAlturaCampos)
        Me.btnSeleccionarArchivo.OverrideRadius(CInt((iAlturaCampos - 6) / 2))
        Me.cboEmpresa.HeightFixed = iAlturaCampos
        Me.txtNotas.Height = iAlturaCampos
        ' Larger fonts get three text lines of notes and smaller ones four, plus 8 pixels. Size 10
        ' gives 48, size 14 gives 50. This replaces the height assigned just above.
        If iContenidoTextoTamano > 12 Then
            Me.txtNotas.Height = 8 + (iContenidoTextoTamano * 3)
        Else
            Me.txtNotas.Height = 8 + (iContenidoTextoTamano * 4)
        End If

        '   COMBOS(ComboBox): Alturas y anchos de items del combo
        Me.cboEmpresa.ItemHeight = iItemTamano
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim iContenidoYTop As Int32 = -1
        Dim iIncrXFilas As Int32 = -1
        Dim iAnchoCampos As Int32 = -1

        Dim iTamanoCampoTitulo As Int32 = -1

        Dim iAlturaBotones As Int32 = -1
        Dim iTamanoBorde As Int32 = -1

        '   Obtenemos ciertas variables que indican TAMAÑOS
        iContenidoYTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        '   Tamaño del borde
        iTamanoBorde = SchemaFuente.PantallaBorde
        '   Incremento de Fila(s) X
        iIncrXFilas = SchemaFuente.PantallaControlesIncrHorz
        '   Incremento de Y(s) X y Y
        iTamanoCampoTitulo = SchemaFuente.CampoIncrementoVerticalConCabecera

        '   Obtenemos los anchos de los campos
        iAnchoCampos = 225

        '   Botones
        iAlturaBotones = SchemaFuente.BotoneHeight

        '   Inicializamos la posicion de nuestros controles

        '       Archivo
        Me.txtArchivo.Top = iContenidoYTop
        Me.txtArchivo.Left = iTamanoBorde * 2
        ' The button width and one gap are taken off the three-column width, so the button's right
        ' edge lines up with the combo and notes below. With a gap of 10 and a 30-wide button: 655
        ' + 10 + 30 = 695 = 675 + 2 * 10.
        Me.txtArchivo.Width = ((iAnchoCampos * 3) + iIncrXFilas) - Me.btnSeleccionarArchivo.Width
        ' Disabled, so the path can only be set through the file dialog.
        Me.txtArchivo.Enabled = False

        '       Boton de seleccionar archivo
        Me.btnSeleccionarArchivo.Top = iContenidoYTop
        Me.btnSeleccionarArchivo.Left = Me.txtArchivo.Left + Me.txtArchivo.Width + iIncrXFilas
        Me.btnSeleccionarArchivo.Enabled = True

        '       El combo Empresa
        Me.cboEmpresa.Top = iContenidoYTop + iTamanoCampoTitulo
        Me.cboEmpresa.Left = iTamanoBorde * 2
        Me.cboEmpresa.Width = (iAnchoCampos * 3) + (iIncrXFilas * 2)
        Me.cboEmpresa.Enabled = True

        '       Notas
        Me.txtNotas.Top = iContenidoYTop + (iTamanoCampoTitulo * 2)
        Me.txtNotas.Left = iTamanoBorde * 2
        Me.txtNotas.Width = (iAnchoCampos * 3) + (iIncrXFilas * 2)
        Me.txtNotas.Enabled = True

        '   Me ajusto de Grupo:
        '       Primero Ancho
        Me.Width = (iTamanoBorde * 4) + ((iAnchoCampos * 3) + (iIncrXFilas * 2))
        ' This uses txtNotas.Height, so InicializarControlesPresentacionVisual must run before
        ' this method.
        Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + iAlturaBotones + (iTamanoBorde * 3)

    End Sub

    Private Sub InicializarCamposTitulos()
        '       Archivo
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtArchivo, SoporteDeIdiomas.TomarTexto(78400), True)
        Me.ttBase.SetToolTip(Me.btnSeleccionarArchivo, SoporteDeIdiomas.TomarTexto(13006))

        '       Empresa
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEmpresa, SoporteDeIdiomas.TomarTexto(12007), True)

        '       Notas
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)
    End Sub

    Private Sub InicializarValidacion()
        '**************************************************************************************
        '       Primero agregamos los campos que queremos que se validen
        '       Notación
        '           TextBox:            tbx + Nombre
        '           TextBoxNumerico:    nud + Nombre
        '           ComboBox            cbo + Nombre
        '           CheckBox:           chk + Nombre
        '           Buscadores:         buscador + Nombre
        '**************************************************************************************

        '   Archivo
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.TextoSimpleConNumeros, Me.txtArchivo, 78400, True), True)
        Me.CampoValidacionAgregar(New CampoValidacionBotone(Me, Me.errProveedor, Me.btnSeleccionarArchivo, 13006), True)

        '   Empresa
        Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEmpresa, 12007, False, True), True)

        '   Notas
        Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.TextoSimpleConNumeros, Me.txtNotas, 12014, False, 255), True)

    End Sub

    Private Sub InicializarEventosDePantalla()
        AddHandler btnSeleccionarArchivo.OnButtonClicked, AddressOf _btnSeleccionarArchivoOnButtonClicked
    End Sub

    Private Sub InicializarControles()
        InicializarEmpresa()
    End Sub

    Private Sub InicializarEmpresa()
        Dim colEmpresas As EmpresaCollection = Nothing
        Dim entEmpresa As EmpresaEntity = Nothing
        Dim iIndexDefault As Int32 = -1
        Dim strTextoPantalla As String = String.Empty

        '   Inicializamos el combo
        cboEmpresa.BeginUpdate()

        cboEmpresa.Clear()

        '   TomamosTodo
        colEmpresas = SoporteEmpresas.ObtenerEmpresas(False, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)

        For Each entEmpresa In colEmpresas
            '   Nombre de la pantalla
            If entEmpresa.EsActivoEmpresa Then
                strTextoPantalla = entEmpresa.NombreEmpresa
            Else
                ' Inactive companies stay selectable but are shown in brackets.
                strTextoPantalla = "[" + entEmpresa.NombreEmpresa + "]"
            End If

            '   Donde cargamos el nro de items
            If entEmpresa.Idempresa = Me._iIDEmpresa Then
                '   El item actual
                iIndexDefault = cboEmpresa.AgregarItem(New SimpleItem(-1, strTextoPantalla, entEmpresa.Idempresa, entEmpresa))
            Else
                cboEmpresa.AgregarItem(New SimpleItem(-1, strTextoPantalla, entEmpresa.Idempresa, entEmpresa))
            End If
        Next

        Me.cboEmpresa.EndUpdate()
        ' If the given company is not in the list returned for the connected user, nothing is
        ' preselected. The same happens when the list is empty.
        If iIndexDefault >= 0 Then
            '   Colocamos el item
            cboEmpresa.SelectedIndex = iIndexDefault
        End If

    End Sub

#End Region

#Region "Eventos asociados a la pantalla"

    Private Sub _btnSeleccionarArchivoOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Dim openFD As OpenFileDialog = Nothing
        Dim strFiltro As String = String.Empty

        '   Verificamos la inicialización de este
        If Not Me.EsInitializado Then
            ' Clicks that arrive before the constructor finishes are ignored.
            Exit Sub
        End If

        '   Inicializamos
        openFD = New OpenFileDialog()

        '   Recolectamos
        With openFD
            '   Multiples archivos
            .Multiselect = False

            '   Si se agrega automaticamente
            .AddExtension = True

            .DereferenceLinks = True

            .ReadOnlyChecked = True

            .ShowReadOnly = False

            .ShowHelp = False

            ' The dialog is only used to choose a target name. With both existence checks off, a
            ' new file or a nonexistent folder can be chosen; the folder is checked in Validar and
            ' overwriting in Aceptar.
            .SupportMultiDottedExtensions = True

            .ValidateNames = True

            '   El filtro
            .Filter = SoporteDeIdiomas.TomarTextoConArgs(48601, "(*.emx)|*.emx")

            '   Cual selecciona cuando abre el archivo
            .FilterIndex = 0

            '   Nombre de archivo
            .FileName = Me.txtArchivo.Text.Trim()

            '   Para validar archivos
            .CheckFileExists = False

            '   Para el path de los archivos
            .CheckPathExists = False

        End With

        Try
            If openFD.ShowDialog(Me) = DialogResult.OK Then
                ' A blank name from the dialog clears the path, which makes the required-field
                ' validation fail.
                If openFD.FileName.Trim.Length > 0 Then
                    '   Lo actualizamos
                    txtArchivo.Text = openFD.FileName.Trim

                    Try
                        '   Todo el proceso pasa muy rápidamente,
                        '       asi que dejo refrescar toda la pantalla
                        Me.Cursor = Cursors.WaitCursor
                        '   Refrescamos toda la pantalla
                        Me.Refresh()
                        '   Refrescamos la pantalla dueña de esta
                        Me.Owner.Refresh()
                    Catch

                    Finally
                        ' This still runs if there is no Owner and the refresh throws, so the
                        ' cursor is always restored.
                        Me.Cursor = Cursors.Default
                    End Try
                Else
                    '   Lo actualizamos
                    txtArchivo.Text = String.Empty
                End If
            End If
        Catch

        End Try
    End Sub

#End Region

    Protected Overrides Sub OpcionSelected(iNroDeOpcion As Integer)
        Select Case iNroDeOpcion
        End Select
    End Sub

#Region "Validacion, Aceptar y Cancelar"

    Protected Overrides Function Validar() As Boolean
        Dim bValido As Boolean = True

        '   Hacemos la validacion primer nivel
        bValido = Me.CampoValidacionValidarPrimerNivel

        If (Me.CampoValidacionPassedValidacion(Me.txtArchivo)) Then
            ' This runs only when the path passed first-level validation, so it is not empty. For
            ' a path like C:\datos\emp.emx the folder C:\datos must exist. A root path yields
            ' Nothing, and Directory.Exists returns False for it.
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Me.txtArchivo.Text)) = False Then
                Me.CampoValidacionSetError(Me.txtArchivo, SoporteDeIdiomas.TomarTexto(79613))
                bValido = False
            End If
        End If

        Return bValido
    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim bAceptar As Boolean = True
        Dim enRespuesta As enResultadoDePantalla = enResultadoDePantalla.Nada

        ' An existing file needs explicit confirmation. Any answer other than Si skips the export
        ' and returns False, so the screen stays open.
        If System.IO.File.Exists(Me.txtArchivo.Text) Then
            '   El archivo ya existe, preguntamos si se sobreescribe
            enRespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(16035), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")

            bAceptar = (enRespuesta = enResultadoDePantalla.Si)
        End If

        If bAceptar Then
            bAceptar = Me.ExportarEmpresa()
        End If

        Return bAceptar
    End Function

    Private Function ExportarEmpresa() As Boolean
        Dim bResultado As Boolean = False
        Dim hiloExportar As ThreadExportarEmpresa = Nothing
        Dim frmEspera As frmEspera = Nothing
        Dim strError As String = String.Empty
        Dim backgroundThread As Thread = Nothing

        Try
            '   Creando el cuadro de espera
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(46000))

            '       Creamos el thread
            hiloExportar = New ThreadExportarEmpresa(frmEspera, cboEmpresa.SelectedItem.ItemID, Me.txtArchivo.Text, Me.txtNotas.Text)
            ' The export runs off the UI thread while the modal wait dialog below blocks this
            ' method. The thread's results are only read after ShowDialog returns.
            backgroundThread = New Thread(New ThreadStart(AddressOf hiloExportar.IniciarThread))
            backgroundThread.Start()

            '   Mostramos el cuadro de espera
            frmEspera.ShowDialog(Me)

            '   Dependiendo de todas las salidas entonces queremos cerrar los cuadros de dialogo
            '       O continuar en nuestros cuadros de espera
            If hiloExportar.BaseThreadExitoso Then
                bResultado = True
            Else
                bResultado = False
            End If

            ' On failure the thread's message is shown and Exit Try skips the success message.
            ' Finally still runs.
            If Not hiloExportar.BaseThreadExitoso Then
                '   El metodo anterior comprueba si el thread termino exitosamente o no, asi
                '   que se crea un dialog de error
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, hiloExportar.MsjError, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                '   Retornamos, la exportación ha fracasado
                bResultado = False

                Exit Try
            End If

            '   Si llegamos aqui completamos el cuadro de dialogo
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(47600), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bResultado = True

        Catch ex As Exception
            '   Obtenemos el ultimo mensajes
            strError = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            '   Avisamos, y hay que recordar que el importante es el primero de todos los mensajes
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(47601, strError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bResultado = False

        Finally
            ' Finally always disposes the wait dialog, whether the export succeeded, failed or
            ' threw.
            backgroundThread = Nothing

            hiloExportar = Nothing

            If Not frmEspera Is Nothing Then
                ' An error while disposing the dialog is swallowed so that the export result is
                ' still returned.
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If
        End Try

        '   Regresamos
        Return bResultado
    End Function
#End Region

    ''' <summary>
    ''' The company id, path and notes are read from the controls on the UI thread and passed in.
    ''' Only the success flag and MsjError come back to the form.
    ''' </summary>
    Private Class ThreadExportarEmpresa
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _iIDEmpresa As Int32 = -1
        Private _strRutaArchivoYNombre As String = String.Empty
        Private _strNotasArchivo As String = String.Empty

        Public Sub New(ByVal frmEspera As frmEspera, ByVal iIDEmpresa As Int32, ByVal strRutaArchivoYNombre As String, ByVal strNotasArchivo As String)
            Me._frmEspera = frmEspera
            Me._iIDEmpresa = iIDEmpresa
            Me._strRutaArchivoYNombre = strRutaArchivoYNombre
            Me._strNotasArchivo = strNotasArchivo
        End Sub

        ''' <summary>
        ''' Failures are reported through BaseThreadExitoso and MsjError instead of propagating out
        ''' of the thread.
        ''' </summary>
        Private Sub ManejarImportarEmpresa()
            Dim strError As String = String.Empty

            Try
                '       Ejecutamos
                If EmpresaExportar.ExportarEmpresa(Me._iIDEmpresa, Me._strRutaArchivoYNombre, Me._strNotasArchivo, strError) Then
                    '   Todo salió bien
                    Me.BaseThreadExitoso = True
                Else
                    '   Hubo un error en la exportación
                    Me.BaseThreadExitoso = False
                    ' strError is filled by ExportarEmpresa when it returns False.
                    Me.MsjError = strError
                End If

            Catch ex As Exception
                '   Error, no se pudo exportar
                Me.BaseThreadExitoso = False
                ' The innermost exception message is kept as the one shown to the user.
                Me.MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            End Try
        End Sub


        ''' <summary>
        ''' Entrada del hilo: exporta la empresa al archivo, deja el resultado en BaseThread y cierra
        ''' la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            Me.ManejarImportarEmpresa()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

End Class

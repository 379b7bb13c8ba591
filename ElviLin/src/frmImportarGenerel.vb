' Imports a delimited text file into the database, either as customers and suppliers or as entries
' (apuntes), as picked in the application and type combos. Validar reads the file into
' _lsFileHeader and _lsFileRow, maps header names to database field definitions in
' _lsImportacionCampoOrden and checks every value. Aceptar then dispatches on the type to an
' import path that reads those same fields, so Validar must run first. Each path turns rows into
' entities, asks the user about conflicts in modal dialogs, and writes them in one transaction
' with an import history record. A successful import stores the choices as defaults.
Imports GTAyudaDeIconos
Imports CysaTo
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports MimeNix
Imports DorraVik
Imports QuameDor
Imports AlroVio
Imports MitaVo
Imports GTExportarImportar

Imports System.Data.SqlClient
Imports System.Text


Imports System.Windows.Forms.DialogResult
Imports RalvoNia.CalendarioInfo
Imports System.IO


''' <summary>
''' Screen built on frmBase that overrides Validar, Aceptar and OpcionSelected. It relies on
''' inherited or designer-declared members such as CampoValidacionAgregar, PantallaBackgroundPaint,
''' errProveedor and ttBase for validation, drawing and tooltips.
''' </summary>
Public Class frmImportarGenerel
    Inherits ElviLin.frmBase

#Region "Declaraciónes"
    ''' <summary>
    ''' Values match the ItemID of the items in cboTipo, which come from the import type table.
    ''' Aceptar compares the selected ItemID with these to pick an import path, so a type with any
    ''' other id falls through Aceptar without importing.
    ''' </summary>
    Private Enum enImportacionTipo As Integer
        ControlGesClientesYProveedores = 1
        ControlGetApuntes = 2
    End Enum

    ''' <summary>
    ''' Values match IdImportacionCampoTipo of each field definition, and ValidarTipoDeCampos picks
    ''' its per-type checks from them. A field with any other type id gets only the required and
    ''' empty test.
    ''' </summary>
    Private Enum enImportacionCampoTipo As Integer
        [String] = 1
        [Integer] = 2
        Fecha = 3
        [Long] = 4
    End Enum


    Private _bCerrarSistema As Boolean = False
    Private _strMsjErrorVerificacion As String = String.Empty
    Private _bArchivoSeleccionado As Boolean = False
    Private _bImportacionClientesProveedoresCompletada As Boolean = False
    Private _bArchivoCorrecto As Boolean = False
    ''' <summary>
    ''' Data rows of the last validated file, one list of trimmed fields for each line after the
    ''' header. Blank lines are kept as a one-element list holding an empty string, so an index in
    ''' this list plus two is the line number in the file.
    ''' </summary>
    Private _lsFileRow As List(Of List(Of String)) = Nothing

    ''' <summary>
    ''' First line of the file, split the same way as the data rows. ValidarCamposCabecera matches
    ''' each entry by name against the field definitions of the selected type.
    ''' </summary>
    Private _lsFileHeader As List(Of String) = Nothing
    Private _objPrimerItemAgregado As Object = Nothing
    Private _lsCampoContents As List(Of ImporteCampo) = Nothing
    Private _strNombreArchivoImportacionClientesProveedores As String = String.Empty
    Private _strNombreArchivoImportacionApuntes As String = String.Empty
    Private _strTipoDocumento As String = String.Empty
    ''' <summary>
    ''' Field definitions in file-column order: entry i describes column i of every data row. Filled
    ''' by ValidarCamposCabecera, then read by ValidarTipoDeCampos and by the row objects built in
    ''' both import paths.
    ''' </summary>
    Private _lsImportacionCampoOrden As List(Of ImportacionCampoEntity) = Nothing
    ''' <summary>
    ''' Bank or cash entities named in the entries file that do not yet exist in the database, keyed
    ''' by entity type text followed directly by the name. Each holds a negative temporary id that
    ''' entries point to until ImportarApuntes creates the entity and swaps in the real id.
    ''' </summary>
    Private _dicImportacionEntidad As Dictionary(Of String, ImportacionEntidad) = Nothing
    ''' <summary>
    ''' Filter index for the file dialog, where -1 means not yet read from configuration. It is
    ''' loaded on the first click, updated from the dialog and saved by ManejarSalvarConfigSistema.
    ''' </summary>
    Private _iUltimoArchivoImportacionFilterIndex As Integer = -1
#End Region

#Region "Inicializar"

    ''' <summary>
    ''' Builds the form in a fixed order. The background painter created in InicializarPantalla is
    ''' needed by positioning and titles. The fonts and the button's fixed size must exist before
    ''' positioning reads the button width. The combos are filled before titles and validation rules
    ''' read their selections, and the events are wired before the combos are filled. EsInitializado
    ''' is set only at the end.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Añada cualquier inicialización después de la llamada a InitializeComponent()
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Entrar

        'Cargamos los datos.
        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()

        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()

        'Quitamos el flag de la inicialización.
        EsInitializado = True

    End Sub

    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True

        PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard()

        ' Header text and image for the base screen. Throughout this form, texts are taken by
        ' numeric id from the language support.
        Me.Header = SoporteDeIdiomas.TomarTexto(36210)
        Me.HeaderImage = My.Resources.Importacion_48x48

    End Sub

    ''' <summary>
    ''' Applies the shared font scheme to the combos, text box and button, and sizes them from the
    ''' field height so every input row has the same height. The button's fixed size and rounded
    ''' radius are set here, before InicializarControlesPosicion reads its width.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim fuenteCamposContenido As Font = Nothing
        Dim iCamposTitulosFuenteTamano As Integer = -1
        Dim iCombosTamano As Integer = -1
        Dim iComboItemTamano As Integer = -1

        iCombosTamano = -1
        iCamposTitulosFuenteTamano = -1
        fuenteCamposContenido = Nothing


        fuenteCamposContenido = SchemaFuente.FuenteCamposContenido
        iCamposTitulosFuenteTamano = SchemaFuente.CampoTamano
        iCombosTamano = SchemaFuente.CamposContenidoTextoTamano
        iComboItemTamano = SchemaFuente.CampoTamanoItem

        Me.txtArchivo.Font = fuenteCamposContenido
        Me.btnSeleccionarArchivo.Font = fuenteCamposContenido

        Me.cboAplicacione.Font = fuenteCamposContenido
        Me.cboTipo.Font = fuenteCamposContenido
        Me.cboSeperador.Font = fuenteCamposContenido

        Me.txtArchivo.Height = iCamposTitulosFuenteTamano
        Me.btnSeleccionarArchivo.FixedSize = New Size(iCamposTitulosFuenteTamano + 8, iCamposTitulosFuenteTamano)
        ' Radius is half of the height less 6, so a height of 26 gives 10. Convert.ToInt32 rounds
        ' a half to the even integer, so a height of 25 gives 9.5 and then 10.
        Me.btnSeleccionarArchivo.OverrideRadius(Convert.ToInt32((iCamposTitulosFuenteTamano - 6) / 2))

        Me.cboAplicacione.HeightFixed = iCamposTitulosFuenteTamano
        Me.cboTipo.HeightFixed = iCamposTitulosFuenteTamano
        Me.cboSeperador.HeightFixed = iCamposTitulosFuenteTamano

        Me.cboAplicacione.ItemHeight = iComboItemTamano
        Me.cboTipo.ItemHeight = iComboItemTamano
        Me.cboSeperador.ItemHeight = iComboItemTamano

    End Sub

    ''' <summary>
    ''' Lays out two columns of fixed 225-pixel fields. Application and type sit side by side on the
    ''' first line, the separator goes below the application, and the file path with its button
    ''' fills the third line across both columns. The form's width and height are then derived from
    ''' these positions.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim iPrimeraLineaY As Integer = -1
        Dim iLeftMargen As Integer = -1
        Dim iIncrHorizontal As Integer = -1
        Dim iIncrVertical As Integer = -1
        Dim iBotoneHeight As Integer = -1

        iBotoneHeight = -1
        iIncrHorizontal = -1
        iLeftMargen = -1
        iIncrVertical = -1
        iPrimeraLineaY = -1
        Dim iWidthCampos As Integer = 225

        ' First row starts below the header area plus one border and the title font height.
        iPrimeraLineaY = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano

        iLeftMargen = SchemaFuente.PantallaBorde
        iIncrHorizontal = SchemaFuente.PantallaControlesIncrHorz
        iIncrVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        iBotoneHeight = SchemaFuente.BotoneHeight

        Me.cboAplicacione.Top = iPrimeraLineaY : Me.cboAplicacione.Width = iWidthCampos
        Me.cboAplicacione.Left = iLeftMargen * 2 : Me.cboAplicacione.Enabled = True

        Me.cboTipo.Top = iPrimeraLineaY : Me.cboTipo.Width = iWidthCampos
        ' Second column starts one field width plus three borders from the left. With a border of
        ' 10 the application combo spans 20 to 245, and the type combo starts at 255, one border
        ' further on.
        Me.cboTipo.Left = iWidthCampos + iLeftMargen * 3 : Me.cboTipo.Enabled = True

        Me.cboSeperador.Top = iPrimeraLineaY + iIncrVertical : Me.cboSeperador.Width = iWidthCampos
        Me.cboSeperador.Left = iLeftMargen * 2 : Me.cboSeperador.Enabled = True


        Me.txtArchivo.Top = iPrimeraLineaY + iIncrVertical * 2
        Me.txtArchivo.Left = iLeftMargen * 2
        ' Text box and button together fill both columns: the box takes 450 less the button width,
        ' and the button is placed one horizontal increment after it.
        Me.txtArchivo.Width = iWidthCampos * 2 - Me.btnSeleccionarArchivo.Width
        ' Disabled, so the path can only come from the file dialog.
        Me.txtArchivo.Enabled = False


        Me.btnSeleccionarArchivo.Top = iPrimeraLineaY + iIncrVertical * 2
        Me.btnSeleccionarArchivo.Left = Me.txtArchivo.Left + Me.txtArchivo.Width + iIncrHorizontal
        Me.btnSeleccionarArchivo.Enabled = True

        ' Width leaves two borders on each side. With a border of 10 the file button ends at 470
        ' plus the increment, and the form ends 20 pixels further on.
        Me.Width = iLeftMargen * 4 + iWidthCampos * 2 + (iIncrHorizontal * 1)


        ' Height comes from the bottom of the file row plus room for the button bar and three
        ' borders.
        Me.Height = Me.txtArchivo.Top + Me.txtArchivo.Height + iBotoneHeight + iLeftMargen * 3


    End Sub

    ''' <summary>
    ''' Draws the titles of each input and sets the button tooltip. The flag for the type title is
    ''' true only when an application is already selected, so this runs after InicializarControles
    ''' has applied the saved default application.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboAplicacione, SoporteDeIdiomas.TomarTexto(36406), True)

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboTipo, SoporteDeIdiomas.TomarTexto(12017), Not Me.cboAplicacione.SelectedItem Is Nothing)

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboSeperador, SoporteDeIdiomas.TomarTexto(12076), True)

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtArchivo, SoporteDeIdiomas.TomarTexto(78400), True)

        Me.ttBase.SetToolTip(Me.btnSeleccionarArchivo, SoporteDeIdiomas.TomarTexto(13006))

    End Sub


    ''' <summary>
    ''' Registers the field rules that Validar's first step, CampoValidacionValidarPrimerNivel,
    ''' works with. The required flags come from the selections present now. LlevarAplicacioneTipos
    ''' later makes the cboTipo rule required when no default type ends up selected.
    ''' </summary>
    Private Sub InicializarValidacion()

        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboAplicacione, 36406, Me.cboAplicacione.SelectedItem Is Nothing, True), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboTipo, 12017, Me.cboAplicacione.SelectedItem Is Nothing Or Me.cboTipo.SelectedItem Is Nothing, False), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboSeperador, 12076, Me.cboSeperador.SelectedItem Is Nothing, True), True)


        CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.ValidarLargo, Me.txtArchivo, 78400, True), True)
        CampoValidacionAgregar(New CampoValidacionBotone(Me, Me.errProveedor, Me.btnSeleccionarArchivo, 13006), True)


    End Sub

    ''' <summary>
    ''' Both handlers are attached before InicializarControles fills the combos, so a selection made
    ''' while filling them may already reach _cboAplicacionesOnSelectedItemChanged.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

        AddHandler Me.btnSeleccionarArchivo.OnButtonClicked, AddressOf _btnSeleccionarArchivoOnButtonClicked
        AddHandler Me.cboAplicacione.OnSelectedItemChanged, AddressOf _cboAplicacionesOnSelectedItemChanged
    End Sub

    ''' <summary>
    ''' Fills the application list first, because the type list depends on it. Without a selected
    ''' application the type combo is disabled with a placeholder; with one, its types are loaded.
    ''' </summary>
    Private Sub InicializarControles()
        InicializarAplicacionesExternas()
        If Me.cboAplicacione.SelectedItem Is Nothing Then
            InicializarAplicacioneTipos()
        Else
            LlevarAplicacioneTipos(Me.cboAplicacione.SelectedItem.ItemID)
        End If

        InicializarSeperador()
        InicializarVarias()


    End Sub

    ''' <summary>
    ''' Loads the applications into cboAplicacione. Each item carries the application id as ItemID
    ''' and the entity as ItemTag, which the selection handler reads back. The id saved as default
    ''' in configuration is selected after EndUpdate. An empty setting leaves the default at -1.
    ''' </summary>
    Private Sub InicializarAplicacionesExternas()
        Dim colAplicaciones As ImportacionAplicacionCollection = Nothing
        Dim enAplicaion As ImportacionAplicacionEntity = Nothing
        Dim iAplicacionDefault As Integer = -1
        Dim iIndexSelected As Integer = -1
        iAplicacionDefault = -1
        iIndexSelected = -1
        Dim strAplicacionConfig As String = String.Empty
        strAplicacionConfig = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.mtImportacionAplicacionDefault)
        If strAplicacionConfig.Length > 0 Then
            iAplicacionDefault = CInt(strAplicacionConfig)
        End If

        Me.cboAplicacione.BeginUpdate()
        Me.cboAplicacione.Clear()
        colAplicaciones = SoporteApunteImportacion.ObtenerAplicaciones(True)
        For Each enAplicaion In colAplicaciones
            If iAplicacionDefault = enAplicaion.IdimportacionAplicacion Then

                ' AgregarItem returns the index of the new item; only the item matching the
                ' default keeps its index for selection.
                iIndexSelected = Me.cboAplicacione.AgregarItem(New SimpleItem(-1, enAplicaion.NombreAplicacionImportacionAplicacion, enAplicaion.IdimportacionAplicacion, enAplicaion))
            Else
                Me.cboAplicacione.AgregarItem(New SimpleItem(-1, enAplicaion.NombreAplicacionImportacionAplicacion, enAplicaion.IdimportacionAplicacion, enAplicaion))
            End If
        Next

        Me.cboAplicacione.EndUpdate()
        If iIndexSelected >= 0 Then

            Me.cboAplicacione.SelectedIndex = iIndexSelected
        End If

    End Sub

    ''' <summary>
    ''' Used when no application is selected. The type combo is emptied, shows a bracketed
    ''' placeholder text and stays disabled until an application is chosen.
    ''' </summary>
    Private Sub InicializarAplicacioneTipos()

        Me.cboTipo.BeginUpdate()
        Me.cboTipo.Clear()
        Me.cboTipo.Text = "(" & SoporteDeIdiomas.TomarTexto(36601) & ")"

        Me.cboTipo.Enabled = False

        Me.cboTipo.EndUpdate()

    End Sub

    ''' <summary>
    ''' Adds the five separators in a fixed order: tab, semicolon, colon, comma, point. Each carries
    ''' its enSeperator value as ItemID and the actual character as ItemTag, and CollectFileInfo
    ''' splits lines on that character. The configured default, stored as the enSeperator number, is
    ''' parsed back and its item selected. With no setting, nothing is selected.
    ''' </summary>
    Private Sub InicializarSeperador()
        Dim iIndexSelected As Integer = -1
        Dim strSeperadorDefault As String = String.Empty
        strSeperadorDefault = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.mtImportacionSeparadorDefault)
        Dim enSeperadorDefault As enSeperator
        If strSeperadorDefault.Length > 0 Then

            ' CInt and CType map the stored number back to the enum; ManejarSalvarConfigSistema
            ' saves the ItemID, which is this same number.
            enSeperadorDefault = CType(CInt(strSeperadorDefault), enSeperator)
        End If

        Me.cboSeperador.BeginUpdate()
        Me.cboSeperador.Clear()
        ' Length is tested in every condition because enSeperadorDefault keeps the enum's default
        ' value when the setting is empty, and that value could otherwise equal one of the
        ' members.
        If strSeperadorDefault.Length > 0 And enSeperadorDefault = enSeperator.PorTAB Then
            iIndexSelected = Me.cboSeperador.AgregarItem(New SimpleItem(-1, "[TAB]", enSeperator.PorTAB, Convert.ToChar(vbTab)))

        Else
            Me.cboSeperador.AgregarItem(New SimpleItem(-1, "[TAB]", enSeperator.PorTAB, Convert.ToChar(vbTab)))

        End If

        If strSeperadorDefault.Length > 0 And enSeperadorDefault = enSeperator.PorPUNTOYCOMA Then
            iIndexSelected = Me.cboSeperador.AgregarItem(New SimpleItem(-1, ";", enSeperator.PorPUNTOYCOMA, Convert.ToChar(";")))

        Else
            Me.cboSeperador.AgregarItem(New SimpleItem(-1, ";", enSeperator.PorPUNTOYCOMA, Convert.ToChar(";")))

        End If

        If strSeperadorDefault.Length > 0 And enSeperadorDefault = enSeperator.PorPUNTOS Then
            iIndexSelected = Me.cboSeperador.AgregarItem(New SimpleItem(-1, ":", enSeperator.PorPUNTOS, Convert.ToChar(":")))
        Else
            Me.cboSeperador.AgregarItem(New SimpleItem(-1, ":", enSeperator.PorPUNTOS, Convert.ToChar(":")))
        End If


        If strSeperadorDefault.Length > 0 And enSeperadorDefault = enSeperator.PorCOMA Then
            iIndexSelected = Me.cboSeperador.AgregarItem(New SimpleItem(-1, ",", enSeperator.PorCOMA, Convert.ToChar(",")))
        Else
            Me.cboSeperador.AgregarItem(New SimpleItem(-1, ",", enSeperator.PorCOMA, Convert.ToChar(",")))
        End If


        If strSeperadorDefault.Length > 0 And enSeperadorDefault = enSeperator.PorPUNTO Then
            iIndexSelected = Me.cboSeperador.AgregarItem(New SimpleItem(-1, ".", enSeperator.PorPUNTO, Convert.ToChar(".")))
        Else
            Me.cboSeperador.AgregarItem(New SimpleItem(-1, ".", enSeperator.PorPUNTO, Convert.ToChar(".")))
        End If

        Me.cboSeperador.EndUpdate()
        If iIndexSelected >= 0 Then
            Me.cboSeperador.SelectedIndex = iIndexSelected

        End If
    End Sub

    Private Sub InicializarVarias()

    End Sub

#End Region

#Region "Eventos botones"
    ''' <summary>
    ''' Opens a file dialog for the import file with csv, txt and all-files filters. It starts in
    ''' the folder of the path already chosen, otherwise in the last import folder from
    ''' configuration. On OK it keeps the chosen filter index and copies the trimmed file name into
    ''' txtArchivo.
    ''' </summary>
    Private Sub _btnSeleccionarArchivoOnButtonClicked(ByVal sender As GTBoton)
        Dim ofdOpenFileDialog As OpenFileDialog = Nothing
        Dim strDefault As String = String.Empty
        ofdOpenFileDialog = New OpenFileDialog()
        ofdOpenFileDialog.Multiselect = False
        ofdOpenFileDialog.AddExtension = False
        ofdOpenFileDialog.DereferenceLinks = True
        ofdOpenFileDialog.ReadOnlyChecked = True
        ofdOpenFileDialog.ShowReadOnly = False
        ofdOpenFileDialog.ShowHelp = False
        ofdOpenFileDialog.SupportMultiDottedExtensions = True
        ofdOpenFileDialog.ValidateNames = True

        ofdOpenFileDialog.Filter = SoporteDeIdiomas.TomarTexto(10801) + " (*.csv)|*.csv|" + SoporteDeIdiomas.TomarTexto(10802) + " (*.txt)|*.txt|" + SoporteDeIdiomas.TomarTexto(10800) + " (*.*)|*.*"

        ' Configuration is read only on the first click. Later clicks reuse the index kept in the
        ' field, including one picked in an earlier dialog but not yet saved.
        If _iUltimoArchivoImportacionFilterIndex < 0 Then
            strDefault = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.mtImportacionUltimoArchivoImportacionFilterIndex)
            If strDefault.Length > 0 Then

                _iUltimoArchivoImportacionFilterIndex = Integer.Parse(strDefault)
            Else
                _iUltimoArchivoImportacionFilterIndex = 0

            End If
        End If
        ofdOpenFileDialog.FilterIndex = _iUltimoArchivoImportacionFilterIndex

        If txtArchivo.Text.Trim.Length > 0 Then
            ofdOpenFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(txtArchivo.Text.Trim)
            ofdOpenFileDialog.FileName = System.IO.Path.GetFileName(txtArchivo.Text.Trim())
        Else

            strDefault = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.mtImportacionUltimoArchivoImportacionDirectorio)
            If strDefault.Length > 0 Then
                ofdOpenFileDialog.InitialDirectory = strDefault
            End If


        End If

        ofdOpenFileDialog.CheckFileExists = False 'True ==> No me hace caso, siempre me pide el tipo para que no pueda introducir la ruta.....
        ofdOpenFileDialog.CheckPathExists = False 'True ==> No me hace caso, siempre me pide el tipo para que no pueda introducir la ruta.....

        ' Any exception from the dialog is swallowed and the path stays as it was. The file's
        ' existence is not required here; CollectFileInfo checks it during validation.
        Try
            If ofdOpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
                _iUltimoArchivoImportacionFilterIndex = ofdOpenFileDialog.FilterIndex
                If ofdOpenFileDialog.FileName.Trim.Length > 0 Then
                    txtArchivo.Text = ofdOpenFileDialog.FileName.Trim
                End If
            End If

        Catch

        End Try


    End Sub

    ''' <summary>
    ''' Runs when the application changes. It reloads the type list for the new application, then
    ''' selects the separator matching the application's default. That default is a string compared
    ''' with each item's character converted to a string, so ";" selects the semicolon item. If no
    ''' item matches, the separator selection is left unchanged.
    ''' </summary>
    Private Sub _cboAplicacionesOnSelectedItemChanged(ByVal sender As GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        Dim strDefaultSeparadorImportacionAplicacion As String = String.Empty
        Dim iSeparadorItemTag As SimpleItem = Nothing
        ' ItemTag holds the ImportacionAplicacionEntity stored by InicializarAplicacionesExternas.
        strDefaultSeparadorImportacionAplicacion = CType(item.ItemTag, ImportacionAplicacionEntity).DefaultSeparadorImportacionAplicacion
        iSeparadorItemTag = Nothing

        LlevarAplicacioneTipos(item.ItemID)

        'llevar separador


        For Each iSeparadorItemTag In cboSeperador.ListItems
            If CType(iSeparadorItemTag.ItemTag, String) = strDefaultSeparadorImportacionAplicacion Then
                cboSeperador.SelectedItem = iSeparadorItemTag
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the types of one application. Each item carries the type id as ItemID and the entity
    ''' as ItemTag, with its text looked up by the type's language id. The configured default type
    ''' is a single global setting, so it is selected only when it belongs to this application.
    ''' Otherwise a bracketed placeholder is shown, and the field is marked required with its title
    ''' redrawn.
    ''' </summary>
    Private Sub LlevarAplicacioneTipos(ByVal iIdAplicacion As Integer)
        Dim colTipos As ImportacionTipoCollection = Nothing
        Dim enTipo As ImportacionTipoEntity = Nothing
        Dim iTipoDefault As Integer = -1
        Dim iIndexSelected As Integer = -1
        iTipoDefault = -1
        iIndexSelected = -1
        Dim strTipoConfig As String = String.Empty
        strTipoConfig = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.mtImportacionTipoDefault)
        If strTipoConfig.Length > 0 Then
            iTipoDefault = CInt(strTipoConfig)
        End If

        Me.cboTipo.BeginUpdate()
        Me.cboTipo.Clear()

        colTipos = SoporteApunteImportacion.ObtenerTipos(iIdAplicacion)
        For Each enTipo In colTipos
            If iTipoDefault = enTipo.IdImportacionTipo Then
                iIndexSelected = Me.cboTipo.AgregarItem(New SimpleItem(enTipo.IdIdiomaImportacionTipo, SoporteDeIdiomas.TomarTexto(enTipo.IdIdiomaImportacionTipo), enTipo.IdImportacionTipo, enTipo))
            Else
                Me.cboTipo.AgregarItem(New SimpleItem(enTipo.IdIdiomaImportacionTipo, SoporteDeIdiomas.TomarTexto(enTipo.IdIdiomaImportacionTipo), enTipo.IdImportacionTipo, enTipo))
            End If
        Next
        If iIndexSelected < 0 Then
            Me.cboTipo.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
        End If
        Me.cboTipo.EndUpdate()
        ' Enabled here because InicializarAplicacioneTipos may have disabled it.
        Me.cboTipo.Enabled = True
        If iIndexSelected >= 0 Then

            Me.cboTipo.SelectedIndex = iIndexSelected
        Else
            Me.CampoValidacionEsRequeridoLlevar(Me.cboTipo, True)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboTipo, SoporteDeIdiomas.TomarTexto(12017), True)
            Me.Refresh()

        End If
    End Sub

#End Region

#Region "Evento OpcionSelected"
    ''' <summary>
    ''' No option number is handled, so every option passes through without action.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Select Case iNroDeOpcion
        End Select
    End Sub

#End Region

#Region "Validación"

    ''' <summary>
    ''' Validation chain run before import: base field rules, reading the file, checking that it
    ''' holds data, matching header names to field definitions, and checking every value's type.
    ''' Each step runs only if the previous ones passed. Reading stores the rows in _lsFileRow and
    ''' the header in _lsFileHeader, and the header check fills _lsImportacionCampoOrden. The import
    ''' paths in Aceptar depend on all three.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bResult As Boolean = True
        Dim iEmpresaId As Integer = -1
        Dim lsFileRow As List(Of List(Of String)) = Nothing
        Dim enrespuesta As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim strRespuesta As String = String.Empty
        iEmpresaId = AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa
        lsFileRow = Nothing
        Dim bValidacioDeArchivoCorrecta As Boolean = False
        Dim bValidacioDeValorCorrecta As Boolean = False
        bResult = CampoValidacionValidarPrimerNivel()

        'Validamos el archivo

        If bResult Then

            ' CollectFileInfo shows its own message and focuses the file button when it fails, so
            ' no message is shown here.
            If Me.CollectFileInfo(lsFileRow) Then
                bValidacioDeArchivoCorrecta = ValidarFileInfo(lsFileRow)
                bResult = bValidacioDeArchivoCorrecta
                ' Rows are stored even when ValidarFileInfo fails; the next validation replaces
                ' them.
                _lsFileRow = lsFileRow
            Else
                bResult = False
            End If
        End If

        'Validamos los valores

        If bResult Then
            ' The header and value checks collect every problem into strRespuesta and report them
            ' together in one modal message instead of stopping at the first.
            bValidacioDeValorCorrecta = ValidarCamposCabecera(strRespuesta)
            bResult = bValidacioDeValorCorrecta
            If bResult = False Then
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strRespuesta, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
            End If
        End If

        If bResult Then
            bValidacioDeValorCorrecta = ValidarTipoDeCampos(strRespuesta)
            bResult = bValidacioDeValorCorrecta
            If bResult = False Then
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strRespuesta, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
            End If
        End If

        Return bResult

    End Function

    ''' <summary>
    ''' Reads the file named in txtArchivo and splits each line on the selected separator's
    ''' character, trimming the line and each field. The first line goes to _lsFileHeader, and every
    ''' later line, blank or not, goes to lsFileRow. There is no quote handling, so a separator
    ''' inside a value splits it. Returns False after showing a message when the file is missing or
    ''' cannot be read.
    ''' </summary>
    Private Function CollectFileInfo(ByRef lsFileRow As List(Of List(Of String))) As Boolean
        Dim bResult As Boolean = True
        Dim strFullFileName As String = String.Empty
        Dim strLine As String = String.Empty
        Dim strLines() As String = Nothing
        Dim strFields() As String = Nothing
        Dim cSeperador As Char = Nothing
        Dim bEsCabecer As Boolean = False
        Dim lsHeaderOrLine As List(Of String) = Nothing
        Dim strHeaderOrLine As String = String.Empty
        Dim strField As String = String.Empty
        Dim strMsgError As String = String.Empty

        ' Created up front, so lsFileRow is never Nothing on return, even on failure.
        lsFileRow = New List(Of List(Of String))

        strFullFileName = Me.txtArchivo.Text.Trim

        ' Reads the separator character that InicializarSeperador stored as ItemTag; SelectedItem
        ' must not be Nothing here.
        cSeperador = CType(Me.cboSeperador.SelectedItem.ItemTag, Char)

        If IO.File.Exists(strFullFileName) = False Then
            strMsgError = SoporteDeIdiomas.TomarTextoConArgs(45601, strFullFileName)    ' "El archivo '{0}' no se ha encontrado en el disco duro."

            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsgError, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
            Me.btnSeleccionarArchivo.Focus()
            bResult = False
        End If


        If bResult Then
            Try
                ' The whole file is read into memory at once. The text is decoded with the
                ' system's default encoding unless a byte-order mark at its start names another.
                strLines = System.IO.File.ReadAllLines(strFullFileName, System.Text.Encoding.Default)
            Catch ex As Exception
                strMsgError = vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(45602, strFullFileName, strMsgError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")    'el archivo no se ha podido abrir                
                Me.btnSeleccionarArchivo.Focus()
                bResult = False
            End Try
        End If

        ' Whichever line comes first becomes the header. An empty file skips the loop, so
        ' _lsFileHeader keeps its previous value and lsFileRow stays empty, which ValidarFileInfo
        ' then rejects.
        bEsCabecer = True

        If bResult Then

            For Each strLine In strLines
                strHeaderOrLine = strLine.Trim
                ' A line that is blank after trimming splits into one empty field, giving the
                ' one-element list that later checks treat as blank. For example, "a;;b" split on
                ' ";" gives three fields, the middle one empty.
                strFields = strHeaderOrLine.Split(Convert.ToChar(cSeperador))
                lsHeaderOrLine = New List(Of String)
                For Each strField In strFields
                    lsHeaderOrLine.Add(strField.Trim)
                Next
                If bEsCabecer Then
                    Me._lsFileHeader = lsHeaderOrLine
                    bEsCabecer = False
                Else
                    lsFileRow.Add(lsHeaderOrLine)
                End If
            Next
        End If

        Return bResult

    End Function

    ''' <summary>
    ''' Counts the rows that are not blank, a blank row being a single empty field. With none, the
    ''' file holds only a header or nothing, and a message is shown.
    ''' </summary>
    Private Function ValidarFileInfo(ByVal lsFileRow As List(Of List(Of String))) As Boolean
        Dim bValidacioDeArchivoCorrecta As Boolean = False
        Dim iNoRegistros As Integer = 0
        Dim lsLinea As List(Of String) = Nothing
        Dim strMsg As String = String.Empty

        For Each lsLinea In lsFileRow
            If lsLinea.Count >= 0 Then
                If Not (lsLinea.Count = 1 And lsLinea(0) = String.Empty) Then
                    iNoRegistros += 1
                End If
            End If
        Next

        If iNoRegistros = 0 Then
            strMsg = SoporteDeIdiomas.TomarTexto(45603)    'El archivo no contiene líneas con datos
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsg, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
            bValidacioDeArchivoCorrecta = False

        Else
            bValidacioDeArchivoCorrecta = True

        End If

        Return bValidacioDeArchivoCorrecta

    End Function

    ''' <summary>
    ''' Maps the file header onto the database field definitions for the selected type, matching
    ''' names case-insensitively through ToLower. Each matched definition is appended to
    ''' _lsImportacionCampoOrden in column order. Every header name without a definition is reported
    ''' with its 1-based position. Every required definition left unmatched is reported by name. The
    ''' collected lines are then wrapped with a heading and a closing text.
    ''' </summary>
    Private Function ValidarCamposCabecera(ByRef strMsjErr As String) As Boolean

        Dim bResult As Boolean = True
        Dim colImportacionCampo As ImportacionCampoCollection = Nothing
        Dim enImportacionCampo As ImportacionCampoEntity = Nothing
        Dim dicImportacionCampo As Dictionary(Of String, ImportacionCampoEntity) = Nothing
        dicImportacionCampo = Nothing
        Dim lsImportacionCampoRequerido As List(Of ImportacionCampoEntity) = Nothing
        Dim iNoFila As Integer = -1
        Dim strCampoTexto As String = String.Empty
        iNoFila = 1

        'Conseguimos los campos de la base de datos

        colImportacionCampo = SoporteApunteImportacion.ObtenerImportacionCampos(Me.cboTipo.SelectedItem.ItemID)
        dicImportacionCampo = New Dictionary(Of String, ImportacionCampoEntity)
        lsImportacionCampoRequerido = New List(Of ImportacionCampoEntity)
        Me._lsImportacionCampoOrden = New List(Of ImportacionCampoEntity)
        For Each enImportacionCampo In colImportacionCampo
            dicImportacionCampo.Add(enImportacionCampo.NombreImportacionCampo.ToLower, enImportacionCampo)
            lsImportacionCampoRequerido.Add(enImportacionCampo)
        Next

        'Exploramos la cabecera buscando que todos los campos consten

        iNoFila = 1
        For Each strCampoTexto In _lsFileHeader
            If dicImportacionCampo.ContainsKey(strCampoTexto.ToLower) Then
                Me._lsImportacionCampoOrden.Add(dicImportacionCampo(strCampoTexto.ToLower))
                lsImportacionCampoRequerido.Remove(dicImportacionCampo(strCampoTexto.ToLower))
                ' Removing the key makes a repeated column fail the lookup. For a header
                ' "Nombre;NIF;nombre", the third column is reported as not existing at position 3.
                dicImportacionCampo.Remove(strCampoTexto.ToLower)
            Else
                strMsjErr += "- " + SoporteDeIdiomas.TomarTextoConArgs(37628, {strCampoTexto, iNoFila.ToString}) + System.Environment.NewLine  'El campo '{0}' situado en la posición {1} del archivo no existe en la base de datos.
                bResult = False
            End If
            iNoFila += 1
        Next
        ' Definitions left here were not found in the header. Only those flagged as required are
        ' errors; optional ones may be absent.
        If lsImportacionCampoRequerido.Count > 0 Then
            For Each enImportacionCampo In lsImportacionCampoRequerido
                If enImportacionCampo.EsRequeridoImportacionCampo Then
                    strMsjErr += "- " + SoporteDeIdiomas.TomarTextoConArgs(37629, {enImportacionCampo.NombreImportacionCampo}) + System.Environment.NewLine   'el campo '{0}' es requerido y no aparece en el archivo.
                    bResult = False
                End If
            Next
        End If
        If Not bResult Then
            strMsjErr = SoporteDeIdiomas.TomarTexto(37630) & ": " & System.Environment.NewLine & System.Environment.NewLine & strMsjErr
            strMsjErr += System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(37631)
        End If
        Return bResult
    End Function

    Private Function ValidarTipoDeCampos(ByRef strErrMsj As String) As Boolean
        Dim bResult As Boolean = True
        Dim dtValor As DateTime
        Dim iNoCampo As Integer = Nothing
        Dim iNoFila As Integer = Nothing
        Dim lsLine As List(Of String) = Nothing
        Dim strValor As String = String.Empty
        Dim strLine As String = String.Empty
        iNoFila = -1
        iNoCampo = -1
        Dim bResultValidacion As Boolean = False
        Dim enImportacionCampo As ImportacionCampoEntity = Nothing
        Dim iValor As Integer = -1
        Dim lValor As Long = -1
        Dim strErrMsj2 As String = String.Empty
        strErrMsj = SoporteDeIdiomas.TomarTexto(37632) & ": " & System.Environment.NewLine & System.Environment.NewLine

        'Para cada línea (Menos la cabecera)
        Try
            iNoFila = 0
            For Each lsLine In _lsFileRow

                ' Blank rows, empty or holding one empty field, get no error and no checks.
                bResultValidacion = True
                'Si la linea es blanco, pasamos.
                If lsLine.Count = 0 Then
                    bResultValidacion = False
                ElseIf lsLine.Count = 1 And lsLine(0) = String.Empty Then
                    bResultValidacion = False
                End If

                'Comparamos que el número de campos del archivo sea el mismo que el de la cabecera de la base de datos.
                If bResultValidacion Then
                    ' A row with the wrong field count gets one message and no field checks.
                    ' Passing this test keeps the per-field lookup within
                    ' _lsImportacionCampoOrden.
                    If lsLine.Count <> _lsImportacionCampoOrden.Count Then
                        strErrMsj += "-" + SoporteDeIdiomas.TomarTextoConArgs(37633, {(iNoFila + 2).ToString, lsLine.Count.ToString, _lsImportacionCampoOrden.Count.ToString}) + System.Environment.NewLine
                        bResult = False
                        bResultValidacion = False
                    End If
                End If

                'Para cada campo
                If bResultValidacion Then
                    iNoCampo = 1
                    For Each strLine In lsLine

                        bResultValidacion = True
                        ' iNoCampo is 1-based, so the definition sits at iNoCampo - 1.
                        enImportacionCampo = Me._lsImportacionCampoOrden.Item(iNoCampo - 1)


                        'Si esta vacío y el campo es requerido, salimos con el error
                        If bResultValidacion AndAlso enImportacionCampo.EsRequeridoImportacionCampo And strLine.Length = 0 Then
                            strErrMsj += "-" + SoporteDeIdiomas.TomarTextoConArgs(37634, {iNoCampo.ToString, (iNoFila + 2).ToString}) + System.Environment.NewLine
                            bResult = False
                            bResultValidacion = False
                        End If
                        If bResultValidacion AndAlso strLine.Length = 0 Then
                            'Si esta vacío pero no es requerido, continuamos con el siguiente
                            bResultValidacion = False

                        End If
                        'Si el valor no es vacío, validamos que sea del tipo exacto. Se supone que los valores enteros y long han de estar perfectamente formateados. No va a haber un tratamiento flexible de números
                        If bResultValidacion Then
                            Select Case enImportacionCampo.IdImportacionCampoTipo
                                Case enImportacionCampoTipo.String
                                    If bResultValidacion Then
                                        ' A maximum length of zero or less means no limit for
                                        ' text.
                                        If enImportacionCampo.LongitudMaximaImportacionCampo > 0 And strLine.Length > enImportacionCampo.LongitudMaximaImportacionCampo Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37659, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString, enImportacionCampo.LongitudMaximaImportacionCampo.ToString}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If
                                Case enImportacionCampoTipo.Integer

                                    If bResultValidacion Then
                                        ' A value must pass both IsNumeric and Integer.TryParse.
                                        ' Text such as "12.5" passes the first and fails the
                                        ' second, and either failure gives the same message.
                                        If Not IsNumeric(strLine) Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37635, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If
                                    If bResultValidacion Then
                                        If Not Integer.TryParse(strLine, iValor) Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37635, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If

                                    If bResultValidacion Then
                                        ' For numbers, the maximum is compared with the parsed
                                        ' value, not the text length. With a maximum of 99, "150"
                                        ' is rejected and "-5" passes.
                                        If enImportacionCampo.LongitudMaximaImportacionCampo > 0 And iValor > enImportacionCampo.LongitudMaximaImportacionCampo Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37636, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString, enImportacionCampo.LongitudMaximaImportacionCampo.ToString()}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If
                                Case enImportacionCampoTipo.Fecha
                                    If bResultValidacion Then
                                        ' A date must have exactly as many characters as its
                                        ' format. With "dd/MM/yyyy", the value "1/2/2024" is
                                        ' rejected before parsing.
                                        If strLine.Length <> enImportacionCampo.FormatImportacionCampo.Length Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37637, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString, enImportacionCampo.FormatImportacionCampo}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If

                                    If bResultValidacion Then
                                        Try
                                            ' Each "/" in the format is escaped, so it matches a
                                            ' literal slash instead of the culture's date
                                            ' separator. The Nothing provider means the current
                                            ' culture. An exception raised here is reported with
                                            ' the same message as a wrong length.
                                            If Not DateTime.TryParseExact(strLine, enImportacionCampo.FormatImportacionCampo.Replace("/", "\/"), Nothing, Globalization.DateTimeStyles.None, dtValor) Then
                                                strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37658, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString, enImportacionCampo.FormatImportacionCampo}) + System.Environment.NewLine  '"El contenido '{0}' que aparece en la posición '{1}' de la línea '{2}' del archivo no representa una fecha en el formato '{3}'."
                                                bResult = False
                                                bResultValidacion = False
                                            End If
                                        Catch ex As Exception
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37637, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString, enImportacionCampo.FormatImportacionCampo}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End Try
                                    End If

                                Case enImportacionCampoTipo.Long

                                    If bResultValidacion Then
                                        If Not IsNumeric(strLine) Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37635, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If
                                    If bResultValidacion Then
                                        ' Long fields follow the same parse steps and value limit
                                        ' as Integer fields, using Long.TryParse.
                                        If Not Long.TryParse(strLine, lValor) Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37635, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If
                                    If bResultValidacion Then
                                        If enImportacionCampo.LongitudMaximaImportacionCampo > 0 And lValor > enImportacionCampo.LongitudMaximaImportacionCampo Then
                                            strErrMsj += "- " + SoporteDeIdiomas.TomarTextoConArgs(37636, {strLine, iNoCampo.ToString, (iNoFila + 2).ToString, enImportacionCampo.LongitudMaximaImportacionCampo.ToString()}) + System.Environment.NewLine
                                            bResult = False
                                            bResultValidacion = False
                                        End If
                                    End If
                            End Select
                        End If
                        iNoCampo += 1
                    Next
                End If
                iNoFila += 1
            Next
            ' The closing text is appended whether or not errors were found; Validar shows the
            ' message only when the result is False.
            strErrMsj += System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(37631)
        Catch ex As Exception
            ' An unexpected error shows the messages collected so far plus the text from
            ' ObtenerUltimoInnerExptionMsj in a modal message of its own.
            strErrMsj2 = vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37638) + ": " + strErrMsj + strErrMsj2, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
        End Try

        Return bResult
    End Function

#End Region

#Region "Aceptar"

    ''' <summary>
    ''' Runs the import for the selected type, using the rows and column order left by Validar. On
    ''' success, the current application, type, separator, folder and filter are saved as defaults.
    ''' A type id outside enImportacionTipo imports nothing but still saves the defaults. Exceptions
    ''' not handled inside the import paths end here with a message.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bResult As Boolean = True
        Dim strErrMsg As String = String.Empty
        Try
            If bResult Then
                Select Case cboTipo.SelectedItem.ItemID

                    Case enImportacionTipo.ControlGesClientesYProveedores
                        bResult = ImportarControlGesClientesYProveedores()
                    Case enImportacionTipo.ControlGetApuntes
                        bResult = ImportarControlGesApuntes()
                End Select
            End If
            If bResult = True Then
                ManejarSalvarConfigSistema()
            End If
        Catch ex As Exception
            strErrMsg = vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(37643, strErrMsg), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
        End Try


        Return bResult

    End Function

    ''' <summary>
    ''' Writes the five defaults in one transaction, so they are saved together or not at all. A
    ''' failure is rolled back and shown, but it does not change Aceptar's result. The folder is
    ''' taken from the path in txtArchivo, and the file dialog reads it back the next time the path
    ''' box is empty.
    ''' </summary>
    Private Sub ManejarSalvarConfigSistema()
        Dim trans As Transaction = Nothing
        trans = New Transaction(IsolationLevel.ReadCommitted, "EditarConfigSistemaImportacion")


        Try
            SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.mtImportacionAplicacionDefault, CType(cboAplicacione.SelectedItem.ItemID, String), trans)
            SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.mtImportacionTipoDefault, CType(cboTipo.SelectedItem.ItemID, String), trans)
            SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.mtImportacionSeparadorDefault, CType(cboSeperador.SelectedItem.ItemID, String), trans)

            SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.mtImportacionUltimoArchivoImportacionDirectorio, Path.GetDirectoryName(txtArchivo.Text.Trim), trans)
            SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.mtImportacionUltimoArchivoImportacionFilterIndex, _iUltimoArchivoImportacionFilterIndex.ToString, trans)

            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16006, vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
        Finally
            trans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns the non-blank rows into ImportacionGeneralClienteOProveedor objects, passing the row,
    ''' the column order and the file line number. It then validates them and collects customer and
    ''' supplier entities through ValidarYColectarDatosClientesYProveedores. Only when that returns
    ''' True and at least one entity was collected are they written. The final message gives both
    ''' counts. A cancel from the user returns False, and a failed write shows its own message and
    ''' skips the final one.
    ''' </summary>
    Private Function ImportarControlGesClientesYProveedores() As Boolean
        Dim bResult As Boolean = True
        Dim iFilaEnArchivo As Integer = -1
        Dim lsClienteParaImportar As List(Of ClienteEntity) = Nothing
        Dim lsImportacionClientesProveedores As List(Of ImportacionGeneralClienteOProveedor) = Nothing
        Dim lsFileRow As List(Of String) = Nothing
        Dim lsProveedorParaImportar As List(Of ProveedorEntity) = Nothing
        lsProveedorParaImportar = Nothing
        lsFileRow = Nothing
        iFilaEnArchivo = -1
        Dim strMsjExp As String = String.Empty
        Dim bResultImportacion As Boolean
        Try
            'Primero pasamos los items a la entidad de la base de datos. Algunos están incompletos. Si el campo Nombre está vacío, entonces son incompletos
            'Validamos los datos y los vamos agregando a las listas específicas para importar.
            If Me._lsFileRow.Count > 0 Then
                lsImportacionClientesProveedores = New List(Of ImportacionGeneralClienteOProveedor)
                iFilaEnArchivo = 2
                For Each lsFileRow In _lsFileRow
                    If lsFileRow.Count >= 0 Then
                        If Not (lsFileRow.Count = 1 And lsFileRow(0) = String.Empty) Then
                            lsImportacionClientesProveedores.Add(New ImportacionGeneralClienteOProveedor(lsFileRow, _lsImportacionCampoOrden, iFilaEnArchivo))
                        End If
                    End If

                    iFilaEnArchivo += 1
                Next

                lsClienteParaImportar = New List(Of ClienteEntity)
                lsProveedorParaImportar = New List(Of ProveedorEntity)

                If ValidarYColectarDatosClientesYProveedores(lsImportacionClientesProveedores, lsClienteParaImportar, lsProveedorParaImportar) Then
                    'verificamos si existe algo en las listas , ahora hay que insertarlos en la base de datos
                    bResultImportacion = True
                    ' With both lists empty nothing is written, and the final message reports zero
                    ' of each.
                    If lsClienteParaImportar.Count > 0 Or lsProveedorParaImportar.Count > 0 Then
                        bResultImportacion = ImportarClientesProveedores(lsClienteParaImportar, lsProveedorParaImportar)
                    End If

                    'mensaje final

                    If bResultImportacion Then
                        AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(37639, {lsClienteParaImportar.Count.ToString, lsProveedorParaImportar.Count.ToString}) + strMsjExp, frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, "")    '"La importación de {0}/{1} clientes/proveedores ha finalizado.
                    End If
                Else
                    bResult = False
                End If
            End If
        Catch ex As Exception
            strMsjExp = vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37640) + " " + strMsjExp, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "") 'Ha ocurrido un error al tomar los datos del objeto para la escritura en la base de datos.
            bResult = False
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Sends each row to the customer or supplier check by its type letter, compared
    ''' case-insensitively, and stops at the first cancel. The same five answer flags go to both
    ''' checks by reference. So "yes to all" or "no to all" given for a customer also applies to
    ''' later suppliers, and "OK to all" also silences the unknown-type message. Name, NIF and code
    ''' lists are kept separately for customers and suppliers. Returns False only on cancel.
    ''' </summary>
    Private Function ValidarYColectarDatosClientesYProveedores(ByVal lsClienteProveedor As List(Of ImportacionGeneralClienteOProveedor), ByRef lsClienteParaImportar As List(Of ClienteEntity), ByRef lsProveedorParaImportar As List(Of ProveedorEntity)) As Boolean
        Dim bResult As Boolean = True
        Dim bResultMensaje As Boolean = True
        Dim bResultOK As Boolean = False
        Dim clienteProveedorFila As ImportacionGeneralClienteOProveedor = Nothing
        Dim bResultRechazadoOkATodo As Boolean = False
        Dim bResultImportarSiATodo As Boolean = False
        Dim bResultImportarNoATodo As Boolean = False
        Dim bResultActualizarSiATodo As Boolean = False
        Dim bResultActualizarNoATodo As Boolean = False

        Dim lsClientNombreImportar As List(Of String) = Nothing
        Dim lsClientNifImportar As List(Of String) = Nothing
        Dim lsClientCodigoImportar As List(Of String) = Nothing
        Dim lsProveedorNombreImportar As List(Of String) = Nothing
        Dim lsProveedorNifImportar As List(Of String) = Nothing
        Dim lsProveedorCodigoImportar As List(Of String) = Nothing
        Dim enrespuesta As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim strMsj As String = String.Empty
        Dim strMsgError As String = String.Empty

        lsClientNombreImportar = Nothing
        lsClientNifImportar = Nothing
        lsClientCodigoImportar = Nothing
        lsProveedorNombreImportar = Nothing
        lsProveedorNifImportar = Nothing
        lsProveedorCodigoImportar = Nothing

        lsClienteParaImportar = New List(Of ClienteEntity)
        lsProveedorParaImportar = New List(Of ProveedorEntity)

        lsClientNombreImportar = New List(Of String)
        lsClientNifImportar = New List(Of String)
        lsClientCodigoImportar = New List(Of String)

        lsProveedorNombreImportar = New List(Of String)
        lsProveedorNifImportar = New List(Of String)
        lsProveedorCodigoImportar = New List(Of String)

        bResultRechazadoOkATodo = False
        bResultImportarSiATodo = False
        bResultImportarNoATodo = False
        bResultActualizarSiATodo = False
        bResultActualizarNoATodo = False

        For Each clienteProveedorFila In lsClienteProveedor
            ' Rows with letters other than C or P are skipped. Unless "OK to all" was chosen, the
            ' user is told the line must be handled manually and may cancel the whole import.
            Select Case clienteProveedorFila.Tipo.ToLower
                Case "c"
                    If Not ValidarYColectarDatosCliente(clienteProveedorFila, lsClienteParaImportar, bResultOK, bResultImportarSiATodo, bResultImportarNoATodo, bResultActualizarSiATodo, bResultActualizarNoATodo, lsClientNombreImportar, lsClientNifImportar, lsClientCodigoImportar) Then
                        bResultMensaje = False
                        Exit For
                    End If

                Case "p"
                    If Not ValidarYColectarDatosProveedor(clienteProveedorFila, lsProveedorParaImportar, bResultOK, bResultImportarSiATodo, bResultImportarNoATodo, bResultActualizarSiATodo, bResultActualizarNoATodo, lsProveedorNombreImportar, lsProveedorNifImportar, lsProveedorCodigoImportar) Then
                        bResultMensaje = False
                        Exit For
                    End If
                Case Else
                    If Not bResultOK Then

                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37641, {clienteProveedorFila.Tipo, clienteProveedorFila.NoFila.ToString})    'El tipo de persona '{0}' que aparece en la línea '{1}' del archivo no es 'C' ni 'P'. Esta línea ha de ser tratada manualmente.
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")

                        Select Case enrespuesta
                            Case enResultadoDePantalla.OKATodo
                                bResultOK = True
                            Case enResultadoDePantalla.OK

                            Case enResultadoDePantalla.Cancel
                                bResultMensaje = False
                                Exit For
                        End Select

                    End If

            End Select
        Next

        Return bResultMensaje

    End Function

    ''' <summary>
    ''' Builds or updates one customer from a row and decides whether to import it. A customer found
    ''' by NIF and code gets its name and account replaced but keeps its NIF and code; otherwise a
    ''' new entity takes all four values. A name used in the database by another customer, or
    ''' earlier in this import, rejects the row. For new customers, a NIF or code already in use
    ''' only raises a warning for the user to confirm. Existing customers are confirmed as updates.
    ''' Returns False only when the user cancels.
    ''' </summary>
    Private Function ValidarYColectarDatosCliente(ByVal clienteFila As ImportacionGeneralClienteOProveedor, ByRef lsClienteParaImportar As List(Of ClienteEntity), ByRef bRechazadoOkATodo As Boolean, ByRef bImportarSiATodo As Boolean, ByRef bImportarNoATodo As Boolean, ByRef bActualizarSiATodo As Boolean, ByRef bActualizarNoATodo As Boolean, ByRef lsClientNombreImportar As List(Of String), ByRef lsClientNifImportar As List(Of String), ByRef lsClientCodigoImportar As List(Of String)) As Boolean
        Dim bResult As Boolean = True
        Dim bResultValidacion As Boolean = False
        Dim bResultValidacionNombre As Boolean = False
        Dim bResultValidacionNif As Boolean = False
        Dim bResultValidacionCodigo As Boolean = False
        Dim bResultValidacionumicoValor As Boolean = False
        Dim enClienteParaActuaziar As ClienteEntity = Nothing
        Dim enrespuesta As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim strMsj As String = String.Empty
        Dim strVerifymsg As String = String.Empty
        Dim egpa As AlroVio.EmpresaSeleccionada = Nothing

        enClienteParaActuaziar = Nothing
        bResultValidacionumicoValor = False
        bResultValidacionCodigo = False
        bResultValidacionNif = False
        bResultValidacionNombre = False
        bResult = True


        egpa = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        ' Lookup uses NIF and code together. A row whose pair is not found becomes a new customer
        ' even if one of the two values already exists, and the uniqueness checks below then flag
        ' it.
        enClienteParaActuaziar = SoporteClientes.ObtenerClientePorNifYCodigo(egpa.Empresa.Idempresa, clienteFila.NIF, clienteFila.Codigo)

        If enClienteParaActuaziar Is Nothing Then
            enClienteParaActuaziar = New ClienteEntity
        End If
        'nombre
        If clienteFila.Nombre.Length > 0 Then
            enClienteParaActuaziar.NombreCliente = clienteFila.Nombre
        Else
            enClienteParaActuaziar.NombreCliente = String.Empty
        End If

        'Codigo, Nif Si es un nuevo cliente
        If enClienteParaActuaziar.IsNew Then


            If clienteFila.Codigo.Length > 0 Then

                enClienteParaActuaziar.CodigoCliente = clienteFila.Codigo
            Else
                enClienteParaActuaziar.CodigoCliente = String.Empty
            End If

            If clienteFila.NIF.Length > 0 Then

                enClienteParaActuaziar.Nifcliente = clienteFila.NIF
            Else
                enClienteParaActuaziar.Nifcliente = String.Empty
            End If
        End If


        If clienteFila.Cuenta.Length > 0 Then
            enClienteParaActuaziar.CuentaCliente = clienteFila.Cuenta

        Else
            enClienteParaActuaziar.CuentaCliente = String.Empty

        End If

        ' Customers written by the import are marked as not deleted.
        enClienteParaActuaziar.EsBorradoCliente = False


        ' Notes and usage counters are reset only for new customers; an existing customer keeps
        ' its own.
        If enClienteParaActuaziar.IsNew Then
            enClienteParaActuaziar.NotasCliente = String.Empty
            enClienteParaActuaziar.UltimoUsadoNroApuntesCliente = 0
            enClienteParaActuaziar.UltimoUsadoFrequenciaCliente = 0
        End If

        bResultValidacionumicoValor = True
        bResultValidacion = True
        bResult = True

        ' Start of the message shown if the user has to decide. Problems found below are appended
        ' to it.
        strVerifymsg = SoporteDeIdiomas.TomarTextoConArgs(25603, {enClienteParaActuaziar.NombreCliente}) + System.Environment.NewLine    'Nombre del cliente/proveedor = '{0}'

        'validamos el nombre para clientes nuevos o actualizados
        If enClienteParaActuaziar.NombreCliente.Length > 0 Then


            ' An existing customer passes its own id, so its current name does not count as a
            ' duplicate; new ones pass -1.
            If enClienteParaActuaziar.IsNew Then
                bResultValidacionNombre = SoporteClientes.VerificaClienteNombreUnico(egpa.Empresa.Idempresa, enClienteParaActuaziar.NombreCliente, -1)
            Else
                bResultValidacionNombre = SoporteClientes.VerificaClienteNombreUnico(egpa.Empresa.Idempresa, enClienteParaActuaziar.NombreCliente, enClienteParaActuaziar.Idcliente)
            End If

            ' bResultValidacionCodigo is reused here to mean the name is not yet in this import.
            ' With two new rows of the same name, the first is accepted and recorded, and the
            ' second is rejected here.
            bResultValidacionCodigo = Not lsClientNombreImportar.Contains(enClienteParaActuaziar.NombreCliente)

            ' A duplicate name makes bResult False, which leads to the rejection message below
            ' instead of a confirmation. An empty name skips this check.
            bResult = bResultValidacionNombre And bResultValidacionCodigo

            If Not bResultValidacionNombre Or Not bResultValidacionCodigo Then
                bResultValidacion = False
                strVerifymsg += System.Environment.NewLine + SoporteDeIdiomas.TomarTextoConArgs(45608, {enClienteParaActuaziar.NombreCliente})    'El nombre '{0}' no es unico 
                ' The suffix tells where the duplicate was found: in both the database and the
                ' import, only in the database, or only in the import.
                If Not bResultValidacionNombre And Not bResultValidacionCodigo Then
                    strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45609)    'está dos veces en la base de datos y la lista de importación
                ElseIf Not bResultValidacionNombre Then
                    strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45610)    'está en la base de datos
                ElseIf Not bResultValidacionCodigo Then
                    strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45611)    'está en la lista de clientes/proveedores a importar
                End If

            End If

        End If

        'Validamos el Nif y el Código para clientes nuevos
        If bResult Then
            If enClienteParaActuaziar.IsNew Then

                'Validamos el Nif
                If enClienteParaActuaziar.Nifcliente.Length > 0 Then
                    ' NIF and code are checked only for new customers, passing -1 since no id
                    ' exists yet, against both the database and earlier rows of this import.
                    ' Unlike the name, a conflict here only sets bResultValidacion False, which
                    ' asks for confirmation.
                    bResultValidacionNif = SoporteClientes.VerificaClienteNIFUnico(egpa.Empresa.Idempresa, enClienteParaActuaziar.Nifcliente, -1)
                    bResultValidacionCodigo = Not lsClientNifImportar.Contains(enClienteParaActuaziar.Nifcliente)

                    If Not bResultValidacionNif Or Not bResultValidacionCodigo Then
                        bResultValidacion = False
                        strVerifymsg += System.Environment.NewLine + SoporteDeIdiomas.TomarTextoConArgs(45612, {enClienteParaActuaziar.Nifcliente})    'El nif '{0}' ya existe para otro cliente/proveedor
                        If Not bResultValidacionNif And Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45609)   'está dos veces en la base de datos y la lista de importación
                        ElseIf Not bResultValidacionNif Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45610)
                        ElseIf Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45611)

                        End If
                    End If
                End If

                'Validamos el código
                If enClienteParaActuaziar.CodigoCliente.Length > 0 Then
                    ' The same pair of flags is reused for the code: code unique in the database,
                    ' and code not yet in this import.
                    bResultValidacionNif = SoporteClientes.VerificaClienteCodigoUnico(egpa.Empresa.Idempresa, enClienteParaActuaziar.CodigoCliente, -1)
                    bResultValidacionCodigo = Not lsClientCodigoImportar.Contains(enClienteParaActuaziar.CodigoCliente)
                    If Not bResultValidacionNif Or Not bResultValidacionCodigo Then
                        bResultValidacion = False
                        strVerifymsg += System.Environment.NewLine + SoporteDeIdiomas.TomarTextoConArgs(45613, {enClienteParaActuaziar.CodigoCliente})    'El código '{0}' ya existe para otro cliente/proveedor
                        If Not bResultValidacionNif And Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45609)    'está dos veces en la base de datos y la lista de importación
                        ElseIf Not bResultValidacionNif Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45610)
                        ElseIf Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45611)

                        End If

                    End If
                End If

                'Si no estoy a la opcion de importar a todo Sí, ni a la opción de importar a todo NO, 
                If Not bResultValidacion And Not bImportarSiATodo Then

                    ' After "no to all", a new customer with a NIF or code conflict is skipped
                    ' without asking. Otherwise the user is asked, unless "yes to all" was chosen.
                    ' "Yes" imports it despite the conflict, "no" skips it and "cancel" stops the
                    ' whole import. A new customer without conflicts is added without asking.
                    If bImportarNoATodo Then
                        bResultValidacionumicoValor = False
                    Else
                        strVerifymsg = strVerifymsg + System.Environment.NewLine + System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(25604)    'Se va a incluir el cliente/proveedor en la base de datos. ¿Está seguro?
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strVerifymsg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiATodoSiNoNoATodoCancelar, "")

                        Select Case enrespuesta
                            Case enResultadoDePantalla.SiATodo
                                bImportarSiATodo = True
                            Case enResultadoDePantalla.Si

                            Case enResultadoDePantalla.No
                                bResultValidacionumicoValor = False
                            Case enResultadoDePantalla.NoATodo
                                bResultValidacionumicoValor = False
                                bImportarNoATodo = True
                            Case enResultadoDePantalla.Cancel
                                Return False
                        End Select

                    End If

                End If
            ElseIf Not bActualizarSiATodo Then
                'Si está en actualizar
                If bActualizarNoATodo Then
                    ' After "no to all" for updates, existing customers are skipped without
                    ' asking. Update answers and insert answers are kept in separate flags.
                    bResultValidacionumicoValor = False
                Else
                    ' Every other existing customer is confirmed as an update, unless "yes to all"
                    ' was chosen for updates.
                    strVerifymsg = SoporteDeIdiomas.TomarTextoConArgs(37660, {enClienteParaActuaziar.NombreCliente})    'se va a editar el cliente/proveedor con nombre '{0}'
                    strVerifymsg = strVerifymsg + System.Environment.NewLine + System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(37661)    '¿Está seguro?
                    enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strVerifymsg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiATodoSiNoNoATodoCancelar, "")

                    Select Case enrespuesta
                        Case enResultadoDePantalla.SiATodo
                            bActualizarSiATodo = True
                        Case enResultadoDePantalla.Si

                        Case enResultadoDePantalla.No
                            bResultValidacionumicoValor = False
                        Case enResultadoDePantalla.NoATodo
                            bResultValidacionumicoValor = False
                            bActualizarNoATodo = True
                        Case enResultadoDePantalla.Cancel
                            Return False
                    End Select

                End If

            End If
            'Si le hemos dado Sí, SíaTodo, No, NoaTodo
            If bResultValidacionumicoValor Then
                ' Accepted customers are queued, and their name, NIF and code are recorded so
                ' later rows can be checked against them. Empty values are recorded too, but the
                ' checks above run only for non-empty values.
                lsClienteParaImportar.Add(enClienteParaActuaziar)
                If Not lsClientNombreImportar.Contains(enClienteParaActuaziar.NombreCliente) Then
                    lsClientNombreImportar.Add(enClienteParaActuaziar.NombreCliente)
                End If
                If Not lsClientNifImportar.Contains(enClienteParaActuaziar.Nifcliente) Then
                    lsClientNifImportar.Add(enClienteParaActuaziar.Nifcliente)
                End If
                If Not lsClientCodigoImportar.Contains(enClienteParaActuaziar.CodigoCliente) Then
                    lsClientCodigoImportar.Add(enClienteParaActuaziar.CodigoCliente)
                End If

            End If
        Else
            ' A rejected row is reported unless "OK to all" was chosen. "OK" moves on and "cancel"
            ' stops the whole import.
            If Not bRechazadoOkATodo Then
                strVerifymsg = strVerifymsg + System.Environment.NewLine + System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(25607)    '"El registro no ha pasado las condiciones para la inserción."
                enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strVerifymsg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")

                Select Case enrespuesta
                    Case enResultadoDePantalla.OKATodo
                        bRechazadoOkATodo = True
                    Case enResultadoDePantalla.OK

                    Case enResultadoDePantalla.Cancel
                        Return False
                End Select

            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Applies the same rules as ValidarYColectarDatosCliente to suppliers through
    ''' SoporteProveedores. The supplier is looked up by NIF and code, name and account are replaced
    ''' on updates, duplicate names are rejected, and NIF or code conflicts on new suppliers are
    ''' confirmed. Updates are confirmed as well, and the answer flags are shared by reference with
    ''' the customer check. Returns False only when the user cancels.
    ''' </summary>
    Private Function ValidarYColectarDatosProveedor(ByVal proveedorFila As ImportacionGeneralClienteOProveedor, ByRef lsProveedorParaImportar As List(Of ProveedorEntity), ByRef bRechazadoOkATodo As Boolean, ByRef bImportarSiATodo As Boolean, ByRef bImportarNoATodo As Boolean, ByRef bActualizarSiATodo As Boolean, ByRef bActualizarNoATodo As Boolean, ByRef lsProveedorNombreImportar As List(Of String), ByRef lsProveedorNifImportar As List(Of String), ByRef lsProveedorCodigoImportar As List(Of String)) As Boolean

        Dim egpa As AlroVio.EmpresaSeleccionada = Nothing
        Dim enProveedorParaImportarActualizar As ProveedorEntity = Nothing
        Dim bResultValidacion As Boolean = False
        Dim bResultValidacionCodigo As Boolean = False
        Dim bResultValidacionNif As Boolean = False
        Dim bResultValidacionNombre As Boolean = False
        Dim bResult As Boolean = False
        Dim bResultValidacionNumericoValor As Boolean = False
        Dim enrespuesta As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim strMsj As String = String.Empty
        Dim strVerifymsg As String = String.Empty
        enProveedorParaImportarActualizar = Nothing
        bResultValidacionNumericoValor = False
        bResultValidacionCodigo = False
        bResultValidacionNif = False
        bResultValidacionNombre = False
        bResult = True
        egpa = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        'Recuperamos el proveedor de código y NIF de la base de datos
        enProveedorParaImportarActualizar = SoporteProveedores.ObtenerProveedorPorNifYCodigo(egpa.Empresa.Idempresa, proveedorFila.NIF, proveedorFila.Codigo)

        'Si el proveedor no existe, creamos la entidad.
        If enProveedorParaImportarActualizar Is Nothing Then
            enProveedorParaImportarActualizar = New ProveedorEntity
        End If

        'Asignamos los valores.
        If proveedorFila.Nombre.Length > 0 Then
            enProveedorParaImportarActualizar.NombreProveedor = proveedorFila.Nombre
        Else
            enProveedorParaImportarActualizar.NombreProveedor = String.Empty
        End If

        'Codigo, Nif Si es un nuevo proveedor
        If enProveedorParaImportarActualizar.IsNew Then
            If proveedorFila.Codigo.Length > 0 Then
                enProveedorParaImportarActualizar.CodigoProveedor = proveedorFila.Codigo
            Else
                enProveedorParaImportarActualizar.CodigoProveedor = String.Empty
            End If
            If proveedorFila.NIF.Length > 0 Then
                enProveedorParaImportarActualizar.Nifproveedor = proveedorFila.NIF
            Else
                enProveedorParaImportarActualizar.Nifproveedor = String.Empty
            End If
        End If

        If proveedorFila.Cuenta.Length > 0 Then
            enProveedorParaImportarActualizar.CuentaProveedor = proveedorFila.Cuenta
        Else
            enProveedorParaImportarActualizar.CuentaProveedor = String.Empty
        End If
        ' Suppliers written by the import are marked as not deleted. Notes and counters below are
        ' reset only for new ones.
        enProveedorParaImportarActualizar.EsBorradoProveedor = False


        If enProveedorParaImportarActualizar.IsNew Then
            enProveedorParaImportarActualizar.NotasProveedor = String.Empty
            enProveedorParaImportarActualizar.UltimoUsadoNroApuntesProveedor = 0
            enProveedorParaImportarActualizar.UltimoUsadoFrequenciaProveedor = 0
        End If

        bResultValidacionNumericoValor = True
        bResultValidacion = True
        bResult = True

        strVerifymsg = SoporteDeIdiomas.TomarTextoConArgs(63602, {enProveedorParaImportarActualizar.NombreProveedor}) + System.Environment.NewLine    'Nombre del proveedor = '{0}'

        'validamos el nombre para clientes nuevos o actualizados
        If enProveedorParaImportarActualizar.NombreProveedor.Length > 0 Then

            If enProveedorParaImportarActualizar.IsNew Then
                ' An existing supplier passes its own id, so its current name is not taken as a
                ' duplicate.
                bResultValidacionNombre = SoporteProveedores.VerificaProveedorNombreUnico(egpa.Empresa.Idempresa, enProveedorParaImportarActualizar.NombreProveedor, -1)
            Else

                bResultValidacionNombre = SoporteProveedores.VerificaProveedorNombreUnico(egpa.Empresa.Idempresa, enProveedorParaImportarActualizar.NombreProveedor, enProveedorParaImportarActualizar.Idproveedor)
            End If
            bResultValidacionCodigo = True
            ' As for customers, this flag here means the name is not yet used by an earlier
            ' supplier row of this import.
            bResultValidacionCodigo = Not lsProveedorNombreImportar.Contains(enProveedorParaImportarActualizar.NombreProveedor)

            ' A duplicate name sends the row to the rejection message rather than to a
            ' confirmation.
            bResult = bResultValidacionNombre And bResultValidacionCodigo
            If Not bResult Then
                bResultValidacion = False
                strVerifymsg += System.Environment.NewLine + SoporteDeIdiomas.TomarTextoConArgs(45608, {enProveedorParaImportarActualizar.NombreProveedor})    'El nombre '{0}' no es unico 
                If Not bResultValidacionNombre And Not bResultValidacionCodigo Then
                    strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45609)    'está dos veces en la base de datos y la lista de importación
                ElseIf Not bResultValidacionNombre Then
                    strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45610)    'está en la base de datos
                ElseIf Not bResultValidacionCodigo Then
                    strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45611)    'está en la lista de clientes/proveedores a importar
                End If
            End If

        End If

        'Validamos el Nif y el Código para clientes nuevos
        If bResult Then
            If enProveedorParaImportarActualizar.IsNew Then

                'Validamos el Nif
                If enProveedorParaImportarActualizar.Nifproveedor.Length > 0 Then
                    ' NIF and code conflicts of a new supplier are checked against the database
                    ' and earlier supplier rows, and they only lead to a confirmation.
                    bResultValidacionNif = SoporteProveedores.VerificaProveedorNIFUnico(egpa.Empresa.Idempresa, enProveedorParaImportarActualizar.Nifproveedor, -1)
                    bResultValidacionCodigo = Not lsProveedorNifImportar.Contains(enProveedorParaImportarActualizar.Nifproveedor)
                    If Not bResultValidacionNif Or Not bResultValidacionCodigo Then
                        bResultValidacion = False
                        strVerifymsg += System.Environment.NewLine + SoporteDeIdiomas.TomarTextoConArgs(45612, {enProveedorParaImportarActualizar.Nifproveedor})    'El nif '{0}' ya existe para otro cliente/proveedor
                        If Not bResultValidacionNif And Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45609)    'está dos veces en la base de datos y la lista de importación
                        ElseIf Not bResultValidacionNif Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45610)
                        ElseIf Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45611)

                        End If
                    End If
                End If

                'Validamos el código
                If enProveedorParaImportarActualizar.CodigoProveedor.Length > 0 Then
                    bResultValidacionNif = SoporteProveedores.VerificaProveedorCodigoUnico(egpa.Empresa.Idempresa, enProveedorParaImportarActualizar.CodigoProveedor, -1)
                    bResultValidacionCodigo = Not lsProveedorCodigoImportar.Contains(enProveedorParaImportarActualizar.CodigoProveedor)

                    If Not bResultValidacionNif Or Not bResultValidacionCodigo Then
                        bResultValidacion = False
                        strVerifymsg += System.Environment.NewLine + SoporteDeIdiomas.TomarTextoConArgs(45613, {enProveedorParaImportarActualizar.CodigoProveedor})    'El código '{0}' ya existe para otro cliente/proveedor
                        If Not bResultValidacionNif And Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45609)    'está dos veces en la base de datos y la lista de importación
                        ElseIf Not bResultValidacionNif Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45610)
                        ElseIf Not bResultValidacionCodigo Then
                            strVerifymsg += " " + SoporteDeIdiomas.TomarTexto(45611)

                        End If

                    End If
                End If

                'Si no estoy a la opcion de importar a todo Sí, ni a la opción de importar a todo NO, 
                If Not bResultValidacion And Not bImportarSiATodo Then

                    ' After "no to all", a conflicting new supplier is skipped silently. These
                    ' flags are the same variables used for customers, so an answer given for
                    ' either applies to both.
                    If bImportarNoATodo Then
                        bResultValidacionNumericoValor = False
                    Else
                        strVerifymsg = strVerifymsg + System.Environment.NewLine + System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(63603)    'Se va a incluir el cliente/proveedor en la base de datos. ¿Está seguro?
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strVerifymsg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiATodoSiNoNoATodoCancelar, "")

                        Select Case enrespuesta
                            Case enResultadoDePantalla.SiATodo
                                bImportarSiATodo = True
                            Case enResultadoDePantalla.Si

                            Case enResultadoDePantalla.No
                                bResultValidacionNumericoValor = False
                            Case enResultadoDePantalla.NoATodo
                                bResultValidacionNumericoValor = False
                                bImportarNoATodo = True
                            Case enResultadoDePantalla.Cancel
                                Return False
                        End Select

                    End If
                End If
            ElseIf Not bActualizarSiATodo Then

                ' Existing suppliers are skipped after "no to all" for updates; otherwise they are
                ' confirmed as updates unless "yes to all" was given.
                If bActualizarNoATodo Then
                    bResultValidacionNumericoValor = False
                Else
                    strVerifymsg = SoporteDeIdiomas.TomarTextoConArgs(37662, {enProveedorParaImportarActualizar.NombreProveedor})    'se va a editar el cliente/proveedor con nombre '{0}'
                    strVerifymsg = strVerifymsg + System.Environment.NewLine + System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(37663)    '¿Está seguro?
                    enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strVerifymsg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiATodoSiNoNoATodoCancelar, "")

                    Select Case enrespuesta
                        Case enResultadoDePantalla.SiATodo
                            bActualizarSiATodo = True
                        Case enResultadoDePantalla.Si

                        Case enResultadoDePantalla.No
                            bResultValidacionNumericoValor = False
                        Case enResultadoDePantalla.NoATodo
                            bResultValidacionNumericoValor = False
                            bActualizarNoATodo = True
                        Case enResultadoDePantalla.Cancel
                            Return False
                    End Select


                End If
            End If

            ' Accepted suppliers are queued, and their values are recorded for the duplicate
            ' checks on later rows.
            If bResultValidacionNumericoValor Then
                lsProveedorParaImportar.Add(enProveedorParaImportarActualizar)
                If Not lsProveedorNombreImportar.Contains(enProveedorParaImportarActualizar.NombreProveedor) Then
                    lsProveedorNombreImportar.Add(enProveedorParaImportarActualizar.NombreProveedor)
                End If
                If Not lsProveedorNifImportar.Contains(enProveedorParaImportarActualizar.Nifproveedor) Then
                    lsProveedorNifImportar.Add(enProveedorParaImportarActualizar.Nifproveedor)
                End If
                If Not lsProveedorCodigoImportar.Contains(enProveedorParaImportarActualizar.CodigoProveedor) Then
                    lsProveedorCodigoImportar.Add(enProveedorParaImportarActualizar.CodigoProveedor)
                End If
            End If
        Else
            ' Rejected supplier rows are reported unless "OK to all" was chosen; "cancel" stops
            ' the import.
            If Not bRechazadoOkATodo Then
                strVerifymsg = strVerifymsg + System.Environment.NewLine + System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(63607)    '"El registro no ha pasado las condiciones para la inserción."
                enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strVerifymsg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")

                Select Case enrespuesta
                    Case enResultadoDePantalla.OKATodo
                        bRechazadoOkATodo = True
                    Case enResultadoDePantalla.OK

                    Case enResultadoDePantalla.Cancel
                        Return False
                End Select

            End If
        End If

        Return True

    End Function


    ''' <summary>
    ''' Writes the queued customers and suppliers in one transaction, after an import history record
    ''' whose id is stored in each entity's IdImpExt. Each new entity gets an empty user-field value
    ''' for every user field defined for the company before it is added. Existing ones are edited
    ''' and their ids remembered to label the change log. When the company logs customer and
    ''' supplier changes, one entry per entity is written in the same transaction. Any error rolls
    ''' everything back, shows a message and returns False.
    ''' </summary>
    Private Function ImportarClientesProveedores(ByVal lsClienteParaImportar As List(Of ClienteEntity), ByVal lsProveedorParaImportar As List(Of ProveedorEntity)) As Boolean
        Dim bResult As Boolean = True
        Dim colUsuarioCamposClienteMaster As UsuarioCamposClienteMasterCollection = Nothing
        Dim colUsuarioCamposProveedorMaster As UsuarioCamposProveedorMasterCollection = Nothing
        Dim enUsuarioCamposClienteMaster As UsuarioCamposClienteMasterEntity = Nothing
        Dim enUsuarioCamposClienteMasterCliente As UsuarioCamposClienteMasterClienteEntity = Nothing
        Dim enUsuarioCamposProveedorMaster As UsuarioCamposProveedorMasterEntity = Nothing
        Dim enUsuarioCamposProveedorMasterProveedor As UsuarioCamposProveedorMasterProveedorEntity = Nothing
        Dim enCliente As ClienteEntity = Nothing
        Dim enProveedor As ProveedorEntity = Nothing

        Dim iEmpresaId As Integer = -1
        Dim iImportacionId As Integer = -1
        Dim strMsgExp As String = String.Empty
        Dim egpa As AlroVio.EmpresaSeleccionada = Nothing
        Dim trans As Transaction = Nothing
        Dim strErrMsg As String = String.Empty
        Dim lsClientesParaActualizar As List(Of Integer) = Nothing
        Dim lsProveedoresParaActualizar As List(Of Integer) = Nothing
        Dim changeLogSB As System.Text.StringBuilder = Nothing

        colUsuarioCamposClienteMaster = Nothing
        colUsuarioCamposProveedorMaster = Nothing
        enUsuarioCamposClienteMaster = Nothing
        enUsuarioCamposClienteMasterCliente = Nothing
        enUsuarioCamposProveedorMaster = Nothing
        enUsuarioCamposProveedorMasterProveedor = Nothing

        lsClientesParaActualizar = Nothing
        lsProveedoresParaActualizar = Nothing
        strMsgExp = String.Empty
        egpa = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        lsClientesParaActualizar = New List(Of Integer)
        lsProveedoresParaActualizar = New List(Of Integer)

        Try
            ' User-field definitions are read once, before the transaction starts, for all
            ' entities.
            colUsuarioCamposClienteMaster = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(egpa.Empresa.Idempresa, False)
            colUsuarioCamposProveedorMaster = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(egpa.Empresa.Idempresa, False)


            trans = New Transaction(IsolationLevel.ReadCommitted, "ImportarClientesYProveedores")
            ' The history record is created inside the transaction, so it is rolled back with the
            ' rest if any write fails.
            iImportacionId = SalvarImportacion(trans)
            For Each enCliente In lsClienteParaImportar
                enCliente.IdImpExt = iImportacionId
                If enCliente.IsNew Then
                    For Each enUsuarioCamposClienteMaster In colUsuarioCamposClienteMaster
                        ' Each new customer receives one row per defined user field, all with
                        ' empty values.
                        enUsuarioCamposClienteMasterCliente = enCliente.GetMultiUsuarioCamposClienteMasterCliente(False).AddNew
                        enUsuarioCamposClienteMasterCliente.IdusuarioCamposClienteMaster = enUsuarioCamposClienteMaster.IdusuarioCamposClienteMaster
                        enUsuarioCamposClienteMasterCliente.ValorUsuarioCamposClienteMasterCliente = String.Empty
                    Next

                    SoporteClientes.AgregarCliente(egpa.Empresa.Idempresa, enCliente, trans)

                Else
                    SoporteClientes.EditarCliente(enCliente, False, trans)
                    ' Ids of edited customers are kept so the log below can tell updates from
                    ' inserts.
                    lsClientesParaActualizar.Add(enCliente.Idcliente)

                End If
            Next

            For Each enProveedor In lsProveedorParaImportar
                enProveedor.IdImpExt = iImportacionId
                If enProveedor.IsNew Then
                    For Each enUsuarioCamposProveedorMaster In colUsuarioCamposProveedorMaster
                        enUsuarioCamposProveedorMasterProveedor = enProveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False).AddNew
                        enUsuarioCamposProveedorMasterProveedor.IdusuarioCamposProveedorMaster = enUsuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster
                        enUsuarioCamposProveedorMasterProveedor.ValorUsuarioCamposProveedorMasterProveedor = String.Empty

                    Next
                    SoporteProveedores.AgregarProveedor(egpa.Empresa.Idempresa, enProveedor, trans)

                Else
                    SoporteProveedores.EditarProveedor(enProveedor, False, trans)
                    lsProveedoresParaActualizar.Add(enProveedor.Idproveedor)

                End If
            Next
            'Todo  OK

            If egpa.ParametroLogsDeClientesYProveedores Then


                ' Log entries are written after all customers and suppliers are saved. The log
                ' text is built from placeholders "##**n**##" with n replaced by a text id, so
                ' 12015 gives "##**12015**##", each followed by the value in brackets.
                For Each enCliente In lsClienteParaImportar
                    changeLogSB = New System.Text.StringBuilder

                    If lsClientesParaActualizar.Contains(enCliente.Idcliente) Then
                        changeLogSB.Append("##**n**##".Replace("n", (37644).ToString) + ". ")    'Actualizar
                    Else
                        changeLogSB.Append("##**n**##".Replace("n", (37642).ToString) + ". ")

                    End If
                    changeLogSB.Append("##**n**##".Replace("n", (12015).ToString) + " [" + enCliente.NombreCliente + "]")    '"Nombre"
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (10016).ToString) + " [" + enCliente.Nifcliente + "]") 'Nif
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12008).ToString) + " [" + enCliente.CodigoCliente + "]") 'código
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12028).ToString) + " [" + enCliente.CuentaCliente + "]") 'Cta. Ctbl
                    If lsClientesParaActualizar.Contains(enCliente.Idcliente) Then
                        ' Logged as an update when the id was recorded while editing, otherwise as
                        ' an insert.
                        SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, enCliente.Idcliente, enDBChangeLogArea.ClienteImportado, enDBChangeLogAccionTipo.ImportarActualizar, changeLogSB.ToString, trans)
                    Else
                        SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, enCliente.Idcliente, enDBChangeLogArea.ClienteImportado, enDBChangeLogAccionTipo.ImportarAgregar, changeLogSB.ToString, trans)

                    End If
                Next

                ' Suppliers are logged the same way, under their own area, using the ids recorded
                ' while editing.
                For Each enProveedor In lsProveedorParaImportar
                    changeLogSB = New System.Text.StringBuilder
                    If lsProveedoresParaActualizar.Contains(enProveedor.Idproveedor) Then
                        changeLogSB.Append("##**n**##".Replace("n", (37644).ToString) + ". ")    'Actualizar
                    Else
                        changeLogSB.Append("##**n**##".Replace("n", (37642).ToString) + ". ")

                    End If
                    changeLogSB.Append("##**n**##".Replace("n", (12015).ToString) + " [" + enProveedor.NombreProveedor + "]")    '"Nombre"
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (10016).ToString) + " [" + enProveedor.Nifproveedor + "]") 'Nif
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12008).ToString) + " [" + enProveedor.CodigoProveedor + "]") 'código
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12028).ToString) + " [" + enProveedor.CuentaProveedor + "]") 'Cta. Ctbl
                    If lsProveedoresParaActualizar.Contains(enProveedor.Idproveedor) Then
                        SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, enProveedor.Idproveedor, enDBChangeLogArea.ProveedorImportado, enDBChangeLogAccionTipo.ImportarActualizar, changeLogSB.ToString, trans)
                    Else
                        SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, enProveedor.Idproveedor, enDBChangeLogArea.ProveedorImportado, enDBChangeLogAccionTipo.ImportarAgregar, changeLogSB.ToString, trans)

                    End If
                Next

            End If
            ' Commits only after all writes and logs; the Finally disposes the transaction whether
            ' it committed or rolled back.
            trans.Commit()
        Catch ex As Exception
            If Not trans Is Nothing Then
                trans.Rollback()
            End If
            strMsgExp = vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37640) + strMsgExp, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
            bResult = False
        Finally
            If Not trans Is Nothing Then
                trans.Dispose()
            End If


        End Try

        Return bResult

    End Function

#End Region

#Region "Importar Apuntes"
    ''' <summary>
    ''' Entries path. It turns the non-blank rows into ImportacionApunte objects, passing the row,
    ''' the column order and the file line number. It validates them and collects entities through
    ''' ValidarYColectarDatosApuntes, and writes them with ImportarApuntes when any were accepted.
    ''' The final message gives the number of entries. A cancel during validation or a failed write
    ''' returns False.
    ''' </summary>
    Private Function ImportarControlGesApuntes() As Boolean
        Dim bResult As Boolean = True
        Dim dicApunteFechaParaActualizar As Dictionary(Of Integer, DateTime) = Nothing
        Dim dicEntidadParaActualizar As Dictionary(Of String, EntidadEntity) = Nothing
        Dim iFilaEnArchivo As Integer = -1
        Dim lsApunteImportar As List(Of ImportacionApunte) = Nothing
        Dim lsApunteParaImportar As List(Of ApunteEntity) = Nothing
        Dim lsFileRow As List(Of String) = Nothing
        lsApunteParaImportar = Nothing
        lsFileRow = Nothing
        iFilaEnArchivo = -1
        Dim strMsjExp As String = String.Empty
        Try
            'Primero pasamos los items a la entidad de la base de datos. Algunos están incompletos. Si la fecha el cero, entonces son incompletos
            'Validamos los datos y los vamos agregando a las listas específicas para importar.
            If Me._lsFileRow.Count > 0 Then
                lsApunteImportar = New List(Of ImportacionApunte)
                iFilaEnArchivo = 2
                For Each lsFileRow In _lsFileRow
                    If lsFileRow.Count >= 0 Then
                        If Not (lsFileRow.Count = 1 And lsFileRow(0) = String.Empty) Then
                            lsApunteImportar.Add(New ImportacionApunte(lsFileRow, _lsImportacionCampoOrden, iFilaEnArchivo))

                        End If
                    End If

                    iFilaEnArchivo += 1
                Next

                ' Three outputs are filled by the collection step: the entries to write, the
                ' original dates of existing entries that will be updated, and existing entities
                ' whose start date must move earlier. That step also rebuilds
                ' _dicImportacionEntidad with the entities to create.
                lsApunteParaImportar = New List(Of ApunteEntity)
                dicApunteFechaParaActualizar = New Dictionary(Of Integer, DateTime)
                dicEntidadParaActualizar = New Dictionary(Of String, EntidadEntity)

                'verificamos si existe algo en las listas , ahora hay que insertarlos en la base de datos
                If ValidarYColectarDatosApuntes(lsApunteImportar, lsApunteParaImportar, dicApunteFechaParaActualizar, dicEntidadParaActualizar) Then
                    bResult = True
                    'Realizamos los cambios en la BD
                    If bResult = True And lsApunteParaImportar.Count > 0 Then
                        bResult = ImportarApuntes(lsApunteParaImportar, dicApunteFechaParaActualizar, dicEntidadParaActualizar)

                    End If

                    'mensaje final

                    If bResult Then
                        AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(37647, {lsApunteParaImportar.Count.ToString}), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, "")    '"La importación de {0} /apuntes ha finalizado."
                    End If

                Else
                    bResult = False
                End If

            End If
        Catch ex As Exception
            strMsjExp = vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37648) + strMsjExp, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
            bResult = False
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Validates each ImportacionApunte in turn and builds the ApunteEntity to write. The checks
    ''' run in order: entry type and its customer or supplier code, match with an existing entry by
    ''' invoice number, status, destination entity, amount, and date within the allowed range. Last
    ''' comes confirmation to update existing entries. The first failing check rejects the row, and
    ''' unless "OK to all" was chosen the user is told and may cancel, which returns False. Accepted
    ''' rows get date, concept, invoice and invoice date and are queued.
    ''' </summary>
    Private Function ValidarYColectarDatosApuntes(ByVal lsApunte As List(Of ImportacionApunte), ByRef lsApunteParaImportar As List(Of ApunteEntity), ByRef dicApunteFechaParaActualizar As Dictionary(Of Integer, DateTime), ByRef dicEntidadParaActualizar As Dictionary(Of String, EntidadEntity)) As Boolean
        Dim bResult As Boolean = True
        Dim bResultValidacionClienteOProveedor As Boolean = False
        Dim bResultValidacionEntidad As Boolean = False
        Dim bResultValidacionExisteEntidadEnDB As Boolean = False
        Dim bResultValidacionEstatus As Boolean = False
        Dim bResultValidacionImporte As Boolean = False
        Dim bResultValidacion As Boolean = False
        Dim bResultValidacionFechaFac As Boolean = False


        Dim bResultValidacionMenorPeriodoActual As Boolean = False
        Dim bResultValidacionMayorPeriodoActual As Boolean = False
        Dim bResultApunteTipoDestino As Boolean = False
        Dim bResultImportarActualizar As Boolean = False
        Dim bResultEstadoApunte As Boolean = False
        Dim bResultOkATodo As Boolean = False
        Dim bResultConcepto As Boolean = False
        Dim bResultMultiplesConceptos As Boolean = False
        Dim enApunteParaImportar As ApunteEntity = Nothing
        Dim lsEntidad As Dictionary(Of String, EntidadEntity) = Nothing
        Dim FechaPrimerDiaActualPeriodo As DateTime
        Dim FechaUltimoDiaActualPeriodo As DateTime
        Dim egpa As AlroVio.EmpresaSeleccionada = Nothing
        Dim enEntidadExiste As EntidadEntity = Nothing
        Dim iProveedorIdUnico As Integer = -1
        Dim iClienteIdUnico As Integer = -1
        Dim iIdEntidad As Integer = -1
        Dim enImportacionApunte As ImportacionApunte = Nothing
        Dim enrespuesta As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim enEntidadFueAgregadaPorUnApunte As EntidadEntity = Nothing
        Dim strMsj As String = String.Empty
        Dim bImportesNegativo As Boolean = False
        Dim dtFechaAuxiliar As DateTime
        enEntidadFueAgregadaPorUnApunte = Nothing
        iIdEntidad = -1
        iClienteIdUnico = -1
        iProveedorIdUnico = -1
        strMsj = String.Empty
        bImportesNegativo = False
        bResultValidacionClienteOProveedor = False
        bResultValidacionEntidad = False
        bResultValidacionExisteEntidadEnDB = False
        bResultValidacionEstatus = False
        bResultValidacionImporte = False
        bResultValidacion = False
        bResultValidacionFechaFac = False
        bResultValidacionMenorPeriodoActual = False
        bResultValidacionMayorPeriodoActual = False
        bResultApunteTipoDestino = False
        bResultEstadoApunte = False
        bResultImportarActualizar = False
        bResultOkATodo = False
        bResultConcepto = False
        bResultMultiplesConceptos = False
        lsEntidad = Nothing
        enApunteParaImportar = Nothing
        lsApunteParaImportar = New List(Of ApunteEntity)
        dicApunteFechaParaActualizar = New Dictionary(Of Integer, DateTime)
        lsEntidad = New Dictionary(Of String, EntidadEntity)
        dicEntidadParaActualizar = New Dictionary(Of String, EntidadEntity)
        ' Rebuilt on every validation, so ImportarApuntes sees only the entities from the current
        ' file.
        _dicImportacionEntidad = New Dictionary(Of String, ImportacionEntidad)
        egpa = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        ' The allowed range runs from the start of the company's
        ' FechaPrimerPeriodoPosiblePrimerDia to the end of its FechaUltimoPeriodoPosibleUltimoDia.
        FechaPrimerDiaActualPeriodo = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(egpa.FechaPrimerPeriodoPosiblePrimerDia)
        FechaUltimoDiaActualPeriodo = RalvoNia.CalendarioInfo.ObtenerUltimoDelDia(egpa.FechaUltimoPeriodoPosibleUltimoDia)

        For Each enImportacionApunte In lsApunte
            'Inicio de variables para validar un registro
            iClienteIdUnico = -1
            iIdEntidad = -1
            enEntidadExiste = Nothing
            iProveedorIdUnico = -1
            bResultValidacion = True
            ' A fresh entity for each row; it is replaced below when the row matches an existing
            ' entry.
            enApunteParaImportar = New ApunteEntity

            If bResultValidacion Then

                ' A row whose type is Ninguno is rejected.
                If enImportacionApunte.ApunteTipo = enImportacionApunteTipo.Ninguno Then


                    bResultValidacion = False
                    If bResultOkATodo = False Then
                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37651, {enImportacionApunte.ApunteTipoTexto, enImportacionApunte.NoFila.ToString}) + System.Environment.NewLine    'El tipo del apunte '{0}' que aparece en la posición de la línea '{1}' del archivo no existe.

                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia,
                                                                        frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                        Select Case enrespuesta
                            Case enResultadoDePantalla.OKATodo
                                bResultOkATodo = True
                            Case enResultadoDePantalla.OK

                            Case enResultadoDePantalla.Cancel
                                bResult = False
                                Return False
                        End Select
                    End If

                Else
                    Select Case enImportacionApunte.ApunteTipo
                        Case enImportacionApunteTipo.Factura
                            ' A Factura row must name an existing supplier code, and a Cobro row
                            ' an existing customer code. An id of zero or less means no match was
                            ' found.
                            iProveedorIdUnico = SoporteProveedores.ObtenerProveedorIdPorCodigo(egpa.Empresa.Idempresa, enImportacionApunte.Codigo)
                            If iProveedorIdUnico <= 0 Then
                                bResultValidacion = False
                                If bResultOkATodo = False Then
                                    strMsj = SoporteDeIdiomas.TomarTextoConArgs(37650, {enImportacionApunte.Codigo, enImportacionApunte.NoFila.ToString}) + System.Environment.NewLine   'El codigo de proveedor '{0}' de la posición de la línea '{1}' del archivo no se ha encontrado.

                                    enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia,
                                                                                    frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                                    Select Case enrespuesta
                                        Case enResultadoDePantalla.OKATodo
                                            bResultOkATodo = True
                                        Case enResultadoDePantalla.OK

                                        Case enResultadoDePantalla.Cancel

                                            Return False
                                    End Select
                                End If
                            End If

                        Case enImportacionApunteTipo.Cobro
                            iClienteIdUnico = SoporteClientes.ObtenerClienteIdPorCodigo(egpa.Empresa.Idempresa, enImportacionApunte.Codigo)
                            If iClienteIdUnico <= 0 Then
                                bResultValidacion = False
                                If bResultOkATodo = False Then
                                    strMsj = SoporteDeIdiomas.TomarTextoConArgs(37649, {enImportacionApunte.Codigo, enImportacionApunte.NoFila.ToString}) + System.Environment.NewLine    'El codigo de cliente '{0}' de la posición de la línea '{1}' del archivo no se ha encontrado.

                                    enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia,
                                                                                    frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                                    Select Case enrespuesta
                                        Case enResultadoDePantalla.OKATodo
                                            bResultOkATodo = True
                                        Case enResultadoDePantalla.OK

                                        Case enResultadoDePantalla.Cancel
                                            Return False
                                    End Select
                                End If
                            End If


                    End Select
                End If
            End If
            If bResultValidacion Then
                If Not String.IsNullOrEmpty(enImportacionApunte.NumFac) Then
                    ' With an invoice number, the row is matched to an existing entry of the same
                    ' type, customer or supplier, and invoice. Without one, it always becomes a
                    ' new entry.
                    enApunteParaImportar = SoporteApunte.ObtenerApuntePorTipoYClienteProveedorYFactura(egpa.Empresa.Idempresa, enImportacionApunte.ApunteTipo, iClienteIdUnico, iProveedorIdUnico, enImportacionApunte.NumFac)
                End If


                If enApunteParaImportar Is Nothing Then
                    enApunteParaImportar = New ApunteEntity
                ElseIf enApunteParaImportar.IsNew Then
                    enApunteParaImportar = New ApunteEntity
                Else
                    ' For a matched existing entry, its current date is kept by id, so
                    ' ImportarApuntes can pass it to the period and log the row as an update.
                    dicApunteFechaParaActualizar.Add(enApunteParaImportar.Idapunte, enApunteParaImportar.FechaApunte)
                End If
                enApunteParaImportar.Idempresa = egpa.Empresa.Idempresa
                enApunteParaImportar.IdapunteTipo = enImportacionApunte.ApunteTipo
                If iClienteIdUnico > 0 Then
                    enApunteParaImportar.Idcliente = iClienteIdUnico
                End If
                If iProveedorIdUnico > 0 Then
                    enApunteParaImportar.Idproveedor = iProveedorIdUnico
                End If

            End If
            'Validando que no exista ningún valor incorrecto para los campos requeridos en los apuntes

            'ApunteEstatus
            If bResultValidacion Then
                ' A status of Ninguno rejects the row.
                If enImportacionApunte.ApunteEstatus <> enImportacionApunteEstatus.Ninguno Then
                    enApunteParaImportar.IdapunteEstatus = enImportacionApunte.ApunteEstatus
                Else
                    bResultValidacion = False
                    If bResultOkATodo = False Then
                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37652, {enImportacionApunte.ApunteEstatusTexto, enImportacionApunte.NoFila.ToString}) + System.Environment.NewLine
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                        Select Case enrespuesta
                            Case enResultadoDePantalla.OKATodo
                                bResultOkATodo = True
                            Case enResultadoDePantalla.OK

                            Case enResultadoDePantalla.Cancel
                                Return False
                        End Select
                    End If
                End If
            End If


            'Validando que no exista ningún valor incorrecto para los campos de datos que no representan al Apunte en la Base de Datos.

            'El nombre de la entidad puede ser un nombre de entidad existente o no; sólo el Tipo del Apunte tiene que existir en la base de datos
            'realizamos el tratamiento de las entidades

            'Entidad
            If bResultValidacion Then
                ' A known entity is reused by id and cached under "type_name". An unknown one is
                ' registered for creation under a negative temporary id. An entity type of Ninguno
                ' rejects the row.
                If enImportacionApunte.EntidadTipo <> enImportacionEntidadTipo.Ninguno Then

                    bResultValidacionExisteEntidadEnDB = False

                    If lsEntidad.ContainsKey(enImportacionApunte.EntidadTipo.ToString & "_" & enImportacionApunte.Entidad) Then
                        bResultValidacionExisteEntidadEnDB = True
                        enEntidadExiste = lsEntidad.Item(enImportacionApunte.EntidadTipo.ToString & "_" & enImportacionApunte.Entidad)
                        '(Si la entidad ya se ha verificado antes y existe, extactamos sus datos de la tabla auxiliar.)

                    ElseIf SoporteEntidades.VerificaEntidadExiste(egpa.Empresa.Idempresa, enImportacionApunte.Entidad, enImportacionApunte.EntidadTipo) Then
                        bResultValidacionExisteEntidadEnDB = True
                        enEntidadExiste = SoporteEntidades.ObtenerEntidad(egpa.Empresa.Idempresa, enImportacionApunte.EntidadTipo, enImportacionApunte.Entidad)
                        lsEntidad.Add(enImportacionApunte.EntidadTipo.ToString & "_" & enImportacionApunte.Entidad, enEntidadExiste)

                    End If

                    'Llevamos el id de la entidad en la base de datos
                    If bResultValidacionExisteEntidadEnDB Then
                        iIdEntidad = enEntidadExiste.Identidad
                        'Esta parte es para teneer la misma fecha de la primer actualización a la hora de crear los apuntes
                        '(Verificamos si la entidad se ha actualizado ya más tarde)
                        If ObtenerPrimerDelDia(enImportacionApunte.Fecha) >= FechaPrimerDiaActualPeriodo And ObtenerPrimerDelDia(enImportacionApunte.Fecha) <= FechaUltimoDiaActualPeriodo Then
                            ' When the entry date falls within the range and is earlier than the
                            ' entity's start date, the start date moves back to that day and the
                            ' entity is queued once for editing. The cached object itself changes,
                            ' so later rows compare against the new date.
                            If enEntidadExiste.FechaInicialEntidad > ObtenerPrimerDelDia(enImportacionApunte.Fecha) Then

                                enEntidadExiste.FechaInicialEntidad = ObtenerPrimerDelDia(enImportacionApunte.Fecha)
                                If Not dicEntidadParaActualizar.ContainsKey(enImportacionApunte.EntidadTipo.ToString & "_" & enImportacionApunte.Entidad) Then
                                    dicEntidadParaActualizar.Add(enImportacionApunte.EntidadTipo.ToString & "_" & enImportacionApunte.Entidad, enEntidadExiste)
                                End If
                            End If

                        End If


                    Else 'hay que ver si está en la lista de importación
                        'tenemos la utima fecha más avanzada - Importante para finalizar
                        If enImportacionApunte.Fecha <= ObtenerPrimerDelDia(Now) Then
                            ' A new entity's start date is the entry's date, or the start of today
                            ' when the entry is dated later than that.
                            dtFechaAuxiliar = enImportacionApunte.Fecha
                        Else
                            dtFechaAuxiliar = ObtenerPrimerDelDia(Now)
                        End If

                        'Si no está en la lista se crea una nueva 
                        '(El listado de la lista de importaciones de entidades se hará más adelante)
                        If Not (_dicImportacionEntidad.ContainsKey(enImportacionApunte.EntidadTipo.ToString & enImportacionApunte.Entidad)) Then

                            ' Temporary ids are negative and start at -100: the first new entity
                            ' gets -100, the second -101, and so on. All rows naming the same
                            ' entity share its id, and its start date becomes the earliest one
                            ' seen.
                            iIdEntidad = (_dicImportacionEntidad.Count + 100) * (-1)
                            _dicImportacionEntidad.Add(enImportacionApunte.EntidadTipo.ToString & enImportacionApunte.Entidad, New ImportacionEntidad(enImportacionApunte.EntidadTipo, enImportacionApunte.Entidad, dtFechaAuxiliar, iIdEntidad))
                            'Si está se actualiza la fecha para que sea la más adelantada si nos encontramos con alguna fecha más temprana en los apuntes

                        Else
                            If _dicImportacionEntidad(enImportacionApunte.EntidadTipo.ToString & enImportacionApunte.Entidad).FechaInicial > dtFechaAuxiliar Then
                                _dicImportacionEntidad(enImportacionApunte.EntidadTipo.ToString & enImportacionApunte.Entidad).FechaInicial = dtFechaAuxiliar
                            End If
                            iIdEntidad = _dicImportacionEntidad(enImportacionApunte.EntidadTipo.ToString & enImportacionApunte.Entidad).IdTemp
                        End If
                    End If
                    enApunteParaImportar.IdentidadDestino = iIdEntidad
                Else
                    bResultValidacion = False
                    If bResultOkATodo = False Then
                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37653, {enImportacionApunte.EntidadTipoTexto, enImportacionApunte.NoFila.ToString}) + System.Environment.NewLine    '"El tipo de entidad '{0}' que aparece en la posición '{1}' del archivo no existe."
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia,
                                                                        frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                        Select Case enrespuesta
                            Case enResultadoDePantalla.OKATodo
                                bResultOkATodo = True
                            Case enResultadoDePantalla.OK

                            Case enResultadoDePantalla.Cancel
                                Return False
                        End Select
                    End If
                End If
            End If

            'Importe
            If bResultValidacion Then
                bImportesNegativo = False
                ' Amount text must have at least three characters, or four with a leading minus:
                ' "1.5" and "-1.5" pass, while "12" and "-12" are rejected. That minimum is passed
                ' to the message. The stored value comes from the row object's Importe.
                If enImportacionApunte.ImporteTexto.StartsWith("-") Then
                    bImportesNegativo = True
                End If
                If Not bImportesNegativo And enImportacionApunte.ImporteTexto.Length > 2 Or bImportesNegativo And enImportacionApunte.ImporteTexto.Length > 3 Then
                    enApunteParaImportar.SaldoApunte = enImportacionApunte.Importe
                Else
                    bResultValidacion = False
                    If bResultOkATodo = False Then
                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37654, {enImportacionApunte.ImporteTexto, enImportacionApunte.NoFila.ToString, IIf(bImportesNegativo, 4, 3).ToString}) + System.Environment.NewLine    'El valor '{0}' que aparece en línea'{1}' del archivo no representa un valor numérico del tipo '{2}'.
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia,
                                                                        frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                        Select Case enrespuesta
                            Case enResultadoDePantalla.OKATodo
                                bResultOkATodo = True
                            Case enResultadoDePantalla.OK

                            Case enResultadoDePantalla.Cancel
                                Return False
                        End Select
                    End If
                End If
            End If

            'Fecha
            If bResultValidacion Then
                ' Dates are compared by their day start against the allowed range. Days before or
                ' after it reject the row, and the message names the range limit.
                If ObtenerPrimerDelDia(enImportacionApunte.Fecha) < FechaPrimerDiaActualPeriodo Then
                    bResultValidacion = False
                    If bResultOkATodo = False Then
                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37645, {ObtenerFechaCorto(enImportacionApunte.Fecha), enImportacionApunte.NoFila.ToString, ObtenerFechaCorto(FechaPrimerDiaActualPeriodo)}) 'La fecha del apunte '{0}' que aparece en el línea '{1}' del archivo es menor que la fecha primera del actual período '{2}'.
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                        Select Case enrespuesta
                            Case enResultadoDePantalla.OKATodo
                                bResultOkATodo = True
                            Case enResultadoDePantalla.OK

                            Case enResultadoDePantalla.Cancel
                                Return False
                        End Select
                    End If
                End If
            End If

            'Verifico que la fecha del apunte no es posterior que la fecha ulltimo del actual periodo
            If bResultValidacion Then
                If ObtenerPrimerDelDia(enImportacionApunte.Fecha) > FechaUltimoDiaActualPeriodo Then
                    bResultValidacion = False
                    If bResultOkATodo = False Then
                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37646, {ObtenerFechaCorto(enImportacionApunte.Fecha), enImportacionApunte.NoFila.ToString, ObtenerFechaCorto(FechaUltimoDiaActualPeriodo)}) 'La fecha del apunte '{0}' que aparece en el línea '{1}' del archivo es mayor que la fecha última del actual período '{2}'.
                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, "")
                        Select Case enrespuesta
                            Case enResultadoDePantalla.OKATodo
                                bResultOkATodo = True
                            Case enResultadoDePantalla.OK

                            Case enResultadoDePantalla.Cancel
                                Return False
                        End Select
                    End If
                End If
            End If

            'Si el apunte existe antes en la base de datos tratar si actualizarlo o no
            If bResultValidacion AndAlso enApunteParaImportar.IsNew = False Then
                ' An existing entry needs confirmation before it is updated. "Yes to all" stops
                ' further questions. "No to all" sets bResultMultiplesConceptos, so later existing
                ' entries are skipped silently. "Cancel" stops the import.
                If Not bResultImportarActualizar Then
                    'el apunte se puede actualizar
                    If bResultMultiplesConceptos Then
                        bResultValidacion = False
                    Else

                        strMsj = SoporteDeIdiomas.TomarTextoConArgs(37655, {enImportacionApunte.Concepto, enImportacionApunte.NoFila.ToString})     'El concepto do apunte '{0}' que aparece en la posición de la línea '{1}' del archivo ya existe en la base de datos.
                        strMsj += System.Environment.NewLine + System.Environment.NewLine + SoporteDeIdiomas.TomarTexto(37656)    ' ¿Está seguro que quiere actualizar el apunte existente?

                        enrespuesta = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsj, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiATodoSiNoNoATodoCancelar, "")
                        Select Case enrespuesta
                            Case enResultadoDePantalla.SiATodo
                                bResultImportarActualizar = True
                            Case enResultadoDePantalla.Si

                            Case enResultadoDePantalla.No
                                bResultValidacion = False
                            Case enResultadoDePantalla.NoATodo
                                bResultValidacion = False
                                bResultMultiplesConceptos = True
                            Case enResultadoDePantalla.OKATodo

                            Case enResultadoDePantalla.Cancel
                                bResult = False
                                Return False
                        End Select


                    End If
                End If

            End If

            ' These fields are saved on the entry. The invoice date is set only when its text was
            ' given, so an updated entry otherwise keeps its stored invoice date.
            If bResultValidacion Then

                'Campos que se salvan en la base de datos
                enApunteParaImportar.FechaApunte = enImportacionApunte.Fecha
                enApunteParaImportar.ConceptoApunte = enImportacionApunte.Concepto
                enApunteParaImportar.FacturaApunte = enImportacionApunte.NumFac

                If enImportacionApunte.FechaFacTexto.Length > 0 Then
                    enApunteParaImportar.FechaFacturaApunte = enImportacionApunte.FechaFac
                End If

                ' Notes and the balance-change flag are set only for new entries.
                If enApunteParaImportar.IsNew Then
                    enApunteParaImportar.NotasApunte = String.Empty
                    enApunteParaImportar.EsCambiarSaldoApunte = False
                End If

                lsApunteParaImportar.Add(enApunteParaImportar)

            End If
        Next

        Return bResult

    End Function

    ''' <summary>
    ''' Writes entries and entities in one transaction, after an import history record whose id goes
    ''' into each entry's IdImpExt. New entities are created first, so their real ids can replace
    ''' the negative temporary ids held by entries. Existing entities with earlier start dates are
    ''' then edited. New entries are added and existing ones edited, each also passed to
    ''' SistemaPreferencias.ActualPeriodo, while the earliest entry date is tracked. Change logs
    ''' follow, then the commit; errors roll back and return False. After the transaction, the
    ''' earliest date goes to LlevarEmpresaSaldoYRemanente.
    ''' </summary>
    Private Function ImportarApuntes(ByVal lsApuntesParaImportar As List(Of ApunteEntity), ByVal dicApunteFechaParaActualizar As Dictionary(Of Integer, DateTime), ByVal dicEntidadParaActualizar As Dictionary(Of String, EntidadEntity)) As Boolean
        Dim bResult As Boolean = True
        Dim egpa As AlroVio.EmpresaSeleccionada = Nothing
        Dim iEmpresaId As Integer = -1
        Dim colBancoCamposDeUsuarios As UsuarioCamposEntidadBancoMasterCollection = Nothing
        Dim colCajaCamposDeUsuarios As UsuarioCamposEntidadCajaMasterCollection = Nothing
        Dim enApunteParaImportar As ApunteEntity = Nothing
        Dim dtApuntePrimeraFechaGlobal As DateTime = Nothing
        Dim iUsuarioID As Integer = -1
        Dim iEntidadTempID As Integer = -1
        Dim iEntidadRealID As Integer = -1
        Dim iImportacionId As Integer = -1
        Dim enEntidad As ImportacionEntidad = Nothing

        Dim enEntidadPorImportar As EntidadEntity = Nothing
        Dim strMsjExp As String = String.Empty
        Dim trans As Transaction = Nothing
        Dim strErrMsg As String = String.Empty
        Dim changeLogSB As System.Text.StringBuilder = Nothing

        egpa = Nothing
        iEntidadRealID = -1
        ' Starts at a far-future value, so the first written entry's date replaces it.
        dtApuntePrimeraFechaGlobal = New DateTime(2100, 1, 1)
        iImportacionId = -1
        colBancoCamposDeUsuarios = Nothing
        colCajaCamposDeUsuarios = Nothing
        enEntidad = Nothing
        iEntidadTempID = -1
        changeLogSB = Nothing
        strMsjExp = String.Empty


        iUsuarioID = SistemaPreferencias.UsuarioConectado.Usuario.Idusuario
        egpa = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        Dim dicApuuntesParaActualizarNecesitaNuevoId As New Dictionary(Of Integer, Integer)


        Try
            trans = New Transaction(IsolationLevel.ReadCommitted, "ImportarApuntes")
            iImportacionId = SalvarImportacion(trans)


            ' Bank and cash user-field definitions are read only when some entity must be created.
            If _dicImportacionEntidad.Count > 0 Then
                colBancoCamposDeUsuarios = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadBanco(egpa.Empresa.Idempresa, False)
                colCajaCamposDeUsuarios = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadCaja(egpa.Empresa.Idempresa, False)

                'Para cada una de las entidades que no existe en la BD, se crea
                For Each enEntidad In _dicImportacionEntidad.Values
                    iEntidadRealID = AgregarEntidad(enEntidad.Tipo,
                                                enEntidad.Nombre,
                                                enEntidad.FechaInicial,
                                                colBancoCamposDeUsuarios,
                                                colCajaCamposDeUsuarios,
                                                trans)

                    enEntidad.IdReal = iEntidadRealID
                    ' Each temporary id is mapped to the real one. If the entity held as -100 is
                    ' created with id 57, every entry pointing to -100 is moved to 57 below.
                    dicApuuntesParaActualizarNecesitaNuevoId.Add(enEntidad.IdTemp, iEntidadRealID)
                Next
            End If
            ' Entities whose start date moved earlier during validation are saved before the
            ' entries that use them.
            For Each enEntidadPorImportar In dicEntidadParaActualizar.Values
                SoporteEntidades.EditarEntidad(enEntidadPorImportar, False, trans)
            Next

            'Se crean los apuntes
            For Each enApunteParaImportar In lsApuntesParaImportar
                enApunteParaImportar.IdImpExt = iImportacionId
                'al final se hará un change log de la existencia
                If dicApuuntesParaActualizarNecesitaNuevoId.ContainsKey(enApunteParaImportar.IdentidadDestino) Then
                    ' Entries pointing at an existing entity carry its positive id, which is not a
                    ' key in this dictionary, so they are left as they are.
                    If enApunteParaImportar.IdentidadDestino <> dicApuuntesParaActualizarNecesitaNuevoId.Item(enApunteParaImportar.IdentidadDestino) Then
                        enApunteParaImportar.IdentidadDestino = dicApuuntesParaActualizarNecesitaNuevoId.Item(enApunteParaImportar.IdentidadDestino)
                    End If
                End If

                If enApunteParaImportar.IsNew Then

                    SoporteApunte.AgregarApunte(enApunteParaImportar, egpa.Empresa.Idempresa, trans)
                    ' SistemaPreferencias.ActualPeriodo is given each new entry after it is added
                    ' in the transaction.
                    SistemaPreferencias.ActualPeriodo.AgregarApunte(enApunteParaImportar)


                    ' Tracks the earliest date among all written entries, new or updated, for the
                    ' call after the transaction.
                    If enApunteParaImportar.FechaApunte < dtApuntePrimeraFechaGlobal Then
                        dtApuntePrimeraFechaGlobal = enApunteParaImportar.FechaApunte
                    End If

                    'Changelog se hace al final con todos los registros

                Else

                    SoporteApunte.EditarApunte(enApunteParaImportar, trans)
                    If dicApunteFechaParaActualizar.ContainsKey(enApunteParaImportar.Idapunte) Then
                        ' Existing entries are passed with the date they had before the import,
                        ' kept during validation.
                        SistemaPreferencias.ActualPeriodo.EditarExisteApunte(enApunteParaImportar, dicApunteFechaParaActualizar.Item(enApunteParaImportar.Idapunte))
                    End If

                    If enApunteParaImportar.FechaApunte < dtApuntePrimeraFechaGlobal Then
                        dtApuntePrimeraFechaGlobal = enApunteParaImportar.FechaApunte
                    End If
                End If
            Next

            ' Entry logs depend on the company setting. An entry is labelled as an update when its
            ' id was recorded as existing during validation. Customer, supplier and destination
            ' entity appear by id, each after a text-id placeholder.
            If egpa.ParametroLogsDeApuntes Then


                For Each enApunteParaImportar In lsApuntesParaImportar
                    changeLogSB = New System.Text.StringBuilder

                    If dicApunteFechaParaActualizar.ContainsKey(enApunteParaImportar.Idapunte) Then
                        changeLogSB.Append("##**n**##".Replace("n", (37644).ToString) + ". ")    'Actualizar
                    Else
                        changeLogSB.Append("##**n**##".Replace("n", (37642).ToString) + ". ")

                    End If
                    Select Case enApunteParaImportar.IdapunteTipo
                        Case enImportacionApunteTipo.Factura
                            changeLogSB.Append("##**n**##".Replace("n", (12023).ToString) + " [" + "##**n**##".Replace("n", (10050).ToString) + "]")    '"Factura"
                        Case enImportacionApunteTipo.Cobro
                            changeLogSB.Append("##**n**##".Replace("n", (12023).ToString) + " [" + "##**n**##".Replace("n", (10049).ToString) + "]")    ' "Pago"
                    End Select
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12016).ToString) + " [" + RalvoNia.CalendarioInfo.ObtenerFechaCorto(enApunteParaImportar.FechaApunte) + "]")    '"Fecha"
                    Select Case enApunteParaImportar.IdapunteEstatus
                        Case enImportacionApunteEstatus.Emitido
                            changeLogSB.Append(", " + "##**n**##".Replace("n", (12025).ToString) + " [" + "##**n**##".Replace("n", (10052).ToString) + "]")    '"Estado"
                        Case enImportacionApunteEstatus.Ninguno

                        Case enImportacionApunteEstatus.Procesado
                            changeLogSB.Append(", " + "##**n**##".Replace("n", (12025).ToString) + " [" + "##**n**##".Replace("n", (10051).ToString) + "]")    '"Procesado"
                    End Select
                    If enApunteParaImportar.Idcliente IsNot Nothing Then
                        changeLogSB.Append(", " + "##**n**##".Replace("n", (12019).ToString) + " [" + enApunteParaImportar.Idcliente.Value.ToString + "]")    '"Cliente"
                    Else
                        If enApunteParaImportar.Idproveedor IsNot Nothing Then
                            changeLogSB.Append(", " + "##**n**##".Replace("n", (12020).ToString) + " [" + enApunteParaImportar.Idproveedor.Value.ToString + "]")    '"Proveedor"
                        End If
                    End If
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12024).ToString) + " [" + enApunteParaImportar.ConceptoApunte + "]")    'Concepto
                    If enApunteParaImportar.Idcliente IsNot Nothing Then
                        changeLogSB.Append(", " + "##**n**##".Replace("n", (12049).ToString) + " [" + "##**n**##".Replace("n", (10014).ToString) + "]")    '"Entidad Cliente"
                    Else
                        If enApunteParaImportar.Idproveedor IsNot Nothing Then
                            changeLogSB.Append(", " + "##**n**##".Replace("n", (12049).ToString) + " [" + "##**n**##".Replace("n", (10015).ToString) + "]")    '"Entidad Proveedor"
                        End If
                    End If
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12050).ToString) + " [" + enApunteParaImportar.IdentidadDestino.ToString() + "]")    'Entidad
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12026).ToString) + " [" + PresentacionNumeros.GetDoubleAsMoneyString(enApunteParaImportar.SaldoApunte) + "]")    'SaldoApunte
                    changeLogSB.Append(", " + "##**n**##".Replace("n", (12027).ToString) + " [" + enApunteParaImportar.FacturaApunte + "]")    'Factura
                    If Not enApunteParaImportar.FechaFacturaApunte Is Nothing Then
                        changeLogSB.Append(", " + "##**n**##".Replace("n", (10053).ToString) + " [" + RalvoNia.CalendarioInfo.ObtenerFechaCorto(enApunteParaImportar.FechaFacturaApunte.Value) + "]")
                    Else
                        changeLogSB.Append(", " + "##**n**##".Replace("n", (10053).ToString) + " []")
                    End If

                    If dicApunteFechaParaActualizar.ContainsKey(enApunteParaImportar.Idapunte) Then
                        SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, iUsuarioID, enApunteParaImportar.Idapunte, enDBChangeLogArea.ApunteImportado, enDBChangeLogAccionTipo.ImportarActualizar, changeLogSB.ToString, trans)
                    Else
                        SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, iUsuarioID, enApunteParaImportar.Idapunte, enDBChangeLogArea.ApunteImportado, enDBChangeLogAccionTipo.ImportarAgregar, changeLogSB.ToString, trans)

                    End If


                Next


            End If
            ' Entity logs are written regardless of the company log settings: one insert for each
            ' created entity, using its real id, and one update for each entity whose start date
            ' moved.
            For Each enEntidad In _dicImportacionEntidad.Values

                changeLogSB = New System.Text.StringBuilder
                changeLogSB.Append("##**n**##".Replace("n", (37642).ToString) + ". ")    'Creada
                changeLogSB.Append("##**n**##".Replace("n", (12015).ToString) + " [" + enEntidad.Nombre + "]")    '"Nombre"
                changeLogSB.Append(", " + "##**n**##".Replace("n", (12016).ToString) + " [" + RalvoNia.CalendarioInfo.ObtenerFechaCorto(enEntidad.FechaInicial) + "]")    '"Fecha Inicial"
                Select Case enEntidad.Tipo
                    Case enImportacionEntidadTipo.Banco
                        changeLogSB.Append(", " + "##**n**##".Replace("n", (12017).ToString) + " [" + "##**n**##".Replace("n", (10014).ToString) + "]")    '"Tipo"
                    Case enImportacionEntidadTipo.Caja
                        changeLogSB.Append(", " + "##**n**##".Replace("n", (12017).ToString) + " [" + "##**n**##".Replace("n", (10015).ToString) + "]")    '"Tipo"
                End Select
                SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, iUsuarioID, enEntidad.IdReal, enDBChangeLogArea.EntidadImportada, enDBChangeLogAccionTipo.ImportarAgregar, changeLogSB.ToString, trans)
            Next

            For Each enEntidadPorImportar In dicEntidadParaActualizar.Values

                changeLogSB = New System.Text.StringBuilder
                changeLogSB.Append("##**n**##".Replace("n", (37644).ToString) + ". ")    'Actualizar
                changeLogSB.Append(", " + "##**n**##".Replace("n", (12016).ToString) + " [" + RalvoNia.CalendarioInfo.ObtenerFechaCorto(enEntidadPorImportar.FechaInicialEntidad) + "]")    '"Fecha Inicial"
                SoporteChangeLog.AgregarChangeLog(egpa.Empresa.Idempresa, iUsuarioID, enEntidadPorImportar.Identidad, enDBChangeLogArea.EntidadImportada, enDBChangeLogAccionTipo.ImportarActualizar, changeLogSB.ToString, trans)
            Next

            ' Commits only after entries, entities and all logs are written.
            trans.Commit()
        Catch ex As Exception
            If Not trans Is Nothing Then
                trans.Rollback()
            End If
            strErrMsg = vbNewLine + vbNewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(37657, {strErrMsg}), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "")
            bResult = False
        Finally
            If Not trans Is Nothing Then
                trans.Dispose()
            End If


        End Try

        'Actualizamos la primera fecha global del período si es necesario
        SistemaPreferencias.ActualPeriodo.LlevarEmpresaSaldoYRemanente(dtApuntePrimeraFechaGlobal)
        Return bResult

    End Function

    ''' <summary>
    ''' Creates one bank or cash entity for the import with a zero starting balance, marked primary
    ''' and active, with empty notes and the given start date. It also adds an empty value for each
    ''' user field defined for its type. Returns the id the entity holds after
    ''' AgregarEntidadParaImportacion, which ImportarApuntes uses to replace the temporary id.
    ''' </summary>
    Private Function AgregarEntidad(ByVal enTipo As enImportacionEntidadTipo, ByVal strNombre As String, ByVal dtFecha As DateTime, ByVal colBancoCamposDeUsuarios As UsuarioCamposEntidadBancoMasterCollection, ByVal colCajaCamposDeUsuarios As UsuarioCamposEntidadCajaMasterCollection, ByVal trans As Transaction) As Integer
        Dim iEntidadRealID As Integer = -1
        Dim egpa As AlroVio.EmpresaSeleccionada = Nothing
        Dim enBanco As EntidadEntity = Nothing
        Dim enUsuarioCamposEntidadBancoMaster As UsuarioCamposEntidadBancoMasterEntity = Nothing
        Dim enUsuarioCamposEntidadBancoMasterEntidad As UsuarioCamposEntidadBancoMasterEntidadEntity = Nothing
        Dim enUsuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntity = Nothing
        Dim enUsuarioCamposEntidadCajaMasterEntidad As UsuarioCamposEntidadCajaMasterEntidadEntity = Nothing
        Dim strMsgExp As String = String.Empty


        enBanco = Nothing
        egpa = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        enBanco = New EntidadEntity
        enBanco.Idempresa = egpa.Empresa.Idempresa
        enBanco.IdentidadTipo = enTipo
        enBanco.SecuenciaEntidad = -1 'Se asgina automáticamente por la base de datos
        enBanco.NombreEntidad = strNombre
        enBanco.FechaInicialEntidad = dtFecha
        enBanco.SaldoInicialEntidad = 0
        enBanco.EsPrimariaEntidad = True
        enBanco.EsActivoEntidad = True
        enBanco.NotasEntidad = String.Empty


        'Asignamos los campos de usuarios como si ha habido un post desde pantalla que ha pasado validaciones, 
        'puesto que si el cliente no ha definido ningún campo, se ha de hacer vacio.
        Select Case enTipo
            Case enImportacionEntidadTipo.Banco
                For Each enUsuarioCamposEntidadBancoMaster In colBancoCamposDeUsuarios
                    enUsuarioCamposEntidadBancoMasterEntidad = enBanco.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False).AddNew
                    enUsuarioCamposEntidadBancoMasterEntidad.IdusuarioCamposEntidadBancoMaster = enUsuarioCamposEntidadBancoMaster.IdusuarioCamposEntidadBancoMaster
                    enUsuarioCamposEntidadBancoMasterEntidad.ValorUsuarioCamposEntidadBancoMasterEntidad = String.Empty
                Next
            Case enImportacionEntidadTipo.Caja
                For Each enUsuarioCamposEntidadCajaMaster In colCajaCamposDeUsuarios
                    enUsuarioCamposEntidadCajaMasterEntidad = enBanco.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False).AddNew
                    enUsuarioCamposEntidadCajaMasterEntidad.IdusuarioCamposEntidadCajaMaster = enUsuarioCamposEntidadCajaMaster.IdusuarioCamposEntidadCajaMaster
                    enUsuarioCamposEntidadCajaMasterEntidad.ValorUsuarioCamposEntidadCajaMasterEntidad = String.Empty
                Next
        End Select

        ' Saved inside the caller's transaction; Identidad is read once this call returns.
        SoporteEntidades.AgregarEntidadParaImportacion(enBanco, trans)
        iEntidadRealID = enBanco.Identidad

        Return iEntidadRealID

    End Function


#End Region

#Region "Historial"
    ''' <summary>
    ''' Inserts the import history record within the caller's transaction, holding the company, the
    ''' selected application, the user, today's date and the file name without its folder. Returns
    ''' the new id, which both import paths stamp on every written record as IdImpExt.
    ''' </summary>
    Private Function SalvarImportacion(ByVal trans As Transaction) As Integer
        Dim iImportacionId As Integer = -1
        Dim iUsuarioID As Integer = -1
        Dim enImportacion As ImportacionEntity = Nothing
        Dim egpa As AlroVio.EmpresaSeleccionada = Nothing
        Dim iImportacionTipo As Integer = -1
        Dim iImportacionMedioTipo As Integer = -1
        Dim strMsgExc As String = String.Empty
        iImportacionId = -1
        iImportacionMedioTipo = -1
        iImportacionTipo = -1
        iUsuarioID = -1
        enImportacion = Nothing
        egpa = Nothing
        strMsgExc = String.Empty
        egpa = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        iUsuarioID = SistemaPreferencias.UsuarioConectado.Usuario.Idusuario
        enImportacion = New ImportacionEntity

        enImportacion.Idempresa = egpa.Empresa.Idempresa
        enImportacion.IdimportacionAplicacion = Me.cboAplicacione.SelectedItem.ItemID
        enImportacion.Idusuario = iUsuarioID
        ' Today holds the date with no time part.
        enImportacion.FechaImportacion = Today
        enImportacion.NombreArchivoImportacion = System.IO.Path.GetFileName(Me.txtArchivo.Text.Trim)

        iImportacionId = SoporteApunteImportacion.AgregarImportacion(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enImportacion, trans)

        Return iImportacionId

    End Function
#End Region

End Class

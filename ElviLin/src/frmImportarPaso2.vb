' Second step of a client or supplier import: the form lets the user map each column of an already
' split file onto a client or supplier field, checks every row against that mapping, and then
' saves the accepted rows. The constructor builds one drop-down per file column and fills each
' with the same shared list of ImporteCampo objects, so a field chosen in one combo is hidden from
' the others. Validar runs first: it turns every accepted file row into a key/value dictionary
' stored in _lsFileRowToImport. Aceptar then reads those dictionaries, checks uniqueness of name,
' NIF and code against the database and the file itself, asks the user about conflicts, saves
' everything in a single transaction, writes change logs and reports the count.
Imports DorraVik
Imports MimeNix
Imports RalvoNia
Imports AlroVio
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports GTAccesoCapaDatos.HelperRelations
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports GTAccesoCapaDatosSoporte
Imports QuameDor
Imports MitaVo
Imports System.Text


''' <summary>
''' Modal form whose grid of combos, one per file column, is sized from the widest file row; the
''' header row, when present, supplies each combo's caption.
''' </summary>
Public Class frmImportarPaso2
    Inherits frmBase

#Region "Identificador de importación de clienteS"

    ''' <summary>
    ''' Prefix for the combo names; the 1-based column number is appended, giving names such as
    ''' cboImporteColumna1, cboImporteColumna2 and so on.
    ''' </summary>
    Public Const IC_ImporteColumnaFieldKey As String = "cboImporteColumna"

#End Region
    ''' <summary>
    ''' Converted with Convert.ToString, which VB resolves to the Integer overload, so the item keys
    ''' are the digits "0" to "6"; "0" marks a column that is not imported, and user fields use "6K"
    ''' followed by their sequence.
    ''' </summary>
    Private Enum enCamposCliente
        NoImport = 0
        Nombre = 1
        Codigo = 2
        NIF = 3
        Cuenta = 4
        Notas = 5
        CamposDeUsuarios = 6
    End Enum

#Region "Declaración de variables a nivel de pantalla"

    ''' <summary>
    ''' Same numbering as enCamposCliente, so the keys built for suppliers ("0" to "6",
    ''' "6K&lt;seq&gt;") match the client ones and the shared validation code can test for "0"
    ''' without knowing the mode.
    ''' </summary>
    Private Enum enCamposProveedor
        NoImport = 0
        Nombre = 1
        Codigo = 2
        NIF = 3
        Cuenta = 4
        Notas = 5
        CamposDeUsuarios = 6
    End Enum

    ''' <summary>
    ''' Chooses between the client and supplier paths in the header, the field list, Aceptar and the
    ''' texts of the messages.
    ''' </summary>
    Private _modoImporte As enModoImporte = enModoImporte.Clientes
    ''' <summary>
    ''' Raw file rows, each split into its column values; rows may have different lengths and a
    ''' blank line arrives as a single empty or whitespace element.
    ''' </summary>
    Private _lsFileRow As List(Of String()) = Nothing
    ''' <summary>
    ''' Filled only by ValidarCamposYColumnas: one dictionary per accepted data row, keyed by
    ''' ImporteCampo.ItemKey, read by the import functions and by CampeEsUnicoEnArchivo.
    ''' </summary>
    Private _lsFileRowToImport As List(Of Dictionary(Of String, String)) = Nothing
    Private _bFirstRowIsHeader As Boolean = True
    ''' <summary>
    ''' Re-entrancy guard for the selection handler, which clears and reselects the other combos and
    ''' would otherwise fire itself again for each of them.
    ''' </summary>
    Private _bUpdatingCombos As Boolean = False
    ''' <summary>
    ''' Combos in column order; position i in this list is file column i, which the validation loop
    ''' relies on when it indexes each row.
    ''' </summary>
    Private _lsImporteColumna As List(Of GTComboBoxDropDownList) = Nothing
    ''' <summary>
    ''' Candidate fields shared by every combo: each combo item carries a reference to one of these
    ''' objects, so the EnUso flag set through one combo is seen by all of them.
    ''' </summary>
    Private _lsCampoContents As List(Of ImporteCampo) = Nothing
    ''' <summary>
    ''' Set to the first entity passed to the save call during Aceptar, and read by callers through
    ''' PrimerItemAgregado.
    ''' </summary>
    Private _objPrimerItemAgregado As Object = Nothing

#End Region

#Region "Inicialización del formulario"

    ''' <summary>
    ''' The order matters: the combos must exist (InicializarControlesPosicion) before handlers,
    ''' items, captions and validators are attached to them, and EsInitializado is set last so the
    ''' SelectedIndex changes made while filling the combos are ignored by the selection handler.
    ''' </summary>
    Public Sub New(ByVal modoImporte As enModoImporte, _
    ByVal lsFileRow As List(Of String()), _
    ByVal bFirstRowIsHeader As Boolean)

        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        'Inicialización fundamental de variables y estilos
        ModoPantalla = IBackgroundSkinBase.enModoPantalla.ImportarDatosModal

        'Establecer los valores de los parámetros generales
        _modoImporte = modoImporte
        ' Kept by reference and read again by the layout, caption and validation code; the form
        ' does not change the list.
        _lsFileRow = lsFileRow
        _bFirstRowIsHeader = bFirstRowIsHeader

        'Inicialización de pantalla
        InicializarPantalla()

        'Inicialización de posición de controles
        InicializarControlesPosicion()

        'Inicialización de Campos y Títulos
        InicializarEventosDePantalla()

        'Inicialización controles
        InicializarControles()

        'Inicialización de Títulos de Controles
        InicializarCamposTitulos()

        'Inicializar cuerpo de validación
        InicializarValidacion()

        'Establecer campo de inicialización
        EsInitializado = True

    End Sub

    Private Sub InicializarPantalla()
        'Inicialización de pantalla

        'Inicialización de suplementos de pantalla
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        'Inicialización de apariencia visual
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()
        ' Only the two known modes set a header; the numeric arguments are language text
        ' identifiers and "2" is the step number passed to them.
        Select Case _modoImporte
            Case enModoImporte.Clientes
                Me.Header = SoporteDeIdiomas.TomarTextoConArgs(24208, "2")
                Me.HeaderImage = My.Resources.ClienteImportacion_48x48
            Case enModoImporte.Proveedores
                Me.Header = SoporteDeIdiomas.TomarTextoConArgs(62208, "2")
                Me.HeaderImage = My.Resources.ProveedorImportacion_48x48
        End Select

    End Sub

#Region "Inicializar Campos y Títulos de Campos"

    ''' <summary>
    ''' Builds one combo per column of the widest file row and lays them out on a near-square grid,
    ''' then sizes the form to fit the grid.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim iTop As Integer = -1
        Dim iLeft As Integer = -1
        Dim iArea As Integer = -1
        Dim iCtrlIncrHorz As Integer = -1
        Dim iCtrlIncrVert As Integer = -1
        Dim iControlHeight As Integer = -1
        Dim bEnabled As Boolean = False
        ' Width of each combo and of each grid column; the form width and every Left position are
        ' derived from it.
        Dim iControlWidthPais As Integer = 200
        Dim iNroControlColumns As Integer = -1
        Dim iNroControlRows As Integer = -1
        Dim iCtrlColumnNroOrden As Integer = -1
        Dim iCtrlRowNroOrden As Integer = -1
        Dim cbo As GTComboBoxDropDownList = Nothing
        Dim iNroControles As Integer = 0
        Dim iNro As Integer = -1
        Dim strFileRow() As String = Nothing
        Dim fuente As Font = Nothing
        Dim iCtrlHeight As Integer = -1
        Dim iCtrlHeightItem As Integer = -1

        'Definir la fuente de los controles
        fuente = SchemaFuente.FuenteCamposContenido
        iCtrlHeight = SchemaFuente.CampoTamano
        iCtrlHeightItem = SchemaFuente.CampoTamanoItem

        'Posicionamiento
        iTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        iArea = SchemaFuente.PantallaBorde
        iCtrlIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        iCtrlIncrVert = SchemaFuente.CampoIncrementoVerticalConCabecera
        iControlHeight = SchemaFuente.BotoneHeight
        bEnabled = True

        'Detectar el numero maximo de columnas del archivo
        iNroControlColumns = 0
        ' The widest row sets the combo count, so a file whose rows have 2, 5 and 3 values gets 5
        ' combos, and shorter rows simply leave the extra columns empty.
        For Each strFileRow In _lsFileRow
            If strFileRow.GetUpperBound(0) + 1 > iNroControlColumns Then
                iNroControlColumns = strFileRow.GetUpperBound(0) + 1
            End If
        Next

        'Crear la lista de los nuevos controles
        _lsImporteColumna = New List(Of GTComboBoxDropDownList)

        'Agregar combos al formulario
        For iNro = 1 To iNroControlColumns

            ' Each combo gets a TabIndex equal to its column number, so tabbing follows the file's
            ' column order.
            cbo = New GTComboBoxDropDownList()
            cbo.Name = IC_ImporteColumnaFieldKey & iNro.ToString()
            cbo.TabStop = True
            cbo.TabIndex = iNro
            cbo.Font = fuente
            cbo.HeightFixed = iCtrlHeight
            cbo.ItemHeight = iCtrlHeightItem
            cbo.Enabled = bEnabled
            ' A file with a single column gets one combo that is two grid cells wide: 2 times 200
            ' plus the horizontal gap, which fits because the grid below never has fewer than 2
            ' columns.
            If iNroControlColumns > 1 Then
                cbo.Width = iControlWidthPais
            Else
                cbo.Width = iControlWidthPais * 2 + iCtrlIncrHorz
            End If
            cbo.Visible = True

            ' Added to the form's Controls and also to _lsImporteColumna, which is the list every
            ' other method walks; the Controls collection is not used for lookup.
            Me.Controls.Add(cbo)

            Me._lsImporteColumna.Add(cbo)

        Next

        'Definir el número de columnas y de filas
        iNroControlColumns = Math.Floor(Math.Sqrt(_lsImporteColumna.Count))
        ' Grid columns are the integer square root of the combo count with a minimum of 2, so 7
        ' combos give 2 columns and 10 combos give 3.
        If iNroControlColumns < 2 Then iNroControlColumns = 2

        ' Rows are the combo count divided by the columns, rounded up: 10 combos in 3 columns give
        ' 3 full rows plus 1, that is 4 rows, while 9 combos in 3 columns give exactly 3.
        If _lsImporteColumna.Count Mod iNroControlColumns > 0 Then
            iNroControlRows = Math.Floor(_lsImporteColumna.Count / iNroControlColumns) + 1
        Else
            iNroControlRows = _lsImporteColumna.Count / iNroControlColumns
        End If

        'Posicionar los controles en el formulario
        iNro = 0
        ' Despite their names, iCtrlColumnNroOrden is the grid row (it drives Top) and
        ' iCtrlRowNroOrden is the grid column (it drives Left); both are 0-based.
        For Each cbo In _lsImporteColumna

            'N lleva la cuenta en todo momento donde está el control que se desea colocar
            iNro = iNro + 1

            'COLUMNA CTRL ORDEN
            iCtrlColumnNroOrden = Math.Floor((iNro - 1) / iNroControlColumns)
            ' For the 5th of 10 combos in 3 columns: (5-1)/3 floored gives row 1 and (5-1) Mod 3
            ' gives column 1, so it sits one vertical step down and one combo width plus gap to
            ' the right.
            iCtrlRowNroOrden = (iNro - 1) Mod iNroControlColumns

            'POSICION TOP
            cbo.Top = iTop + (iCtrlIncrVert * iCtrlColumnNroOrden)

            'POSICION LEFT
            cbo.Left = iArea * 2 + (iCtrlIncrHorz * iCtrlRowNroOrden + iControlWidthPais * iCtrlRowNroOrden)

            'Máximos Items a mostrar
            If iCtrlColumnNroOrden + 1 = iNroControlRows Then
                ' Combos in the last grid row list 3 or 4 items and those in the row above it 6 or
                ' 7, depending on the user's row height preference; all others list 8, so
                ' drop-downs nearer the bottom of the form are shorter.
                If SistemaPreferencias.UsuarioConectado.AlturaDeLaFila = enAlturaDeLaFila.Alta Then
                    cbo.NroItemsMostrar = 3
                Else
                    cbo.NroItemsMostrar = 4
                End If
            ElseIf iCtrlColumnNroOrden + 2 = iNroControlRows Then
                If SistemaPreferencias.UsuarioConectado.AlturaDeLaFila = enAlturaDeLaFila.Alta Then
                    cbo.NroItemsMostrar = 6
                Else
                    cbo.NroItemsMostrar = 7
                End If
            Else
                ' Rows above the last two, and every row of a grid that has only one or two rows
                ' in that position, fall through to 8 visible items.
                cbo.NroItemsMostrar = 8
            End If
        Next

        'Establecer tamaño de la pantalla
        Me.Width = iArea * 4 + iControlWidthPais * iNroControlColumns + iCtrlIncrHorz * (iNroControlColumns - 1)
        ' After the For Each, cbo still holds the last combo, which lies in the bottom grid row,
        ' so its bottom edge plus room for the buttons and borders gives the form height.
        Me.Height = cbo.Top + cbo.Height + iControlHeight + iArea * 3

    End Sub

    ''' <summary>
    ''' Sets each combo's caption to its column number, plus the header text of that column when the
    ''' file has a header row.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Dim cbo As GTComboBoxDropDownList = Nothing
        Dim strLabelDescription As String = String.Empty
        Dim bHasHeader As Boolean = False
        Dim iCounter As Integer = 0
        Dim strFileRow() As String = Nothing

        'Establecer si el archivo tiene o no cabecera
        bHasHeader = False
        ' The header is taken to be the first row that is not blank (one empty element or no
        ' elements are skipped); after Exit For, strFileRow still points to that row and is read
        ' below.
        If _bFirstRowIsHeader Then
            For Each strFileRow In _lsFileRow
                If strFileRow.GetUpperBound(0) >= 0 Then
                    ' And does not short-circuit, but the outer check already guarantees element 0
                    ' exists, so strFileRow(0) is safe here.
                    If strFileRow.GetUpperBound(0) = 0 And strFileRow(0).Length > 0 Then
                        bHasHeader = True
                        Exit For
                    ElseIf strFileRow.GetUpperBound(0) > 0 Then
                        bHasHeader = True
                        Exit For
                    End If
                End If
            Next
        End If

        'Agregar combos al formulario
        iCounter = -1
        ' iCounter is the 0-based column index, matching the combo's position in _lsImporteColumna
        ' and the index into the header row.
        For Each cbo In _lsImporteColumna
            iCounter = iCounter + 1

            'Establecer el texto del Caption del Combo de la columna
            strLabelDescription = String.Empty
            ' Header rows shorter than the combo count leave the caption text empty for the extra
            ' columns, which then show "?" instead.
            If bHasHeader AndAlso strFileRow.GetUpperBound(0) >= iCounter Then
                strLabelDescription = strFileRow(iCounter).Trim()
            End If

            ' Text 44403 takes the column number and a header label, while 44404 takes only the
            ' column number; when the header flag is set but the file has no non-blank row, every
            ' caption uses "?".
            If _bFirstRowIsHeader Then
                If strLabelDescription.Length > 0 Then
                    'Establecer el caption del combo
                    Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbo, SoporteDeIdiomas.TomarTextoConArgs(44403, (iCounter + 1).ToString(), strLabelDescription), False)
                Else
                    'Establecer el caption del combo
                    Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbo, SoporteDeIdiomas.TomarTextoConArgs(44403, (iCounter + 1).ToString(), "?"), False)
                End If
            Else
                'Establecer el caption del combo
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbo, SoporteDeIdiomas.TomarTextoConArgs(44404, (iCounter + 1).ToString()), False)
            End If
        Next

    End Sub

    Private Sub InicializarValidacion()
        '**********************************************************************
        'MSG:44207	Introduzca un valor en el campo siguiente
        '**********************************************************************
        'MSG:44208	El contenido del campo '{0}' tiene un valor no válido
        '**********************************************************************

        'Define the fields on the page that should be handled automatically 
        'when Validar is called.
        Dim cbo As GTComboBoxDropDownList = Nothing

        ' Registers a validator for every combo so that CampoValidacionValidarPrimerNivel in
        ' Validar checks them all; its further arguments are passed as fixed values.
        For Each cbo In _lsImporteColumna
            CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList( _
                        Me, MyBase.errProveedor, cbo, -1, False, _
                        False), True)
        Next

    End Sub

#End Region

#Region "EVENTOS DE LA PANTALLA"

    Private Sub InicializarEventosDePantalla()
        Dim cbo As GTComboBoxDropDownList = Nothing

        'Inicializar Eventos
        For Each cbo In _lsImporteColumna
            ' Handlers are attached before the combos are filled, so the SelectedIndex changes
            ' made by InicializarCampos do reach the handler, which ignores them until
            ' EsInitializado is set.
            AddHandler cbo.OnSelectedItemChanged, AddressOf _ImporteCampoOnSelectedItemChanged
        Next

    End Sub

#End Region

#End Region

#Region "FUNCIONES DE INICIALIZACIÓN"

    Private Sub InicializarControles()
        'Inicializar controles, casillas y listas de la pantalla
        InicializarVarias()
        ' Builds _lsCampoContents for the current mode and loads it into every combo;
        ' InicializarCamposTitulos relies on the combos existing but not on their items.
        InicializarCampos()

    End Sub

    Private Sub InicializarVarias()

        'Inicializar otros

    End Sub

    Private Sub InicializarCampos()
        Dim cbo As GTComboBoxDropDownList = Nothing
        Dim iCampo As ImporteCampo = Nothing

        ' A mode other than the two handled here leaves _lsCampoContents unset, and the loop below
        ' reads it.
        Select Case _modoImporte
            Case enModoImporte.Clientes
                InicializarCamposCliente()

            Case enModoImporte.Proveedores
                InicializarCamposProveedor()

        End Select

        ' Every combo gets the full, identical list at start-up; the lists only start to differ
        ' once the user picks a field and the handler rebuilds the other combos.
        For Each cbo In _lsImporteColumna

            'Inicializar los campos del combo
            cbo.BeginUpdate()
            ' The SimpleItem's last argument is the ImporteCampo itself, not a copy, which is what
            ' lets the handler and validation read and flip EnUso through any combo.
            cbo.Clear()
            For Each iCampo In _lsCampoContents
                cbo.AgregarItem(New SimpleItem( _
                            -1, _
                            iCampo.NombreItem, _
                            -1, _
                            iCampo))
            Next
            cbo.EndUpdate()
            ' Index 0 is always the "not imported" entry, because both field builders add it
            ' first, so every column starts unmapped.
            cbo.SelectedIndex = 0

            'Establecer el Tag del combo
            cbo.Tag = cbo.SelectedItem
        Next

    End Sub

    ''' <summary>
    ''' Builds the client field list in combo order: "not imported", Nombre, Código, NIF, Cuenta,
    ''' one entry per user-defined client field for the selected company, and Notas last.
    ''' </summary>
    Private Sub InicializarCamposCliente()
        Dim ucRows As UsuarioCamposClienteMasterCollection = Nothing
        Dim ucRow As UsuarioCamposClienteMasterEntity = Nothing

        ' A new list is built on each call, so EnUso flags set on earlier objects do not carry
        ' over.
        _lsCampoContents = New List(Of ImporteCampo)

        'Llenar de nuevo los datos del usuario
        ucRows = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        'Llenar la primera posicion vacia
        _lsCampoContents.Add(New ImporteCampo("[" & SoporteDeIdiomas.TomarTexto(44600) & "]", Convert.ToString(enCamposCliente.NoImport), 44600, False, False))

        'Nombre
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12015), Convert.ToString(enCamposCliente.Nombre), 49, True, False))

        'Código
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12008), Convert.ToString(enCamposCliente.Codigo), 29, False, False))

        'NIF
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(10016), Convert.ToString(enCamposCliente.NIF), 29, False, False))

        'Cuenta
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12028), Convert.ToString(enCamposCliente.Cuenta), 29, False, False))

        'Llenar con los datos del usuario
        For Each ucRow In ucRows
            ' The key "6K" plus the field's sequence number must match the key that
            ' ImportarClientes rebuilds from the same sequence when it fills the user field
            ' values.
            _lsCampoContents.Add(New ImporteCampo(ucRow.NombreUsuarioCamposClienteMaster, Convert.ToString(enCamposCliente.CamposDeUsuarios) & "K" & ucRow.SecuenciaUsuarioCamposClienteMaster.ToString(), 249, False, False))
        Next

        'Notas
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12014), Convert.ToString(enCamposCliente.Notas), 249, False, False))

    End Sub

    ''' <summary>
    ''' Same list as for clients but built from the supplier user fields; the keys use
    ''' enCamposProveedor, whose values are identical to the client enum.
    ''' </summary>
    Private Sub InicializarCamposProveedor()
        Dim ucRows As UsuarioCamposProveedorMasterCollection = Nothing
        Dim ucRow As UsuarioCamposProveedorMasterEntity = Nothing

        _lsCampoContents = New List(Of ImporteCampo)

        'Llenar de nuevo los datos del usuario
        ucRows = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        'Llenar la primera posicion vacia
        _lsCampoContents.Add(New ImporteCampo("[" & SoporteDeIdiomas.TomarTexto(44600) & "]", Convert.ToString(enCamposProveedor.NoImport), 44600, False, False))

        'Nombre
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12015), Convert.ToString(enCamposProveedor.Nombre), 49, True, False))

        'Código
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12008), Convert.ToString(enCamposProveedor.Codigo), 29, False, False))

        'NIF
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(10016), Convert.ToString(enCamposProveedor.NIF), 29, False, False))

        'Cuenta
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12028), Convert.ToString(enCamposProveedor.Cuenta), 29, False, False))

        'Llenar con los datos del usuario
        For Each ucRow In ucRows
            ' Key format "6K<sequence>" matches the one rebuilt in ImportarProveedores; if the
            ' sequences were to differ between the two reads, the value would be stored as empty.
            _lsCampoContents.Add(New ImporteCampo(ucRow.NombreUsuarioCamposProveedorMaster, Convert.ToString(enCamposProveedor.CamposDeUsuarios) & "K" & ucRow.SecuenciaUsuarioCamposProveedorMaster.ToString(), 249, False, False))
        Next

        'Notas
        _lsCampoContents.Add(New ImporteCampo(SoporteDeIdiomas.TomarTexto(12014), Convert.ToString(enCamposProveedor.Notas), 249, False, False))

    End Sub

    ''' <summary>
    ''' Keeps each field mapped to at most one column: it frees the field the sender had, marks its
    ''' new field as used, then rebuilds every other combo so it lists only free fields, "not
    ''' imported" and its own current choice.
    ''' </summary>
    Private Sub _ImporteCampoOnSelectedItemChanged(ByVal sender As GTComboBoxDropDownList, _
                ByVal item As SimpleItem)
        Dim strItemKey As String = String.Empty
        Dim iItemIndex As Integer = -1
        Dim cboSet As GTComboBoxDropDownList = Nothing
        Dim iCampo As ImporteCampo = Nothing

        ' Ignored during construction and while this handler itself is rebuilding combos; Clear
        ' and SelectedIndex on the other combos fire this same event.
        If Me.EsInitializado And Not _bUpdatingCombos Then
            _bUpdatingCombos = True

            'Desmarcar el elemento anterior del combo
            Try
                ' sender.Tag holds the item that was selected before this change (set in
                ' InicializarCampos or at the end of the last call), so its field is released
                ' here.
                CType(DirectCast(sender.Tag, SimpleItem).ItemTag, ImporteCampo).EnUso = False
            Catch
            End Try

            'Marcar el nuevo elemento del combo
            Try
                CType(item.ItemTag, ImporteCampo).EnUso = True
            Catch
            End Try
            ' Remembered so that the next change on this combo knows which field to release.
            sender.Tag = sender.SelectedItem

            'Refrescar todos lo otros combos
            For Each cboSet In _lsImporteColumna
                ' The sender's own list is left as it is; it already showed only fields that were
                ' free when it was last rebuilt.
                If cboSet IsNot sender Then

                    ' The combo's current field key is read before Clear, because the rebuilt list
                    ' must keep and reselect that choice.
                    strItemKey = CType(cboSet.SelectedItem.ItemTag, ImporteCampo).ItemKey
                    cboSet.BeginUpdate()
                    cboSet.Clear()

                    For Each iCampo In _lsCampoContents

                        ' A field is listed when it is free or is the "0" entry, except the
                        ' combo's own key, which the ElseIf adds and whose index it records.
                        ' Example: if column 1 picks Nombre, columns 2 and 3 are rebuilt without
                        ' Nombre but keep their own current selections.
                        If (CType(iCampo, ImporteCampo).EnUso = False Or iCampo.ItemKey = "0") And iCampo.ItemKey <> strItemKey Then
                            'Agregar el campo
                            cboSet.AgregarItem(New SimpleItem( _
                                        -1, _
                                        iCampo.NombreItem, _
                                        -1, _
                                        iCampo))
                        ElseIf iCampo.ItemKey = strItemKey Then
                            'Agregar el campo
                            iItemIndex = cboSet.AgregarItem(New SimpleItem( _
                                            -1, _
                                            iCampo.NombreItem, _
                                            -1, _
                                            iCampo))
                        End If

                    Next

                    cboSet.EndUpdate()

                    'Establecer el selected item
                    If iItemIndex < 0 Then iItemIndex = 0
                    ' The selection is restored to the same field at its new position; the
                    ' fallback to 0 points at "not imported".
                    cboSet.SelectedIndex = iItemIndex

                    'Establecer el Tag del combo
                    cboSet.Tag = cboSet.SelectedItem
                End If
            Next

            ' The guard is cleared only after all combos have been rebuilt, so the reselection
            ' above never re-enters this handler.
            _bUpdatingCombos = False
        End If

    End Sub

#End Region

#Region "Guardar Importación"

    ''' <summary>
    ''' Nothing until an import has added at least one entity; after that, the first entity handed
    ''' to the save call.
    ''' </summary>
    Public ReadOnly Property PrimerItemAgregado() As Object
        Get
            Return _objPrimerItemAgregado
        End Get
    End Property

    ''' <summary>
    ''' The second level of checks runs only when all combos pass the first-level validators, which
    ''' avoids showing both kinds of messages at once.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bResultado As Boolean = True

        'Validación de primer nivel (campos obligatorios)
        bResultado = Me.CampoValidacionValidarPrimerNivel()

        'Comprobar que todas las filas se puedan importar
        If bResultado Then
            ' Also builds _lsFileRowToImport, which Aceptar's import functions read, so this
            ' validation must have run before them.
            bResultado = ValidarCamposYColumnas()
        End If

        Return bResultado
    End Function

    ''' <summary>
    ''' Checks the mapping and every data row, and turns each accepted row into a dictionary of
    ''' field key to trimmed value; it returns False if a required field is unmapped, if the user
    ''' stops at a bad row, or if no row is accepted.
    ''' </summary>
    Private Function ValidarCamposYColumnas() As Boolean
        Dim bResultado As Boolean = True
        Dim cbo As GTComboBoxDropDownList = Nothing
        Dim iCampoImport As Integer = -1
        Dim iCampo As ImporteCampo = Nothing
        Dim strMsgBoxRow As String = String.Empty

        'MSG:45604	Para realizar esta importación tiene que reasociar el campo '{0}' a una columna del archivo
        'MSG:45605	El contenido del campo '{0}' no puede estar vacío en la columna #{1} ({3}-#{2})
        '----------------------------------------------------------------------------------------------------
        'MSG:45606	El contenido del campo '{0}' debe estar reducido a máximo {1} carácteres en la columna #{2} ({3}-#{4}), vuelva a asociar un campo diferente a la columna #{2}
        '----------------------------------------------------------------------------------------------------

        _lsFileRowToImport = New List(Of Dictionary(Of String, String))

        'Verificar que todos los campos obligatorios estén asociados a una columna del archivo
        For Each iCampo In _lsCampoContents
            ' Only the first unmapped required field is reported; EnUso is true only while some
            ' combo has that field selected.
            If iCampo.EsRequirido And iCampo.EnUso = False Then

                'MSG:45604	Para realizar esta importación tiene que reasociar el campo '{0}' a una columna del archivo
                strMsgBoxRow = SoporteDeIdiomas.TomarTextoConArgs(45604, iCampo.NombreItem)
                AyudaPantalla.MostrarMensajeModal( _
                    Me, _
                    Me.Header, _
                    strMsgBoxRow, _
                    frmMsgBox.enMsgBoxTipo.Advertencia, _
                    frmMsgBox.enMsgBoxBotones.OK, _
                    "", "", "")

                ' Stopping here skips the row loop entirely, so _lsFileRowToImport stays empty.
                bResultado = False
                Exit For
            End If
        Next

        '----------------------------------------------------------------------------------------------------
        'MSG:45607 No hay datos para procesar en el archivo, verifique el contenido del archivo y/o la asociación 
        'de los campos con las columnas del archivo
        '----------------------------------------------------------------------------------------------------

        'Verificar que si se desea importar cada columna del archivo, el formato del campo corresponda a lo especificado en la columna
        If bResultado Then
            ' iImportRow counts every file row including blank lines and the header, so the row
            ' number in the messages is the position in the file.
            Dim iImportRow As Integer = 0
            Dim strtImportRow() As String = Nothing
            Dim bSiATodo As Boolean = False
            Dim iSelectedMsgBoxResult As enResultadoDePantalla = enResultadoDePantalla.Cancel

            'Creación de listas de importación
            Dim bCurrentRowIsFirstDataRow As Boolean = False
            Dim bValueIntoRequiredColumIsEmpty As Boolean = False
            Dim bValueExceedsColumMaxLength As Boolean = False
            Dim dicImportRow As Dictionary(Of String, String) = Nothing

            ' Blank rows are a single element that trims to empty; they are skipped before the
            ' header test, so a header preceded by blank lines is still recognised, as in
            ' InicializarCamposTitulos.
            For Each strtImportRow In _lsFileRow
                iImportRow = iImportRow + 1

                'Verificar q no sea una liniea en blanco
                If strtImportRow.GetUpperBound(0) = 0 And strtImportRow(0).Trim().Length = 0 Then
                    'Si la linea es en blanco no debe procesarse (skip)
                Else
                    'Verificar que no sea la primera linea, en cuyo caso, verificar si hay que importar el encabezado
                    If _bFirstRowIsHeader And Not bCurrentRowIsFirstDataRow Then
                        ' The flag name says "first data row", but it records that the header row
                        ' has already been consumed; every later non-blank row is treated as data.
                        bCurrentRowIsFirstDataRow = True

                    Else

                        ' iCampoImport advances with each combo and is therefore the 0-based file
                        ' column index of the value being checked.
                        iCampoImport = -1
                        bValueIntoRequiredColumIsEmpty = False
                        bValueExceedsColumMaxLength = False
                        ' A new dictionary per row; the Add calls cannot collide on a key because
                        ' the handler never lets two combos hold the same field, and "0" columns
                        ' are never added.
                        dicImportRow = New Dictionary(Of String, String)

                        For Each cbo In _lsImporteColumna
                            ' Exit For in the checks below leaves iCampo and iCampoImport on the
                            ' column that failed, which the messages then use.
                            iCampo = CType(cbo.SelectedItem.ItemTag, ImporteCampo)
                            iCampoImport = iCampoImport + 1

                            'Los campos obligatorios no pueden estar vacíos
                            If iCampo.EsRequirido Then
                                ' A required field fails both when its column is present but blank
                                ' and when the row is too short to reach that column.
                                If strtImportRow.GetUpperBound(0) >= iCampoImport AndAlso strtImportRow(iCampoImport).Trim().Length = 0 Then
                                    bValueIntoRequiredColumIsEmpty = True
                                    Exit For
                                ElseIf strtImportRow.GetUpperBound(0) < iCampoImport Then
                                    bValueIntoRequiredColumIsEmpty = True
                                    Exit For
                                Else
                                    'Está ok
                                End If
                            End If

                            'Sólo verificar campos diferentes a No Import
                            If (Not bValueIntoRequiredColumIsEmpty) And _
                                        CType(iCampo, ImporteCampo).ItemKey <> "0" Then
                                'Sólo longitudes de menores o iguales a su longitud máxima
                                If strtImportRow.GetUpperBound(0) < iCampoImport Then
                                    ' A mapped column beyond the end of a short row is stored as
                                    ' an empty string, so every mapped key is present in each
                                    ' accepted dictionary.
                                    dicImportRow.Add(CType(iCampo, ImporteCampo).ItemKey, String.Empty)
                                ElseIf strtImportRow(iCampoImport).Trim().Length <= CType(iCampo, ImporteCampo).MaxLength Then
                                    dicImportRow.Add(CType(iCampo, ImporteCampo).ItemKey, strtImportRow(iCampoImport).Trim())
                                Else
                                    ' Values are trimmed before the length test, so surrounding
                                    ' spaces do not count toward the limit.
                                    bValueExceedsColumMaxLength = True
                                    Exit For
                                End If
                            End If
                        Next

                        ' A bad row is always dropped; the question only decides whether checking
                        ' goes on. After "yes to all" later bad rows are dropped without asking.
                        If (bValueExceedsColumMaxLength Or bValueIntoRequiredColumIsEmpty) And Not bSiATodo Then

                            'Obtener el mensaje para imprimir en el msgbox
                            If bValueIntoRequiredColumIsEmpty Then
                                'MSG:45605	El contenido del campo '{0}' no puede estar vacío en la columna #{1} ({3}-#{2})
                                strMsgBoxRow = SoporteDeIdiomas.TomarTextoConArgs(45605, iCampo.NombreItem, (iCampoImport + 1).ToString(), iImportRow.ToString())

                            ElseIf bValueExceedsColumMaxLength Then
                                'MSG:45606	El contenido del campo '{0}' debe estar reducido a máximo {1} carácteres en la columna #{2} ({3}-#{4}), vuelva a asociar un campo diferente a la columna #{2}
                                strMsgBoxRow = SoporteDeIdiomas.TomarTextoConArgs(45606, iCampo.NombreItem, iCampo.MaxLength.ToString(), (iCampoImport + 1).ToString(), iImportRow.ToString(), strtImportRow(iCampoImport).Length.ToString())

                            End If

                            iSelectedMsgBoxResult = AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Me.Header, _
                            strMsgBoxRow, _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.SiATodoSiNo, _
                            "", "", "")

                            ' No stops validation with False; Si and SiATodo both leave bResultado
                            ' true, and neither brings the bad row into the import.
                            Select Case iSelectedMsgBoxResult
                                Case enResultadoDePantalla.No
                                    bResultado = False
                                    Exit For

                                Case enResultadoDePantalla.Si

                                Case enResultadoDePantalla.SiATodo
                                    bSiATodo = True

                            End Select

                        End If

                        'Agregar el registro actual
                        If Not bValueExceedsColumMaxLength And Not bValueIntoRequiredColumIsEmpty Then _
                            _lsFileRowToImport.Add(dicImportRow)

                    End If

                End If

            Next

            'MSG:45607 No hay datos para procesar en el archivo, verifique el contenido del archivo y/o la asociación 
            'de los campos con las columnas del archivo
            If bResultado And _lsFileRowToImport.Count = 0 Then
                strMsgBoxRow = SoporteDeIdiomas.TomarTexto(45607)
                AyudaPantalla.MostrarMensajeModal( _
                    Me, _
                    Me.Header, _
                    strMsgBoxRow, _
                    frmMsgBox.enMsgBoxTipo.Advertencia, _
                    frmMsgBox.enMsgBoxBotones.OK, _
                    "", "", "")
                bResultado = False
            End If
        End If

        Return (bResultado)
    End Function

    ''' <summary>
    ''' Dispatches on the import mode; a mode other than the two handled here returns True without
    ''' importing anything.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bResultado As Boolean = True

        'Llevar a cabo la importación de datos
        Select Case _modoImporte
            Case enModoImporte.Clientes
                bResultado = ImportarClientes()

            Case enModoImporte.Proveedores
                bResultado = ImportarProveedores()

        End Select

        Return (bResultado)
    End Function

    ''' <summary>
    ''' Four phases: build and check a ClienteEntity for each row in _lsFileRowToImport, save every
    ''' approved client in one transaction, write change logs when the company enables them, then
    ''' report the count. A failure or a Cancel in any of the first two phases means nothing is
    ''' saved and the result is False.
    ''' </summary>
    Private Function ImportarClientes() As Boolean
        Dim bResultado As Boolean = True
        Dim bClienteCompleteOkay As Boolean = False
        Dim bClienteNombreOkay As Boolean = False
        Dim bClienteCodigoOkay As Boolean = False
        Dim bClienteNIFOkay As Boolean = False
        Dim bClienteNombreUnicoEnDB As Boolean = True
        Dim bClienteNombreUnicoEnArchivo As Boolean = False
        Dim bCrearClienteCheck As Boolean = False
        Dim bDontSaveAnyOtherThisKind As Boolean = False
        Dim bSaveAnyOtherThisKind As Boolean = False
        Dim bPreventRorException As Boolean = False
        Dim iSelectedMsgBoxResult As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim iImportCliente As Dictionary(Of String, String) = Nothing
        Dim ucRows As UsuarioCamposClienteMasterCollection = Nothing
        Dim ucRow As UsuarioCamposClienteMasterEntity = Nothing
        Dim cliente As ClienteEntity = Nothing
        Dim lsClientes As List(Of ClienteEntity) = Nothing
        Dim objEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim sbLog As System.Text.StringBuilder = Nothing
        Dim strMsgBox As String = String.Empty
        Dim strMsgEx As String = String.Empty
        Dim objTransaction As Transaction = Nothing

        'MSG:25600	{0} cliente(s) importado(s) con éxito
        'MSG:25603	El contenido de la columna #{0} del cliente {1} tiene el/los siguientes posibles errores:
        'MSG:25604	¿Desea crear este cliente de todas maneras?
        'MSG:25605	Se produjo un error al guardar la importación de datos 
        'MSG:25607	No se creó {0} cliente(s) por que tenían errores con los datos
        '********************************************************************************
        'MSG:45608 El Nombre '{0}' ya existe en el Cliente {1}. Es posible que importando estos datos se modifique la información existente del cliente {2}
        'MSG:45609 El Nombre debe ser único en todos los clientes
        'MSG:45610 El Nombre ya existe en otro cliente
        'MSG:45611 El Nombre existe mas de 1 vez en el archivo de importación
        '********************************************************************************
        'MSG:45612 El NIF '{0}' ya existe en el Cliente {1}. Es posible que importando estos datos se modifique la información existente del Cliente {2}
        'MSG:45613 El Código '{0}' ya existe en el Cliente {1}. Es posible que importando estos datos se modifique la información existente del Cliente {2}
        '********************************************************************************

        'Inicialización de variables
        lsClientes = New List(Of ClienteEntity)

        objEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        ' User fields are read again for the company here; each client receives one child row per
        ' field, and the values are matched through the "6K<sequence>" keys built earlier.
        ucRows = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(objEmpresaSeleccionada.Empresa.Idempresa, False)

        bDontSaveAnyOtherThisKind = False
        bSaveAnyOtherThisKind = False
        bPreventRorException = False

        'Ver si al menos una lista de clientes tiene datos para procesar
        Try

            ' Each dictionary holds only the keys of the mapped columns, so fields that were not
            ' mapped are set to an empty string instead of being left unset.
            For Each iImportCliente In _lsFileRowToImport

                cliente = New ClienteEntity()

                'Nombre
                If iImportCliente.ContainsKey(Convert.ToString(enCamposCliente.Nombre)) Then
                    cliente.NombreCliente = iImportCliente(Convert.ToString(enCamposCliente.Nombre))
                Else
                    cliente.NombreCliente = String.Empty
                End If

                'Codigo
                If iImportCliente.ContainsKey(Convert.ToString(enCamposCliente.Codigo)) Then
                    cliente.CodigoCliente = iImportCliente(Convert.ToString(enCamposCliente.Codigo))
                Else
                    cliente.CodigoCliente = String.Empty
                End If

                'NIF
                If iImportCliente.ContainsKey(Convert.ToString(enCamposCliente.NIF)) Then
                    cliente.Nifcliente = iImportCliente(Convert.ToString(enCamposCliente.NIF))
                Else
                    cliente.Nifcliente = String.Empty
                End If

                'Cuenta
                If iImportCliente.ContainsKey(Convert.ToString(enCamposCliente.Cuenta)) Then
                    cliente.CuentaCliente = iImportCliente(Convert.ToString(enCamposCliente.Cuenta))
                Else
                    cliente.CuentaCliente = String.Empty
                End If

                'Nota
                If iImportCliente.ContainsKey(Convert.ToString(enCamposCliente.Notas)) Then
                    cliente.NotasCliente = iImportCliente(Convert.ToString(enCamposCliente.Notas))
                Else
                    cliente.NotasCliente = String.Empty
                End If

                'Rellenas los campos de usuarios
                For Each ucRow In ucRows
                    ' Every defined user field gets a child row on the client, even when no column
                    ' was mapped to it, in which case its value is empty.
                    Dim ucrowForCliente As UsuarioCamposClienteMasterClienteEntity = Nothing
                    Dim strKey As String = Convert.ToString(enCamposCliente.CamposDeUsuarios) & "K" & ucRow.SecuenciaUsuarioCamposClienteMaster.ToString()

                    ucrowForCliente = cliente.GetMultiUsuarioCamposClienteMasterCliente(False).AddNew()
                    ucrowForCliente.IdusuarioCamposClienteMaster = ucRow.IdusuarioCamposClienteMaster

                    If iImportCliente.ContainsKey(strKey) Then
                        ucrowForCliente.ValorUsuarioCamposClienteMasterCliente = iImportCliente(strKey)
                    Else
                        ucrowForCliente.ValorUsuarioCamposClienteMasterCliente = String.Empty
                    End If

                Next

                'Si el objeto tiene algún valor a copiar, hay que verificarlo
                bClienteCompleteOkay = True
                ' All flags are reset per row; only the "yes to all", "no to all" and "OK to all"
                ' flags carry over between rows.
                bClienteNombreOkay = True
                bClienteNombreUnicoEnDB = True
                bClienteNombreUnicoEnArchivo = True
                bClienteCodigoOkay = True
                bClienteNIFOkay = True
                bCrearClienteCheck = True

                'Verificar el campo Nombre
                strMsgBox = SoporteDeIdiomas.TomarTextoConArgs(25603, cliente.NombreCliente) & System.Environment.NewLine
                ' An empty name skips the name checks and leaves bClienteNombreOkay true, so the
                ' NIF and code checks below still run.
                If cliente.NombreCliente.Length > 0 Then

                    'Verificar que Nombre sea único en DB
                    bClienteNombreUnicoEnDB = SoporteClientes.VerificaClienteNombreUnico( _
                    objEmpresaSeleccionada.Empresa.Idempresa, _
                    cliente.NombreCliente, _
                    -1)

                    'Verificar que Nombre sea único en el archivo de origen
                    bClienteNombreUnicoEnArchivo = CampeEsUnicoEnArchivo(Convert.ToString(enCamposCliente.Nombre), iImportCliente)

                    ' The name must be unique both among the company's saved clients and among all
                    ' other rows being imported; CampeEsUnicoEnArchivo compares against every
                    ' other row, so two rows sharing a name both fail.
                    bClienteNombreOkay = bClienteNombreUnicoEnDB And bClienteNombreUnicoEnArchivo

                    ' Message text 45608 is followed by one of three suffixes: both duplicate
                    ' kinds, database only, or file only.
                    If Not bClienteNombreOkay Then
                        bClienteCompleteOkay = False
                        'MSG:45608	El Nombre '{0}' ya existe en el Cliente {1}. Es posible que importando estos datos se modifique la información existente del cliente {2}
                        'MSG:45609	El Nombre debe ser único en todos los clientes
                        'MSG:45610	El Nombre ya existe en otro cliente
                        'MSG:45611	El Nombre existe mas de 1 vez en el archivo de importación

                        strMsgBox = strMsgBox & System.Environment.NewLine & SoporteDeIdiomas.TomarTextoConArgs(45608, cliente.NombreCliente)
                        ' The full message is built up in strMsgBox and shown only once, below,
                        ' after all three fields have been checked.
                        If Not bClienteNombreUnicoEnDB And Not bClienteNombreUnicoEnArchivo Then
                            strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45609)
                        ElseIf Not bClienteNombreUnicoEnDB Then
                            strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45610)
                        ElseIf Not bClienteNombreUnicoEnArchivo Then
                            strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45611)
                        End If
                    End If
                End If

                'Verificar campo Nif
                If bClienteNombreOkay Then
                    ' bClienteNombreUnicoEnArchivo is reused here and in the code check to hold
                    ' the file-uniqueness result of NIF and then of Código.
                    If cliente.Nifcliente.Length > 0 Then
                        'Verificar que Nif sea único en DB
                        bClienteNIFOkay = SoporteClientes.VerificaClienteNIFUnico( _
                        objEmpresaSeleccionada.Empresa.Idempresa, _
                        cliente.Nifcliente, _
                        -1)

                        'Verificar que Nif sea único en el archivo de origen
                        bClienteNombreUnicoEnArchivo = CampeEsUnicoEnArchivo(Convert.ToString(enCamposCliente.NIF), iImportCliente)

                        ' A duplicate NIF, unlike a duplicate name, does not block the client by
                        ' itself; it only marks the row as not fully valid so the user is asked.
                        If Not bClienteNIFOkay Or Not bClienteNombreUnicoEnArchivo Then
                            bClienteCompleteOkay = False
                            'MSG:45612	El NIF '{0}' ya existe en El Cliente {1}. Es posible que importando estos datos se modifique la información existente del Cliente {2}
                            strMsgBox = strMsgBox & System.Environment.NewLine & _
                                        SoporteDeIdiomas.TomarTextoConArgs(45612, cliente.Nifcliente)
                            If Not bClienteNIFOkay And Not bClienteNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45609)
                            ElseIf Not bClienteNIFOkay Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45610)
                            ElseIf Not bClienteNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45611)
                            End If
                        End If
                    End If

                    'Verificar campo Codigo
                    If cliente.CodigoCliente.Length > 0 Then
                        'Verificar que Código sea único en DB
                        bClienteCodigoOkay = SoporteClientes.VerificaClienteCodigoUnico( _
                        objEmpresaSeleccionada.Empresa.Idempresa, _
                        cliente.CodigoCliente, _
                        -1)

                        'Verificar que Código sea único en el archivo de origen
                        bClienteNombreUnicoEnArchivo = CampeEsUnicoEnArchivo(Convert.ToString(enCamposCliente.Codigo), iImportCliente)

                        ' Same pattern for Código: a duplicate in the database or among the other
                        ' file rows marks the row as incomplete and adds text 45613 to the
                        ' message.
                        If Not bClienteCodigoOkay Or Not bClienteNombreUnicoEnArchivo Then
                            bClienteCompleteOkay = False
                            'MSG:45613 El Código '{0}' ya existe en el Cliente {1}. Es posible que importando estos datos se modifique la información existente del Cliente {2}
                            strMsgBox = strMsgBox & System.Environment.NewLine & _
                                        SoporteDeIdiomas.TomarTextoConArgs(45613, cliente.CodigoCliente)
                            If Not bClienteCodigoOkay And Not bClienteNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45609)
                            ElseIf Not bClienteCodigoOkay Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45610)
                            ElseIf Not bClienteNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45611)
                            End If
                        End If
                    End If

                    'Verificar si el cliente debe grabarse o no
                    If Not bClienteCompleteOkay And Not bSaveAnyOtherThisKind Then
                        ' After "no to all", every later incomplete client is skipped without
                        ' asking; after "yes to all" this whole block is bypassed and incomplete
                        ' clients are kept.
                        If bDontSaveAnyOtherThisKind Then
                            bCrearClienteCheck = False
                        Else
                            'MSG:25604	¿Desea crear este cliente de todas maneras?
                            strMsgBox = strMsgBox & System.Environment.NewLine & System.Environment.NewLine & _
                                        SoporteDeIdiomas.TomarTexto(25604)
                            '**********************************************************************
                            'MSG:25604	¿Desea crear este cliente de todas maneras?
                            '**********    BTN_25604	Si a &todo    BTN_25604	Si    BTN_25604	&No    BTN_25604	N&o a todo    BTN_25604	&Cancelar
                            iSelectedMsgBoxResult = AyudaPantalla.MostrarMensajeModal( _
                                Me, _
                                Me.Header, _
                                strMsgBox, _
                                frmMsgBox.enMsgBoxTipo.Advertencia, _
                                frmMsgBox.enMsgBoxBotones.SiATodoSiNoNoATodoCancelar, _
                                "", "", "")

                            ' Si keeps this client only, No drops this client only, SiATodo and
                            ' NoATodo also decide all later incomplete clients, and Cancel stops
                            ' the loop.
                            Select Case iSelectedMsgBoxResult
                                Case enResultadoDePantalla.SiATodo
                                    bSaveAnyOtherThisKind = True

                                Case enResultadoDePantalla.Si

                                Case enResultadoDePantalla.No
                                    bCrearClienteCheck = False

                                Case enResultadoDePantalla.NoATodo
                                    bDontSaveAnyOtherThisKind = True
                                    bCrearClienteCheck = False

                                ' Cancel sets bResultado to False, which stops the save phase from
                                ' running, so no client from the file is stored.
                                Case enResultadoDePantalla.Cancel
                                    bResultado = False
                                    Exit For
                            End Select
                        End If
                    End If

                    ' A client is added only if it was approved; it is held in memory until the
                    ' save phase.
                    If bCrearClienteCheck And bResultado Then
                        lsClientes.Add(cliente)
                    End If

                ElseIf Not bPreventRorException Then

                    ' A client whose name is a duplicate is never created; the user can only
                    ' acknowledge this, acknowledge all further cases (OKATodo), or cancel the
                    ' import.
                    strMsgBox = strMsgBox & System.Environment.NewLine & System.Environment.NewLine & _
                                SoporteDeIdiomas.TomarTexto(25607)
                    '**********************************************************************
                    'MSG:25607	No se creó {0} cliente(s) por que tenían errores con los datos
                    'BTN:25607	&Ok a todo    BTN:25607	Ok    BTN:25607	&Cancelar
                    iSelectedMsgBoxResult = AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Me.Header, _
                            strMsgBox, _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, _
                            "", "", "")

                    ' OKATodo stops these notices for later duplicate names, but those clients are
                    ' still skipped.
                    Select Case iSelectedMsgBoxResult
                        Case enResultadoDePantalla.OKATodo
                            bPreventRorException = True

                        Case enResultadoDePantalla.OK

                        Case enResultadoDePantalla.Cancel
                            bResultado = False
                            Exit For
                    End Select
                End If
            Next

        Catch ex As Exception
            ' Any exception while building or checking the clients shows text 25605 with the
            ' innermost exception message and cancels the save.
            strMsgEx = System.Environment.NewLine & System.Environment.NewLine & _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
                SoporteDeIdiomas.TomarTextoConArgs(25605, strMsgEx), _
                frmMsgBox.enMsgBoxTipo.Error, _
                frmMsgBox.enMsgBoxBotones.OK, _
                "", "", "")
            bResultado = False
        End Try

        'Guardar los clientes en la base de datos
        Try
            ' Runs only if the check phase finished without Cancel or exception; it saves the
            ' approved clients, which may be none.
            If bResultado Then

                'Iniciar una transacción para guardar el cliente
                objTransaction = New Transaction(IsolationLevel.ReadCommitted, "ImportarCliente")

                'Agregar cada cliente
                For Each cliente In lsClientes
                    ' All clients share one transaction, so one failure rolls back every client of
                    ' the import.
                    SoporteClientes.AgregarCliente(objEmpresaSeleccionada.Empresa.Idempresa, cliente, objTransaction)

                    ' Only the first client passed to AgregarCliente is kept; later clients do not
                    ' replace it.
                    If _objPrimerItemAgregado Is Nothing Then
                        _objPrimerItemAgregado = cliente
                    End If
                Next

                ' Commit happens once, after the last client has been added.
                objTransaction.Commit()
            End If

        Catch ex As Exception
            ' Rollback runs only if the transaction was created; an exception thrown before that
            ' point leaves objTransaction as Nothing.
            If objTransaction IsNot Nothing Then objTransaction.Rollback()
            strMsgEx = System.Environment.NewLine & System.Environment.NewLine & _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
                SoporteDeIdiomas.TomarTextoConArgs(25605, strMsgEx), _
                frmMsgBox.enMsgBoxTipo.Error, _
                frmMsgBox.enMsgBoxBotones.OK, _
                "", "", "")
            bResultado = False
        Finally
            ' Disposed in every case, after Commit or after Rollback.
            If objTransaction IsNot Nothing Then objTransaction.Dispose()
        End Try

        'Si bResultado sigue siendo verdadero, crear los logs
        Try
            ' Logging runs only after a successful save and only when the company parameter
            ' enables change logs for clients and suppliers.
            If bResultado And objEmpresaSeleccionada.ParametroLogsDeClientesYProveedores Then
                'Generar el log
                For Each cliente In lsClientes
                    ' A new builder per client gives one log entry for each saved client.
                    sbLog = New System.Text.StringBuilder()
                    ' Each "##**n**##" token has its n replaced by a text id, producing for
                    ' example "##**24000**##"; the field tokens use the same ids that labelled the
                    ' fields in InicializarCamposCliente.
                    sbLog.Append("##**n**##".Replace("n", (24000).ToString()) & ". ")

                    sbLog.Append("##**n**##".Replace("n", (12015).ToString()) & " [" & cliente.NombreCliente & "]")
                    sbLog.Append(", " & "##**n**##".Replace("n", (10016).ToString()) & " [" & cliente.Nifcliente & "]")
                    sbLog.Append(", " & "##**n**##".Replace("n", (12008).ToString()) & " [" & cliente.CodigoCliente & "]")
                    sbLog.Append(", " & "##**n**##".Replace("n", (12014).ToString()) & " [" & cliente.NotasCliente & "]")

                    ' Lists every user field row of the client with the name of its field
                    ' definition and its value in brackets, including empty ones.
                    For Each ucrowForCliente As UsuarioCamposClienteMasterClienteEntity In _
                    cliente.GetMultiUsuarioCamposClienteMasterCliente(False)
                        sbLog.Append(", " & ucrowForCliente.GetSingleUsuarioCamposClienteMaster(False).NombreUsuarioCamposClienteMaster & _
                                " [" & ucrowForCliente.ValorUsuarioCamposClienteMasterCliente & "]")
                    Next

                    ' Uses cliente.Idcliente, which is read only after the client has been saved
                    ' by the transaction above.
                    SoporteChangeLog.AgregarChangeLog(objEmpresaSeleccionada.Empresa.Idempresa, _
                        SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                        cliente.Idcliente, _
                        enDBChangeLogArea.Cliente, _
                        enDBChangeLogAccionTipo.[New], _
                        sbLog.ToString(), _
                        Nothing)
                Next

                ' Set only when the whole logging loop ran without an exception.
                Me.EstaActualizadoLog = True
            End If

        Catch ex As Exception
            ' A logging failure shows an error but does not change bResultado, so the import still
            ' counts as successful and the success message still appears.
            strMsgEx = System.Environment.NewLine & System.Environment.NewLine & _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
                SoporteDeIdiomas.TomarTextoConArgs(25605, strMsgEx), _
                frmMsgBox.enMsgBoxTipo.Error, _
                frmMsgBox.enMsgBoxBotones.OK, _
                "", "", "")
        End Try

        '********************************************************************************
        'MSG:25600	{0} cliente(s) importado(s) con éxito
        '********************************************************************************
        If bResultado Then
            ' The count is the number of approved clients, which can be 0 if every row was
            ' skipped.
            strMsgBox = SoporteDeIdiomas.TomarTextoConArgs(25600, lsClientes.Count.ToString())
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
                strMsgBox, _
                frmMsgBox.enMsgBoxTipo.Information, _
                frmMsgBox.enMsgBoxBotones.OK, _
                "", "", "")
        End If

        Return bResultado
    End Function

    ''' <summary>
    ''' Supplier version of ImportarClientes with the same four phases and the same rules: duplicate
    ''' names are never created, duplicate NIF or code are decided by the user, and everything is
    ''' saved in one transaction.
    ''' </summary>
    Private Function ImportarProveedores() As Boolean
        Dim bResultado As Boolean = True
        Dim bProveedorCompleteOkay As Boolean = False
        Dim bProveedorNombreOkay As Boolean = False
        Dim bProveedorCodigoOkay As Boolean = False
        Dim bProveedorNIFOkay As Boolean = False
        Dim bProveedorNombreUnicoEnDB As Boolean = True
        Dim bProveedorNombreUnicoEnArchivo As Boolean = False
        Dim bCrearProveedorCheck As Boolean = False
        Dim bDontSaveAnyOtherThisKind As Boolean = False
        Dim bSaveAnyOtherThisKind As Boolean = False
        Dim bPreventRorException As Boolean = False
        Dim iSelectedMsgBoxResult As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim iImportProveedor As Dictionary(Of String, String) = Nothing
        Dim ucRows As UsuarioCamposProveedorMasterCollection = Nothing
        Dim ucRow As UsuarioCamposProveedorMasterEntity = Nothing
        Dim objEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim lsProveedores As List(Of ProveedorEntity) = Nothing
        Dim proveedor As ProveedorEntity = Nothing
        Dim sbLog As System.Text.StringBuilder = Nothing
        Dim strMsgBox As String = String.Empty
        Dim strMsgEx As String = String.Empty
        Dim objTransaction As Transaction = Nothing

        'Inicialización de variables
        objEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        ' Suppliers are held in memory until the save phase and are stored only if no exception or
        ' Cancel happens before it.
        lsProveedores = New List(Of ProveedorEntity)
        ' The supplier user fields are read again here; each one becomes a child row on every
        ' supplier.
        ucRows = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(objEmpresaSeleccionada.Empresa.Idempresa, False)

        bPreventRorException = False
        bSaveAnyOtherThisKind = False
        bDontSaveAnyOtherThisKind = False

        'Ver si al menos una lista de proveedores tiene datos para procesar
        Try
            ' Fields whose column was not mapped have no key in the dictionary and become empty
            ' strings.
            For Each iImportProveedor In _lsFileRowToImport
                proveedor = New ProveedorEntity()

                'Nombre
                If iImportProveedor.ContainsKey(Convert.ToString(enCamposProveedor.Nombre)) Then
                    proveedor.NombreProveedor = iImportProveedor(Convert.ToString(enCamposProveedor.Nombre))
                Else
                    proveedor.NombreProveedor = String.Empty
                End If

                'Codigo
                If iImportProveedor.ContainsKey(Convert.ToString(enCamposProveedor.Codigo)) Then
                    proveedor.CodigoProveedor = iImportProveedor(Convert.ToString(enCamposProveedor.Codigo))
                Else
                    proveedor.CodigoProveedor = String.Empty
                End If

                'NIF
                If iImportProveedor.ContainsKey(Convert.ToString(enCamposProveedor.NIF)) Then
                    proveedor.Nifproveedor = iImportProveedor(Convert.ToString(enCamposProveedor.NIF))
                Else
                    proveedor.Nifproveedor = String.Empty
                End If

                'Cuenta
                If iImportProveedor.ContainsKey(Convert.ToString(enCamposProveedor.Cuenta)) Then
                    proveedor.CuentaProveedor = iImportProveedor(Convert.ToString(enCamposProveedor.Cuenta))
                Else
                    proveedor.CuentaProveedor = String.Empty
                End If

                'Notas
                If iImportProveedor.ContainsKey(Convert.ToString(enCamposProveedor.Notas)) Then
                    proveedor.NotasProveedor = iImportProveedor(Convert.ToString(enCamposProveedor.Notas))
                Else
                    proveedor.NotasProveedor = String.Empty
                End If

                'Rellenas los campos de usuarios
                For Each ucRow In ucRows
                    ' One child row per defined supplier user field; a field with no mapped column
                    ' gets an empty value.
                    Dim ucRowForProveedor As UsuarioCamposProveedorMasterProveedorEntity = Nothing
                    Dim strKey As String = Convert.ToString(enCamposProveedor.CamposDeUsuarios) & "K" & ucRow.SecuenciaUsuarioCamposProveedorMaster.ToString()

                    ucRowForProveedor = proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False).AddNew()
                    ucRowForProveedor.IdusuarioCamposProveedorMaster = ucRow.IdusuarioCamposProveedorMaster

                    If iImportProveedor.ContainsKey(strKey) Then
                        ucRowForProveedor.ValorUsuarioCamposProveedorMasterProveedor = iImportProveedor(strKey)
                    Else
                        ucRowForProveedor.ValorUsuarioCamposProveedorMasterProveedor = String.Empty
                    End If

                Next

                'Si el objeto tiene algún valor a copiar, hay que verificarlo
                bProveedorCompleteOkay = True
                ' Per-row flags start optimistic and are only lowered by the checks below; the "to
                ' all" flags persist across rows.
                bProveedorNombreOkay = True
                bProveedorNombreUnicoEnDB = True
                bProveedorNombreUnicoEnArchivo = True
                bProveedorCodigoOkay = True
                bProveedorNIFOkay = True
                bCrearProveedorCheck = True

                'Verificar el campo Nombre
                strMsgBox = SoporteDeIdiomas.TomarTextoConArgs(63602, proveedor.NombreProveedor) & System.Environment.NewLine
                ' An empty name skips the name checks and leaves the name flag true, so the
                ' supplier continues to the NIF and code checks.
                If proveedor.NombreProveedor.Length > 0 Then

                    'Verificar que Nombre sea único en DB
                    bProveedorNombreUnicoEnDB = SoporteProveedores.VerificaProveedorNombreUnico( _
                    objEmpresaSeleccionada.Empresa.Idempresa, _
                    proveedor.NombreProveedor, _
                    -1)

                    'Verificar que Nombre sea único en el archivo de origen
                    bProveedorNombreUnicoEnArchivo = CampeEsUnicoEnArchivo(Convert.ToString(enCamposProveedor.Nombre), iImportProveedor)

                    ' Both the saved suppliers and the other import rows must not share the name;
                    ' a duplicate in either sends the row to the notice below and it is not
                    ' created.
                    bProveedorNombreOkay = bProveedorNombreUnicoEnDB And bProveedorNombreUnicoEnArchivo

                    ' The name error reuses the same message texts 45608 to 45611 as the client
                    ' import.
                    If Not bProveedorNombreOkay Then
                        bProveedorCompleteOkay = False

                        strMsgBox = strMsgBox & System.Environment.NewLine & SoporteDeIdiomas.TomarTextoConArgs(45608, proveedor.NombreProveedor)
                        If Not bProveedorNombreUnicoEnDB And Not bProveedorNombreUnicoEnArchivo Then
                            strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45609)
                        ElseIf Not bProveedorNombreUnicoEnDB Then
                            strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45610)
                        ElseIf Not bProveedorNombreUnicoEnArchivo Then
                            strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45611)
                        End If
                    End If
                End If

                'Verificar campo Nif
                If bProveedorNombreOkay Then
                    ' The "en archivo" flag is overwritten with the NIF result and then with the
                    ' code result, so after the code check it no longer reflects the name.
                    If proveedor.Nifproveedor.Length > 0 Then
                        'Verificar que Nif sea único en DB
                        bProveedorNIFOkay = SoporteProveedores.VerificaProveedorNIFUnico( _
                        objEmpresaSeleccionada.Empresa.Idempresa, _
                        proveedor.Nifproveedor, _
                        -1)

                        'Verificar que Nif sea único en el archivo de origen
                        bProveedorNombreUnicoEnArchivo = CampeEsUnicoEnArchivo(Convert.ToString(enCamposProveedor.NIF), iImportProveedor)

                        ' A duplicate NIF lowers only the overall flag; the user is then asked
                        ' whether to keep the supplier.
                        If Not bProveedorNIFOkay Or Not bProveedorNombreUnicoEnArchivo Then
                            bProveedorCompleteOkay = False
                            strMsgBox = strMsgBox & System.Environment.NewLine & _
                                        SoporteDeIdiomas.TomarTextoConArgs(45612, proveedor.Nifproveedor)
                            If Not bProveedorNIFOkay And Not bProveedorNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45609)
                            ElseIf Not bProveedorNIFOkay Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45610)
                            ElseIf Not bProveedorNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45611)
                            End If
                        End If
                    End If

                    'Verificar campo Codigo
                    If proveedor.CodigoProveedor.Length > 0 Then
                        'Verificar que Código sea único en DB
                        bProveedorCodigoOkay = SoporteProveedores.VerificaProveedorCodigoUnico( _
                        objEmpresaSeleccionada.Empresa.Idempresa, _
                        proveedor.CodigoProveedor, _
                        -1)

                        'Verificar que Código sea único en el archivo de origen
                        bProveedorNombreUnicoEnArchivo = CampeEsUnicoEnArchivo(Convert.ToString(enCamposProveedor.Codigo), iImportProveedor)


                        If Not bProveedorCodigoOkay Or Not bProveedorNombreUnicoEnArchivo Then
                            bProveedorCompleteOkay = False
                            strMsgBox = strMsgBox & System.Environment.NewLine & _
                                        SoporteDeIdiomas.TomarTextoConArgs(45613, proveedor.CodigoProveedor)
                            If Not bProveedorCodigoOkay And Not bProveedorNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45609)
                            ElseIf Not bProveedorCodigoOkay Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45610)
                            ElseIf Not bProveedorNombreUnicoEnArchivo Then
                                strMsgBox = strMsgBox & " " & SoporteDeIdiomas.TomarTexto(45611)
                            End If
                        End If
                    End If

                    'Verificar si el proveedor debe grabarse o no
                    If Not bProveedorCompleteOkay And Not bSaveAnyOtherThisKind Then
                        ' After "no to all", incomplete suppliers are dropped silently; after "yes
                        ' to all" this block is skipped and they are kept.
                        If bDontSaveAnyOtherThisKind Then
                            bCrearProveedorCheck = False
                        Else
                            strMsgBox = strMsgBox & System.Environment.NewLine & System.Environment.NewLine & _
                                        SoporteDeIdiomas.TomarTexto(63603)
                            ' The same five buttons as for clients, with supplier text 63603
                            ' appended as the question.
                            iSelectedMsgBoxResult = AyudaPantalla.MostrarMensajeModal( _
                                Me, _
                                Me.Header, _
                                strMsgBox, _
                                frmMsgBox.enMsgBoxTipo.Advertencia, _
                                frmMsgBox.enMsgBoxBotones.SiATodoSiNoNoATodoCancelar, _
                                "", "", "")

                            ' Cancel ends the loop with bResultado False, which skips the save,
                            ' logs and success message.
                            Select Case iSelectedMsgBoxResult
                                Case enResultadoDePantalla.SiATodo
                                    bSaveAnyOtherThisKind = True

                                Case enResultadoDePantalla.Si

                                Case enResultadoDePantalla.No
                                    bCrearProveedorCheck = False

                                Case enResultadoDePantalla.NoATodo
                                    bDontSaveAnyOtherThisKind = True
                                    bCrearProveedorCheck = False

                                Case enResultadoDePantalla.Cancel
                                    bResultado = False
                                    Exit For
                            End Select
                        End If
                    End If

                    ' Approved suppliers are collected here and saved together later.
                    If bCrearProveedorCheck And bResultado Then
                        lsProveedores.Add(proveedor)
                    End If

                ElseIf Not bPreventRorException Then

                    ' Duplicate-name suppliers are always skipped; this notice only lets the user
                    ' continue, silence further notices, or cancel.
                    strMsgBox = strMsgBox & System.Environment.NewLine & System.Environment.NewLine & _
                                SoporteDeIdiomas.TomarTexto(63607)
                    iSelectedMsgBoxResult = AyudaPantalla.MostrarMensajeModal( _
                            Me, _
                            Me.Header, _
                            strMsgBox, _
                            frmMsgBox.enMsgBoxTipo.Advertencia, _
                            frmMsgBox.enMsgBoxBotones.OKATodoOKCancelar, _
                            "", "", "")

                    ' OKATodo sets the flag that makes the ElseIf above false for all later
                    ' duplicate-name rows.
                    Select Case iSelectedMsgBoxResult
                        Case enResultadoDePantalla.OKATodo
                            bPreventRorException = True

                        Case enResultadoDePantalla.OK

                        Case enResultadoDePantalla.Cancel
                            bResultado = False
                            Exit For
                    End Select
                End If
            Next

        Catch ex As Exception
            ' Supplier errors use text 63601 where clients use 25605, in the check, save and log
            ' phases alike.
            strMsgEx = System.Environment.NewLine & System.Environment.NewLine & _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
               SoporteDeIdiomas.TomarTextoConArgs(63601, strMsgEx), _
               frmMsgBox.enMsgBoxTipo.Error, _
               frmMsgBox.enMsgBoxBotones.OK, _
               "", "", "")
            bResultado = False
        End Try

        'Guardar los proveedores en la base de datos
        Try
            ' One transaction covers every supplier, so a failure on any of them leaves none
            ' saved.
            If bResultado Then
                'Iniciar una transacción para guardar el proveedor
                objTransaction = New Transaction(IsolationLevel.ReadCommitted, "ImportarProveedor")

                'Agregar cada proveedor
                For Each proveedor In lsProveedores
                    ' Each supplier is added through the shared transaction; nothing is visible
                    ' outside it until Commit.
                    SoporteProveedores.AgregarProveedor(objEmpresaSeleccionada.Empresa.Idempresa, proveedor, objTransaction)

                    ' Only the first saved supplier is kept for PrimerItemAgregado.
                    If _objPrimerItemAgregado Is Nothing Then
                        _objPrimerItemAgregado = proveedor
                    End If
                Next
                ' Reached only if every AgregarProveedor call returned without an exception.
                objTransaction.Commit()
            End If

        Catch ex As Exception
            ' Rollback is guarded because the exception may come from the Transaction constructor,
            ' before objTransaction is assigned.
            If objTransaction IsNot Nothing Then objTransaction.Rollback()
            strMsgEx = System.Environment.NewLine & System.Environment.NewLine & _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
               SoporteDeIdiomas.TomarTextoConArgs(63601, strMsgEx), _
               frmMsgBox.enMsgBoxTipo.Error, _
               frmMsgBox.enMsgBoxBotones.OK, _
               "", "", "")
            bResultado = False
        Finally
            If objTransaction IsNot Nothing Then objTransaction.Dispose()
        End Try

        'Si bResultado sigue siendo verdadero, crear los logs
        Try
            ' Logs are written after the commit, so a log failure cannot undo the saved suppliers.
            If bResultado And objEmpresaSeleccionada.ParametroLogsDeClientesYProveedores Then
                'Generar el log
                For Each proveedor In lsProveedores
                    sbLog = New System.Text.StringBuilder()
                    ' Same token format as the client log, starting with text id 62000 instead of
                    ' 24000.
                    sbLog.Append("##**n**##".Replace("n", (62000).ToString()) & ". ")

                    sbLog.Append("##**n**##".Replace("n", (12015).ToString()) & " [" & proveedor.NombreProveedor & "]")
                    sbLog.Append(", " & "##**n**##".Replace("n", (10016).ToString()) & " [" & proveedor.Nifproveedor & "]")
                    sbLog.Append(", " & "##**n**##".Replace("n", (12008).ToString()) & " [" & proveedor.CodigoProveedor & "]")
                    sbLog.Append(", " & "##**n**##".Replace("n", (12014).ToString()) & " [" & proveedor.NotasProveedor & "]")

                    ' One log segment per user field row, naming the field definition through its
                    ' related entity.
                    For Each ucrowForProveedor As UsuarioCamposProveedorMasterProveedorEntity In _
                    proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False)
                        sbLog.Append(", " & ucrowForProveedor.GetSingleUsuarioCamposProveedorMaster(False).NombreUsuarioCamposProveedorMaster & _
                                " [" & ucrowForProveedor.ValorUsuarioCamposProveedorMasterProveedor & "]")
                    Next

                    ' Idproveedor is read after the save, when the new supplier has been stored.
                    SoporteChangeLog.AgregarChangeLog(objEmpresaSeleccionada.Empresa.Idempresa, _
                        SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                        proveedor.Idproveedor, _
                        enDBChangeLogArea.Proveedor, _
                        enDBChangeLogAccionTipo.[New], _
                        sbLog.ToString(), _
                        Nothing)
                Next

                ' Set only when every supplier's log entry was written.
                Me.EstaActualizadoLog = True
            End If

        Catch ex As Exception
            ' The error is shown, but bResultado stays True, so the success message below still
            ' follows.
            strMsgEx = System.Environment.NewLine & System.Environment.NewLine & _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
               SoporteDeIdiomas.TomarTextoConArgs(63601, strMsgEx), _
               frmMsgBox.enMsgBoxTipo.Error, _
               frmMsgBox.enMsgBoxBotones.OK, _
               "", "", "")
        End Try

        ' Reports how many suppliers were approved and saved, which may be 0.
        If bResultado Then
            strMsgBox = SoporteDeIdiomas.TomarTextoConArgs(63604, lsProveedores.Count.ToString())
            AyudaPantalla.MostrarMensajeModal( _
                Me, _
                Me.Header, _
                strMsgBox, _
                frmMsgBox.enMsgBoxTipo.Information, _
                frmMsgBox.enMsgBoxBotones.OK, _
                "", "", "")
        End If

        ' False after a Cancel, an exception during checking or saving, or an unsupported mode in
        ' Aceptar; a logging failure does not affect it.
        Return bResultado
    End Function

    ''' <summary>
    ''' Returns False when any other row in _lsFileRowToImport has the same value for the given
    ''' field key; the row being checked must contain that key, which the callers meet by calling
    ''' only when the field's value is non-empty.
    ''' </summary>
    Private Function CampeEsUnicoEnArchivo(ByVal strCampoKey As String, _
                    ByVal dicImportRowToCheck As Dictionary(Of String, String)) As Boolean
        ' Starts at True, so a field that appears in no other row counts as unique.
        Dim bResultado As Boolean = True
        Dim dicImportRowAlreadyChecked As Dictionary(Of String, String) = Nothing

        ' Every row is compared, earlier and later, so with rows A, B and C where A and C share a
        ' value, both A and C return False and only B returns True.
        For Each dicImportRowAlreadyChecked In _lsFileRowToImport
            ' IsNot is a reference test: the row being checked is excluded by identity, so a
            ' different row holding equal values is still counted as a duplicate. AndAlso skips
            ' the value lookup when that row lacks the key.
            If dicImportRowAlreadyChecked.ContainsKey(strCampoKey) _
                        And dicImportRowAlreadyChecked IsNot dicImportRowToCheck _
                        AndAlso dicImportRowAlreadyChecked(strCampoKey) = dicImportRowToCheck(strCampoKey) Then

                ' The loop does not stop at the first match; the result is the same because it can
                ' only change from True to False.
                bResultado = False
            End If
        Next
        ' Called once per field for each row, so each call scans all rows and the checks grow with
        ' the square of the row count.
        Return bResultado
    End Function

#End Region

End Class

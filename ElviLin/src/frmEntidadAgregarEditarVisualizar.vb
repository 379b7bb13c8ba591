' Adds, edits or shows one Banco or Caja entity (EntidadEntity) on a fixed-size form whose mode
' (Agregar, Editar, Visualizar) is set once in the constructor. The constructors run a fixed chain
' of Inicializar methods and only then set EsInitializado, so the event handlers ignore the
' control changes made during setup. After that, the handlers use the _bEsActualizado flag to call
' LlevarActivo, LlevarPrimaria, LlevarSimbolo and LlevarCamposDeUsuarios without re-entering each
' other. User-defined fields are text boxes built at run time and named by a key prefix plus the
' field sequence. InicializarCamposDeUsuarios, ResetearControlesCamposDeUsuarios, Agregar and
' Editar all find them again by that name. Validar checks the input, and Aceptar sends it to
' Agregar or Editar and then records the change log.
#Region "Imports"

Imports System.Math
Imports Infragistics.Win.UltraWinGrid

Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports CysaTo.HelperClasses
Imports RalvoNia
Imports GTAyudaDeIconos
Imports GTAyudaDeIconos.IconoParaComboBox
Imports MimeNix
Imports DorraVik
Imports DorraVik.ODibujarAparienciaGraficaBase
Imports QuameDor
Imports ICampoValidacion = QuameDor.ICampoValidacion
Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports TelsaTra
Imports MitaVo
Imports MitaVo.SoporteDeIdiomas

#End Region 'Imports

Public Class frmEntidadAgregarEditarVisualizar
	Inherits frmBase

#Region "Atributos"

	''' <summary>
	''' Prefixes for the names of the user-field text boxes made in LlevarCamposDeUsuarios; the
	''' field sequence is appended, e.g. sequence 3 of a Banco field gives "txtUsuarioCamposBanco3",
	''' and every lookup through Me.Controls rebuilds the name the same way.
	''' </summary>
	Public Const CDU_CamposDeUsusarioBancoFieldKey As String = "txtUsuarioCamposBanco"
	Public Const CDU_CamposDeUsusarioCajaFieldKey As String = "txtUsuarioCamposCaja"

	''' <summary>
	''' Entity being edited or shown; stays Nothing in Agregar mode until Agregar builds a new one,
	''' and many branches below use "Is Nothing" to tell new from existing.
	''' </summary>
	Private _entidad As EntidadEntity = Nothing
	''' <summary>
	''' Master definitions of user fields per type, loaded lazily on the first
	''' LlevarCamposDeUsuarios call for that type and kept for the form's life; Nothing means the
	''' text boxes for that type were never created.
	''' </summary>
	Private _colUsuarioCamposEntidadBancoMaster As UsuarioCamposEntidadBancoMasterCollection = Nothing
	Private _colUsuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterCollection = Nothing

	''' <summary>
	''' Re-entrancy guard: each handler sets it while it works, so checkbox and combo changes made
	''' by the Llevar methods do not fire the handlers again.
	''' </summary>
	Private _bEsActualizado As Boolean = False

#End Region 'Atributos

#Region "Constructor"

	''' <summary>
	''' Constructor for a new entity (normally Agregar mode). The call order matters: position runs
	''' before controls, and EsInitializado is set last so no handler acts on the values filled in
	''' during setup.
	''' </summary>
	Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla)

		' Llamada necesaria para el Diseñador de Windows Forms.
		InitializeComponent()

		Me.ModoPantalla = modoPantalla

		InicializarPantalla()
		InicializarControlesPresentacionVisual()
		InicializarControlesPosicion()
		InicializarEventosDePantalla()
		InicializarControles()
		InicializarCamposTitulos()
		InicializarValidacion()

		EsInitializado = True
	End Sub

	''' <summary>
	''' Constructor for an existing entity. _entidad must be set before the chain, because
	''' InicializarControlesPosicion builds the user-field boxes for its type and
	''' InicializarControles then fills them by name.
	''' </summary>
	Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal entidad As EntidadEntity)

		' Llamada necesaria para el Diseñador de Windows Forms.
		InitializeComponent()

		Me.ModoPantalla = modoPantalla

		_entidad = entidad

		InicializarPantalla()
		InicializarControlesPresentacionVisual()
		InicializarControlesPosicion()
		InicializarEventosDePantalla()
		InicializarControles()
		InicializarCamposTitulos()
		InicializarValidacion()

		EsInitializado = True
	End Sub

#End Region 'Constructor

#Region "Funciones Privadas"

	''' <summary>
	''' Sets the window behaviour and picks the header text and image for the current mode.
	''' </summary>
	Private Sub InicializarPantalla()
		PermiteCambiarTamano = False
		PermiteCerrar = True

		PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

		Select Case Me.ModoPantalla
			Case IBackgroundSkinBase.enModoPantalla.Agregar
				Me.Header = TomarTexto(34201)
				Me.HeaderImage = My.Resources.EntidadAgregar_48x48

			Case IBackgroundSkinBase.enModoPantalla.Editar
				Me.Header = TomarTexto(34202)
				Me.HeaderImage = My.Resources.EntidadEditar_48x48

			Case IBackgroundSkinBase.enModoPantalla.Visualizar
				Me.Header = TomarTexto(34204)
				Me.HeaderImage = My.Resources.EntidadVisualizar_48x48

		End Select

		' The logs button (option 1, F7) appears only for an existing record in Editar or
		' Visualizar mode, and only when the connected user holds the VisualizarLogs permission;
		' OpcionSelected handles its click.
		If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Or _
				Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) And _
				SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarLogs) Then

			Me.SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, TomarTexto(34205), Keys.F7)
		End If
	End Sub

	''' <summary>
	''' Applies the schema fonts and heights; the notes box is then made taller than the other
	''' fields.
	''' </summary>
	Private Sub InicializarControlesPresentacionVisual()
		Dim fuenteCamposContenido As Font = Nothing
		Dim campoTamano As Integer = -1
		Dim campoAlto As Integer = -1
		Dim campoAltoItem As Integer = -1

		fuenteCamposContenido = SchemaFuente.FuenteCamposContenido
		campoTamano = SchemaFuente.CampoTamano
		campoAlto = SchemaFuente.CamposContenidoTextoTamano
		campoAltoItem = SchemaFuente.CampoTamanoItem

		Me.uceActivo.Font = SchemaFuente.FuenteCamposTitulos
		Me.ucePrimaria.Font = SchemaFuente.FuenteCamposTitulos
		Me.txtNombre.Font = fuenteCamposContenido
		Me.cboSimbolo.Font = fuenteCamposContenido
		Me.cboEntidadTipo.Font = fuenteCamposContenido
		Me.dtpFechaInicial.Font = fuenteCamposContenido
		Me.txtSaldoInicial.Font = fuenteCamposContenido
		Me.txtNotas.Font = fuenteCamposContenido

		Me.txtNombre.Height = campoTamano
		Me.cboSimbolo.HeightFixed = campoTamano
		Me.cboEntidadTipo.HeightFixed = campoTamano
		Me.dtpFechaInicial.Height = campoTamano
		Me.txtSaldoInicial.Height = campoTamano
		Me.txtNotas.Height = campoTamano

		' Sizes the notes box for about three lines with large text and four with small text, plus
		' 8 pixels. For example, a text height of 14 gives 8 + 42 = 50, and a height of 10 gives 8
		' + 40 = 48.
		If campoAlto > 12 Then
			Me.txtNotas.Height = 8 + campoAlto * 3
		Else
			Me.txtNotas.Height = 8 + campoAlto * 4
		End If

		Me.cboSimbolo.ItemHeight = campoAltoItem
		Me.cboEntidadTipo.ItemHeight = campoAltoItem
	End Sub

	''' <summary>
	''' Lays out the fixed fields in two 200-wide columns under the header line. For an existing
	''' entity it hands the date, balance, notes and form size to LlevarCamposDeUsuarios, which adds
	''' the user fields of its type. For a new entity it uses the static layout below; that layout
	''' is replaced when a type is picked.
	''' </summary>
	Private Sub InicializarControlesPosicion()
		Dim top As Integer = -1
		Dim left As Integer = -1
		Dim increHorz As Integer = -1
		Dim increVertConCabecera As Integer = -1
		Dim increVertSinCabecera As Integer = -1
		Dim botoneHeight As Integer = -1
		Dim campoWidth As Integer = 200
		Dim campoTamano As Integer = -1
		Dim campoModoAgregarEditar As Boolean = False

		top = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde
		left = SchemaFuente.PantallaBorde
		increHorz = SchemaFuente.PantallaControlesIncrHorz
		increVertConCabecera = SchemaFuente.CampoIncrementoVerticalConCabecera
		increVertSinCabecera = SchemaFuente.CampoIncrementoVerticalSinCabecera
		botoneHeight = SchemaFuente.BotoneHeight
		campoTamano = SchemaFuente.CampoTamano

		' Fields are editable only in Agregar and Editar modes; Visualizar leaves them all
		' disabled.
		campoModoAgregarEditar = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

		'======================================================
		'Activo
		Me.uceActivo.Top = top
		' Row one holds the Activo and Primaria checkboxes side by side; each later row is one
		' increment lower.
		Me.uceActivo.Left = left * 2
		Me.uceActivo.Width = campoWidth
		Me.uceActivo.Enabled = campoModoAgregarEditar

		'======================================================
		'Primaria
		Me.ucePrimaria.Top = top
		Me.ucePrimaria.Left = Me.uceActivo.Left + Me.uceActivo.Width + increHorz
		Me.ucePrimaria.Width = campoWidth
		Me.ucePrimaria.Enabled = campoModoAgregarEditar

		'======================================================
		'Nombre
		Me.txtNombre.Top = Me.uceActivo.Top + increVertSinCabecera
		Me.txtNombre.Left = left * 2
		Me.txtNombre.Width = campoWidth * 2 + increHorz
		Me.txtNombre.Enabled = campoModoAgregarEditar

		'======================================================
		'Entidad Tipo
		Me.cboEntidadTipo.Top = Me.txtNombre.Top + increVertConCabecera
		Me.cboEntidadTipo.Left = left * 2
		Me.cboEntidadTipo.Width = campoWidth
		' The type can be chosen only when adding; an existing entity keeps its type.
		Me.cboEntidadTipo.Enabled = (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar)

		'======================================================
		'Simbolo
		Me.cboSimbolo.Top = Me.txtNombre.Top + increVertConCabecera
		Me.cboSimbolo.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + increHorz
		Me.cboSimbolo.Width = campoWidth
		' Stays disabled here; LlevarSimbolo enables it once a type is selected and Activo is
		' checked.
		Me.cboSimbolo.Enabled = False

		'======================================================
		' Fecha Inicial
		Me.dtpFechaInicial.Width = campoWidth
		Me.dtpFechaInicial.Enabled = campoModoAgregarEditar

		'======================================================
		'Saldo Inicial
		Me.txtSaldoInicial.Width = campoWidth
		Me.txtSaldoInicial.Enabled = campoModoAgregarEditar

		' An existing entity has a known type, so its user fields and final layout are built now;
		' otherwise date and balance share the row under the type and symbol combos, with notes
		' below.
		If Not IsNothing(_entidad) Then
			LlevarCamposDeUsuarios(_entidad.IdentidadTipo)
		Else
			'======================================================
			' Fecha Inicial
			Me.dtpFechaInicial.Top = Me.cboSimbolo.Top + increVertConCabecera
			Me.dtpFechaInicial.Left = left * 2
			Me.dtpFechaInicial.Enabled = campoModoAgregarEditar

			'======================================================
			'Saldo Inicial
			Me.txtSaldoInicial.Top = Me.cboSimbolo.Top + increVertConCabecera
			Me.txtSaldoInicial.Left = Me.dtpFechaInicial.Left + Me.dtpFechaInicial.Width + increHorz
			Me.txtSaldoInicial.Enabled = campoModoAgregarEditar

			'======================================================
			'Notas
			Me.txtNotas.Top = Me.dtpFechaInicial.Top + increVertConCabecera
			Me.txtNotas.Left = left * 2
			Me.txtNotas.Width = campoWidth * 2 + increHorz
			Me.txtNotas.Enabled = campoModoAgregarEditar

			' Two columns plus gap plus a double border on each side. For example, with a border
			' of 10 and a gap of 8, Width = 40 + 400 + 8 = 448.
			Me.Width = left * 4 + campoWidth * 2 + increHorz
			Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + botoneHeight + left * 3
		End If
	End Sub

	''' <summary>
	''' Sets the captions. The third argument of LlevarTextoTitulo tracks whether the field is
	''' required; LlevarSimbolo and ResetearControlesCamposDeUsuarios pass it the same value they
	''' give CampoValidacionEsRequeridoLlevar.
	''' </summary>
	Private Sub InicializarCamposTitulos()
		Me.uceActivo.Text = TomarTexto(12047)
		Me.ucePrimaria.Text = TomarTexto(34402)

		Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNombre, TomarTexto(12015), True)
		Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboSimbolo, TomarTexto(34403), False)
		Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadTipo, TomarTexto(12049), True)
		Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.dtpFechaInicial, TomarTexto(12010), True)
		Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSaldoInicial, TomarTexto(34400), True)
		Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, TomarTexto(12014), False)
	End Sub

	''' <summary>
	''' Registers the validators of the fixed fields; none are added in Visualizar mode, where
	''' Validar returns True at once.
	''' </summary>
	Private Sub InicializarValidacion()

		If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Visualizar Then
			Me.CampoValidacionAgregar(New CampoValidacionUltraCheckEditor(Me, Me.errProveedor, Me.uceActivo, 12047), True)
			Me.CampoValidacionAgregar(New CampoValidacionUltraCheckEditor(Me, Me.errProveedor, Me.ucePrimaria, 35405), True)
			Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.CampoTextoLibre, Me.txtNombre, 12015, True, 49), True)
			Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboSimbolo, 34403, False, False), False)
			' The type combo's validator gets "_entidad Is Nothing", so its settings differ
			' between creating a new entity and editing one.
			Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEntidadTipo, 12049, _entidad Is Nothing, True), True)
			Me.CampoValidacionAgregar(New CampoValidacionComboBoxCalendario(Me, Me.errProveedor, Me.dtpFechaInicial, 12010), True)
			Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.CampoImporte, Me.txtSaldoInicial, 34400, True, 30), True)
			Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.CampoTextoLibre, Me.txtNotas, 12014, False, 249), True)
		End If
	End Sub

	''' <summary>
	''' Handlers are attached before InicializarControles fills the controls, but each checks
	''' EsInitializado, so the setup values do not trigger them.
	''' </summary>
	Private Sub InicializarEventosDePantalla()
		AddHandler uceActivo.CheckedChanged, AddressOf _uceActivo_CheckedChanged
		AddHandler ucePrimaria.CheckedChanged, AddressOf _ucePrimaria_CheckedChanged
		AddHandler Me.cboEntidadTipo.OnSelectedItemChanged, AddressOf Me._cboEntidadTipoOnSelectedItemChanged
		AddHandler Me.cboSimbolo.OnSelectedItemChanged, AddressOf Me._cboSimboloOnSelectedItemChanged
		AddHandler Me.txtNombre.OnTextChanged, AddressOf Me._txtNombre_OnTextChanged
	End Sub

	''' <summary>
	''' Fills the checkboxes and texts, the type list, the date range, the symbol list and the user
	''' fields in that order. LlevarSimbolo needs the selected type and the Activo state, so it must
	''' come after InicializarVarias and InicializarEntidadTipo.
	''' </summary>
	Private Sub InicializarControles()
		InicializarVarias()
		Me.InicializarEntidadTipo()
		Me.InicializarFechaInicial()
		If Not IsNothing(_entidad) Then
			LlevarSimbolo(_entidad.SecuenciaEntidad)
		Else
			LlevarSimbolo()
		End If
		Me.InicializarCamposDeUsuarios()
	End Sub

	''' <summary>
	''' Copies the stored values into the controls, or sets defaults for a new entity: active, not
	''' primary, empty texts.
	''' </summary>
	Private Sub InicializarVarias()
		Dim i As Integer = -1

		If Not IsNothing(_entidad) Then
			Me.uceActivo.Checked = _entidad.EsActivoEntidad
			Me.ucePrimaria.Checked = _entidad.EsPrimariaEntidad
			' Primaria can be changed only for an active entity and only in an editable mode.
			Me.ucePrimaria.Enabled = Me.ucePrimaria.Enabled And _entidad.EsActivoEntidad
			Me.txtNombre.Text = _entidad.NombreEntidad
			Me.txtSaldoInicial.Text = PresentacionNumeros.GetDoubleAsString(_entidad.SaldoInicialEntidad, True)
			Me.txtNotas.Text = _entidad.NotasEntidad
		Else
			Me.uceActivo.Checked = True
			Me.ucePrimaria.Checked = False
			Me.txtNombre.Text = String.Empty
			Me.txtSaldoInicial.Text = String.Empty
			Me.txtNotas.Text = String.Empty
		End If
	End Sub

	''' <summary>
	''' Lists every entity type, with text from its language id, and remembers the position of the
	''' existing entity's type so it can be selected after EndUpdate.
	''' </summary>
	Private Sub InicializarEntidadTipo()
		Dim colEntidadTipo As EntidadTipoCollection = Nothing
		Dim entidadTipo As EntidadTipoEntity = Nothing
		Dim nItemPos As Integer = -1

		Me.cboEntidadTipo.BeginUpdate()
		Me.cboEntidadTipo.Clear()
		colEntidadTipo = SoporteEntidadTipo.ObtenerEntidadTipo()

		' All three branches add the same item; only the one matching the entity's type stores the
		' index the combo returns.
		For Each entidadTipo In colEntidadTipo
			If Not IsNothing(_entidad) Then
				If entidadTipo.IdentidadTipo = _entidad.IdentidadTipo Then
					nItemPos = cboEntidadTipo.AgregarItem(New SimpleItem(entidadTipo.IdidiomaEntidadTipo, TomarTexto(entidadTipo.IdidiomaEntidadTipo), entidadTipo.IdentidadTipo, entidadTipo))
				Else
					cboEntidadTipo.AgregarItem(New SimpleItem(entidadTipo.IdidiomaEntidadTipo, TomarTexto(entidadTipo.IdidiomaEntidadTipo), entidadTipo.IdentidadTipo, entidadTipo))
				End If
			Else
				cboEntidadTipo.AgregarItem(New SimpleItem(entidadTipo.IdidiomaEntidadTipo, TomarTexto(entidadTipo.IdidiomaEntidadTipo), entidadTipo.IdentidadTipo, entidadTipo))
			End If
		Next
		cboEntidadTipo.EndUpdate()

		' Nothing is selected for a new entity, so LlevarSimbolo shows the no-type placeholder
		' until the user picks one.
		If nItemPos >= 0 Then
			cboEntidadTipo.SelectedIndex = nItemPos
		End If
	End Sub

	''' <summary>
	''' Passes the initial date and two bounds to the picker: the company's earliest allowed first
	''' day, and either the date of the entity's first entry (apunte) or today when it has none. A
	''' new entity starts on 1 January of the current year.
	''' </summary>
	Private Sub InicializarFechaInicial()
		Dim apunteEntidad As ApunteEntity = Nothing

		If Not IsNothing(_entidad) Then

			apunteEntidad = SoporteEntidades.ObtenerPrimerApunteParaEntidad(_entidad.Identidad)
			If Not IsNothing(apunteEntidad) Then
				Me.dtpFechaInicial.Initialize(_entidad.FechaInicialEntidad, SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia, apunteEntidad.FechaApunte)
			Else
				Me.dtpFechaInicial.Initialize(_entidad.FechaInicialEntidad, SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia, Date.Today)
			End If
		Else
			Me.dtpFechaInicial.Initialize(New Date(Date.Today.Year, 1, 1), SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia, Date.Today)
		End If

	End Sub

	''' <summary>
	''' Puts the stored user-field values into the text boxes that LlevarCamposDeUsuarios already
	''' made; values whose master field is flagged deleted are skipped.
	''' </summary>
	Private Sub InicializarCamposDeUsuarios()
		Dim txtCampoAtual As GTTextBox = Nothing
		Dim usuarioCamposEntidadBancMaster As UsuarioCamposEntidadBancoMasterEntidadEntity
		Dim usuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntidadEntity

		If Not IsNothing(_entidad) Then
			Select Case _entidad.IdentidadTipo
				Case enDBEntidadTipo.Banco
					For Each usuarioCamposEntidadBancMaster In _entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False)
						If Not usuarioCamposEntidadBancMaster.GetSingleUsuarioCamposEntidadBancoMaster().EsBorradoUsuarioCamposEntidadBancoMaster Then

							' Finds the box by prefix plus the master field's sequence, the same
							' name it was created with.
							txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioBancoFieldKey & usuarioCamposEntidadBancMaster.GetSingleUsuarioCamposEntidadBancoMaster(False).SecuenciaUsuarioCamposEntidadBancoMaster.ToString())
							txtCampoAtual.Text = usuarioCamposEntidadBancMaster.ValorUsuarioCamposEntidadBancoMasterEntidad
						End If
					Next
				Case enDBEntidadTipo.Caja
					For Each usuarioCamposEntidadCajaMaster In _entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False)
						If Not usuarioCamposEntidadCajaMaster.GetSingleUsuarioCamposEntidadCajaMaster().EsBorradoUsuarioCamposEntidadCajaMaster Then

							txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioCajaFieldKey & usuarioCamposEntidadCajaMaster.GetSingleUsuarioCamposEntidadCajaMaster(False).SecuenciaUsuarioCamposEntidadCajaMaster.ToString())
							txtCampoAtual.Text = usuarioCamposEntidadCajaMaster.ValorUsuarioCamposEntidadCajaMasterEntidad
						End If
					Next
			End Select
		End If
	End Sub

	''' <summary>
	''' Unchecking Activo may be refused by LlevarActivo. The symbol list is then rebuilt, because
	''' an inactive entity has no position and LlevarSimbolo shows a placeholder for it.
	''' </summary>
	Private Sub _uceActivo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' The handler acts only after the constructor finished and when no other handler is
		' mid-update; the flag is cleared at the end so later user changes are handled.
		If EsInitializado And Not _bEsActualizado Then
			_bEsActualizado = True

			LlevarActivo()
			If Not IsNothing(_entidad) Then
				LlevarSimbolo(_entidad.SecuenciaEntidad)
			Else
				LlevarSimbolo()
			End If

			_bEsActualizado = False
		End If
	End Sub

	''' <summary>
	''' Lets LlevarPrimaria refuse unchecking when this is the only primary candidate of its type.
	''' </summary>
	Private Sub _ucePrimaria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If EsInitializado And Not _bEsActualizado Then
			_bEsActualizado = True

			LlevarPrimaria()

			_bEsActualizado = False
		End If
	End Sub

	''' <summary>
	''' Keeps the name shown for this entity's own entry in the symbol combo equal to the typed
	''' name, trimmed.
	''' </summary>
	Private Sub _txtNombre_OnTextChanged(ByVal sender As MimeNix.GTTextBox)
		If EsInitializado And Not _bEsActualizado Then
			_bEsActualizado = True

			If Me.uceActivo.Checked And Not IsNothing(Me.cboEntidadTipo.SelectedItem) Then
				Me.cboSimbolo.SelectedItem.NombreItem = sender.Text.Trim()
			End If

			_bEsActualizado = False
		End If
	End Sub

	''' <summary>
	''' A new type changes the rules for Activo/Primaria, the list of positions and the set of user
	''' fields, so all three are recomputed in that order.
	''' </summary>
	Private Sub _cboEntidadTipoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
		If EsInitializado And Not _bEsActualizado Then
			_bEsActualizado = True

			LlevarActivo()
			If Not IsNothing(_entidad) Then
				LlevarSimbolo(_entidad.SecuenciaEntidad)
			Else
				LlevarSimbolo()
			End If
			' The combo's ItemID is the enDBEntidadTipo value stored by InicializarEntidadTipo.
			LlevarCamposDeUsuarios(Me.cboEntidadTipo.SelectedItem.ItemID)

			_bEsActualizado = False
		End If
	End Sub

	''' <summary>
	''' Choosing another entry moves this entity into that position. For example, with A(1), this(4)
	''' and B(2), C(3), picking B's slot 2 rebuilds the list as A(1), this(2), B(3), C(4).
	''' </summary>
	Private Sub _cboSimboloOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
		If EsInitializado And Not _bEsActualizado Then
			_bEsActualizado = True

			LlevarSimbolo(sender.SelectedItem.ItemID)

			_bEsActualizado = False
		End If
	End Sub

	''' <summary>
	''' Places the user fields of one type in a grid beside the fixed fields and resizes the form.
	''' nroFilas sets how many 200-wide fields share a row. Grid cells 0 to 3 belong to type,
	''' symbol, date and balance, and a user field with sequence s takes cell s + 3. The boxes for a
	''' type are created once. Later calls only move the fixed fields and toggle visibility through
	''' ResetearControlesCamposDeUsuarios.
	''' </summary>
	Private Sub LlevarCamposDeUsuarios(ByVal entidadTipo As enDBEntidadTipo)
		Dim campoModoAgregarEditar As Boolean = False

		Dim top As Integer = -1
		Dim left As Integer = -1
		Dim increHorz As Integer = -1
		Dim increVert As Integer = -1
		Dim botoneHeight As Integer = -1

		Dim campoWidth As Integer = 200
		Dim campoTamano As Integer = -1

		Dim campoFuente As Font = Nothing
		Dim campoWtFila As Integer = -1
		Dim campoWtColumna As Integer = -1
		Dim campoNroColumnas As Integer = -1

		Dim nroFilas As Integer = -1
		Dim txtCampoAtual As GTTextBox = Nothing
		Dim usuarioCamposEntidadBancMaster As UsuarioCamposEntidadBancoMasterEntity = Nothing
		Dim usuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntity = Nothing

		Dim bCampos As Boolean = False

		top = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde
		left = SchemaFuente.PantallaBorde
		increHorz = SchemaFuente.PantallaControlesIncrHorz
		increVert = SchemaFuente.CampoIncrementoVerticalConCabecera
		campoTamano = SchemaFuente.CampoTamano
		botoneHeight = SchemaFuente.BotoneHeight

		campoFuente = SchemaFuente.FuenteCamposContenido

		campoModoAgregarEditar = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

		Select Case entidadTipo
			Case enDBEntidadTipo.Banco
				' bCampos marks the first load, so the boxes and their validators are created only
				' once even if the user switches types back and forth.
				If IsNothing(Me._colUsuarioCamposEntidadBancoMaster) Then
					Me._colUsuarioCamposEntidadBancoMaster = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadBanco(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
					bCampos = True
				End If

				' Number of columns is the floor of the square root of the field count plus the
				' four fixed cells, and at least 2. For example, 5 fields give sqrt(9) = 3
				' columns, and 0 fields give sqrt(4) = 2.
				nroFilas = CInt(Math.Floor(Math.Sqrt(Me._colUsuarioCamposEntidadBancoMaster.Count() + 4)))
				If nroFilas < 2 Then
					nroFilas = 2
				End If

				' campoWtFila minus 2 is the number of grid rows, rounded up, and the notes box
				' goes right under them. For example, 5 fields in 3 columns: 9 mod 3 = 0 gives 9/3
				' + 2 = 5, three rows. 6 fields in 3 columns: 10 mod 3 > 0 gives floor(10/3) + 3 =
				' 6, four rows.
				If (Me._colUsuarioCamposEntidadBancoMaster.Count() + 4) Mod nroFilas > 0 Then
					campoWtFila = Math.Floor((Me._colUsuarioCamposEntidadBancoMaster.Count() + 4) / nroFilas) + 3
				Else
					campoWtFila = ((Me._colUsuarioCamposEntidadBancoMaster.Count() + 4) / nroFilas) + 2
				End If

				If bCampos Then
					For Each usuarioCamposEntidadBancMaster In Me._colUsuarioCamposEntidadBancoMaster
						' Row and column of cell s + 3. For example, with 3 columns, s = 1 is cell
						' 4: row floor(4/3) = 1 (campoWtColumna 3), column 1. s = 3 is cell 6: row
						' 2, column 0.
						campoWtColumna = Math.Floor(CDbl(usuarioCamposEntidadBancMaster.SecuenciaUsuarioCamposEntidadBancoMaster + 3) / nroFilas) + 2
						campoNroColumnas = (usuarioCamposEntidadBancMaster.SecuenciaUsuarioCamposEntidadBancoMaster + 3) Mod nroFilas

						txtCampoAtual = New GTTextBox()
						txtCampoAtual.Name = CDU_CamposDeUsusarioBancoFieldKey & usuarioCamposEntidadBancMaster.SecuenciaUsuarioCamposEntidadBancoMaster.ToString()
						txtCampoAtual.TabStop = True
						' Tab order follows the field sequence after the fixed controls.
						txtCampoAtual.TabIndex = usuarioCamposEntidadBancMaster.SecuenciaUsuarioCamposEntidadBancoMaster + 7
						txtCampoAtual.Width = campoWidth
						txtCampoAtual.Height = campoTamano

						txtCampoAtual.Font = campoFuente

						' Row 0 is the type combo's row, so row r sits r vertical increments below
						' it; each column step moves one field width plus one gap to the right.
						txtCampoAtual.Top = Me.cboEntidadTipo.Top + increVert * (campoWtColumna - 2)
						txtCampoAtual.Left = left * 2 + (increHorz * campoNroColumnas + campoWidth * campoNroColumnas)
						txtCampoAtual.Enabled = campoModoAgregarEditar
						txtCampoAtual.Visible = True
						Me.Controls.Add(txtCampoAtual)

						Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtCampoAtual, usuarioCamposEntidadBancMaster.NombreUsuarioCamposEntidadBancoMaster, False)
						' Registered with the field name as caption, not required and with False
						' as the last argument; ResetearControlesCamposDeUsuarios then sets
						' required and change-log handling for the active type.
						Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.CampoTextoLibre, txtCampoAtual, -1, usuarioCamposEntidadBancMaster.NombreUsuarioCamposEntidadBancoMaster, False, 249), False)
					Next
				End If
			Case enDBEntidadTipo.Caja
				If IsNothing(Me._colUsuarioCamposEntidadCajaMaster) Then
					Me._colUsuarioCamposEntidadCajaMaster = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadCaja(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
					bCampos = True
				End If

				nroFilas = CInt(Math.Floor(Math.Sqrt(Me._colUsuarioCamposEntidadCajaMaster.Count() + 4)))
				If nroFilas < 2 Then
					nroFilas = 2
				End If

				If (Me._colUsuarioCamposEntidadCajaMaster.Count() + 4) Mod nroFilas > 0 Then
					campoWtFila = Math.Floor((Me._colUsuarioCamposEntidadCajaMaster.Count() + 4) / nroFilas) + 3
				Else
					campoWtFila = ((Me._colUsuarioCamposEntidadCajaMaster.Count() + 4) / nroFilas) + 2
				End If

				If bCampos Then
					For Each usuarioCamposEntidadCajaMaster In Me._colUsuarioCamposEntidadCajaMaster
						campoWtColumna = Math.Floor(CDbl(usuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster + 3) / nroFilas) + 2
						campoNroColumnas = (usuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster + 3) Mod nroFilas

						txtCampoAtual = New GTTextBox()
						txtCampoAtual.Name = CDU_CamposDeUsusarioCajaFieldKey & usuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster.ToString()
						txtCampoAtual.TabStop = True
						txtCampoAtual.TabIndex = usuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster + 7
						txtCampoAtual.Width = campoWidth
						txtCampoAtual.Height = campoTamano

						txtCampoAtual.Font = campoFuente

						txtCampoAtual.Top = Me.cboEntidadTipo.Top + increVert * (campoWtColumna - 2)
						txtCampoAtual.Left = left * 2 + (increHorz * campoNroColumnas + campoWidth * campoNroColumnas)
						txtCampoAtual.Enabled = campoModoAgregarEditar
						txtCampoAtual.Visible = True
						Me.Controls.Add(txtCampoAtual)

						Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtCampoAtual, usuarioCamposEntidadCajaMaster.NombreUsuarioCamposEntidadCajaMaster, False)
						Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.CampoTextoLibre, txtCampoAtual, -1, usuarioCamposEntidadCajaMaster.NombreUsuarioCamposEntidadCajaMaster, False, 249), False)
					Next
				End If
		End Select

		' Name and notes span all columns, e.g. with 3 columns 600 + 2 gaps wide.
		Me.txtNombre.Width = campoWidth * nroFilas + increHorz * (nroFilas - 1)

		' Date and balance are hidden while they move and shown again afterwards, filling cells 2
		' and 3: with 2 columns they take the row under the type combo; with 3 columns the date
		' ends row 0 (txtNombre.Top plus one increment equals the type combo's row) and the
		' balance starts row 1; with 4 columns both end row 0.
		Me.dtpFechaInicial.Visible = False
		Me.txtSaldoInicial.Visible = False
		Select Case nroFilas
			Case 2
				Me.dtpFechaInicial.Top = Me.cboEntidadTipo.Top + increVert
				Me.dtpFechaInicial.Left = left * 2

				Me.txtSaldoInicial.Top = Me.cboEntidadTipo.Top + increVert
				Me.txtSaldoInicial.Left = Me.dtpFechaInicial.Left + Me.dtpFechaInicial.Width + increHorz
			Case 3
				Me.dtpFechaInicial.Top = Me.txtNombre.Top + increVert
				Me.dtpFechaInicial.Left = Me.cboSimbolo.Left + Me.cboSimbolo.Width + increHorz

				Me.txtSaldoInicial.Top = Me.cboEntidadTipo.Top + increVert
				Me.txtSaldoInicial.Left = left * 2
			Case 4
				Me.dtpFechaInicial.Top = Me.txtNombre.Top + increVert
				Me.dtpFechaInicial.Left = Me.cboSimbolo.Left + Me.cboSimbolo.Width + increHorz

				Me.txtSaldoInicial.Top = Me.txtNombre.Top + increVert
				Me.txtSaldoInicial.Left = Me.dtpFechaInicial.Left + Me.dtpFechaInicial.Width + increHorz
		End Select
		Me.dtpFechaInicial.Visible = True
		Me.txtSaldoInicial.Visible = True

		' Notes go on the first row after the grid, e.g. campoWtFila 5 places them three
		' increments below the type combo.
		Me.txtNotas.Top = Me.cboEntidadTipo.Top + increVert * (campoWtFila - 2)
		Me.txtNotas.Left = left * 2
		Me.txtNotas.Width = campoWidth * nroFilas + increHorz * (nroFilas - 1)
		Me.txtNotas.Enabled = campoModoAgregarEditar

		Me.Width = left * 4 + campoWidth * nroFilas + increHorz * (nroFilas - 1)
		Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + botoneHeight + left * 3

		' Must run after the boxes exist so that every cached box can be found by name.
		ResetearControlesCamposDeUsuarios(entidadTipo)

		Me.Refresh()
	End Sub

	''' <summary>
	''' Shows only the boxes of the chosen type and hides the other type's boxes if they were loaded
	''' earlier. Required marks, change-log handling and captions follow the master field only for
	''' that type; hidden boxes get an empty caption and are not required, so they do not block
	''' Validar.
	''' </summary>
	Private Sub ResetearControlesCamposDeUsuarios(ByVal entidadTipo As enDBEntidadTipo)
		Dim txtCampoAtual As GTTextBox = Nothing
		Dim usuarioCamposEntidadBancMaster As UsuarioCamposEntidadBancoMasterEntity
		Dim usuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntity

		If Not IsNothing(_colUsuarioCamposEntidadBancoMaster) Then
			For Each usuarioCamposEntidadBancMaster In _colUsuarioCamposEntidadBancoMaster
				txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioBancoFieldKey & usuarioCamposEntidadBancMaster.SecuenciaUsuarioCamposEntidadBancoMaster.ToString())
				' Me.Controls with a string finds the box by its Name, which is prefix plus
				' sequence as set in LlevarCamposDeUsuarios.
				txtCampoAtual.Visible = entidadTipo = enDBEntidadTipo.Banco

				Me.CampoValidacionEsRequeridoLlevar(txtCampoAtual, entidadTipo = enDBEntidadTipo.Banco And usuarioCamposEntidadBancMaster.EsRequeridoUsuarioCamposEntidadBancoMaster)
				Me.CampoValidacionManejarChangeLogLlevar(txtCampoAtual, entidadTipo = enDBEntidadTipo.Banco)

				If entidadTipo = enDBEntidadTipo.Banco Then
					Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtCampoAtual, usuarioCamposEntidadBancMaster.NombreUsuarioCamposEntidadBancoMaster, usuarioCamposEntidadBancMaster.EsRequeridoUsuarioCamposEntidadBancoMaster)
				Else
					Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtCampoAtual, String.Empty, False)
				End If
			Next
		End If
		If Not IsNothing(_colUsuarioCamposEntidadCajaMaster) Then
			For Each usuarioCamposEntidadCajaMaster In _colUsuarioCamposEntidadCajaMaster
				txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioCajaFieldKey & usuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster.ToString())
				txtCampoAtual.Visible = entidadTipo = enDBEntidadTipo.Caja

				Me.CampoValidacionEsRequeridoLlevar(txtCampoAtual, entidadTipo = enDBEntidadTipo.Caja And usuarioCamposEntidadCajaMaster.EsRequeridoUsuarioCamposEntidadCajaMaster)
				Me.CampoValidacionManejarChangeLogLlevar(txtCampoAtual, entidadTipo = enDBEntidadTipo.Caja)

				If entidadTipo = enDBEntidadTipo.Caja Then
					Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtCampoAtual, usuarioCamposEntidadCajaMaster.NombreUsuarioCamposEntidadCajaMaster, usuarioCamposEntidadCajaMaster.EsRequeridoUsuarioCamposEntidadCajaMaster)
				Else
					Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtCampoAtual, String.Empty, False)
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' Enforces that at least one entity stays active and keeps Primaria in line with Activo.
	''' Setting the checkboxes here does not re-enter the handlers because the caller holds
	''' _bEsActualizado.
	''' </summary>
	Private Sub LlevarActivo()
		Dim nroEntidades As Integer = -1
		Dim msg As String = String.Empty

		' Counts Banco plus Caja entities together. An existing active entity is included in that
		' count, so 1 or fewer means it is the last one and must stay active; for a new entity, 0
		' means none exists yet.
		If Me.uceActivo.Checked = False Then
			nroEntidades = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Banco, False)
			nroEntidades = nroEntidades + SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Caja, False)
			If Not IsNothing(_entidad) Then
				If _entidad.EsActivoEntidad And nroEntidades <= 1 Then
					Me.uceActivo.Checked = True

					msg = TomarTexto(35605)

					AyudaPantalla.MostrarMensajeModal(Me, Me.Header, msg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
				End If
			Else
				If nroEntidades <= 0 Then
					Me.uceActivo.Checked = True

					msg = TomarTexto(35606)

					AyudaPantalla.MostrarMensajeModal(Me, Me.Header, msg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
				End If
			End If
		End If

		' An inactive entity cannot be primary. For an active one, it is forced primary when no
		' other entity of the selected type exists, i.e. the count of that type is at most 1 if it
		' is itself counted as active and 0 otherwise.
		If Me.uceActivo.Checked = False Then
			Me.ucePrimaria.Checked = False
			Me.ucePrimaria.Enabled = False
		Else
			Me.ucePrimaria.Enabled = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
			If Not IsNothing(_entidad) Then
				nroEntidades = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, Me.cboEntidadTipo.SelectedItem.ItemID, False)
				If (_entidad.EsActivoEntidad And nroEntidades <= 1) Or (Not _entidad.EsActivoEntidad And nroEntidades <= 0) Then
					Me.ucePrimaria.Checked = True
				End If
			Else
				If Not IsNothing(Me.cboEntidadTipo.SelectedItem) Then
					nroEntidades = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, Me.cboEntidadTipo.SelectedItem.ItemID, False)
					If nroEntidades <= 0 Then
						Me.ucePrimaria.Checked = True
					End If
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Refuses to clear Primaria when no other entity of the type could take over, rechecks the box
	''' and warns. The message gets a type-specific argument text that differs between an existing
	''' and a new entity.
	''' </summary>
	Private Sub LlevarPrimaria()
		Dim entidadTipo As enDBEntidadTipo = enDBEntidadTipo.Banco
		Dim nroEntidades As Integer = -1
		Dim msg As String = String.Empty

		If Me.ucePrimaria.Checked = False Then
			If Not IsNothing(_entidad) Then
				entidadTipo = Me.cboEntidadTipo.SelectedItem.ItemID
				nroEntidades = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, entidadTipo, False)

				' An active existing entity counts itself, so a count of 1 or fewer means it is
				' the only one of its type.
				If _entidad.EsActivoEntidad And nroEntidades <= 1 Then
					Me.ucePrimaria.Checked = True

					Select Case entidadTipo
						Case enDBEntidadTipo.Banco
							msg = TomarTextoConArgs(35607, TomarTexto(10014))

						Case enDBEntidadTipo.Caja
							msg = TomarTextoConArgs(35607, TomarTexto(10015))
					End Select

					AyudaPantalla.MostrarMensajeModal(Me, Me.Header, msg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
				End If
			Else
				If Not IsNothing(Me.cboEntidadTipo.SelectedItem) Then
					entidadTipo = Me.cboEntidadTipo.SelectedItem.ItemID
					nroEntidades = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, entidadTipo, False)

					If nroEntidades <= 0 Then
						Me.ucePrimaria.Checked = True

						Select Case entidadTipo
							Case enDBEntidadTipo.Banco
								msg = TomarTextoConArgs(35607, TomarTexto(10023))

							Case enDBEntidadTipo.Caja
								msg = TomarTextoConArgs(35607, TomarTexto(10024))
						End Select

						AyudaPantalla.MostrarMensajeModal(Me, Me.Header, msg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
					End If
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Rebuilds the position (symbol) list for the selected type. Other entities get numbers from 1
	''' in the order ObtenerEntidades returns them, and this entity is inserted at iNuevoSecuencia
	''' using the typed name. It is appended at the end when iNuevoSecuencia is -1 or never reached.
	''' The inserted entry is then selected. Its ItemID is what Agregar and Editar save as
	''' SecuenciaEntidad.
	''' </summary>
	Private Sub LlevarSimbolo(Optional ByVal iNuevoSecuencia As Integer = -1)
		Dim entidadEntity As EntidadEntity = Nothing
		Dim colEntidades As EntidadCollection = Nothing
		Dim nEntidadTipo As enDBEntidadTipo = enDBEntidadTipo.Banco
		Dim iSimboloSecuencia As Integer = -1
		Dim iItemCBO As Integer = -1
		Dim bIgualAlActivo As Boolean = False

		bIgualAlActivo = False
		Me.cboSimbolo.BeginUpdate()
		Me.cboSimbolo.Clear()

		' With no type or an inactive entity there is no list, only a bracketed placeholder text,
		' and nothing is selected.
		If IsNothing(Me.cboEntidadTipo.SelectedItem) Then
			Me.cboSimbolo.Text = "[" & TomarTexto(21604) & "]"

		ElseIf Not Me.uceActivo.Checked Then
			Me.cboSimbolo.Text = "[" & TomarTexto(21605) & "]"

		Else
			nEntidadTipo = Me.cboEntidadTipo.SelectedItem.ItemID
			colEntidades = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, nEntidadTipo, False, False)

			iSimboloSecuencia = 1

			' Example with others A, B, C and iNuevoSecuencia = 2: A gets 1; at B the counter
			' equals 2, so this entity takes 2 and B gets 3; C gets 4.
			For Each entidadEntity In colEntidades
				If iSimboloSecuencia = iNuevoSecuencia Then
					iItemCBO = Me.cboSimbolo.AgregarItem(New SimpleItem(-1, Me.txtNombre.Text.Trim(), iSimboloSecuencia, GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(nEntidadTipo, iSimboloSecuencia, 2)))
					bIgualAlActivo = True
					iSimboloSecuencia = iSimboloSecuencia + 1
				End If

				' An existing entity is skipped when the query returns it, so it appears only
				' once, at its inserted position.
				If Not IsNothing(_entidad) Then
					If entidadEntity.Identidad <> _entidad.Identidad Then
						Me.cboSimbolo.AgregarItem(New SimpleItem(-1, entidadEntity.NombreEntidad, iSimboloSecuencia, GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(nEntidadTipo, iSimboloSecuencia, 2)))
						iSimboloSecuencia = iSimboloSecuencia + 1
					End If
				Else
					Me.cboSimbolo.AgregarItem(New SimpleItem(-1, entidadEntity.NombreEntidad, iSimboloSecuencia, GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(nEntidadTipo, iSimboloSecuencia, 2)))
					iSimboloSecuencia = iSimboloSecuencia + 1
				End If
			Next

			' In Agregar mode _entidad is Nothing, so both branches cover a new and an existing
			' entity. The appended entry gets the next free number, e.g. 4 after A, B, C.
			If Not bIgualAlActivo Then
				If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
					iItemCBO = Me.cboSimbolo.AgregarItem(New SimpleItem(-1, Me.txtNombre.Text, iSimboloSecuencia, GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(nEntidadTipo, iSimboloSecuencia, 2)))

				ElseIf Not IsNothing(_entidad) Then
					iItemCBO = Me.cboSimbolo.AgregarItem(New SimpleItem(-1, Me.txtNombre.Text, iSimboloSecuencia, GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(nEntidadTipo, iSimboloSecuencia, 2)))
				End If
			End If
		End If
		Me.cboSimbolo.EndUpdate()

		' The symbol is required only while it can be chosen, and its caption mark follows the
		' same state.
		Me.cboSimbolo.Enabled = Not IsNothing(Me.cboEntidadTipo.SelectedItem) And Me.uceActivo.Checked

		Me.CampoValidacionEsRequeridoLlevar(Me.cboSimbolo, Me.cboSimbolo.Enabled)
		Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboSimbolo, TomarTexto(34403), Me.cboSimbolo.Enabled)

		' AgregarItem returned the index of this entity's entry; when none was added, the combo's
		' icon is cleared.
		If iItemCBO >= 0 Then
			Me.cboSimbolo.SelectedIndex = iItemCBO
		Else
			Me.cboSimbolo.Icono = Nothing
		End If

		Me.Refresh()
	End Sub

#End Region 'Funciones Privadas

#Region "Funciones Publicas"

	''' <summary>
	''' After a successful Agregar this holds the newly saved entity, so the caller can read the
	''' result.
	''' </summary>
	Public ReadOnly Property Entidad() As EntidadEntity
		Get
			Return Me._entidad
		End Get
	End Property

#End Region 'Funciones Publicas

#Region "Funciones Protegidas"

#Region "Menus"

	''' <summary>
	''' Option 1 is the logs button that InicializarPantalla adds.
	''' </summary>
	Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

		Select Case iNroDeOpcion
			Case 1
				ManejarVisualizarLogs()
		End Select
	End Sub

#End Region 'Menus

#End Region 'Funciones Protegidas

#Region "Funciones Logicas"

	''' <summary>
	''' Opens the change log of this entity modally and disposes the window on return. It reads
	''' _entidad.Identidad, so it needs an existing entity, which matches the modes in which the
	''' button is shown.
	''' </summary>
	Private Sub ManejarVisualizarLogs()
		Dim frmLogsVisualizar As frmLogsVisualizar = Nothing

		frmLogsVisualizar = New frmLogsVisualizar(enDBChangeLogArea.Entidad, Me._entidad.Identidad, True)
		frmLogsVisualizar.ShowDialog(Me)
		frmLogsVisualizar.Dispose()
	End Sub

#End Region 'Funciones Logicas

#Region "Validacion"

	''' <summary>
	''' Adds form-specific checks to the first-level field validation: unique name, the per-type
	''' limit when adding, and the deactivation rules when editing. Each failing check sets an error
	''' on its control and clears the result but does not stop the others, so the user sees all the
	''' errors at once.
	''' </summary>
	Protected Overrides Function Validar() As Boolean
		Dim bPasoValidacion As Boolean = True
		Dim bEsNombreUnico As Boolean = False
		Dim bIsActivoParametroFuturo As Boolean = False
		Dim bIsActivoParametroConSaldo As Boolean = False
		Dim bTieneAntecedentesEnMovimientos As Boolean = False
		Dim bTieneEsperanzasEnFacturas As Boolean = False
		Dim bTieneMediosPagoEnFacturas As Boolean = False
		Dim bEsActivoEntidadConSaldoCero As Boolean = False
		Dim empresaSeleccionada As EmpresaSeleccionada = Nothing
		Dim nroEntidades As Integer = -1

		empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada

		' Nothing can be changed in Visualizar mode, so it always passes.
		If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar Then
			Return True
		End If

		bPasoValidacion = Me.CampoValidacionValidarPrimerNivel()

		' Name uniqueness is checked only when the name already passed its basic check and is not
		' blank. An existing entity passes its own id so that it does not clash with itself; -1 is
		' used for a new one.
		If Me.CampoValidacionPassedValidacion(Me.txtNombre) Then
			If Me.txtNombre.Text.Trim().Length > 0 Then
				If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
					bEsNombreUnico = SoporteEntidades.VerificaEntidadNombreUnico(empresaSeleccionada.Empresa.Idempresa, Me.txtNombre.Text.Trim(), -1)
				Else
					bEsNombreUnico = SoporteEntidades.VerificaEntidadNombreUnico(empresaSeleccionada.Empresa.Idempresa, Me.txtNombre.Text.Trim(), _entidad.Identidad)
				End If

				If Not bEsNombreUnico Then
					Me.CampoValidacionSetError(Me.txtNombre, TomarTextoConArgs(25606, Me.txtNombre.Text.Trim()))
					bPasoValidacion = False
				End If
			End If
		End If

		' Adding is refused once the count of the chosen type, queried with True as last argument,
		' reaches 99.
		If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
			If Me.CampoValidacionPassedValidacion(Me.cboEntidadTipo) Then
				If Me.cboEntidadTipo.SelectedItem.ItemID = enDBEntidadTipo.Banco Then
					nroEntidades = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Banco, True)

					If nroEntidades >= 99 Then
						Me.CampoValidacionSetError(Me.cboEntidadTipo, TomarTexto(35608))
						bPasoValidacion = False
					End If
				Else
					nroEntidades = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Caja, True)

					If nroEntidades >= 99 Then
						Me.CampoValidacionSetError(Me.cboEntidadTipo, TomarTexto(35609))
						bPasoValidacion = False
					End If
				End If
			End If
		End If

		If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
			' Only turning an active entity inactive triggers these checks. Each company parameter
			' that is False enables its check, and ValidarParametrosParaEntidad fills the four
			' result flags read below.
			If _entidad.EsActivoEntidad And Not Me.uceActivo.Checked Then
				bIsActivoParametroFuturo = Not SistemaPreferencias.EmpresaSeleccionada.ParametroEntidadesInactivasFuturo
				bIsActivoParametroConSaldo = Not SistemaPreferencias.EmpresaSeleccionada.ParametroEntidadesInactivasConSaldo

				SoporteEntidades.ValidarParametrosParaEntidad(_entidad.Identidad, bIsActivoParametroFuturo, bIsActivoParametroConSaldo, bTieneAntecedentesEnMovimientos, bTieneEsperanzasEnFacturas, bTieneMediosPagoEnFacturas, bEsActivoEntidadConSaldoCero)

				' The ElseIf chain reports only the first rule broken, in this order: entries in
				' movements, pending items in invoices, payment methods in invoices, then a
				' non-zero balance.
				If bTieneAntecedentesEnMovimientos Then
					Me.CampoValidacionSetError(Me.uceActivo, TomarTexto(35604))
					bPasoValidacion = False
				ElseIf bIsActivoParametroFuturo And bTieneEsperanzasEnFacturas Then
					Me.CampoValidacionSetError(Me.uceActivo, TomarTexto(35610))
					bPasoValidacion = False
				ElseIf bIsActivoParametroFuturo And bTieneMediosPagoEnFacturas Then
					Me.CampoValidacionSetError(Me.uceActivo, TomarTexto(35612))
					bPasoValidacion = False
				ElseIf bIsActivoParametroConSaldo And Not bEsActivoEntidadConSaldoCero Then
					Me.CampoValidacionSetError(Me.uceActivo, TomarTexto(35611))
					bPasoValidacion = False
				End If
			End If
		End If

		Return bPasoValidacion
	End Function

#End Region 'Validacion

#Region "Aceptar"

	''' <summary>
	''' Saves through Agregar or Editar for the current mode and, on success, records the change log
	''' for the entity's company and id, which Agregar has just filled in for a new entity.
	''' </summary>
	Protected Overrides Function Aceptar() As Boolean
		Dim bPasoAceptar As Boolean = True

		Select Case ModoPantalla
			Case IBackgroundSkinBase.enModoPantalla.Agregar
				bPasoAceptar = Agregar()

			Case IBackgroundSkinBase.enModoPantalla.Editar
				bPasoAceptar = Editar()
		End Select

		If bPasoAceptar Then
			Me.CampoValidacionManejarChangeLog(Me._entidad.Idempresa, Me._entidad.Identidad, GTAccesoCapaDatosSoporte.enDBChangeLogArea.Entidad, String.Empty)
		End If

		Return bPasoAceptar
	End Function

	''' <summary>
	''' Builds a new EntidadEntity from the controls, attaches a value for every master user field
	''' of the chosen type, and saves it. On failure it shows the innermost exception message and
	''' returns False so the form can stay open.
	''' </summary>
	Private Function Agregar() As Boolean
		Dim bPasoAgregar As Boolean = True
		Dim usuarioCamposEntidadBancMastCol As UsuarioCamposEntidadBancoMasterEntidadCollection
		Dim txtCampoAtual As GTTextBox = Nothing
		Dim usuarioCamposEntidadBancMaester As UsuarioCamposEntidadBancoMasterEntity = Nothing
		Dim usuarioCamposEntidadBancMast As UsuarioCamposEntidadBancoMasterEntidadEntity = Nothing
		Dim usuarioCamposEntidadCajaMastCol As UsuarioCamposEntidadCajaMasterEntidadCollection = Nothing
		Dim usuarioCamposEntidadCajaMaester As UsuarioCamposEntidadCajaMasterEntity = Nothing
		Dim usuarioCamposEntidadCajaMast As UsuarioCamposEntidadCajaMasterEntidadEntity = Nothing
		Dim sMsg As String = String.Empty
		Dim ex As Exception

		sMsg = String.Empty

		Me._entidad = New EntidadEntity()
		'valores comunes
		Me._entidad.EsActivoEntidad = Me.uceActivo.Checked

		Me._entidad.EsPrimariaEntidad = Me.ucePrimaria.Checked
		Me._entidad.NombreEntidad = Me.txtNombre.Text.Trim()
		Me._entidad.IdentidadTipo = Me.cboEntidadTipo.SelectedItem.ItemID()
		Me._entidad.FechaInicialEntidad = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFechaInicial.DiaSelecionado)
		Me._entidad.SaldoInicialEntidad = PresentacionNumeros.GetStringAsDouble(Me.txtSaldoInicial.Text.Trim())
		Me._entidad.NotasEntidad = Me.txtNotas.Text.Trim()
		' Only an active entity keeps a position from the symbol combo; an inactive one is saved
		' with -1, matching LlevarSimbolo showing no list for it.
		If Me.uceActivo.Checked Then
			Me._entidad.SecuenciaEntidad = Me.cboSimbolo.SelectedItem.ItemID()
		Else
			Me._entidad.SecuenciaEntidad = -1
		End If
		'========asignacion de valores de usuario de campos
		Select Case Me._entidad.IdentidadTipo()
			' The master collection for this type was loaded when the type was picked, and its
			' boxes exist, so each one is read by name into a new value row.
			Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Banco
				usuarioCamposEntidadBancMastCol = Me._entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False)
				For Each usuarioCamposEntidadBancMaester In Me._colUsuarioCamposEntidadBancoMaster
					txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioBancoFieldKey & usuarioCamposEntidadBancMaester.SecuenciaUsuarioCamposEntidadBancoMaster.ToString())
					usuarioCamposEntidadBancMast = usuarioCamposEntidadBancMastCol.AddNew()
					usuarioCamposEntidadBancMast.IdusuarioCamposEntidadBancoMaster = usuarioCamposEntidadBancMaester.IdusuarioCamposEntidadBancoMaster
					usuarioCamposEntidadBancMast.ValorUsuarioCamposEntidadBancoMasterEntidad = txtCampoAtual.Text.Trim()
				Next
			Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Caja
				usuarioCamposEntidadCajaMastCol = Me._entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False)
				For Each usuarioCamposEntidadCajaMaester In Me._colUsuarioCamposEntidadCajaMaster
					txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioCajaFieldKey & usuarioCamposEntidadCajaMaester.SecuenciaUsuarioCamposEntidadCajaMaster.ToString())
					usuarioCamposEntidadCajaMast = usuarioCamposEntidadCajaMastCol.AddNew()
					usuarioCamposEntidadCajaMast.IdusuarioCamposEntidadCajaMaster = usuarioCamposEntidadCajaMaester.IdusuarioCamposEntidadCajaMaster
					usuarioCamposEntidadCajaMast.ValorUsuarioCamposEntidadCajaMasterEntidad = txtCampoAtual.Text.Trim()
				Next
		End Select

		Try
			SoporteEntidades.AgregarEntidad(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, Me._entidad, Nothing)
			SistemaPreferencias.EmpresaSeleccionada.LlevarFechaSaldoInicial()

			bPasoAgregar = True
		Catch ex
			' Two line breaks put the innermost error text below the localized failure message.
			sMsg = System.Environment.NewLine + System.Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
			AyudaPantalla.MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(16006, sMsg), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

			bPasoAgregar = False
		End Try

		Return bPasoAgregar
	End Function

	''' <summary>
	''' Copies the controls back into the existing _entidad and saves it. User-field values are
	''' updated only for the rows already attached to the entity whose master field is not flagged
	''' deleted, the same rows InicializarCamposDeUsuarios filled.
	''' </summary>
	Private Function Editar() As Boolean
		Dim bPasoEditar As Boolean = True
		Dim usuarioCamposEntidadBancMastCol As UsuarioCamposEntidadBancoMasterEntidadCollection
		Dim usuarioCamposEntidadCajaMastCol As UsuarioCamposEntidadCajaMasterEntidadCollection
		Dim txtCampoAtual As GTTextBox = Nothing
		Dim usuarioCamposEntidadBancMast As UsuarioCamposEntidadBancoMasterEntidadEntity = Nothing
		Dim usuarioCamposEntidadCajaMast As UsuarioCamposEntidadCajaMasterEntidadEntity = Nothing
		Dim sMsg As String = String.Empty
		Dim ex As Exception

		sMsg = String.Empty
		'valores comunes
		Me._entidad.EsActivoEntidad = Me.uceActivo.Checked
		Me._entidad.EsPrimariaEntidad = Me.ucePrimaria.Checked
		Me._entidad.NombreEntidad = Me.txtNombre.Text.Trim()
		Me._entidad.IdentidadTipo = Me.cboEntidadTipo.SelectedItem.ItemID()
		Me._entidad.FechaInicialEntidad = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFechaInicial.DiaSelecionado)
		Me._entidad.SaldoInicialEntidad = PresentacionNumeros.GetStringAsDouble(Me.txtSaldoInicial.Text.Trim())
		Me._entidad.NotasEntidad = Me.txtNotas.Text.Trim()
		If Me.uceActivo.Checked Then
			Me._entidad.SecuenciaEntidad = Me.cboSimbolo.SelectedItem.ItemID()
		Else
			Me._entidad.SecuenciaEntidad = -1
		End If
		'========asignacion de valores de usuario de campos
		Select Case Me._entidad.IdentidadTipo()
			Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Banco
				usuarioCamposEntidadBancMastCol = Me._entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False)
				' Each row finds its box through the master field's sequence, the same name used
				' when the box was created and filled.
				For Each usuarioCamposEntidadBancMast In usuarioCamposEntidadBancMastCol
					If Not usuarioCamposEntidadBancMast.GetSingleUsuarioCamposEntidadBancoMaster().EsBorradoUsuarioCamposEntidadBancoMaster Then
						txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioBancoFieldKey & usuarioCamposEntidadBancMast.GetSingleUsuarioCamposEntidadBancoMaster(False).SecuenciaUsuarioCamposEntidadBancoMaster.ToString())
						usuarioCamposEntidadBancMast.ValorUsuarioCamposEntidadBancoMasterEntidad = txtCampoAtual.Text.Trim()
					End If
				Next
			Case GTAccesoCapaDatosSoporte.enDBEntidadTipo.Caja
				usuarioCamposEntidadCajaMastCol = Me._entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False)
				For Each usuarioCamposEntidadCajaMast In usuarioCamposEntidadCajaMastCol
					If Not usuarioCamposEntidadCajaMast.GetSingleUsuarioCamposEntidadCajaMaster().EsBorradoUsuarioCamposEntidadCajaMaster Then
						txtCampoAtual = Me.Controls(CDU_CamposDeUsusarioCajaFieldKey & usuarioCamposEntidadCajaMast.GetSingleUsuarioCamposEntidadCajaMaster(False).SecuenciaUsuarioCamposEntidadCajaMaster.ToString())
						usuarioCamposEntidadCajaMast.ValorUsuarioCamposEntidadCajaMasterEntidad = txtCampoAtual.Text.Trim()
					End If
				Next
		End Select

		Try
			' Errors from the save are caught below; the user sees a message and Editar returns
			' False.
			SoporteEntidades.EditarEntidad(Me._entidad, True, Nothing)
			SistemaPreferencias.EmpresaSeleccionada.LlevarFechaSaldoInicial()

			bPasoEditar = True
		Catch ex
			sMsg = System.Environment.NewLine + System.Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
			AyudaPantalla.MostrarMensajeModal(Me, Me.Header, TomarTextoConArgs(16007, sMsg), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

			bPasoEditar = False
		End Try

		Return bPasoEditar
	End Function

#End Region 'Aceptar

End Class

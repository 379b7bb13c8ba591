' Builds a modal search screen for apuntes. It fills date, type, status, concept, client, supplier
' and entity filters from an incoming criteria dictionary and lets the user narrow them. On accept
' it rewrites that dictionary, passes it to frmApunteBuscarVisualizar and keeps whatever apunte
' that screen returns. The constructor runs the initializers in a fixed order, and EsInitializado
' stays False until the end, so event handlers and the title, required and error updates stay idle
' during setup. Three flags for the cobro, pago and transferencia types are shared state: they
' decide which client, supplier and origin controls are enabled, required, titled and placed, and
' which keys Buscar writes.
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports QuameDor
Imports MitaVo.SoporteDeIdiomas
Imports RalvoNia.AyudaGeneral
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte.SoporteEntidadTipo
Imports GTAccesoCapaDatosSoporte.SoporteApunte
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte.SoporteEntidades
Imports AlroVio
Imports GTAccesoCapaDatosSoporte.SoporteConceptos
Imports GTAccesoCapaDatosSoporte.SoporteProveedores
Imports GTAccesoCapaDatosSoporte.SoporteClientes

''' <summary>
''' Relies on members of its base form (ModoPantalla, PantallaBackgroundPaint, EsInitializado and
''' the CampoValidacion helpers) and overrides OnDirty, Limpiar, Validar and Aceptar, so the base
''' drives the accept, clear and validate steps while this class supplies the search-specific logic.
''' </summary>
Public Class frmApunteBuscar


#Region "Fields"


    ''' <summary>
    ''' Criteria keyed by enDBCriterioBusquedaApunte. On entry this is the caller's dictionary, the
    ''' same reference, or a new empty one. The Inicializar methods only read it. Buscar replaces it
    ''' with a freshly built dictionary, which CriterioBusqueda exposes and the result screen
    ''' receives. List criteria hold integer ids, and a list containing -1 means every item.
    ''' ListaConcepto is the exception: it holds uppercased "GROUP: NAME" strings, or Nothing.
    ''' </summary>
    Private _dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaApunte, Object) = Nothing
    ''' <summary>
    ''' Apunte returned by the result screen in VisualizarBusqueda; it stays Nothing until a search
    ''' has been run and shown.
    ''' </summary>
    Private _apunteSeleccionado As ApunteEntity = Nothing
    ''' <summary>
    ''' True while apunte type id 2 is checked. It decides whether the client list is enabled,
    ''' required and titled, and whether Buscar writes the real client selection or the all-items
    ''' list.
    ''' </summary>
    Private _bCobroSeleccionado As Boolean = False
    ''' <summary>
    ''' Same role as the cobro flag, but for type id 1 and the supplier list.
    ''' </summary>
    Private _bPagoSeleccionado As Boolean = False
    ''' <summary>
    ''' True while type id 3 is checked. It shows the origin entity combo, makes the destination
    ''' combo not required, adds the transfer rule in Validar and makes Buscar write an
    ''' EntidadOrigen key.
    ''' </summary>
    Private _bTransferenciaSeleccionada As Boolean = False

#End Region

#Region "Constructors"


    ''' <summary>
    ''' Order matters here. InicializarControles runs InicializarApunteTipo before the client and
    ''' supplier lists, so the three type flags are set before those lists read them.
    ''' InicializarCamposTitulos and InicializarValidacion come after it for the same reason.
    ''' InicializarEventosDePantalla attaches the handlers before the lists are filled, which is why
    ''' every handler checks EsInitializado.
    ''' </summary>
    Public Sub New(ByVal dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaApunte, Object))

        MyBase.New()

        InitializeComponent()

        'INICIALIZAR Variables
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Buscar
        ' A missing dictionary becomes an empty one. Every ContainsKey test then fails, so each
        ' check list starts fully checked, the dates start at the company range ends and the text
        ' boxes start empty.
        If dicCriterioBusqueda Is Nothing Then
            _dicCriterioBusqueda = New Dictionary(Of enDBCriterioBusquedaApunte, Object)
        Else
            ' Kept by reference, not copied. Nothing in this form writes into it; Buscar builds a
            ' new dictionary instead of changing this one.
            _dicCriterioBusqueda = dicCriterioBusqueda
        End If
        'INICIALIZAR CONTROLES
        'Inicializar pantalla
        Me.InicializarPantalla()
        'Inicializar presentación de Controles
        Me.InicializarControlesPresentacionVisual()
        'Inicializar Posicion de Controles
        Me.InicializarControlesPosicion()
        'Inicializar Eventos de pantalla
        Me.InicializarEventosDePantalla()
        'Inicializar Controles
        Me.InicializarControles()
        'Inicializar Campos Titulos
        Me.InicializarCamposTitulos()
        'Inicializar campos Mensajes de Errores.
        Me.InicializarValidacion()
        'Manejar Habilitación de Botones
        Me.ManejarHabilitacionBotones()
        ' Runs after the generic layout because InicializarControlesPosicion always puts origin in
        ' the second column of row 4. This call hides origin and moves destination into that slot
        ' when no transfer type is checked, and it also resets both titles.
        Me.LlevarEntidadOrigenYPosicion()

        ' Before this line, the date, check and text handlers return without acting.
        ' LlevarConcepto and LlevarEntidadesDestino also skip their title and required updates
        ' until then, and they and LLevarEntidadesOrigen skip clearing errors.
        Me.EsInitializado = True

    End Sub


#End Region

#Region "Initializers"

    ''' <summary>
    ''' Configura las propiedades iniciales del Formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarPantalla()

        'Propiedades del Formulario
        Me.PermiteCambiarTamano = False
        ' The size stays fixed. InicializarControlesPosicion computes Width and Height from the
        ' control grid, so user resizing would not relayout anything.
        Me.PermiteCerrar = True

        'IgnorarIsDirty
        Me.IgnorarIsDirty = True

        ' Inicializar HEADER and FORM background painter
        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard()

        ' Initialize FORM Title
        Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(36201)

        ' Initialize FORM Title Image
        Me.HeaderImage = My.Resources.ApunteBuscar_48x48

    End Sub

    ''' <summary>
    ''' Configura la apariencia gráfica de los Controles.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarControlesPresentacionVisual()
        ' The font and the three sizes come from the shared DorraVik.SchemaFuente scheme. The -1
        ' starting values are overwritten before any use.
        Dim oFuente As Font = Nothing
        Dim iCampoTamano As Integer = -1
        Dim iCampoTamanoText As Integer = -1
        Dim iCampoTamanoItem As Integer = -1

        'Fuentes
        oFuente = DorraVik.SchemaFuente.FuenteCamposContenido
        'Tamano
        iCampoTamano = DorraVik.SchemaFuente.CampoTamano
        iCampoTamanoText = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        iCampoTamanoItem = DorraVik.SchemaFuente.CampoTamanoItem


        'Inicializar Fuentes
        Me.dtpFechaInicial.Font = oFuente
        Me.dtpFechaUltimo.Font = oFuente
        Me.cbcApunteTipo.Font = oFuente
        Me.txtConcepto.Font = oFuente
        Me.cbcEstatus.Font = oFuente
        Me.cbcCliente.Font = oFuente
        Me.cbcProveedor.Font = oFuente
        Me.cbcEntidadDestino.Font = oFuente
        Me.cbcEntidadOrigen.Font = oFuente
        Me.cbcConcepto.Font = oFuente
        Me.cbcEntidadTipo.Font = oFuente
        Me.txtSaldoApuntes.Font = oFuente
        ' Every input control gets the same content font, including the invoice and balance boxes,
        ' so text and list fields line up visually.
        Me.txtFactura.Font = oFuente


        'Inicializar Tamanos de Controles
        '.WithHeaderText
        Me.dtpFechaInicial.HeightFixed = iCampoTamano
        Me.dtpFechaUltimo.HeightFixed = iCampoTamano
        Me.cbcApunteTipo.HeightFixed = iCampoTamano
        Me.cbcConcepto.HeightFixed = iCampoTamano
        Me.cbcEntidadDestino.HeightFixed = iCampoTamano
        Me.cbcEntidadOrigen.HeightFixed = iCampoTamano
        '.WithoutHeaderText
        Me.txtConcepto.Height = iCampoTamano
        Me.cbcEstatus.HeightFixed = iCampoTamano
        Me.cbcCliente.HeightFixed = iCampoTamano
        Me.cbcProveedor.HeightFixed = iCampoTamano
        Me.cbcEntidadTipo.HeightFixed = iCampoTamano
        Me.txtSaldoApuntes.Height = iCampoTamano
        Me.txtFactura.Height = iCampoTamano

        'Multiline
        If iCampoTamanoText > 12 Then
            ' The notes box is sized from the text size. Above 12 it gets three text rows,
            ' otherwise four, plus 8 in both cases. With size 14 that is 8 + 42 = 50; with size 10
            ' it is 8 + 40 = 48.
            Me.txtNotas.Height = 8 + (iCampoTamanoText * 3)
        Else
            Me.txtNotas.Height = 8 + (iCampoTamanoText * 4)
        End If
        'Items
        Me.cbcApunteTipo.ItemHeight = iCampoTamanoItem
        Me.cbcConcepto.ItemHeight = iCampoTamanoItem
        Me.cbcEntidadDestino.ItemHeight = iCampoTamanoItem
        Me.cbcEntidadOrigen.ItemHeight = iCampoTamanoItem
        Me.cbcEstatus.ItemHeight = iCampoTamanoItem
        Me.cbcCliente.ItemHeight = iCampoTamanoItem
        Me.cbcProveedor.ItemHeight = iCampoTamanoItem
        Me.cbcEntidadTipo.ItemHeight = iCampoTamanoItem

    End Sub

    ''' <summary>
    ''' Configura las propiedades relacionadas a las posiciones y tamaños de Controles.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarControlesPosicion()
        ' Lays the controls on a grid of three 200-wide columns, with rows spaced by
        ' iVerticalIncrement below the header. Column n, counted from 0, starts at iBorde*2 +
        ' n*(200 + iIntervalo). With iBorde 10 and iIntervalo 6, the columns start at 20, 226 and
        ' 432.
        Dim bVisible As Boolean
        Dim iTop As Integer
        Dim iLeft As Integer
        Dim iWidth As Integer
        Dim iVerticalIncrement As Integer
        Dim iBotoneHeight As Integer
        Dim iBorde As Integer
        Dim iIntervalo As Integer

        iTop = -1
        iBorde = -1
        iIntervalo = -1
        iVerticalIncrement = -1
        iBotoneHeight = -1
        bVisible = False
        iWidth = 200

        ' The first row sits below the header line, one border plus one title-font height down,
        ' which leaves room for the titles LlevarTextoTitulo draws above each control.
        iTop = (Me.PantallaBackgroundPaint.CabeceraLineaTope() + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano)
        iBorde = DorraVik.SchemaFuente.PantallaBorde
        iIntervalo = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        iVerticalIncrement = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        iBotoneHeight = DorraVik.SchemaFuente.BotoneHeight
        ' From here bVisible is True. It is only assigned to Enabled, so every laid-out control
        ' starts enabled; later methods disable individual lists.
        bVisible = True

        With Me

            ' -------------------------------------------------------------------
            'LINEA 1 
            'fechaINICIALIZAR
            With Me.dtpFechaInicial
                .Top = iTop
                ' Row 0 holds start date, end date and apunte type, left to right. Each control is
                ' placed to the right of the previous one, plus iIntervalo.
                .Left = iBorde * 2
                .Width = iWidth
                .Enabled = True
            End With 'Me.dtpFechaInicial

            'Tipo: fecha Final
            With Me.dtpFechaUltimo
                .Top = iTop
                .Left = Me.dtpFechaInicial.Left + Me.dtpFechaInicial.Width + iIntervalo
                .Width = iWidth
                .Enabled = True
            End With 'Me.dtpFechaUltimo

            'TIPO APUNTE
            With Me.cbcApunteTipo
                .Top = iTop
                .Left = Me.dtpFechaUltimo.Left + Me.dtpFechaUltimo.Width + iIntervalo
                .Width = iWidth
                .Enabled = bVisible
            End With 'Me.cbcApunteTipo

            'LINEA 1b relacionada con 1a ,del TIPO DE APUNTE
            'Estatus de Apunte
            With Me.cbcEstatus
                ' Row 1 holds status, balance and invoice, in the same three columns as row 0.
                .Top = iTop + iVerticalIncrement
                .Left = iBorde * 2
                .Width = iWidth
                .Enabled = bVisible
            End With 'Me.cbcEstatus


            'LINEA 1c: SEGUIMIENTO
            'Saldo de Apuntes,'Factura ,
            'Saldo
            With Me.txtSaldoApuntes
                .Top = iTop + iVerticalIncrement
                .Left = Me.cbcEstatus.Left + Me.cbcEstatus.Width + iIntervalo
                .Width = iWidth
                .Enabled = bVisible
            End With 'Me.txtSaldoApuntes

            'Factura
            With Me.txtFactura
                .Top = iTop + iVerticalIncrement
                .Left = Me.txtSaldoApuntes.Left + Me.txtSaldoApuntes.Width + iIntervalo
                .Width = iWidth
                .Enabled = bVisible
            End With 'Me.txtFactura


            '2 LINE: Concepto
            ' Concepto
            With Me.txtConcepto
                ' Row 2 splits the width into two halves, each 1.5 columns plus half a gap. With
                ' iBorde 10 and iIntervalo 6, the text box spans 20 to 323 and the list spans 329
                ' to 632, ending where the third column ends (432 + 200).
                .Top = iTop + (iVerticalIncrement * 2)
                .Left = iBorde * 2
                .Width = (iWidth * 1.5) + (iIntervalo / 2)
                .Enabled = bVisible
            End With 'Me.txtConcepto


            'ListaConcepto
            With Me.cbcConcepto
                .Top = iTop + (iVerticalIncrement * 2)
                .Left = Me.txtConcepto.Left + Me.txtConcepto.Width + iIntervalo
                .Width = Me.txtConcepto.Width
                .Enabled = bVisible
            End With 'Me.cbcConcepto


            '3 LINE:
            'CLIENTE
            With Me.cbcCliente
                ' Row 3 uses the same two-half split, for client and supplier.
                .Top = iTop + (iVerticalIncrement * 3)
                .Left = iBorde * 2
                .Width = (iWidth * 1.5) + (iIntervalo / 2)
                .Enabled = bVisible
            End With 'Me.cbcCliente

            'PROVEEDOR 
            With Me.cbcProveedor
                .Top = iTop + (iVerticalIncrement * 3)
                .Left = Me.cbcCliente.Left + Me.cbcCliente.Width + iIntervalo
                .Width = Me.cbcCliente.Width
                .Enabled = bVisible
            End With 'Me.cbcProveedor


            '4 LINE:
            'Tipo de Entidad
            With Me.cbcEntidadTipo
                ' Row 4 holds entity type, origin and destination. LlevarEntidadOrigenYPosicion
                ' later redoes the origin and destination placement depending on the transfer
                ' flag.
                .Top = iTop + (iVerticalIncrement * 4)
                .Left = iBorde * 2
                .Width = iWidth
                .Enabled = bVisible
            End With 'Me.cbcEntidadTipo

            'Entidad Origen
            With Me.cbcEntidadOrigen
                .Top = iTop + (iVerticalIncrement * 4)
                .Left = Me.cbcEntidadTipo.Left + Me.cbcEntidadTipo.Width + iIntervalo
                .Width = iWidth
                .Enabled = bVisible
            End With 'Me.cbcEntidadOrigen

            'Entidad Destino
            With Me.cbcEntidadDestino
                .Top = iTop + (iVerticalIncrement * 4)
                .Left = Me.cbcEntidadOrigen.Left + Me.cbcEntidadOrigen.Width + iIntervalo
                .Width = iWidth
                .Enabled = bVisible
            End With 'Me.cbcEntidadDestino



            '5 LINE: Notas
            With Me.txtNotas
                ' Row 5 is the notes box, spanning all three columns and both gaps: 3*200 + 2*6 =
                ' 612 wide in the example, from 20 to 632.
                .Top = iTop + (iVerticalIncrement * 5)

                .Left = iBorde * 2
                .Width = (iWidth * 3) + (iIntervalo * 2)
                .Enabled = bVisible
            End With 'Me.txtNotas

            'ALTURA y ANCHO:
            Me.Width = (iBorde * 5) + (iWidth * 3) + (iIntervalo * 2)
            ' The height reaches below the notes box by one button height and three borders, so it
            ' follows the notes height chosen in InicializarControlesPresentacionVisual.
            Me.Height = (Me.txtNotas.Top + Me.txtNotas.Height) + iBotoneHeight + (iBorde * 3)
        End With

    End Sub

    ''' <summary>
    ''' Inicializamos los Títulos de cada control.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarCamposTitulos()

        'Fechas Inicial y Final
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.dtpFechaInicial, MitaVo.SoporteDeIdiomas.TomarTexto(12010), False)
        ' For client and supplier, the Boolean argument is the type flag. This is the same value
        ' ManejarCliente and ManejarProveedor later pass again, together with the required state,
        ' whenever the type selection changes.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.dtpFechaUltimo, MitaVo.SoporteDeIdiomas.TomarTexto(12011), False)

        'Tipo Apunte,Estatus de Apunte,
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcApunteTipo, MitaVo.SoporteDeIdiomas.TomarTexto(12023), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEstatus, MitaVo.SoporteDeIdiomas.TomarTexto(12025), True)

        'saldo ,Nro Factura
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSaldoApuntes, MitaVo.SoporteDeIdiomas.TomarTexto(12003), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, MitaVo.SoporteDeIdiomas.TomarTexto(12027), False)

        'Concepto , 
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtConcepto, MitaVo.SoporteDeIdiomas.TomarTexto(12056), False)

        'ListaConcepto
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcConcepto, MitaVo.SoporteDeIdiomas.TomarTexto(12057), False)

        ' Cliente    
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcCliente, MitaVo.SoporteDeIdiomas.TomarTexto(12019), _bCobroSeleccionado)

        ' Prveedor   
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcProveedor, MitaVo.SoporteDeIdiomas.TomarTexto(12020), _bPagoSeleccionado)

        'Tipo Entidad , Entidad Origen,Entidad Destino
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadTipo, MitaVo.SoporteDeIdiomas.TomarTexto(12018), True)
        ' Origin and destination are titled again by LlevarEntidadOrigenYPosicion at the end of
        ' the constructor, and that call overrides both of these title settings.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadOrigen, MitaVo.SoporteDeIdiomas.TomarTexto(12051), _bTransferenciaSeleccionada)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadDestino, MitaVo.SoporteDeIdiomas.TomarTexto(12050), True)

        'Notas
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014), False)

    End Sub

    ''' <summary>
    ''' Iniciar Validación.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarValidacion()


        ' The constructor sets ModoPantalla to Buscar, so in this form every field is registered
        ' here. The final Boolean of each combo check follows the same flags that ManejarCliente,
        ' ManejarProveedor, LlevarConcepto and LlevarEntidadesDestino later pass to
        ' CampoValidacionEsRequeridoLlevar.
        If Me.ModoPantalla <> DorraVik.IBackgroundSkinBase.enModoPantalla.ModoEnBlanco Then

            'Fecha Inicial
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCalendario(Me, Me.errProveedor, dtpFechaInicial, 12010), True)

            'Fecha Ultimo
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCalendario(Me, Me.errProveedor, dtpFechaUltimo, 12011), True)

            'Tipo Apunte
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcApunteTipo, 12023, True), True)

            'EstatusApunte
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcEstatus, 12025, True), True)

            'Saldo Apuntes
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NUMERICO_DOUBLE, txtSaldoApuntes, 12003, False, 30), True)

            'Factura
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.STANDARD, txtFactura, 12027, False, 30), True)

            'Concepto 
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.STANDARD, txtConcepto, 12056, False, 100), True)

            'ListaConcepto
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcConcepto, 12057, False), True)

            'Cliente
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcCliente, 12019, _bCobroSeleccionado), True)

            'Proveedor
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcProveedor, 12020, _bPagoSeleccionado), True)

            'Tipo Entidad
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcEntidadTipo, 12018, True), True)

            'Entidad Origen
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcEntidadOrigen, 12051, False), True)

            'Entidad Destino
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcEntidadDestino, 12050, Not _bTransferenciaSeleccionada), True)

            'Notas
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.STANDARD, txtNotas, 12014, False, 249), True)

        End If

    End Sub

    ''' <summary>
    ''' Inicializa los eventos de la Pantalla.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarEventosDePantalla()

        'Fechas
        AddHandler Me.dtpFechaInicial.OnFechaCambiar, AddressOf _dtpFechaInicialOnFechaCambiar
        ' Handlers are attached before InicializarControles fills and checks items, so each
        ' handler checks EsInitializado and does nothing during construction.
        AddHandler Me.dtpFechaUltimo.OnFechaCambiar, AddressOf _dtpFechaUltimoOnFechaCambiar

        'Apunte Tipo
        AddHandler Me.cbcApunteTipo.OnItemCheck, AddressOf _cbcTipoDeApunteOnItemCheck

        'Entidad Tipo
        AddHandler Me.cbcEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck

        'Concepto
        AddHandler Me.txtConcepto.OnTextChanged, AddressOf _txtConceptoOnTextChanged

    End Sub
    ''' <summary>
    ''' Inicializa los controles de la pantalla
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarControles()

        ' InicializarApunteTipo must precede InicializarConceptoLista, InicializarClientes and
        ' InicializarProveedores. The concepts are fetched for the checked types, and the client
        ' and supplier lists read the type flags. InicializarEntidadTipo must precede origin and
        ' destination, because those are fetched per checked entity type.
        Me.InicializarCalendarios()
        Me.InicializarApunteTipo()
        Me.InicializarEstatus()
        Me.InicializarConceptoLista()
        Me.InicializarClientes()
        Me.InicializarProveedores()
        Me.InicializarEntidadTipo()
        Me.InicializarEntidadOrigen()
        Me.InicializarEntidadDestino()
        ' The text fields come last; they only copy dictionary values and depend on no other
        ' control.
        Me.InicializarVarias()

    End Sub
    ''' <summary>
    ''' Inicializa todos los controles no cubiertos en las otras deniciones.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarVarias()

        ' Text criteria are copied back as they are. An absent key gives an empty box, which
        ' EsPantallaLimpia treats as clean.
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.Concepto) Then
            Me.txtConcepto.Text = CStr(_dicCriterioBusqueda(enDBCriterioBusquedaApunte.Concepto))
        Else
            Me.txtConcepto.Text = String.Empty
        End If

        ' The invoice value is written by Buscar only when the box had text, so a present key
        ' always refills a non-empty box.
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.Factura) Then
            Me.txtFactura.Text = CStr(_dicCriterioBusqueda(enDBCriterioBusquedaApunte.Factura))
        Else
            Me.txtFactura.Text = String.Empty
        End If

        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.Notas) Then
            Me.txtNotas.Text = CStr(_dicCriterioBusqueda(enDBCriterioBusquedaApunte.Notas))
        Else
            Me.txtNotas.Text = String.Empty
        End If


        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.Saldo) Then
            ' Buscar stores Saldo as a Double parsed with GetStringAsDouble. It is shown again
            ' through GetDoubleAsString, so a dictionary from an earlier Buscar refills this box.
            Me.txtSaldoApuntes.Text = AlroVio.PresentacionNumeros.GetDoubleAsString(CDbl(_dicCriterioBusqueda(enDBCriterioBusquedaApunte.Saldo)), False)
        Else
            Me.txtSaldoApuntes.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Inicializar Calendarios
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarCalendarios()

        'Fecha Inicial
        Dim dtFechaInicialDefault As Date = New Date
        'Fecha Ultimo 
        Dim dtFechaUltimoDefault As Date = New Date

        'Inicializar variables
        'Fecha Inicial
        If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.FechaInicial) Then
            ' A stored start date wins. Otherwise the start is the first day of the company's
            ' first possible period, which is also the picker's minimum below, so a fresh screen
            ' starts at FechaMin and counts as clean.
            dtFechaInicialDefault = CDate(Me._dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.FechaInicial))
        Else
            dtFechaInicialDefault = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia)
        End If

        'Fecha Ultimo 
        If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.FechaUltimo) Then
            dtFechaUltimoDefault = CDate(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.FechaUltimo))
        Else
            ' A stored end date wins. Otherwise the end comes from the company's last possible
            ' period, passed through the same ObtenerPrimerDelDia helper as the start.
            dtFechaUltimoDefault = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)
        End If


        'Inicializar Calendarios
        'Fecha Inicial:
        Me.dtpFechaInicial.Initialize(dtFechaInicialDefault, _
                                        RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia) _
                                        , AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)

        'Fecha Final 
        Me.dtpFechaUltimo.Initialize(dtFechaUltimoDefault, _
                                       RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia) _
                                       , AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)

    End Sub

    ''' <summary>
    ''' Inicializa el control  :Estatus Apunte Lista
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarEstatus()

        Dim lsApunteEstatuses As ApunteEstatusCollection = Nothing
        Dim oApunteEstatus As ApunteEstatusEntity = Nothing
        Dim bSeleccionado As Boolean = False

        ' This follows the same pattern as the other check lists: a placeholder for no selection,
        ' an "all" item, and then one item per status added between BeginUpdate and EndUpdate.
        Me.cbcEstatus.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcEstatus.NroItemsMostrar = 8
        Me.cbcEstatus.BeginUpdate()
        Me.cbcEstatus.Clear()

        Me.cbcEstatus.ItemTodosMostrar = True
        Me.cbcEstatus.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"

        lsApunteEstatuses = GTAccesoCapaDatosSoporte.SoporteApunte.ObtenerApunteEstatuses()

        ' The selection rule for each status: with no Estatus key it is checked; if the key's list
        ' contains -1, every status is checked; otherwise a status is checked only if its id is in
        ' the list. An empty list therefore leaves every status unchecked.
        For Each oApunteEstatus In lsApunteEstatuses

            'seleccionada?
            If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Estatus) Then
                'Esta marcada tomar todos?
                If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Estatus), List(Of Integer)).Contains(-1) Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Estatus), List(Of Integer)).Contains(oApunteEstatus.IdapunteEstatus)
                End If
            Else
                bSeleccionado = True
            End If


            ' The arguments are the language text id, the translated name, the status id that the
            ' criteria use, the checked state, and the entity as tag.
            Me.cbcEstatus.AgregarItem(oApunteEstatus.IdidiomaApunteEstatus _
                                      , MitaVo.SoporteDeIdiomas.TomarTexto(oApunteEstatus.IdidiomaApunteEstatus) _
                                      , oApunteEstatus.IdapunteEstatus _
                                      , bSeleccionado _
                                      , oApunteEstatus)

        Next 'oApunteEstatus End For

        Me.cbcEstatus.EndUpdate()

    End Sub

    ''' <summary>
    ''' Inicializa el control: Apunte Tipo Lista
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarApunteTipo()

        Dim lsApunteTipos As ApunteTipoCollection = Nothing
        Dim oApunteTipo As ApunteTipoEntity = Nothing
        Dim bSeleccionado As Boolean = False

        Me.cbcApunteTipo.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcApunteTipo.NroItemsMostrar = 8
        Me.cbcApunteTipo.BeginUpdate()
        Me.cbcApunteTipo.Clear()

        Me.cbcApunteTipo.ItemTodosMostrar = True
        Me.cbcApunteTipo.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"


        ' The types are read fresh from the data layer each time the form is built. The selection
        ' rule is the same as for statuses, using the TipoApunte key.
        lsApunteTipos = GTAccesoCapaDatosSoporte.SoporteApunte.ObtenerApunteTipos()

        For Each oApunteTipo In lsApunteTipos

            'seleccionada?
            If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.TipoApunte) Then
                'Esta marcada tomar todos?
                If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.TipoApunte), List(Of Integer)).Contains(-1) Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.TipoApunte), List(Of Integer)).Contains(oApunteTipo.IdapunteTipo)
                End If
            Else
                bSeleccionado = True
            End If

            ' The type flags are set here from the initial check state, before the client,
            ' supplier, title and validation code reads them. For example, criteria TipoApunte =
            ' {3} leave only the transfer flag True, so client and supplier start disabled and
            ' origin is shown.
            Select Case oApunteTipo.IdapunteTipo

                Case 2
                    _bCobroSeleccionado = bSeleccionado
                Case 1
                    _bPagoSeleccionado = bSeleccionado
                Case 3
                    _bTransferenciaSeleccionada = bSeleccionado

            End Select

            Me.cbcApunteTipo.AgregarItem(oApunteTipo.IdidiomaApunteTipo _
                                         , MitaVo.SoporteDeIdiomas.TomarTexto(oApunteTipo.IdidiomaApunteTipo) _
                                         , oApunteTipo.IdapunteTipo _
                                         , bSeleccionado _
                                         , oApunteTipo)

        Next 'oApunteTipo End For

        Me.cbcApunteTipo.EndUpdate()

    End Sub
    ''' <summary>
    ''' Inicializa el control de ListaConcepto
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarConceptoLista()

        ' Only display options are set here. The list itself is built by LlevarConcepto in
        ' initializing mode, which reads ListaConcepto from the criteria and fetches concepts for
        ' the types InicializarApunteTipo has already checked.
        Me.cbcConcepto.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcConcepto.NroItemsMostrar = 8
        Me.cbcConcepto.ItemTodosMostrar = True
        Me.cbcConcepto.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"

        'Inicializar su estatus de Visible con el principio que esta disabled
        Me.LlevarConcepto(False, True)

    End Sub

    ''' <summary>
    ''' Inicializa el control : Entidad Tipo Lista
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarEntidadTipo()

        Dim lsEntidadTipos As EntidadTipoCollection = Nothing
        Dim oEntidadTipo As EntidadTipoEntity = Nothing
        Dim bSeleccionado As Boolean = False

        Me.cbcEntidadTipo.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcEntidadTipo.NroItemsMostrar = 8
        Me.cbcEntidadTipo.BeginUpdate()
        Me.cbcEntidadTipo.Clear()

        Me.cbcEntidadTipo.ItemTodosMostrar = True
        Me.cbcEntidadTipo.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"


        ' The entity types are loaded with the same rule, using the EntidadTipo key. Their checked
        ' items later decide which entities origin and destination fetch.
        lsEntidadTipos = GTAccesoCapaDatosSoporte.SoporteEntidadTipo.ObtenerEntidadTipo()

        For Each oEntidadTipo In lsEntidadTipos

            'seleccionada?
            If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadTipo) Then
                'Esta marcada tomar todos?
                If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadTipo), List(Of Integer)).Contains(-1) Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadTipo), List(Of Integer)).Contains(oEntidadTipo.IdentidadTipo)
                End If
            Else
                bSeleccionado = True
            End If

            Me.cbcEntidadTipo.AgregarItem(oEntidadTipo.IdidiomaEntidadTipo _
                                         , MitaVo.SoporteDeIdiomas.TomarTexto(oEntidadTipo.IdidiomaEntidadTipo) _
                                         , oEntidadTipo.IdentidadTipo _
                                         , bSeleccionado _
                                         , oEntidadTipo)

        Next 'oEntidadTipo End For

        Me.cbcEntidadTipo.EndUpdate()

    End Sub

    Private Sub InicializarEntidadOrigen()

        ' Like the concept list, only display options are set here; LLevarEntidadesOrigen builds
        ' the items from the checked entity types and the EntidadOrigen criteria.
        Me.cbcEntidadOrigen.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcEntidadOrigen.NroItemsMostrar = 8
        Me.cbcEntidadOrigen.ItemTodosMostrar = True
        Me.cbcEntidadOrigen.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"


        'Inicializar su estatus de Visible con el principio que esta disabled
        Me.LLevarEntidadesOrigen(False, True)

    End Sub

    Private Sub InicializarEntidadDestino()

        ' Destination is filled the same way, from the checked entity types and the EntidadDestino
        ' criteria, by LlevarEntidadesDestino in initializing mode.
        Me.cbcEntidadDestino.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcEntidadDestino.NroItemsMostrar = 8
        Me.cbcEntidadDestino.ItemTodosMostrar = True
        Me.cbcEntidadDestino.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"


        'Inicializar su estatus de Visible con el principio que esta disabled
        Me.LlevarEntidadesDestino(False, True)

    End Sub

    ''' <summary>
    ''' Inicializa el control : Clientes
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarClientes()

        Dim lsClientes As ClienteCollection = Nothing
        Dim oCliente As ClienteEntity = Nothing
        Dim bSeleccionado As Boolean = False

        Me.cbcCliente.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcCliente.NroItemsMostrar = 8
        Me.cbcCliente.BeginUpdate()
        Me.cbcCliente.Clear()

        Me.cbcCliente.ItemTodosMostrar = True
        Me.cbcCliente.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"

        ' Clients are fetched for the selected company, with False as the second argument.
        lsClientes = GTAccesoCapaDatosSoporte.SoporteClientes.ObtenerClientes(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        ' The extra first entry, with item id -99, is checked when there is no Cliente key, when
        ' the list contains -1, or when the list contains -99 itself.
        If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente) Then
            'Esta marcada tomar todos?
            If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente), List(Of Integer)).Contains(-1) Then
                bSeleccionado = True
            Else
                bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente), List(Of Integer)).Contains(-99)
            End If
        Else
            bSeleccionado = True
        End If

        ' This entry uses -1 as its first argument, like the client items, and Nothing as its tag,
        ' so any code that reads ItemTag from these items must allow for Nothing.
        Me.cbcCliente.AgregarItem(-1, "[" + MitaVo.SoporteDeIdiomas.TomarTexto(36600) + "]", -99, bSeleccionado, Nothing)

        ' Each client follows the usual rule: no key or a -1 in the list checks it; otherwise only
        ' a matching Idcliente checks it.
        For Each oCliente In lsClientes

            'seleccionada?
            If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente) Then
                'Esta marcada tomar todos?
                If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente), List(Of Integer)).Contains(-1) Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente), List(Of Integer)).Contains(oCliente.Idcliente)
                End If
            Else
                bSeleccionado = True
            End If

            Me.cbcCliente.AgregarItem(-1 _
                                         , oCliente.NombreCliente _
                                         , oCliente.Idcliente _
                                         , bSeleccionado _
                                         , oCliente)

        Next 'oCliente End For

        Me.cbcCliente.EndUpdate()
        ' The list is enabled and shows its selection only while type 2 is checked. While disabled
        ' it shows a fixed translated text instead of its checked items.
        Me.cbcCliente.Enabled = _bCobroSeleccionado
        Me.cbcCliente.MostrarTextoDinamicamente = _bCobroSeleccionado

        If _bCobroSeleccionado = False Then
            Me.cbcCliente.Text = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(10039) & "]"
        End If

    End Sub


    ''' <summary>
    ''' Inicializa el control de Proveedores
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarProveedores()

        Dim lsProveedores As ProveedorCollection = Nothing
        Dim oProveedor As ProveedorEntity = Nothing
        Dim bSeleccionado As Boolean = False

        Me.cbcProveedor.NingunItemSeleccionadoText = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcProveedor.NroItemsMostrar = 8
        Me.cbcProveedor.BeginUpdate()
        Me.cbcProveedor.Clear()

        Me.cbcProveedor.ItemTodosMostrar = True
        Me.cbcProveedor.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"

        ' Suppliers mirror the client list: the same company filter, an extra -99 entry and the
        ' same checks, using the Proveedor key.
        lsProveedores = GTAccesoCapaDatosSoporte.SoporteProveedores.ObtenerProveedores(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor) Then
            'Esta marcada tomar todos?
            If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor), List(Of Integer)).Contains(-1) Then
                bSeleccionado = True
            Else
                bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor), List(Of Integer)).Contains(-99)
            End If
        Else
            bSeleccionado = True
        End If

        Me.cbcProveedor.AgregarItem(-1, "[" + MitaVo.SoporteDeIdiomas.TomarTexto(62600) + "]", -99, bSeleccionado, Nothing)

        For Each oProveedor In lsProveedores

            'seleccionada?
            If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor) Then
                'Esta marcada tomar todos?
                If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor), List(Of Integer)).Contains(-1) Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor), List(Of Integer)).Contains(oProveedor.Idproveedor)
                End If
            Else
                bSeleccionado = True
            End If

            Me.cbcProveedor.AgregarItem(-1 _
                                         , oProveedor.NombreProveedor _
                                         , oProveedor.Idproveedor _
                                         , bSeleccionado _
                                         , oProveedor)

        Next 'oProveedor End For

        Me.cbcProveedor.EndUpdate()

        ' The list is enabled only while type 1 is checked. The fixed text below replaces the
        ' selection display while it is disabled.
        Me.cbcProveedor.Enabled = _bPagoSeleccionado
        Me.cbcProveedor.MostrarTextoDinamicamente = _bPagoSeleccionado

        If _bPagoSeleccionado = False Then


            Me.cbcProveedor.Text = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(10038) & "]"
        End If


    End Sub

#End Region

#Region "Events"

#Region "Calendarios"

    Private Sub _dtpFechaInicialOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)

        ' Keeps start <= end. Moving the start past the end drags the end along; for example,
        ' start set to day 10 with end on day 5 makes the end day 10. The guard stops this while
        ' the pickers are being initialized.
        If Me.EsInitializado Then
            'Validar Fecha
            If Me.dtpFechaUltimo.DiaSelecionado < Me.dtpFechaInicial.DiaSelecionado Then
                Me.dtpFechaUltimo.DiaSelecionado = Me.dtpFechaInicial.DiaSelecionado
            End If
        End If

    End Sub

    Private Sub _dtpFechaUltimoOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)

        ' The mirror of the start handler: moving the end before the start drags the start back to
        ' it, so the range can never be inverted.
        If Me.EsInitializado Then
            'Validar Fecha
            If Me.dtpFechaInicial.DiaSelecionado > Me.dtpFechaUltimo.DiaSelecionado Then
                Me.dtpFechaInicial.DiaSelecionado = Me.dtpFechaUltimo.DiaSelecionado
            End If
        End If

    End Sub

#End Region

#Region "EntidadTipo"
    Private Sub _cbcEntidadTipoOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)

        ' A change in entity types changes which entities exist, so origin and destination are
        ' rebuilt, keeping the ids that are still present. Invalidate repaints the titles drawn on
        ' the form background.
        If Me.EsInitializado Then

            Me.ManejarEntidadTipo()
            Me.Invalidate()

        End If

    End Sub

#End Region

#Region "ApunteTipo"
    Private Sub _cbcTipoDeApunteOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)

        Dim oItem As RalvoNia.SimpleItemCheckList = Nothing

        ' The flags are recomputed from all checked items rather than from the item that changed,
        ' so they always mirror the list. Ids other than 1, 2 and 3 leave the flags untouched.
        If Me.EsInitializado Then

            Me._bCobroSeleccionado = False
            Me._bPagoSeleccionado = False
            Me._bTransferenciaSeleccionada = False

            For Each oItem In Me.cbcApunteTipo.CheckedItems
                Select Case oItem.ItemID
                    Case 2
                        Me._bCobroSeleccionado = True
                    Case 1
                        Me._bPagoSeleccionado = True
                    Case 3
                        Me._bTransferenciaSeleccionada = True
                End Select
            Next 'oItem End For

            ' ManejarApunteTipo rebuilds the concepts for the new types, keeping checked ids, and
            ' updates client and supplier. It then rebuilds origin and destination and finally
            ' repositions them; that last step's title calls override the destination title set
            ' just before.
            Me.ManejarApunteTipo()
            Me.Invalidate()

        End If
    End Sub

#End Region

#Region "Concepto"
    Private Sub _txtConceptoOnTextChanged(ByVal sender As MimeNix.GTTextBox)

        'Resetear el error de la List de conceptos
        If Me.EsInitializado Then
            ' Clears the error Validar puts on the concept list when both the concept text and the
            ' list are empty, because typing text already satisfies that rule.
            CampoValidacionSetError(Me.cbcConcepto, String.Empty)
        End If
    End Sub

#End Region

#End Region

#Region "Methods"

#Region "ApunteTipo  Methods"

    ''' <summary>
    ''' Manejar cuando ApunteTipo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ManejarApunteTipo()

        ' Manejar Concepto según ApunteTipo
        Me.LlevarConcepto(True)

        ' Manejar Cliente según ApunteTipo
        Me.ManejarCliente()

        ' Manejar Proveedor según ApunteTipo
        Me.ManejarProveedor()

        ' Manejar EntidadOrigen según ApunteTipo
        Me.LLevarEntidadesOrigen(True)

        ' Manejar EntidadDestino según ApunteTipo
        Me.LlevarEntidadesDestino(True)

        'Manejar posición Control EntidadOrigen
        Me.LlevarEntidadOrigenYPosicion()

    End Sub


#End Region

#Region "Cliente Methods"
    ''' <summary>
    ''' Manejar el Estatus de Cliente según Apunte
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ManejarCliente()

        ' Enabled, dynamic text, required state and title all follow the cobro flag. Any earlier
        ' error is cleared, because the rule it came from may no longer apply.
        Me.cbcCliente.Enabled = _bCobroSeleccionado
        Me.cbcCliente.MostrarTextoDinamicamente = _bCobroSeleccionado
        'Requerido
        Me.CampoValidacionEsRequeridoLlevar(Me.cbcCliente, _bCobroSeleccionado)
        'Titulo
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbcCliente, _bCobroSeleccionado)
        'Error
        Me.CampoValidacionLimpiarError(cbcCliente)

        ' A disabled list shows the fixed text; an enabled one goes back to showing its selection
        ' through MostrarTextoDinamicamente.
        If _bCobroSeleccionado = False Then
            Me.cbcCliente.Text = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(10039) & "]"
        End If

    End Sub

#End Region

#Region "Proveedor Methods"
    ''' <summary>
    ''' Manejar el Estatus de Proveedor según Apunte
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ManejarProveedor()

        ' This is the supplier counterpart of ManejarCliente, driven by the pago flag, with its
        ' own fixed text while disabled.
        Me.cbcProveedor.Enabled = _bPagoSeleccionado
        Me.cbcProveedor.MostrarTextoDinamicamente = _bPagoSeleccionado
        'Requerido
        Me.CampoValidacionEsRequeridoLlevar(Me.cbcProveedor, _bPagoSeleccionado)
        'Titulo
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbcProveedor, _bPagoSeleccionado)
        'Error
        Me.CampoValidacionLimpiarError(cbcProveedor)

        If _bPagoSeleccionado = False Then
            Me.cbcProveedor.Text = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(10038) & "]"
        End If

    End Sub

#End Region

#Region "Concepto Methods"

    ''' <summary>
    ''' Rebuilds the concept list for the currently checked apunte types. bMantenerSeleccionados
    ''' keeps the ids that were checked before the rebuild. bInicializarSeleccionada takes the
    ''' checks from the criteria instead and takes precedence; with both False, every concept is
    ''' checked.
    ''' </summary>
    Private Sub LlevarConcepto(ByVal bMantenerSeleccionados As Boolean, Optional ByVal bInicializarSeleccionada As Boolean = False)

        Dim oListaConcepto As CysaTo.CollectionClasses.ConceptoCollection = Nothing
        Dim oConcepto As CysaTo.EntityClasses.ConceptoEntity = Nothing
        Dim bSeleccionado As Boolean = False
        Dim sNombreConcepto As String = String.Empty
        'Las condiciones de la presentación
        Dim liConceptosSeleccionados As List(Of Integer) = Nothing

        'Inicializar variable
        If bMantenerSeleccionados Then
            ' The snapshot is taken before Clear, since the checked ids are lost once the list is
            ' emptied. When not keeping, the list stays Nothing and is never read, because the
            ' init branch or the all-checked branch is taken instead.
            liConceptosSeleccionados = New List(Of Integer)
            liConceptosSeleccionados.AddRange(Me.cbcConcepto.CheckedItemsComoIdList)
        End If

        Me.cbcConcepto.BeginUpdate()
        Me.cbcConcepto.Clear()

        'Condiciones
        If Me.cbcApunteTipo.CheckedItems.Count > 0 Then


            ' This branch needs at least one checked type, because the concepts are fetched by the
            ' checked type ids. With none checked, the else branch leaves the list empty and
            ' disabled.
            Me.cbcConcepto.ItemTodosMostrar = True

            'Llevar la List, buscar por los apunteTipos seleccionados ,Tomar en cuenta si esta activo
            oListaConcepto = GTAccesoCapaDatosSoporte.SoporteConceptos.ObtenerConceptos(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, Me.cbcApunteTipo.CheckedItemsComoIdList, True)

            'Verificar cual Item estan marcadas por defecto.
            For Each oConcepto In oListaConcepto
                'Dependiendo del formulario
                If bInicializarSeleccionada Then

                    ' The criteria store concepts as uppercased "GROUP: NAME" strings, the same
                    ' form Buscar builds. A concept group "Renta" with concept "Luz" matches
                    ' "RENTA: LUZ". A missing key, or a key holding Nothing (which Buscar writes
                    ' for "all"), checks every concept.
                    If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.ListaConcepto) Then

                        If _dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.ListaConcepto) IsNot Nothing Then
                            bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.ListaConcepto), List(Of String)).Contains((oConcepto.ConceptoGrupo.NombreConceptoGrupo.ToUpper & ": " & oConcepto.NombreConcepto.ToUpper))
                        Else
                            bSeleccionado = True
                        End If

                    Else
                        bSeleccionado = True
                    End If

                Else

                    If bMantenerSeleccionados Then
                        ' Concepts that were not in the list before, for example ones brought in
                        ' by a newly checked type, come in unchecked.
                        bSeleccionado = liConceptosSeleccionados.Contains(oConcepto.Idconcepto)
                    Else
                        bSeleccionado = True
                    End If
                End If

                'Visualizar Conceptos 
                If oConcepto.EsActivoConcepto Then
                    ' Inactive concepts are still listed, but their names are wrapped in brackets.
                    sNombreConcepto = oConcepto.NombreConcepto
                Else
                    sNombreConcepto = "[" + oConcepto.NombreConcepto + "]"
                End If

                ' The entity goes in as the tag because Buscar reads ConceptoGrupo and
                ' NombreConcepto from it to build the criteria strings.
                Me.cbcConcepto.AgregarItem(New RalvoNia.SimpleItemCheckList(-1 _
                                                                    , sNombreConcepto _
                                                                    , oConcepto.Idconcepto _
                                                                    , bSeleccionado _
                                                                    , CObj(oConcepto)))
            Next 'oConcepto End For
            Me.cbcConcepto.EndUpdate()
            Me.cbcConcepto.MostrarTextoDinamicamente = True
            Me.cbcConcepto.Enabled = True

            ' During construction, the title from InicializarCamposTitulos and the required flag
            ' from InicializarValidacion stay as they are. After that, the list becomes required
            ' whenever it has content.
            If Me.EsInitializado Then
                'Titulo
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbcConcepto, True)
                'Validado
                Me.CampoValidacionEsRequeridoLlevar(Me.cbcConcepto, True)
            End If

        Else

            'Limpiamos solo
            Me.cbcConcepto.ItemTodosMostrar = False

            ' EndUpdate is still called in this branch, to match the BeginUpdate above.
            Me.cbcConcepto.EndUpdate()
            Me.cbcConcepto.MostrarTextoDinamicamente = False
            ' The disabled list shows a fixed translated text instead of a selection, and it is
            ' made not required so Validar's field-level check does not flag it.
            Me.cbcConcepto.Text = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(10025) & "]"
            Me.cbcConcepto.Enabled = False

            'Titulo
            If Me.EsInitializado Then
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbcConcepto, False)
                'Validado
                Me.CampoValidacionEsRequeridoLlevar(Me.cbcConcepto, False)
            End If

        End If

        ' The error is cleared after every rebuild, since it may refer to items that no longer
        ' exist.
        If Me.EsInitializado Then
            'Borrar error
            Me.CampoValidacionLimpiarError(cbcConcepto)
        End If
    End Sub

#End Region

#Region "EntidadTipo Methods"
    ''' <summary>
    ''' Origin and destination both depend on the checked entity types, so both are rebuilt while
    ''' keeping their current checks.
    ''' </summary>
    Private Sub ManejarEntidadTipo()

        ' ManejarOrigen según EntidadTipo
        Me.LLevarEntidadesOrigen(True)

        ' Manejar Destino según EntidadTipo
        Me.LlevarEntidadesDestino(True)

    End Sub


#End Region

#Region "EntidadOrigen"

    ''' <summary>
    ''' Uses the same three modes as LlevarConcepto, but the list is the union of the entities
    ''' fetched for each checked entity type, one data call per type. The criteria hold integer
    ''' entity ids, with -1 meaning all, and items carry no tag.
    ''' </summary>
    Private Sub LLevarEntidadesOrigen(ByVal bMantenerSeleccionados As Boolean, Optional ByVal bInicializarSeleccionada As Boolean = False)

        Dim lsEntidades As EntidadCollection = Nothing
        Dim oEntidad As EntidadEntity = Nothing

        Dim bSeleccionado As Boolean = False
        Dim sNombreEntidad As String = String.Empty
        'Las condiciones de la presentación
        Dim liEntidadSeleccionados As List(Of Integer) = Nothing

        'Inicializar variable
        If bMantenerSeleccionados Then
            liEntidadSeleccionados = New List(Of Integer)
            ' The snapshot is taken before Clear for the same reason as in LlevarConcepto; it is
            ' only read in keep mode.
            liEntidadSeleccionados.AddRange(Me.cbcEntidadOrigen.CheckedItemsComoIdList)
        End If

        Me.cbcEntidadOrigen.BeginUpdate()
        Me.cbcEntidadOrigen.Clear()

        'Condiciones
        If Me.cbcEntidadTipo.CheckedItems.Count > 0 Then


            Me.cbcEntidadOrigen.ItemTodosMostrar = True

            ' Each checked ItemID is cast to enDBEntidadTipo, so entity type ids double as enum
            ' values. The entities are appended in the order of the checked types.
            For Each oItem As RalvoNia.SimpleItemCheckList In Me.cbcEntidadTipo.CheckedItems

                'Llevar la List, buscar por los entidadTipos seleccionados ,Tomar en cuenta si esta activo
                lsEntidades = GTAccesoCapaDatosSoporte.SoporteEntidades.ObtenerEntidades(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa _
                                                                                            , CType(oItem.ItemID, GTAccesoCapaDatosSoporte.enDBEntidadTipo) _
                                                                                            , True _
                                                                                            , True)

                'Verificar cual Item estan marcadas por defecto.
                For Each oEntidad In lsEntidades
                    'Dependiendo del formulario
                    If bInicializarSeleccionada Then

                        ' Init mode: no EntidadOrigen key or a -1 checks every entity; otherwise
                        ' only the listed Identidad values are checked.
                        If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadOrigen) Then
                            'Esta marcada tomar todos?
                            If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadOrigen), List(Of Integer)).Contains(-1) Then
                                bSeleccionado = True
                            Else
                                bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadOrigen), List(Of Integer)).Contains(oEntidad.Identidad)
                            End If
                        Else
                            bSeleccionado = True
                        End If

                    Else
                        If bMantenerSeleccionados Then
                            bSeleccionado = liEntidadSeleccionados.Contains(oEntidad.Identidad)
                        Else
                            bSeleccionado = True
                        End If
                    End If

                    'Visualizar Entidades 
                    If oEntidad.EsActivoEntidad Then
                        ' As with concepts, inactive entities stay selectable but are shown in
                        ' brackets.
                        sNombreEntidad = oEntidad.NombreEntidad
                    Else
                        sNombreEntidad = "[" + oEntidad.NombreEntidad + "]"
                    End If

                    Me.cbcEntidadOrigen.AgregarItem(New RalvoNia.SimpleItemCheckList(-1 _
                                                                        , sNombreEntidad _
                                                                        , oEntidad.Identidad _
                                                                        , bSeleccionado))
                Next 'oEntidad End For
            Next 'oItem  End For
            Me.cbcEntidadOrigen.EndUpdate()
            Me.cbcEntidadOrigen.MostrarTextoDinamicamente = True
            ' With types checked, origin is enabled even when it is hidden. Its visibility is
            ' decided only by LlevarEntidadOrigenYPosicion.
            Me.cbcEntidadOrigen.Enabled = True

        ElseIf Me._bTransferenciaSeleccionada Then

            'Limpiamos solo
            Me.cbcEntidadOrigen.ItemTodosMostrar = False
            Me.cbcEntidadOrigen.EndUpdate()
            Me.cbcEntidadOrigen.MostrarTextoDinamicamente = False
            ' With no entity type checked, the box is disabled. Under a transfer it shows a fixed
            ' translated text; otherwise it is left blank, since it stays hidden.
            Me.cbcEntidadOrigen.Text = MitaVo.SoporteDeIdiomas.TomarTexto(10028)
            Me.cbcEntidadOrigen.Enabled = False

        Else

            'Limpiamos solo
            Me.cbcEntidadOrigen.ItemTodosMostrar = False
            Me.cbcEntidadOrigen.EndUpdate()
            Me.cbcEntidadOrigen.MostrarTextoDinamicamente = False
            Me.cbcEntidadOrigen.Text = String.Empty
            Me.cbcEntidadOrigen.Enabled = False

        End If

        ' Origin never changes its title or required state here; LlevarEntidadOrigenYPosicion
        ' handles its title.
        If Me.EsInitializado Then
            'Borrar error
            Me.CampoValidacionLimpiarError(cbcEntidadOrigen)
        End If

    End Sub

#End Region

#Region "EntidadDestino"

    ''' <summary>
    ''' Destination is always shown. When types are checked, it is required and titled only while no
    ''' transfer type is checked. Otherwise the fill logic is the same as for origin, using the
    ''' EntidadDestino key.
    ''' </summary>
    Private Sub LlevarEntidadesDestino(ByVal bMantenerSeleccionados As Boolean, Optional ByVal bInicializarSeleccionada As Boolean = False)

        Dim lsEntidades As EntidadCollection = Nothing
        Dim oEntidad As EntidadEntity = Nothing

        Dim bSeleccionado As Boolean = False
        Dim sNombreEntidad As String = String.Empty
        'Las condiciones de la presentación
        Dim liEntidadSeleccionados As List(Of Integer) = Nothing

        'Inicializar variable
        If bMantenerSeleccionados Then
            liEntidadSeleccionados = New List(Of Integer)
            liEntidadSeleccionados.AddRange(Me.cbcEntidadDestino.CheckedItemsComoIdList)
        End If

        Me.cbcEntidadDestino.BeginUpdate()
        Me.cbcEntidadDestino.Clear()

        'Condiciones
        If Me.cbcEntidadTipo.CheckedItems.Count > 0 Then


            Me.cbcEntidadDestino.ItemTodosMostrar = True

            For Each oItem As RalvoNia.SimpleItemCheckList In Me.cbcEntidadTipo.CheckedItems

                'Llevar la List, buscar por los entidadTipos seleccionados ,Tomar en cuenta si esta activo
                lsEntidades = GTAccesoCapaDatosSoporte.SoporteEntidades.ObtenerEntidades(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa _
                                                                                            , CType(oItem.ItemID, GTAccesoCapaDatosSoporte.enDBEntidadTipo) _
                                                                                            , True _
                                                                                            , True)

                'Verificar cual Item estan marcadas por defecto.
                For Each oEntidad In lsEntidades
                    'Dependiendo del formulario
                    If bInicializarSeleccionada Then

                        If _dicCriterioBusqueda.ContainsKey(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadDestino) Then
                            'Esta marcada tomar todos?
                            If CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadDestino), List(Of Integer)).Contains(-1) Then
                                bSeleccionado = True
                            Else
                                bSeleccionado = CType(_dicCriterioBusqueda(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadDestino), List(Of Integer)).Contains(oEntidad.Identidad)
                            End If
                        Else
                            bSeleccionado = True
                        End If

                    Else
                        If bMantenerSeleccionados Then
                            bSeleccionado = liEntidadSeleccionados.Contains(oEntidad.Identidad)
                        Else
                            bSeleccionado = True
                        End If
                    End If

                    'Visualizar Entidades 
                    If oEntidad.EsActivoEntidad Then
                        sNombreEntidad = oEntidad.NombreEntidad
                    Else
                        sNombreEntidad = "[" + oEntidad.NombreEntidad + "]"
                    End If

                    Me.cbcEntidadDestino.AgregarItem(New RalvoNia.SimpleItemCheckList(-1 _
                                                                        , sNombreEntidad _
                                                                        , oEntidad.Identidad _
                                                                        , bSeleccionado))
                Next 'oEntidad End For
            Next 'oItem  End For
            Me.cbcEntidadDestino.EndUpdate()
            Me.cbcEntidadDestino.MostrarTextoDinamicamente = True
            Me.cbcEntidadDestino.Enabled = True

            ' After construction the destination's required state follows Not transfer, matching
            ' the value InicializarValidacion registered it with.
            If Me.EsInitializado Then
                'Titulo
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbcEntidadDestino, Not Me._bTransferenciaSeleccionada)
                'Validado
                Me.CampoValidacionEsRequeridoLlevar(Me.cbcEntidadDestino, Not Me._bTransferenciaSeleccionada)
            End If

        Else

            'Limpiamos solo
            Me.cbcEntidadDestino.ItemTodosMostrar = False

            Me.cbcEntidadDestino.EndUpdate()
            Me.cbcEntidadDestino.MostrarTextoDinamicamente = False
            ' With no entity type checked, the list is disabled and shows a fixed text, and it is
            ' made not required.
            Me.cbcEntidadDestino.Text = MitaVo.SoporteDeIdiomas.TomarTexto(10028)
            Me.cbcEntidadDestino.Enabled = False


            'Titulo
            If Me.EsInitializado Then
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadDestino, False)
                'Validado
                Me.CampoValidacionEsRequeridoLlevar(Me.cbcEntidadDestino, False)
            End If
        End If

        ' The error is cleared after every rebuild, whether or not items remain.
        If Me.EsInitializado Then
            'Borrar error
            Me.CampoValidacionLimpiarError(cbcEntidadDestino)
        End If

    End Sub

#End Region

#Region "Llevar Entidad Origen y Posición"
    ''' <summary>
    ''' Recomputes the same grid values as InicializarControlesPosicion for row 4, so the two must
    ''' stay in step if that layout changes.
    ''' </summary>
    Private Sub LlevarEntidadOrigenYPosicion()

        Dim bVisible As Boolean
        Dim iTop As Integer
        Dim iLeft As Integer
        Dim iWidth As Integer
        Dim iVerticalIncrement As Integer
        Dim iBotoneHeight As Integer
        Dim iBorde As Integer
        Dim iIntervalo As Integer

        iTop = -1
        iBorde = -1
        iIntervalo = -1
        iVerticalIncrement = -1
        iBotoneHeight = -1
        bVisible = False
        iWidth = 200

        iTop = (Me.PantallaBackgroundPaint.CabeceraLineaTope() + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano)
        iBorde = DorraVik.SchemaFuente.PantallaBorde
        iIntervalo = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        iVerticalIncrement = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        iBotoneHeight = DorraVik.SchemaFuente.BotoneHeight

        ' Origin is shown only under a transfer. Hiding it is what lets destination take its
        ' column below.
        Me.cbcEntidadOrigen.Visible = Me._bTransferenciaSeleccionada

        If Me._bTransferenciaSeleccionada Then

            'EntidadOrigen Origen
            Me.cbcEntidadOrigen.Top = iTop + (iVerticalIncrement * 4)
            ' Transfer case: origin goes in column 1 and destination in column 2, both titled with
            ' False as the flag.
            Me.cbcEntidadOrigen.Left = Me.cbcEntidadTipo.Left + Me.cbcEntidadTipo.Width + iIntervalo
            Me.cbcEntidadOrigen.Width = iWidth

            'Entidad Destino
            Me.cbcEntidadDestino.Top = iTop + (iVerticalIncrement * 4)
            Me.cbcEntidadDestino.Left = Me.cbcEntidadOrigen.Left + Me.cbcEntidadOrigen.Width + iIntervalo
            Me.cbcEntidadDestino.Width = iWidth

            'Titulos
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadOrigen, MitaVo.SoporteDeIdiomas.TomarTexto(12051), False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadDestino, MitaVo.SoporteDeIdiomas.TomarTexto(12050), False)

        Else

            'Titulos
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadOrigen, String.Empty, False)
            ' No-transfer case: origin gets an empty title, and destination moves into column 1,
            ' the origin slot, with True as its title flag, in line with destination being
            ' required when no transfer is checked.
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadDestino, MitaVo.SoporteDeIdiomas.TomarTexto(12050), True)

            Me.cbcEntidadDestino.Top = iTop + (iVerticalIncrement * 4)
            Me.cbcEntidadDestino.Left = Me.cbcEntidadTipo.Left + Me.cbcEntidadTipo.Width + iIntervalo
            Me.cbcEntidadDestino.Width = iWidth

        End If

    End Sub

#End Region

#End Region

#Region "Functions"
    ''' <summary>
    ''' Stays Nothing until VisualizarBusqueda has run. After that it holds whatever the result
    ''' screen reported, which can also be Nothing.
    ''' </summary>
    Public ReadOnly Property ApunteSeleccionado() As CysaTo.EntityClasses.ApunteEntity
        Get
            Return _apunteSeleccionado
        End Get
    End Property

    ''' <summary>
    ''' Before a search, this is the dictionary given to the constructor, or an empty one. After
    ''' Aceptar, it is the one Buscar built.
    ''' </summary>
    Public ReadOnly Property CriterioBusqueda() As Dictionary(Of GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte, Object)
        Get
            Return _dicCriterioBusqueda
        End Get
    End Property

#End Region

#Region "General Pantalla"

    ''' <summary>
    ''' Manejar Habilitar de Botones dependiendo de la activacion de los Cajones
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnDirty()
        ' Every edit the base reports re-evaluates whether the search and clear buttons make
        ' sense.
        Me.ManejarHabilitacionBotones()
    End Sub

    Private Sub ManejarHabilitacionBotones()
        'Buscar,Borrar
        Dim bHabilitar As Boolean = True

        ' ENTRADA
        bHabilitar = Me.EsPantallaLimpia()

        ' Search and clear are enabled only when at least one field differs from its cleared
        ' state.
        Me.btnBuscar.Enabled = Not bHabilitar
        Me.btnLimpiar.Enabled = Not bHabilitar
    End Sub

    ''' <summary>
    ''' Clean means the state Limpiar produces: dates at the range ends, every text box empty and
    ''' every check list with its "all" item selected. The terms are combined with And, not AndAlso,
    ''' so every control is read on each call.
    ''' </summary>
    Private Function EsPantallaLimpia() As Boolean
        Dim bEsPantallaLimpia As Boolean = True

        'INICIAR
        bEsPantallaLimpia = True

        'Fecha

        bEsPantallaLimpia = bEsPantallaLimpia And Me.dtpFechaInicial.DiaSelecionado = Me.dtpFechaInicial.FechaMin
        bEsPantallaLimpia = bEsPantallaLimpia And Me.dtpFechaUltimo.DiaSelecionado = Me.dtpFechaUltimo.FechaMax
        'Factura
        bEsPantallaLimpia = bEsPantallaLimpia And Me.txtFactura.Text.Length = 0
        'Notas 
        bEsPantallaLimpia = bEsPantallaLimpia And Me.txtNotas.Text.Length = 0
        'Saldo
        bEsPantallaLimpia = bEsPantallaLimpia And Me.txtSaldoApuntes.Text.Length = 0
        'Concepto
        bEsPantallaLimpia = bEsPantallaLimpia And Me.txtConcepto.Text.Length = 0
        'ListaConcepto
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcConcepto.ItemTodosMostrarSelecionada
        'Cliente
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcCliente.ItemTodosMostrarSelecionada
        'Proveedor
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcProveedor.ItemTodosMostrarSelecionada
        'EntidadTipo
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcEntidadTipo.ItemTodosMostrarSelecionada
        'EntidadOrigen
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcEntidadOrigen.ItemTodosMostrarSelecionada
        'EntidadDestino
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcEntidadDestino.ItemTodosMostrarSelecionada
        'ApunteTipo
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcApunteTipo.ItemTodosMostrarSelecionada
        'EstatusApunte
        bEsPantallaLimpia = bEsPantallaLimpia And Me.cbcEstatus.ItemTodosMostrarSelecionada
        'Notas
        bEsPantallaLimpia = bEsPantallaLimpia And Me.txtNotas.Text.Length = 0

        Return bEsPantallaLimpia

    End Function

    Protected Overrides Sub Limpiar()

        Dim oItemList As RalvoNia.SimpleItemCheckList = Nothing
        'Inicializar valores

        'Fecha
        Me.dtpFechaInicial.DiaSelecionado = Me.dtpFechaInicial.FechaMin
        ' The dates go back to the range ends, which is exactly what EsPantallaLimpia and Buscar
        ' treat as "no date filter".
        Me.dtpFechaUltimo.DiaSelecionado = Me.dtpFechaUltimo.FechaMax

        'Factura
        Me.txtFactura.Text = String.Empty
        'Notas 
        Me.txtNotas.Text = String.Empty
        'Saldo
        Me.txtSaldoApuntes.Text = String.Empty
        'Concepto
        Me.txtConcepto.Text = String.Empty
        'Cliente
        For Each oItemList In Me.cbcCliente.ListItems
            ' The client, supplier, entity type, status and type lists get every item checked,
            ' including the -99 entries.
            oItemList.ItemChecked = True
        Next
        'Proveedor
        For Each oItemList In Me.cbcProveedor.ListItems
            oItemList.ItemChecked = True
        Next
        'EntidadTipo
        For Each oItemList In Me.cbcEntidadTipo.ListItems
            oItemList.ItemChecked = True
        Next
        'EstatusApunte
        For Each oItemList In Me.cbcEstatus.ListItems
            oItemList.ItemChecked = True
        Next
        'ApunteTipo
        For Each oItemList In Me.cbcApunteTipo.ListItems
            oItemList.ItemChecked = True
        Next


        ' Passing False rebuilds the concept, destination and origin lists with every fetched item
        ' checked. Destination and origin are rebuilt before the repositioning call, which then
        ' resets their titles and placement.
        Me.LlevarConcepto(False)
        Me.LlevarEntidadesDestino(False)
        Me.LLevarEntidadesOrigen(False)
        Me.LlevarEntidadOrigenYPosicion()


        'VALIDACION y ERRORES
        Me.CampoValidacionLimpiarError(txtFactura)
        Me.CampoValidacionLimpiarError(txtNotas)
        Me.CampoValidacionLimpiarError(txtSaldoApuntes)
        Me.CampoValidacionLimpiarError(txtConcepto)
        Me.CampoValidacionLimpiarError(cbcConcepto)
        Me.CampoValidacionLimpiarError(cbcCliente)
        Me.CampoValidacionLimpiarError(cbcProveedor)
        Me.CampoValidacionLimpiarError(cbcEntidadTipo)
        Me.CampoValidacionLimpiarError(cbcEntidadOrigen)
        Me.CampoValidacionLimpiarError(cbcEntidadDestino)
        Me.CampoValidacionLimpiarError(cbcEstatus)
        Me.CampoValidacionLimpiarError(cbcApunteTipo)

        'BOTONES
        Me.ManejarHabilitacionBotones()
        ' The buttons are refreshed from the now-clean state and the form is repainted so the
        ' titles redraw.
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Field-level checks run first. Two cross-field rules follow, and each fires only when the
    ''' fields involved passed on their own, so no control gets a second error on top of its own.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bValido As Boolean = True
        bValido = Me.CampoValidacionValidarPrimerNivel()

        'Condiciones
        If Me.CampoValidacionPassedValidacion(cbcConcepto) And Me.CampoValidacionPassedValidacion(txtConcepto) AndAlso (Me.txtConcepto.Text.Length = 0 And Me.cbcConcepto.CheckedItems.Count = 0) Then
            Me.CampoValidacionSetError(cbcConcepto, MitaVo.SoporteDeIdiomas.TomarTexto(16033))
            bValido = False
        End If

        'Condiciones
        If Me._bTransferenciaSeleccionada And Me.CampoValidacionPassedValidacion(cbcApunteTipo) And Me.CampoValidacionPassedValidacion(cbcEntidadOrigen) And Me.CampoValidacionPassedValidacion(cbcEntidadDestino) AndAlso (Me.cbcEntidadOrigen.CheckedItems.Count = 0 And Me.cbcEntidadDestino.CheckedItems.Count = 0) Then
            Me.CampoValidacionSetError(cbcEntidadOrigen, MitaVo.SoporteDeIdiomas.TomarTexto(37625))
            bValido = False
        End If


        Return bValido
    End Function
    ''' <summary>
    ''' A clean screen returns False without searching, which matches the buttons being disabled in
    ''' that state. Otherwise the result screen opens only when Buscar succeeds.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bOk As Boolean = False

        'Buscar y visualizar resultados
        If Not Me.EsPantallaLimpia Then

            bOk = Me.Buscar()
            If bOk Then
                Me.VisualizarBusqueda()
            End If

        End If

        Return bOk
    End Function

    Private Sub VisualizarBusqueda()

        ' Opens the result screen modally with the criteria Buscar just built. It reads
        ' ApunteSeleccionado after the dialog closes and then disposes the screen, so the result
        ' must be read before Dispose.
        Dim frmApunteBuscarVisualizar As ElviLin.frmApunteBuscarVisualizar = Nothing

        'Crear Instancia de Pantalla
        frmApunteBuscarVisualizar = New ElviLin.frmApunteBuscarVisualizar(_dicCriterioBusqueda)

        'Llamar Pantalla Modal
        frmApunteBuscarVisualizar.ShowDialog(Me)


        'Ejecución Post-Pantalla Modal

        'Tomar valores de resultados
        Me._apunteSeleccionado = frmApunteBuscarVisualizar.ApunteSeleccionado

        'Botar Pantalla
        frmApunteBuscarVisualizar.Dispose()


    End Sub

    Private Function Buscar() As Boolean
        ' Replaces the criteria with a new dictionary built only from the current controls, so
        ' keys from the incoming criteria never leak into the search. bOk is never set to False
        ' here.
        Dim bOk As Boolean = True
        Dim bConceptoSeleccionado As Boolean = False
        Dim oItemListMult As SimpleItemCheckList = Nothing
        Dim lsConceptos As List(Of String) = Nothing
        Dim oConcepto As ConceptoEntity = Nothing


        ' inicializar el Criterio filtro con la selección actual.
        _dicCriterioBusqueda = New Dictionary(Of GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte, Object)

        'Fecha Inicial 
        If Not Me.dtpFechaInicial.DiaSelecionado = Me.dtpFechaInicial.FechaMin Then
            ' A date is a filter only when it differs from the picker's range end. A start at
            ' FechaMin or an end at FechaMax adds no key.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.FechaInicial, Me.dtpFechaInicial.DiaSelecionado)
        End If

        'Fecha Ultimo
        If Not Me.dtpFechaUltimo.DiaSelecionado = Me.dtpFechaUltimo.FechaMax Then
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.FechaUltimo, Me.dtpFechaUltimo.DiaSelecionado)
        End If

        'Factura
        If Me.txtFactura.Text.Length > 0 Then
            ' Invoice, balance, concept text and notes become keys only when their boxes are
            ' non-empty; InicializarVarias treats a missing key as an empty box.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Factura, Me.txtFactura.Text)
        End If

        'Saldo 
        If Me.txtSaldoApuntes.Text.Length > 0 Then
            ' The balance is trimmed and stored as a Double, the form InicializarVarias reads back
            ' with CDbl.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Saldo, AlroVio.PresentacionNumeros.GetStringAsDouble(Me.txtSaldoApuntes.Text.Trim))
        End If


        'Concepto
        If Me.txtConcepto.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Concepto, Me.txtConcepto.Text)
        End If

        'ListaConcepto
        If Me.cbcConcepto.ItemTodosMostrarSelecionada And Me.txtConcepto.Text.Length = 0 Then
            ' "All" with no concept text is stored as Nothing, which LlevarConcepto reads as every
            ' concept. With concept text present, or with only some concepts checked, the checked
            ' concepts are listed instead.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.ListaConcepto, Nothing)
        Else

            oConcepto = Nothing
            lsConceptos = New List(Of String)

            For Each oItemListMult In Me.cbcConcepto.CheckedItems

                oConcepto = CType(oItemListMult.ItemTag, CysaTo.EntityClasses.ConceptoEntity)
                ' Builds the uppercased "GROUP: NAME" string that LlevarConcepto matches on, from
                ' the ConceptoEntity tag; for example, group "Renta" and concept "Luz" give
                ' "RENTA: LUZ".
                lsConceptos.Add((oConcepto.ConceptoGrupo.NombreConceptoGrupo.ToUpper & ": " & oConcepto.NombreConcepto.ToUpper))
            Next 'oItemListMult

            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.ListaConcepto, lsConceptos)
        End If

        'Cliente
        If Not _bCobroSeleccionado Or Me.cbcCliente.ItemTodosMostrarSelecionada Then
            ' The all-items list from CrearListaDeIntegerConValorMenosUno is used when no cobro
            ' type is checked or "all" is selected. Otherwise the checked ids are stored, which
            ' can include -99 for the extra entry.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente, RalvoNia.AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Cliente, Me.cbcCliente.CheckedItemsComoIdList)
        End If

        'Proveedor
        If Not Me._bPagoSeleccionado Or Me.cbcProveedor.ItemTodosMostrarSelecionada Then
            ' Supplier follows the same rule as client, driven by the pago flag.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor, RalvoNia.AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Proveedor, Me.cbcProveedor.CheckedItemsComoIdList)
        End If

        'EntidadTipo
        If Me.cbcEntidadTipo.ItemTodosMostrarSelecionada Then
            ' The entity type and apunte type use the all-items list only when their "all" item is
            ' selected; otherwise they store the checked ids.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadTipo, RalvoNia.AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadTipo, Me.cbcEntidadTipo.CheckedItemsComoIdList)
        End If

        'ApunteTipo
        If Me.cbcApunteTipo.ItemTodosMostrarSelecionada Then
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.TipoApunte, RalvoNia.AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.TipoApunte, Me.cbcApunteTipo.CheckedItemsComoIdList)
        End If

        ' EntidadOrigen is written only under a transfer; otherwise the key is absent, and
        ' InicializarEntidadOrigen would check every origin on reopening.
        If Me._bTransferenciaSeleccionada Then
            'EntidadOrigen
            If Me.cbcEntidadTipo.ItemTodosMostrarSelecionada And Me.cbcEntidadOrigen.ItemTodosMostrarSelecionada Then
                _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadOrigen, RalvoNia.AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
            Else
                _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadOrigen, Me.cbcEntidadOrigen.CheckedItemsComoIdList)
            End If
        End If

        'EntidadDestino
        If Me.cbcEntidadTipo.ItemTodosMostrarSelecionada And Me.cbcEntidadDestino.ItemTodosMostrarSelecionada Then
            ' Destination uses the all-items list only when both the entity types and the
            ' destinations have "all" selected. Otherwise it stores the checked ids, which is
            ' empty when the list is disabled.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadDestino, RalvoNia.AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.EntidadDestino, Me.cbcEntidadDestino.CheckedItemsComoIdList)
        End If

        'EstatusApunte
        If Me.cbcEstatus.ItemTodosMostrarSelecionada Then
            ' Status uses the all-items list when "all" is selected. Otherwise its checked ids are
            ' stored, which InicializarEstatus matches against IdapunteEstatus.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Estatus, RalvoNia.AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Estatus, Me.cbcEstatus.CheckedItemsComoIdList)
        End If

        'Notas
        If Me.txtNotas.Text.Length > 0 Then
            ' Notes are added last, only when the box has text, mirroring the other text criteria.
            _dicCriterioBusqueda.Add(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte.Notas, Me.txtNotas.Text)
        End If

        ' Always True as written, so Aceptar always goes on to VisualizarBusqueda once the screen
        ' is not clean.
        Return bOk
    End Function

#End Region

End Class

' Shows a form to add, edit or view one client, depending on the screen mode passed to the
' constructor. Besides the fixed name, code, NIF, account and notes boxes, it creates one text box
' per company-defined client user field and lays them out in a grid. The constructors must run the
' initialisers in their fixed order, because InicializarPantalla loads the user-field collection
' that the layout, titles, validation and value-loading steps then use, and those later steps find
' the dynamic boxes by name. When the form is accepted, Validar checks required fields and
' uniqueness, then Aceptar builds or updates _cliente and saves it through SoporteClientes.
#Region " Importaciones "

Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios
Imports DorraVik
Imports MimeNix
Imports QuameDor

#End Region

Public Class frmClienteAgregarEditarVisualizar

    Inherits frmBase

#Region " Atributos "

    ''' <summary>
    ''' Name prefix for the dynamic user-field boxes. The field's sequence number is appended to it,
    ''' and every later lookup through Me.Controls rebuilds the same name.
    ''' </summary>
    Public Const CDU_CamposDeUsusarioFieldKey As String = "txtUsuarioCampos"

    ''' <summary>
    ''' Client shown by the form. It is Nothing in add mode until Agregar creates a new entity, and
    ''' the caller can read it afterwards through the Cliente property.
    ''' </summary>
    Private _cliente As ClienteEntity = Nothing
    ''' <summary>
    ''' User-field definitions for the selected company, loaded once in InicializarPantalla and
    ''' shared by the layout, title, validation, load and save steps.
    ''' </summary>
    Private _colClienteCamposDeUsuarios As UsuarioCamposClienteMasterCollection = Nothing

#End Region

#Region " Constructores "

    ''' <summary>
    ''' Used without an entity, so InicializarVarias clears every box. EsInitializado is set only
    ''' after all initialisers have run.
    ''' </summary>
    Public Sub New(ByVal modoDePantalla As IBackgroundSkinBase.enModoPantalla)
        Call MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ModoPantalla = modoDePantalla
        Call InicializarPantalla()
        Call InicializarControlesPresentacionVisual()
        Call InicializarControlesPosicion()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        EsInitializado = True
    End Sub

    ''' <summary>
    ''' Used for edit or view. The entity is stored before the initialisers run, because
    ''' InicializarControles reads it to fill the boxes.
    ''' </summary>
    Public Sub New(ByVal modoDePantalla As IBackgroundSkinBase.enModoPantalla, ByVal entidadCliente As ClienteEntity)
        Call MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ModoPantalla = modoDePantalla
        _cliente = entidadCliente
        Call InicializarPantalla()
        Call InicializarControlesPresentacionVisual()
        Call InicializarControlesPosicion()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        EsInitializado = True
    End Sub

#End Region

#Region " Funciones Generales "

    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        ' Picks the header text and icon for the mode. Any other mode leaves the header unset.
        Select Case ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                Header = MitaVo.SoporteDeIdiomas.TomarTexto(11000) 'CLIENTE - Agregar
                HeaderImage = My.Resources.ClienteAgregar_48x48
            Case IBackgroundSkinBase.enModoPantalla.Editar
                Header = MitaVo.SoporteDeIdiomas.TomarTexto(24201) 'CLIENTE - Editar
                HeaderImage = My.Resources.ClienteEditar_48x48
            Case IBackgroundSkinBase.enModoPantalla.Visualizar
                Header = MitaVo.SoporteDeIdiomas.TomarTexto(24203) 'CLIENTE - Visualizar
                HeaderImage = My.Resources.ClienteVisualizar_48x48
        End Select

        ' Must be loaded here, before InicializarControlesPosicion, because the grid size depends
        ' on how many fields this collection holds.
        _colClienteCamposDeUsuarios = GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)


        ' The F7 logs button appears only when all three conditions hold: the form is in edit or
        ' view mode, the user has the log-view permission and the company parameter is on.
        ' OpcionSelected case 1 handles its click.
        If (ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Or ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) And AlroVio.SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.VisualizarPantallaDeLogsDeClienteYProveedor) And AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeClientesYProveedores Then
            SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, MitaVo.SoporteDeIdiomas.TomarTexto(24204), Keys.F7) 'Logs de Cliente
        End If
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As Drawing.Font = Nothing
        Dim tamano As Integer = -1
        Dim tamanoNotas As Integer = -1
        Dim tamanoItem As Integer = -1

        fuente = DorraVik.SchemaFuente.FuenteCamposContenido
        tamano = DorraVik.SchemaFuente.CampoTamano
        tamanoNotas = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        tamanoItem = DorraVik.SchemaFuente.CampoTamanoItem

        txtNombre.Font = fuente
        txtCodigo.Font = fuente
        txtNIF.Font = fuente
        txtCuenta.Font = fuente
        txtNotas.Font = fuente

        txtNombre.Height = tamano
        txtCodigo.Height = tamano
        txtNIF.Height = tamano
        txtCuenta.Height = tamano
        ' The notes box height grows with the font size but uses a smaller factor above 12. For
        ' example, size 10 gives 8 + 40 = 48 and size 14 gives 8 + 42 = 50.
        If tamanoNotas > 12 Then
            txtNotas.Height = 8 + (tamanoNotas * 3)
        Else
            txtNotas.Height = 8 + (tamanoNotas * 4)
        End If


    End Sub

    Private Sub InicializarControlesPosicion()
        Dim Y As Integer = -1
        Dim X As Integer = -1
        Dim incrHorz As Integer = -1
        Dim incrVert As Integer = -1
        Dim tamanoItem As Integer = -1
        Dim anchoTextBox As Integer = 175
        Dim alturaTextBox As Integer = -1
        Dim estaEditable As Boolean = False
        Dim columnasPorFila As Integer = -1
        Dim fila As Integer = -1
        Dim columna As Integer = -1
        Dim cantFilasCamposDeUsuario As Integer = -1
        Dim ctrl As MimeNix.GTTextBox
        Dim campoCDU As UsuarioCamposClienteMasterEntity = Nothing
        ctrl = Nothing
        Dim fuente As Drawing.Font = Nothing

        '
        ' Inicializar Variables
        '
        Y = PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        X = DorraVik.SchemaFuente.PantallaBorde
        incrHorz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        incrVert = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        tamanoItem = DorraVik.SchemaFuente.BotoneHeight
        alturaTextBox = DorraVik.SchemaFuente.CampoTamano
        fuente = DorraVik.SchemaFuente.FuenteCamposContenido
        estaEditable = (ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar)

        '
        ' Inicializar controles de Usuarios Campos
        '
        columnasPorFila = CInt(Math.Floor(Math.Sqrt(_colClienteCamposDeUsuarios.Count + 3)))
        ' The column count is floor(sqrt(user fields + 3)), with a minimum of 2. For example, 0
        ' fields gives floor(1.73) = 1, raised to 2; 6 fields gives 3; 13 fields gives 4.
        If columnasPorFila < 2 Then
            columnasPorFila = 2
        End If

        ' Counts the grid rows, which fixes where the notes box goes. For example, 6 fields in 3
        ' columns gives 9 mod 3 = 0, so 9/3 + 1 = 4 rows; 4 fields in 2 columns gives 7 mod 2 = 1,
        ' so floor(3.5) + 2 = 5 rows.
        If ((_colClienteCamposDeUsuarios.Count + 3) Mod columnasPorFila) > 0 Then
            cantFilasCamposDeUsuario = CInt(Math.Floor((_colClienteCamposDeUsuarios.Count + 3) / columnasPorFila)) + 2
        Else
            cantFilasCamposDeUsuario = CInt((_colClienteCamposDeUsuarios.Count + 3) / columnasPorFila) + 1
        End If

        ' Each field's grid cell comes from its sequence number plus 2, which leaves the slots
        ' after the name row free for the code, NIF and account boxes.
        For Each campoCDU In _colClienteCamposDeUsuarios
            ' Row and column come from (sequence + 2) divided by the column count. With 2 columns,
            ' sequence 1 lands in row 2, column 1, beside the account box. With 4 columns it lands
            ' in row 1, column 3, after code, NIF and account.
            fila = CInt(Math.Floor(((campoCDU.SecuenciaUsuarioCamposClienteMaster + 2) / columnasPorFila)) + 1)
            columna = (campoCDU.SecuenciaUsuarioCamposClienteMaster + 2) Mod columnasPorFila
            ctrl = New MimeNix.GTTextBox
            ctrl.Name = CDU_CamposDeUsusarioFieldKey & campoCDU.SecuenciaUsuarioCamposClienteMaster.ToString
            ctrl.TabStop = True
            ' Tab order continues after the fixed boxes, in field sequence order.
            ctrl.TabIndex = campoCDU.SecuenciaUsuarioCamposClienteMaster + 4
            ctrl.Width = anchoTextBox
            ctrl.Height = alturaTextBox
            ctrl.Font = fuente
            ctrl.Top = Y + (incrVert * fila)
            ctrl.Left = (X * 2) + ((incrHorz * columna) + (anchoTextBox * columna))
            ' The boxes are enabled only in add and edit mode, so in view mode they are read-only.
            ctrl.Enabled = estaEditable
            ctrl.Visible = True
            Me.Controls.Add(ctrl)
        Next

        '
        ' Inicializar Posiciones de los Controles
        '
        txtNombre.Top = Y
        ' The name box sits alone on row 0 and spans every column plus the gaps between them. For
        ' example, 2 columns of 175 give a width of 350 + incrHorz.
        txtNombre.Left = (X * 2)
        txtNombre.Width = (anchoTextBox * columnasPorFila) + (incrHorz * (columnasPorFila - 1))
        txtNombre.Enabled = estaEditable

        txtCodigo.Top = Y + incrVert
        txtCodigo.Left = (X * 2)
        txtCodigo.Width = anchoTextBox
        txtCodigo.Enabled = estaEditable

        txtNIF.Top = Y + incrVert
        ' The NIF box sits to the right of the code box on row 1.
        txtNIF.Left = (X * 3) + txtCodigo.Width
        txtNIF.Width = anchoTextBox
        txtNIF.Enabled = estaEditable

        ' SEGUN la cantidad de columnas por fila la cuenta se renderea en distintas posiciones
        Select Case columnasPorFila
            ' With 2 columns, row 1 is full, so the account box moves to row 2, column 0. With 3
            ' or 4 columns it stays on row 1 after the NIF box.
            Case 2
                txtCuenta.Top = Y + (incrVert * 2)
                txtCuenta.Left = (X * 2)
            Case 3, 4
                txtCuenta.Top = Y + incrVert
                txtCuenta.Left = txtNIF.Left + txtNIF.Width + incrHorz
        End Select


        txtCuenta.Width = anchoTextBox
        txtCuenta.Enabled = estaEditable

        ' The notes box goes below the last grid row and spans the same width as the name box.
        txtNotas.Top = Y + (incrVert * cantFilasCamposDeUsuario)
        txtNotas.Left = (X * 2)
        txtNotas.Width = (anchoTextBox * columnasPorFila) + (incrHorz * (columnasPorFila - 1))
        txtNotas.Enabled = estaEditable

        ' The form is sized to the grid plus borders. Its height ends after the notes box with
        ' room for a row of buttons.
        Me.Width = (X * 4) + (anchoTextBox * columnasPorFila) + (incrHorz * (columnasPorFila - 1))
        Me.Height = txtNotas.Top + txtNotas.Height + tamanoItem + (X * 3)

    End Sub

    Private Sub InicializarCamposTitulos()
        Dim cduTextBox As MimeNix.GTTextBox = Nothing
        Dim campoCDU As UsuarioCamposClienteMasterEntity = Nothing
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, MitaVo.SoporteDeIdiomas.TomarTexto(12015), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtCodigo, MitaVo.SoporteDeIdiomas.TomarTexto(12008), AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroCodigoObligatorioParaClientesYProveedores)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNIF, MitaVo.SoporteDeIdiomas.TomarTexto(10016), AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroNIFObligatorioParaClientesYProveedores)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtCuenta, MitaVo.SoporteDeIdiomas.TomarTexto(12028), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014), False)

        For Each campoCDU In _colClienteCamposDeUsuarios
            ' The box is looked up by the same prefix-plus-sequence name set in
            ' InicializarControlesPosicion. The field's own name becomes its title, and its
            ' required flag decides whether it is marked as required.
            cduTextBox = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoCDU.SecuenciaUsuarioCamposClienteMaster.ToString), MimeNix.GTTextBox)
            PantallaBackgroundPaint.LlevarTextoTitulo(cduTextBox, campoCDU.NombreUsuarioCamposClienteMaster, campoCDU.EsRequeridoUsuarioCamposClienteMaster)
        Next

    End Sub

    Private Sub InicializarValidacion()
        Dim cduTextBox As MimeNix.GTTextBox = Nothing
        Dim campoCDU As UsuarioCamposClienteMasterEntity = Nothing

        ' No validators are registered in view mode. Validar also returns early for that mode.
        If ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Visualizar Then

            ' Each validator gets the same text id as the box's title, a required flag and a final
            ' numeric limit. Code and NIF are required only if the company parameters say so.
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Manual,
                                                               txtNombre,
                                                               12015, True, 49),
                                   True)

            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Manual,
                                                               txtCodigo,
                                                               12008,
                                                               AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroCodigoObligatorioParaClientesYProveedores, 29),
                                   True)

            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Manual,
                                                               txtNIF,
                                                               10016,
                                                               AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroNIFObligatorioParaClientesYProveedores, 29),
                                   True)

            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Manual,
                                                               txtCuenta,
                                                               12028, False, 29),
                                   True)

            For Each campoCDU In _colClienteCamposDeUsuarios
                cduTextBox = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoCDU.SecuenciaUsuarioCamposClienteMaster.ToString), MimeNix.GTTextBox)
                ' User-field validators pass -1 as the text id and give the field's name instead,
                ' with the required flag taken from the field definition.
                CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Manual,
                                                                   cduTextBox,
                                                                   -1, campoCDU.NombreUsuarioCamposClienteMaster, campoCDU.EsRequeridoUsuarioCamposClienteMaster, 249),
                                       True)
            Next

            CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Manual,
                                                                           txtNotas,
                                                                           12014, False, 249),
                                       True)
        End If

    End Sub

    Private Sub InicializarEventosDePantalla()

    End Sub

    Private Sub InicializarControles()
        ' The fixed boxes are filled first, then the user-field boxes. Both rely on the dynamic
        ' boxes already existing.
        InicializarVarias()
        InicializarCamposDeUsuarios()
    End Sub

    Private Sub InicializarVarias()
        ' In edit or view mode, name, NIF and notes are trimmed as they are loaded. Code and
        ' account are loaded as stored.
        If _cliente IsNot Nothing Then
            txtNombre.Text = _cliente.NombreCliente.Trim
            txtNIF.Text = _cliente.Nifcliente.Trim
            txtCodigo.Text = _cliente.CodigoCliente
            txtCuenta.Text = _cliente.CuentaCliente
            txtNotas.Text = _cliente.NotasCliente.Trim
        Else
            txtNombre.Text = String.Empty
            txtCodigo.Text = String.Empty
            txtNIF.Text = String.Empty
            txtCuenta.Text = String.Empty
            txtNotas.Text = String.Empty
        End If
    End Sub

    Private Sub InicializarCamposDeUsuarios()
        Dim cliCampoCDU As UsuarioCamposClienteMasterClienteCollection = Nothing
        Dim cduTextBox As MimeNix.GTTextBox = Nothing
        Dim cliCampoCDUEntity As UsuarioCamposClienteMasterClienteEntity = Nothing

        ' Fills a box only for each value row the client already has. Boxes for fields with no
        ' stored row keep their empty text.
        If _cliente IsNot Nothing Then
            cliCampoCDU = _cliente.GetMultiUsuarioCamposClienteMasterCliente(False)
            For Each cliCampoCDUEntity In cliCampoCDU
                ' Rows whose field definition is flagged as deleted are skipped, so no box lookup
                ' is made for them.
                If Not cliCampoCDUEntity.GetSingleUsuarioCamposClienteMaster.EsBorradoUsuarioCamposClienteMaster Then
                    cduTextBox = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & cliCampoCDUEntity.GetSingleUsuarioCamposClienteMaster(False).SecuenciaUsuarioCamposClienteMaster.ToString), MimeNix.GTTextBox)
                    cduTextBox.Text = cliCampoCDUEntity.ValorUsuarioCamposClienteMasterCliente
                End If
            Next
        End If
    End Sub

    Public ReadOnly Property Cliente() As ClienteEntity
        Get
            Return _cliente
        End Get
    End Property

#End Region

#Region " Manejo de Opcion "

    ''' <summary>
    ''' Option 1 is the F7 logs button added in InicializarPantalla.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Select Case iNroDeOpcion
            Case 1
                Call Me.ManejarVisualizarLogs()
        End Select
    End Sub

    Private Sub ManejarVisualizarLogs()
        Dim frm As frmLogsVisualizar = Nothing
        ' Opens the change-log viewer for this client's id in the client/supplier area and
        ' disposes of it once the modal dialog closes.
        frm = New frmLogsVisualizar(enDBChangeLogArea.Cliente_Proveedor, _cliente.Idcliente, True)
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

#End Region

#Region " Override de Aceptar y Validar "

    Protected Overrides Function Validar() As Boolean
        Dim retValue As Boolean = True
        Dim unico As Boolean = False
        Dim empresa As AlroVio.EmpresaSeleccionada = Nothing
        empresa = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        '
        ' esta pantalla no posee validaciones, sigue...
        '
        If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar Then
            ' View mode saves nothing, so it always passes.
            Return True
        End If

        '                        
        '  Validar todos los campos de VALIDACION AUTOMATICOS
        '
        retValue = CampoValidacionValidarPrimerNivel()

        '
        ' validar nombre
        ' 
        If CampoValidacionPassedValidacion(txtNombre) AndAlso txtNombre.Text.Trim.Length > 0 Then
            ' The uniqueness checks run only for fields that passed first-level validation and are
            ' not blank. Add mode passes -1 as the id to exclude, while edit mode passes the
            ' current client's id so the client's own record does not count as a duplicate.
            If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteNombreUnico(empresa.Empresa.Idempresa, txtNombre.Text.Trim, -1)
            Else
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteNombreUnico(empresa.Empresa.Idempresa, txtNombre.Text.Trim, _cliente.Idcliente)
            End If
            ' retValue is only ever set to False, never back to True, so every failing field gets
            ' its error shown in the same pass.
            If Not unico Then
                CampoValidacionSetError(txtNombre, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(25606, txtNombre.Text.Trim)) 'Ya existe un cliente con el nombre '>>1' en la empresa actual.
                retValue = False
            End If
        End If

        '
        ' validar NIF
        '        
        If CampoValidacionPassedValidacion(txtNIF) AndAlso txtNIF.Text.Trim.Length > 0 Then
            ' Same pattern as the name check, applied to the NIF.
            If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteNIFUnico(empresa.Empresa.Idempresa, txtNIF.Text.Trim, -1)
            Else
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteNIFUnico(empresa.Empresa.Idempresa, txtNIF.Text.Trim, _cliente.Idcliente)
            End If
            If Not unico Then
                CampoValidacionSetError(txtNIF, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16012, txtNIF.Text.Trim)) 'Ya existe un cliente con el NIF '>>1' en la empresa actual.
                retValue = False
            End If
        End If

        '
        ' validar Codigo
        '
        If CampoValidacionPassedValidacion(txtCodigo) AndAlso txtCodigo.Text.Trim.Length > 0 Then
            ' Same pattern, applied to the code.
            If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteCodigoUnico(empresa.Empresa.Idempresa, txtCodigo.Text.Trim, -1)
            Else
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteCodigoUnico(empresa.Empresa.Idempresa, txtCodigo.Text.Trim, _cliente.Idcliente)
            End If
            If Not unico Then
                CampoValidacionSetError(txtCodigo, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16013, txtCodigo.Text.Trim)) 'Ya existe un cliente con el Codigo '>>1' en la empresa actual.
                retValue = False
            End If
        End If

        '
        ' validar Cuenta
        '
        If CampoValidacionPassedValidacion(txtCuenta) AndAlso txtCuenta.Text.Trim.Length > 0 Then
            ' Same pattern, applied to the account. The extra False argument is passed through to
            ' VerificaClienteCuentaUnico.
            If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteCuentaUnico(empresa.Empresa.Idempresa, txtCuenta.Text.Trim, -1, False)
            Else
                unico = GTAccesoCapaDatosSoporte.SoporteClientes.VerificaClienteCuentaUnico(empresa.Empresa.Idempresa, txtCuenta.Text.Trim, _cliente.Idcliente, False)
            End If
            If Not unico Then
                CampoValidacionSetError(txtCuenta, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16014, txtCuenta.Text.Trim)) 'Ya existe un cliente con la cuenta '>>1' en la empresa actual.
                retValue = False
            End If
        End If

        ' True only if first-level validation passed and no uniqueness check failed.
        Return retValue

    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim retValue As Boolean = True
        ' No case matches view mode, so retValue stays True there.
        Select Case ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                retValue = Agregar()
            Case IBackgroundSkinBase.enModoPantalla.Editar
                retValue = Editar()
        End Select
        If retValue Then
            ' Runs only after a successful save. It uses the ids held by _cliente, which in add
            ' mode is the new entity passed to AgregarCliente.
            CampoValidacionManejarChangeLog(_cliente.Idempresa, _cliente.Idcliente, enDBChangeLogArea.Cliente_Proveedor, "")
        End If
        Return retValue
    End Function

    Private Function Agregar() As Boolean
        Dim retValue As Boolean = True
        Dim ex As Exception = Nothing
        Dim strEx As String = String.Empty
        Dim cduCliente As UsuarioCamposClienteMasterClienteEntity = Nothing
        Dim campoCDU As UsuarioCamposClienteMasterEntity = Nothing
        Dim coleccionCDU As UsuarioCamposClienteMasterClienteCollection = Nothing
        Dim cduTextBox As MimeNix.GTTextBox = Nothing

        ' A fresh entity is built from the trimmed box values.
        _cliente = New ClienteEntity
        _cliente.NombreCliente = txtNombre.Text.Trim
        _cliente.Nifcliente = txtNIF.Text.Trim
        _cliente.CodigoCliente = txtCodigo.Text.Trim
        _cliente.CuentaCliente = txtCuenta.Text.Trim
        _cliente.NotasCliente = txtNotas.Text.Trim

        coleccionCDU = _cliente.GetMultiUsuarioCamposClienteMasterCliente(False)

        ' One value row is added for every field in the collection, including blank ones, each
        ' linked to its field definition by id.
        For Each campoCDU In _colClienteCamposDeUsuarios
            cduTextBox = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoCDU.SecuenciaUsuarioCamposClienteMaster.ToString), MimeNix.GTTextBox)
            cduCliente = coleccionCDU.AddNew
            cduCliente.IdusuarioCamposClienteMaster = campoCDU.IdusuarioCamposClienteMaster
            cduCliente.ValorUsuarioCamposClienteMasterCliente = cduTextBox.Text.Trim
        Next


        Try
            ' On an exception, the innermost exception message is shown in a modal error box and
            ' False is returned, which keeps the form open and skips the change log.
            GTAccesoCapaDatosSoporte.SoporteClientes.AgregarCliente(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _cliente, Nothing)
            retValue = True
        Catch ex
            strEx = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16006, strEx), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            retValue = False
        End Try
        Return retValue
    End Function

    Private Function Editar() As Boolean
        Dim retValue As Boolean = True
        Dim ex As Exception = Nothing
        Dim strEx As String = String.Empty
        Dim coleccionCDU As UsuarioCamposClienteMasterClienteCollection = Nothing
        Dim campoCDU As UsuarioCamposClienteMasterClienteEntity = Nothing
        Dim cduTextBox As MimeNix.GTTextBox = Nothing

        _cliente.NombreCliente = txtNombre.Text.Trim
        _cliente.Nifcliente = txtNIF.Text.Trim
        _cliente.CodigoCliente = txtCodigo.Text.Trim
        _cliente.CuentaCliente = txtCuenta.Text.Trim
        _cliente.NotasCliente = txtNotas.Text.Trim

        ' recorro y modifico los campos de usuario existentes
        coleccionCDU = _cliente.GetMultiUsuarioCamposClienteMasterCliente(False)
        ' Only value rows the client already has are updated. Rows whose field definition is
        ' flagged as deleted are skipped, matching InicializarCamposDeUsuarios.
        For Each campoCDU In coleccionCDU
            If Not campoCDU.GetSingleUsuarioCamposClienteMaster.EsBorradoUsuarioCamposClienteMaster Then
                cduTextBox = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey & campoCDU.GetSingleUsuarioCamposClienteMaster(False).SecuenciaUsuarioCamposClienteMaster.ToString), MimeNix.GTTextBox)
                campoCDU.ValorUsuarioCamposClienteMasterCliente = cduTextBox.Text.Trim
            End If
        Next

        Try
            ' Failure is handled as in Agregar, using message 16007.
            GTAccesoCapaDatosSoporte.SoporteClientes.EditarCliente(_cliente, True, Nothing)
            retValue = True
        Catch ex
            strEx = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16007, strEx), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            retValue = False
        End Try

        Return retValue
    End Function

#End Region

End Class

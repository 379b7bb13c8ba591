Imports MimeNix.MimeNixCampos
Imports DorraVik.SchemaFuente
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatosSoporte.SoporteLogsDeAuditoria
Imports DorraVik
Imports GTAccesoCapaDatosSoporte
Imports QuameDor
Imports AlroVio
Imports MitaVo
Imports TelsaTra
Imports CysaTo.CollectionClasses

Public Class frmProveedorAgregarEditarVisualizar
    Inherits frmBase

    ''' <summary>
    ''' Extra-field controls are named with this key plus the field's sequence. Layout, titles,
    ''' validation, loading and saving all rebuild the name this way to find the control, so
    ''' sequences must be unique within the company's list.
    ''' </summary>
    Public Const CDU_CamposDeUsusarioFieldKey As String = "txtUsuarioCampos"

#Region "Variables de Clase"

    Private _proveedor As ProveedorEntity = Nothing 'Objeto que tendra la edición
    Private _colProveedorCamposDeUsuarios As UsuarioCamposProveedorMasterCollection = Nothing

#End Region

#Region "Inicialización"

    Public Sub New(ByVal modoPantalla As enModoPantalla)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        'Inicializamos el ModoPantalla establecido como parametro
        Me.ModoPantalla = modoPantalla

        'Establecer parametros iniciales de visualización
        Me.InicializarPantalla()

        'Inicializar los valores para los control de posicion
        Me.InicializarControlesPresentacionVisual()
        ' Order matters. InicializarPantalla loads the extra-field list used here, and this call
        ' creates the controls that titles, validation and value loading later look up by name.
        Me.InicializarControlesPosicion()

        'Inicializar los eventos de la pantalla
        Me.InicializarEventosDePantalla()

        'Inicialización de controles
        Me.InicializarControles()

        'Inicialización de campos con su texto de validación y titulo
        Me.InicializarCamposTitulos()

        'Inicializa las reglas de validación para los campos
        Me.InicializarValidacion()

        'Establece que la pantalla ya está inicializada y cargada al 100%
        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' Editar and Visualizar need this overload. Validar, Editar and the log option read
    ''' _proveedor.Idproveedor.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As enModoPantalla, ByVal Proveedor As ProveedorEntity)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        'Inicializamos el ModoPantalla establecido como parametro
        Me.ModoPantalla = modoPantalla
        'Usuario
        Me._proveedor = Proveedor

        'Establecer parametros iniciales de visualización
        Me.InicializarPantalla()

        'Inicializar los valores para los control de posicion
        Me.InicializarControlesPresentacionVisual()
        ' _proveedor is set before InicializarControles so the fields are filled from it. Titles
        ' and validation still need the controls created here first.
        Me.InicializarControlesPosicion()

        'Inicializar los eventos de la pantalla
        Me.InicializarEventosDePantalla()

        'Inicialización de controles
        Me.InicializarControles()

        'Inicialización de campos con su texto de validación y titulo
        Me.InicializarCamposTitulos()

        'Inicializa las reglas de validación para los campos
        Me.InicializarValidacion()

        'Establece que la pantalla ya está inicializada y cargada al 100%
        Me.EsInitializado = True
    End Sub

    Private Sub InicializarPantalla()
        'Establece si la pantalla permite o no redimensionarse
        PermiteCambiarTamano = False

        'Establece si la pantalla permite o no mostrar el botón de Cerrado en la cabecera
        PermiteCerrar = True

        'Aplica el BackgroundPaint standard que se utiliza en la parte principal de la ventana 
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        Select Case ModoPantalla
            Case enModoPantalla.Agregar
                'Titulo de la ventada, se selecciona del recursos de idiomas con el ID
                Header = TomarTexto(11001)

                HeaderImage = My.Resources.ProveedorAgregar_48x48

            Case enModoPantalla.Editar
                'Titulo de la ventada, se selecciona del recursos de idiomas con el ID
                Header = TomarTexto(62201)

                HeaderImage = My.Resources.ProveedorEditar_48x48

            Case enModoPantalla.Visualizar
                'Titulo de la ventada, se selecciona del recursos de idiomas con el ID
                Header = TomarTexto(62203)

                HeaderImage = My.Resources.ProveedorVisualizar_48x48
        End Select

        'Obtenemos las entidades con la información de los campos de
        'usuario de clientes y proveedores
        _colProveedorCamposDeUsuarios = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                                                                    False)

        'Inicializar log de proveedores
        If (Me.ModoPantalla = enModoPantalla.Editar Or _
                Me.ModoPantalla = enModoPantalla.Visualizar) And _
                SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos( _
                enDBUsuarioPermiso.VerLogFichaDeCliente) And _
                SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeClientesYProveedores Then
            Me.SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, _
                                      TomarTexto(62206), Keys.F7)
        End If

    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        'Colores e imagenes de los controles
        Dim fuente As Font = Nothing
        Dim altoCampos As Integer = -1
        Dim altoContraticNotas As Integer = -1
        Dim altoContraticNotasItems As Integer = -1

        'Obtenemos las fuentes desde el SchemaFuente
        'Fuente a utilizar para los controles
        fuente = SchemaFuente.FuenteCamposContenido
        'Alto de los contrales
        altoCampos = SchemaFuente.CampoTamano
        'Tamaño del texto
        altoContraticNotas = SchemaFuente.CamposContenidoTextoTamano
        'Alto de todos los contrales normales y multilinea
        altoContraticNotasItems = SchemaFuente.CampoTamanoItem

        'Asigna las fuentes a los controles
        txtNombre.Font = fuente
        txtCodigo.Font = fuente
        txtNIF.Font = fuente
        txtCuenta.Font = fuente
        txtNotas.Font = fuente

        'Asignamos el alto de los controles regulares
        txtNombre.Height = altoCampos
        txtCodigo.Height = altoCampos
        txtNIF.Height = altoCampos
        txtCuenta.Height = altoCampos

        'Asigna el altode los controles multilinea dependiendo del alto
        If altoContraticNotas > 12 Then
            ' Notas gets 3 text lines with larger fonts and 4 with smaller ones, plus 8 pixels.
            ' Example: size 10 gives 8 + 40 = 48 and size 14 gives 8 + 42 = 50.
            txtNotas.Height = 8 + (altoContraticNotas * 3)
        Else
            txtNotas.Height = 8 + (altoContraticNotas * 4)
        End If


    End Sub

    Private Sub InicializarControlesPosicion()
        'Variables para manejar el ordén y posición de los controles
        Dim topInicial As Integer = -1
        Dim leftSep As Integer = -1
        Dim horSep As Integer = -1
        Dim verInc As Integer = -1
        Dim alto As Integer = -1
        Dim ancho As Integer = 175
        Dim altoCampo As Integer = -1
        Dim habilitarControles As Boolean = False

        ' The column count is the floor of the square root of Count + 3, with a minimum of 2. For
        ' example, 0 to 5 extra fields give 2 columns, 6 to 12 give 3, and 13 to 21 give 4. The
        ' widths of Nombre and Notas and the form width all derive from this value.
        Dim nroDeColumnas As Integer = -1
        Dim nroDeColumnaCtrl As Integer = -1
        Dim nroDeFilaCtrl As Integer = -1
        Dim nroDeFilasMaxima As Integer = -1

        'Variables para crear los controles
        Dim ucp As UsuarioCamposProveedorMasterEntity = Nothing
        Dim ctrlTextBox As MimeNix.GTTextBox = Nothing 'Campos de Texto
        Dim fuenteContenido As Font = Nothing

        'Obtenemos el Top donde empezara el contenido
        topInicial = PantallaBackgroundPaint.CabeceraLineaTope _
                + SchemaFuente.PantallaBorde _
                + SchemaFuente.CamposTitulosFuenteTamano

        'Obtenemos el Leftmargin y rightMargin
        leftSep = SchemaFuente.PantallaBorde

        'Obtenemos la separación horizontal que existe entre dos controles
        horSep = SchemaFuente.PantallaControlesIncrHorz

        'Obtenemos el alto
        verInc = SchemaFuente.CampoIncrementoVerticalConCabecera

        'Alto de los botones
        alto = SchemaFuente.BotoneHeight

        'Obtenemos el alto de los campos de texto sencillos
        altoCampo = SchemaFuente.CampoTamano

        'Fuente a utilizar en los campos
        fuenteContenido = SchemaFuente.FuenteCamposContenido

        'Inicializa el estado de Habilitación de los campos
        habilitarControles = (ModoPantalla = enModoPantalla.Agregar Or _
                                ModoPantalla = enModoPantalla.Editar)

        'Definimos el número de columnas a utilizar
        '
        '   Recorremos los campos para ver cuantos hay, y hacemos un promedio
        '   para poder definir que tanto caben en píxeles, de esta manera
        '   creamos las columnas de manera dinámica de esta manera podemos
        '   mantener simplificado el código y dar prioridad a los campos más
        '   pequeños que no son multilinea
        nroDeColumnas = System.Convert.ToInt32(Math.Floor(Math.Sqrt(_colProveedorCamposDeUsuarios.Count + 3)))

        'La validación se hace en caso de que los controles sean pocos y el
        'valor calculado de la raiz de la columna se pase a 0 o a 1
        If nroDeColumnas < 2 Then nroDeColumnas = 2

        'Obtenemos el número de filas necesarias para cada pantalla
        If (_colProveedorCamposDeUsuarios.Count + 3) Mod nroDeColumnas > 0 Then
            ' The grid holds Count + 3 cells: the extra fields plus Código, NIF and Cuenta. When
            ' the last grid row is only partly filled, this rounds up and adds one for the name
            ' row, which gives the row where Notas starts. Example: 4 extra fields give 7 cells in
            ' 2 columns, so floor(3.5) + 2 = 5.
            nroDeFilasMaxima = System.Convert.ToInt32(System.Math.Floor((_colProveedorCamposDeUsuarios.Count + 3) / nroDeColumnas)) + 2
        Else
            ' With an exact fit, no partial row has to be rounded up. Example: 3 extra fields give
            ' 6 cells in 2 columns, so 6/2 + 1 = 4, and Notas sits just under grid rows 1 to 3.
            nroDeFilasMaxima = System.Convert.ToInt32((_colProveedorCamposDeUsuarios.Count + 3) / nroDeColumnas) + 1
        End If


        ' Each extra field takes a cell in a row-major grid below the name row. Its cell index is
        ' Secuencia + 2, so Código, NIF and Cuenta fill indices 0, 1 and 2. A field with Secuencia
        ' 1 lands at index 3, right after Cuenta. For example, with 2 columns it goes to row
        ' floor(3/2)+1 = 2, column 3 mod 2 = 1. Tab order follows the same sequence: Secuencia + 4
        ' places extra fields after Nombre (0), Código (1), NIF (2) and Cuenta (3), and before
        ' Notas (999). The layout assumes sequences run from 1 to Count without gaps; a higher
        ' sequence would be drawn on or below the Notes row.
        For Each ucp In _colProveedorCamposDeUsuarios

            'Calculamos a cual campo corresponde
            nroDeFilaCtrl = System.Convert.ToInt32(Math.Floor((ucp.SecuenciaUsuarioCamposProveedorMaster + 2) / nroDeColumnas) + 1)

            'Calculamos la columna correspondiente de acuerdo al número de columnas validas
            nroDeColumnaCtrl = (ucp.SecuenciaUsuarioCamposProveedorMaster + 2) Mod nroDeColumnas

            'Inicializamos el control
            ctrlTextBox = New MimeNix.GTTextBox

            'Nombramos el control de manera uniformada
            ctrlTextBox.Name = CDU_CamposDeUsusarioFieldKey & ucp.SecuenciaUsuarioCamposProveedorMaster.ToString

            'Establecemos el tabstop
            ctrlTextBox.TabStop = True

            'Establecemos el tabindex
            ctrlTextBox.TabIndex = ucp.SecuenciaUsuarioCamposProveedorMaster + 4

            'Establecemos el ancho del campo de texto sencillo
            ctrlTextBox.Width = ancho

            'Establecemos el alto del campo de texto sencillo
            ctrlTextBox.Height = altoCampo

            'Fuente a utilizar en los campos
            ctrlTextBox.Font = fuenteContenido

            'Establecemos la posición de Top
            ctrlTextBox.Top = topInicial + (verInc * nroDeFilaCtrl)

            'Establecemos la posición de Left
            ctrlTextBox.Left = (leftSep * 2) + (horSep * nroDeColumnaCtrl + (ancho * nroDeColumnaCtrl))

            'Establecemos si esta habilitado o no
            ctrlTextBox.Enabled = habilitarControles

            'Establecemos si esta visible o no 
            ctrlTextBox.Visible = True

            'Agregamos el control a la pantalla, para que no tengamos que ponerlo de manera manual
            Me.Controls.Add(ctrlTextBox)

        Next

        'Nombre
        txtNombre.Top = topInicial
        txtNombre.Left = leftSep * 2 'Corresponde al margen"
        ' Nombre spans every column plus the gaps between them. Example: 2 columns of 175 give 350
        ' + horSep.
        txtNombre.Width = (ancho * nroDeColumnas) + (horSep * (nroDeColumnas - 1))
        txtNombre.Enabled = habilitarControles

        'Codigo
        txtCodigo.Top = topInicial + verInc
        txtCodigo.Left = leftSep * 2 'Corresponde al margen"
        txtCodigo.Width = ancho
        txtCodigo.Enabled = habilitarControles

        'NIF
        txtNIF.Top = topInicial + verInc
        txtNIF.Left = (leftSep * 3) + txtCodigo.Width
        txtNIF.Width = ancho
        txtNIF.Enabled = habilitarControles

        'Cuenta
        Select Case nroDeColumnas
            ' With 2 columns, Cuenta occupies cell index 2, which is row 2, column 0. This matches
            ' the index the extra-field grid reserves for it.
            Case 2
                txtCuenta.Top = topInicial + (verInc * 2)
                txtCuenta.Left = leftSep * 2 'Corresponde al margen"

            ' With 3 or 4 columns, Cuenta fits on row 1 next to NIF. This is cell index 2, so the
            ' first extra field starts at index 3.
            Case 3, 4
                txtCuenta.Top = topInicial + verInc
                txtCuenta.Left = txtNIF.Left + txtNIF.Width + horSep

        End Select

        txtCuenta.Width = ancho
        txtCuenta.Enabled = habilitarControles

        'Notas, le ocupamos un espacio grande para guardar el texto
        txtNotas.Top = topInicial + (verInc * nroDeFilasMaxima)
        txtNotas.Left = leftSep * 2 'Corresponde al margen"
        ' Notas has the same full width as Nombre. The form then adds leftSep * 4 to this width.
        ' For height, the form takes the bottom of Notas plus the button height and three margins.
        txtNotas.Width = (ancho * nroDeColumnas) + (horSep * (nroDeColumnas - 1))
        txtNotas.Enabled = habilitarControles

        'Ancho predefinido de la pantalla
        Me.Width = (leftSep * 4) + (ancho * nroDeColumnas) + (horSep * (nroDeColumnas - 1))

        'Obtenemos el altura que le corresponde a la pantalla
        Me.Height = txtNotas.Top + txtNotas.Height + alto + (leftSep * 3)

    End Sub

    Private Sub InicializarCamposTitulos()
        Dim ucp As UsuarioCamposProveedorMasterEntity = Nothing
        Dim ctrl As MimeNix.GTTextBox = Nothing

        'Inicializa los titulos de los campos principales, no usa claves de diccionario
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, TomarTexto(12015), True) 'Nombre Visualizar
        PantallaBackgroundPaint.LlevarTextoTitulo(txtCodigo, TomarTexto(12008), SistemaPreferencias.EmpresaSeleccionada.ParametroCodigoObligatorioParaClientesYProveedores) 'Nombre
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNIF, TomarTexto(10016), SistemaPreferencias.EmpresaSeleccionada.ParametroNIFObligatorioParaClientesYProveedores) 'Nombre Visualizar
        PantallaBackgroundPaint.LlevarTextoTitulo(txtCuenta, TomarTexto(12028), False) 'Cuenta
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, TomarTexto(12014), False) 'Descripcion Visualizar

        'Inicializamos los campos de usuario
        For Each ucp In _colProveedorCamposDeUsuarios

            ctrl = DirectCast(Me.Controls(CDU_CamposDeUsusarioFieldKey & ucp.SecuenciaUsuarioCamposProveedorMaster.ToString), MimeNix.GTTextBox)

            PantallaBackgroundPaint.LlevarTextoTitulo(ctrl, ucp.NombreUsuarioCamposProveedorMaster, ucp.EsRequeridoUsuarioCamposProveedorMaster)

        Next

    End Sub

    Private Sub InicializarValidacion()
        Dim ucp As UsuarioCamposProveedorMasterEntity = Nothing
        Dim ctrl As MimeNix.GTTextBox = Nothing

        ' Visualizar registers no rules, and Validar returns True for it without checking
        ' anything.
        If ModoPantalla <> enModoPantalla.Visualizar Then
            'Nombre del proveedor
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.ValidacionCampoTexto, _
                                   txtNombre, 12015, True, 49), True)

            'Codigo
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.ValidacionCampoTexto, _
                                   txtCodigo, 12008, SistemaPreferencias.EmpresaSeleccionada.ParametroCodigoObligatorioParaClientesYProveedores, 29), True)

            'NIF
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.ValidacionCampoTexto, _
                                   txtNIF, 10016, SistemaPreferencias.EmpresaSeleccionada.ParametroNIFObligatorioParaClientesYProveedores, 29), True)

            'Cuenta
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.ValidacionCampoTexto, _
                                   txtCuenta, 12028, False, 29), True)

            'Campos de Usurio
            For Each ucp In _colProveedorCamposDeUsuarios

                ctrl = DirectCast(Me.Controls(CDU_CamposDeUsusarioFieldKey & ucp.SecuenciaUsuarioCamposProveedorMaster.ToString), MimeNix.GTTextBox)

                CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.ValidacionCampoTexto, _
                                       ctrl, -1, ucp.NombreUsuarioCamposProveedorMaster, ucp.EsRequeridoUsuarioCamposProveedorMaster, 249), True)

            Next

            'Notas
            CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, errProveedor, CampoValidacionBase.enValidacionTipo.ValidacionCampoTexto, _
                                   txtNotas, 12014, False, 249), True)
        End If


    End Sub

    Private Sub InicializarEventosDePantalla()
        'No se pone ningun control aqui, ya que al evento change de cualquiera de los
        'textbox precisa el nombre y el texto de sugerencia, cuestión que no realiza esta pantalla
    End Sub

    Private Sub InicializarControles()
        'Otras inicializaciones
        InicializarVarias()

        'Campos de usuario
        InicializarCamposDeUsuarios()
    End Sub

    Private Sub InicializarVarias()

        If _proveedor IsNot Nothing Then
            'Establecemos valores sobre los controles "normales"
            txtNombre.Text = _proveedor.NombreProveedor.Trim
            txtNIF.Text = _proveedor.Nifproveedor.Trim
            ' Código and Cuenta load untrimmed, unlike Nombre, NIF and Notas. All five are trimmed
            ' when saved.
            txtCodigo.Text = _proveedor.CodigoProveedor
            txtCuenta.Text = _proveedor.CuentaProveedor
            txtNotas.Text = _proveedor.NotasProveedor.Trim
        Else
            txtNombre.Text = String.Empty
            txtCodigo.Text = String.Empty
            txtNIF.Text = String.Empty
            txtCuenta.Text = String.Empty
            txtNotas.Text = String.Empty
        End If
    End Sub

    Private Sub InicializarCamposDeUsuarios()
        Dim usuarioCamposProveedorProveedores As UsuarioCamposProveedorMasterProveedorCollection = Nothing
        Dim ctrlCamposDeUsuario As MimeNix.GTTextBox = Nothing
        Dim ucp As UsuarioCamposProveedorMasterProveedorEntity = Nothing

        If _proveedor IsNot Nothing Then
            usuarioCamposProveedorProveedores = _proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False)

            ' Same rule as when saving: values of deleted fields have no control on this form and
            ' are not shown.
            For Each ucp In usuarioCamposProveedorProveedores

                'No debe mostrar los campos borrados en esta pantalla
                If Not ucp.GetSingleUsuarioCamposProveedorMaster.EsBorradoUsuarioCamposProveedorMaster Then

                    'Localizamos el control
                    ctrlCamposDeUsuario = DirectCast(Me.Controls(CDU_CamposDeUsusarioFieldKey & ucp.GetSingleUsuarioCamposProveedorMaster(False).SecuenciaUsuarioCamposProveedorMaster.ToString), MimeNix.GTTextBox)

                    'Le asignamos el valor
                    ctrlCamposDeUsuario.Text = ucp.ValorUsuarioCamposProveedorMasterProveedor

                End If

            Next

        End If


    End Sub

#End Region

#Region "Propiedades"

    Public ReadOnly Property Proveedor() As ProveedorEntity
        Get
            Return _proveedor
        End Get
    End Property

#End Region

#Region "Manejo de Opciones"

    ''' <summary>
    ''' Este método se utiliza para interceptar los clicks que hace
    ''' el usario en las opciones que aparecen en la parte superior
    ''' de la pantalla encarados botones.
    ''' </summary>
    ''' <param name="iNroDeOpcion">Número de opcion que selecciono 
    ''' el usuario en el cuadro de opciones (Default/ninguna=0, Opción 1=1, Opción 2=2).</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        'La pantalla solo tiene una opción:
        '   [1] Visualizar Logs
        Select Case iNroDeOpcion
            ' Option 1 is made visible only in Editar or Visualizar, when the user has the
            ' permission and the company parameter is on.
            Case 1
                ManejarVisualizarLogs()

        End Select
    End Sub

    ''' <summary>
    ''' Muestra los logs de un CLIENTE o PROVEEDOR.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ManejarVisualizarLogs()
        Dim frmLogs As frmLogsVisualizar = Nothing

        frmLogs = New frmLogsVisualizar(enDBChangeLogArea.ClientesYProveedor, _proveedor.Idproveedor, True)
        frmLogs.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmLogs.Dispose()

    End Sub

#End Region

#Region "Manejo de Acciones y Validaciones"

    ''' <summary>
    ''' Lanzado cuando se presiona el botón Aceptar
    ''' Realiza la validación de Campos y Grid de ser necesario.
    ''' </summary>
    ''' <returns>[True] la validación resulto exitosa</returns>
    ''' <remarks></remarks>
    Protected Overrides Function Validar() As Boolean
        Dim res As Boolean = True
        Dim existe As Boolean = False
        Dim empresaActual As EmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada


        'En Modo Visualizar siempre retorna [True], no se modifican datos, solo se
        'visualizan.
        If ModoPantalla = enModoPantalla.Visualizar Then Return True

        'Validación automática por sistema de validación
        res = CampoValidacionValidarPrimerNivel()

        ' The uniqueness query runs only if the field passed first-level validation and holds
        ' non-blank text. An optional Código, NIF or Cuenta left empty is therefore never checked
        ' for duplicates. res is only ever set to False, so all four checks run and every error
        ' shows at once.
        If Me.CampoValidacionPassedValidacion(txtNombre) AndAlso txtNombre.Text.Trim.Length > 0 Then

            'En caso de que sea agregar o Editar, validamos que el Nombre no este duplicado
            If Me.ModoPantalla = enModoPantalla.Agregar Then
                ' Agregar passes -1 so no supplier is excluded. Editar passes the supplier's own
                ' Idproveedor so that saving unchanged values does not count as a duplicate of
                ' itself.
                existe = SoporteProveedores.VerificaProveedorNombreUnico(empresaActual.Empresa.Idempresa, _
                        txtNombre.Text.Trim, -1)
            Else
                existe = SoporteProveedores.VerificaProveedorNombreUnico(empresaActual.Empresa.Idempresa, _
                        txtNombre.Text.Trim, _proveedor.Idproveedor)
            End If

            'Si la validación devuelve [False] el nombre ya existe en la BD
            If Not existe Then
                ' The Verifica...Unico calls return True when the value is free and False when
                ' another supplier in the company already uses it. So a False in existe is what
                ' marks the duplicate.
                Me.CampoValidacionSetError(txtNombre, _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(63600, txtNombre.Text.Trim))
                res = False
            End If

        End If

        'En caso de que sea agregar o Editar, validamos que el NIF no este duplicado.
        If Me.CampoValidacionPassedValidacion(txtNIF) AndAlso txtNIF.Text.Trim.Length > 0 Then

            If Me.ModoPantalla = enModoPantalla.Agregar Then
                existe = SoporteProveedores.VerificaProveedorNIFUnico(empresaActual.Empresa.Idempresa, _
                        txtNIF.Text.Trim, -1)
            Else
                existe = SoporteProveedores.VerificaProveedorNIFUnico(empresaActual.Empresa.Idempresa, _
                        txtNIF.Text.Trim, _proveedor.Idproveedor)
            End If

            'Si la validación devuelve [False] el NIF ya existe en la BD
            If Not existe Then
                Me.CampoValidacionSetError(txtNIF, _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16012, txtNIF.Text.Trim))
                res = False
            End If

        End If

        'En caso de que sea agregar o Editar, validamos que el Código no este duplicado.
        If Me.CampoValidacionPassedValidacion(txtCodigo) AndAlso txtCodigo.Text.Trim.Length > 0 Then

            If Me.ModoPantalla = enModoPantalla.Agregar Then
                existe = SoporteProveedores.VerificaProveedorCodigoUnico(empresaActual.Empresa.Idempresa, _
                        txtCodigo.Text.Trim, -1)
            Else
                existe = SoporteProveedores.VerificaProveedorCodigoUnico(empresaActual.Empresa.Idempresa, _
                        txtCodigo.Text.Trim, _proveedor.Idproveedor)
            End If

            'Si la validación devuelve [False] el código ya existe en la BD, la Función
            'VerificaProveedorCodigoUnico() devuelve [True] cuando no está duplicado
            If Not existe Then
                Me.CampoValidacionSetError(txtCodigo, _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16013, txtCodigo.Text.Trim))
                res = False
            End If

        End If

        'En caso de que sea agregar o Editar, validamos que la cuenta no este duplicada.
        If Me.CampoValidacionPassedValidacion(txtCuenta) AndAlso txtCuenta.Text.Trim.Length > 0 Then

            If Me.ModoPantalla = enModoPantalla.Agregar Then
                existe = SoporteProveedores.VerificaProveedorCuentaUnico(empresaActual.Empresa.Idempresa, _
                        txtCuenta.Text.Trim, -1, False)
            Else
                existe = SoporteProveedores.VerificaProveedorCuentaUnico(empresaActual.Empresa.Idempresa, _
                        txtCuenta.Text.Trim, _proveedor.Idproveedor, False)
            End If

            'Si la validación devuelve [False] la cuenta ya existe en la BD
            If Not existe Then
                Me.CampoValidacionSetError(txtCuenta, _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16014, txtCuenta.Text.Trim))
                res = False
            End If

        End If

        'Retornamos el resultado de la validación
        Return res
    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim res As Boolean = True

        Select Case ModoPantalla
            Case enModoPantalla.Agregar
                res = Agregar()

            Case enModoPantalla.Editar
                res = Editar()

        End Select
        If res Then
            ' This must come after Agregar or Editar. In Agregar, _proveedor is replaced by the
            ' new entity and saved there, and the log uses its Idempresa and Idproveedor. The log
            ' is written only when the save succeeded.
            Me.CampoValidacionManejarChangeLog(_proveedor.Idempresa, _
                                              _proveedor.Idproveedor, _
                                              enDBChangeLogArea.ClientesYProveedor, _
                                              "")
        End If

        Return res
    End Function

    Private Function Agregar() As Boolean
        Dim resultado As Boolean = True
        Dim usuarioCamposProveedorProveedores As UsuarioCamposProveedorMasterProveedorCollection = Nothing
        Dim ucp As UsuarioCamposProveedorMasterEntity = Nothing
        Dim ucpp As UsuarioCamposProveedorMasterProveedorEntity = Nothing
        Dim ctrlCdU As MimeNix.GTTextBox = Nothing
        Dim mensaje As String = String.Empty

        'Inicializamos un nuevo proveedor
        _proveedor = New ProveedorEntity

        'Asignamos los valores
        _proveedor.NombreProveedor = txtNombre.Text.Trim
        _proveedor.Nifproveedor = txtNIF.Text.Trim
        _proveedor.CodigoProveedor = txtCodigo.Text.Trim
        _proveedor.CuentaProveedor = txtCuenta.Text.Trim
        _proveedor.NotasProveedor = txtNotas.Text.Trim

        'Recorremos los usuario campos proveedor y les asignamos un valor
        usuarioCamposProveedorProveedores = _proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False)

        ' The supplier is new, so its value collection starts with no rows from the database. One
        ' value row is added for each extra field loaded in InicializarPantalla, linked by
        ' IdusuarioCamposProveedorMaster.
        For Each ucp In _colProveedorCamposDeUsuarios

            'Obtenemos el control
            ctrlCdU = DirectCast(Me.Controls(CDU_CamposDeUsusarioFieldKey & ucp.SecuenciaUsuarioCamposProveedorMaster.ToString), MimeNix.GTTextBox)

            'Agregamos un nuevo valor
            ucpp = usuarioCamposProveedorProveedores.AddNew

            'Establecemos el campo de usuario a que hace referencia
            ucpp.IdusuarioCamposProveedorMaster = ucp.IdusuarioCamposProveedorMaster

            'Establecemos el valor
            ucpp.ValorUsuarioCamposProveedorMasterProveedor = ctrlCdU.Text.Trim
        Next

        Try
            'Agregamos el proveedore a la BD
            SoporteProveedores.AgregarProveedor(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _proveedor, Nothing)

            resultado = True
        Catch ex As Exception
            mensaje = System.Environment.NewLine & System.Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            AyudaPantalla.MostrarMensajeModal(Me, Header, TomarTextoConArgs(16006, mensaje), frmMsgBox.enMsgBoxTipo.Error, _
                         frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            ' _proveedor already points to the unsaved new entity at this point, so the Proveedor
            ' property returns it after a failed save. Pressing Aceptar again builds a fresh
            ' entity.
            resultado = False
        End Try

        Return resultado
    End Function

    Private Function Editar() As Boolean
        Dim resultado As Boolean = True
        Dim usuarioCamposProveedorProveedores As UsuarioCamposProveedorMasterProveedorCollection = Nothing
        Dim ucpp As UsuarioCamposProveedorMasterProveedorEntity = Nothing
        Dim ctrlCdU As MimeNix.GTTextBox = Nothing
        Dim mensaje As String = String.Empty

        'Le damos nuevos valores a nuestro Proveedor
        _proveedor.NombreProveedor = txtNombre.Text.Trim
        _proveedor.Nifproveedor = txtNIF.Text.Trim
        _proveedor.CodigoProveedor = txtCodigo.Text.Trim
        _proveedor.CuentaProveedor = txtCuenta.Text.Trim
        _proveedor.NotasProveedor = txtNotas.Text.Trim


        'Recorremos los usuario campos proveedor y les asignamos un valor
        usuarioCamposProveedorProveedores = _proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False)

        ' A control exists only for fields in the list loaded in InicializarPantalla. Me.Controls
        ' returns Nothing for a name that was never added, so rows of deleted fields are skipped
        ' before the lookup and their stored value is left unchanged.
        For Each ucpp In usuarioCamposProveedorProveedores

            'No debe mostrar los campos borrados en esta pantalla
            If Not ucpp.GetSingleUsuarioCamposProveedorMaster.EsBorradoUsuarioCamposProveedorMaster Then

                'Obtenemos el control
                ctrlCdU = DirectCast(Me.Controls(CDU_CamposDeUsusarioFieldKey & ucpp.GetSingleUsuarioCamposProveedorMaster(False).SecuenciaUsuarioCamposProveedorMaster.ToString), MimeNix.GTTextBox)

                'Establecemos el valor
                ucpp.ValorUsuarioCamposProveedorMasterProveedor = ctrlCdU.Text.Trim

            End If

        Next

        Try
            'Editamos el proveedor en la Base de Datos
            SoporteProveedores.EditarProveedor(_proveedor, True, Nothing)

            resultado = True

        Catch ex As Exception
            mensaje = System.Environment.NewLine & System.Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            AyudaPantalla.MostrarMensajeModal(Me, Header, TomarTextoConArgs(16007, mensaje), frmMsgBox.enMsgBoxTipo.Error, _
                         frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            resultado = False
        End Try

        Return resultado
    End Function

#End Region

End Class

' Shows a company picker that lists the companies returned for a user id, preselects a given
' company id, and keeps the chosen company once accepted. The constructor stores the action, user
' and company ids, then runs the setup steps in a fixed order: header, fonts, layout, list
' filling, field title, and validation rule. Validar runs the base first-level field checks.
' Aceptar takes the entity stored in the selected combo item, which the Empresa property then
' returns.
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports RalvoNia
Imports DorraVik
Imports MimeNix
Imports QuameDor
Imports GTAccesoCapaDatosSoporte
Imports MitaVo
Imports System.Windows.Forms

Public Class frmEmpresaSelecionandaCambiar
    Inherits frmBase
#Region "Constantes"
    ''' <summary>
    ''' Both values are handled by the header Select Case in InicializarPantalla.
    ''' </summary>
    Public Enum enPantallaAccione
        Selecionada = 1
        Cambiar = 2
        ' Nombres con los que la aplicacion abre la pantalla: al entrar se elige la empresa y
        ' desde la cinta se cambia.
        empresaCambiar = Selecionada
        PEMP_CEMP = Cambiar
    End Enum
#End Region
#Region "Variables Locales"
    Private _empresa As EmpresaEntity = Nothing
    Private _iIDEmpresa As Integer = -1
    Private _iIDUsuario As Integer = -1
    Private _pantallaAccione As enPantallaAccione = enPantallaAccione.Cambiar
#End Region
#Region "Metodos de Inicialización"
    Public Sub New(ByVal pantallaAccione As enPantallaAccione, ByVal iUsuarioID As Integer, ByVal iIDEmpresa As Integer)
        InitializeComponent()
        ' These fields must be set before the steps below: the header reads the action, the list
        ' reads both ids, and the validation rule reads the company id.
        _pantallaAccione = pantallaAccione
        _iIDUsuario = iUsuarioID
        _iIDEmpresa = iIDEmpresa
        'Inicializar la Pantalla
        InicializarPantalla()
        'Incializar Controles
        InicializarControlesPresentacionVisual()
        'Inicializar la posicion
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()
        EsInitializado = True

    End Sub
    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard()

        'El Titulo
        Select Case _pantallaAccione
            Case enPantallaAccione.Cambiar
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(5002)
                Me.HeaderImage = My.Resources.EmpresaCambiar_48x48
            Case enPantallaAccione.Selecionada
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(32205)
                Me.HeaderImage = My.Resources.EmpresaCambiar_48x48
        End Select

        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Cambiar

        'La pantalla no necesita controlar la variable 
        Me.IgnorarIsDirty = True
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Dim cFuente As System.Drawing.Font = Nothing
        Dim iAltoCampo As Integer = -1
        Dim iAltoTexto As Integer = -1
        Dim iAltoItem As Integer = -1

        cFuente = SchemaFuente.FuenteCamposContenido
        iAltoCampo = SchemaFuente.CampoTamano
        iAltoTexto = SchemaFuente.CamposContenidoTextoTamano
        iAltoItem = SchemaFuente.CampoTamanoItem

        cboEmpresa.Font = cFuente
        cboEmpresa.HeightFixed = iAltoCampo
        cboEmpresa.ItemHeight = iAltoItem
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim iTop As Integer = -1
        Dim iLeft As Integer = -1
        Dim iIncrHorz As Integer = -1
        Dim iIncrVer As Integer = -1
        Dim iBotonesHeight As Integer = -1
        Dim iAnchoCampos As Integer = -1

        iAnchoCampos = 350
        iTop = Me.PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        iLeft = SchemaFuente.PantallaBorde
        iIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        iIncrVer = SchemaFuente.CampoIncrementoVerticalConCabecera
        iBotonesHeight = SchemaFuente.BotoneHeight

        cboEmpresa.Top = iTop : cboEmpresa.Left = iLeft * 2 : cboEmpresa.Width = iAnchoCampos
        cboEmpresa.Enabled = True

        ' Width is four borders plus the 350 field width; with a border of 10 this gives 40 + 350
        ' = 390. iIncrHorz * 0 adds nothing.
        Me.Width = iLeft * 4 + (iAnchoCampos * 1) + iIncrHorz * 0
        ' Height reaches the combo's bottom edge, then adds one button row and three borders.
        Me.Height = (cboEmpresa.Top + cboEmpresa.Height) + iBotonesHeight + (iLeft * 3)
    End Sub

    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(cboEmpresa, SoporteDeIdiomas.TomarTexto(12007), True)
    End Sub

    Private Sub InicializarValidacion()
        ' ModoPantalla was set to Cambiar in InicializarPantalla, so with that setting the rule is
        ' added.
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Consulta Then
            ' The flag is True when no positive company id was passed in, for example -1.
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEmpresa, 12007, (_iIDEmpresa <= 0), True), True)
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()
    End Sub

    Private Sub InicializarControles()
        Me.InicializarEmpresa()
        Me.InicializarVarias()
    End Sub

    Private Sub InicializarEmpresa()
        Dim cEmpresas As EmpresaCollection = Nothing
        Dim cEmpresa As EmpresaEntity = Nothing
        Dim iSeleccionado As Integer = -1

        Me.cboEmpresa.BeginUpdate()
        ' Clearing first keeps the list from holding duplicates if this runs again.
        Me.cboEmpresa.Clear()

        cEmpresas = SoporteEmpresas.ObtenerEmpresasDelUsuario(_iIDUsuario)
        For Each cEmpresa In cEmpresas
            ' Only the item matching the passed id keeps its index. If no company matches,
            ' iSeleccionado stays -1 and nothing is preselected.
            If cEmpresa.Idempresa = _iIDEmpresa Then
                iSeleccionado = Me.cboEmpresa.AgregarItem(New SimpleItem(-1, cEmpresa.NombreEmpresa, cEmpresa.Idempresa, cEmpresa))
            Else
                Me.cboEmpresa.AgregarItem(New SimpleItem(-1, cEmpresa.NombreEmpresa, cEmpresa.Idempresa, cEmpresa))
            End If
        Next
        Me.cboEmpresa.EndUpdate()
        If iSeleccionado >= 0 Then
            ' Selection is set after EndUpdate, once the list holds all of its items.
            Me.cboEmpresa.SelectedIndex = iSeleccionado
        End If
    End Sub

    Private Sub InicializarVarias()
    End Sub

#End Region
#Region "Propiedades"
    Public ReadOnly Property Empresa() As EmpresaEntity
        Get
            Return _empresa
        End Get
    End Property
#End Region
#Region "Overrides"
    ''' <summary>
    ''' The result comes only from the first-level field checks, which include the combo rule added
    ''' in InicializarValidacion.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bValido As Boolean = True
        bValido = Me.CampoValidacionValidarPrimerNivel()
        Return bValido
    End Function
    Protected Overrides Function Aceptar() As Boolean
        Dim bValido As Boolean = True
        ' ItemTag holds the entity passed as the last SimpleItem argument when the list was
        ' filled.
        _empresa = CType(cboEmpresa.SelectedItem.ItemTag, EmpresaEntity)
        bValido = True
        Return bValido
    End Function
#End Region
End Class

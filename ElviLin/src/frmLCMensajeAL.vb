Option Explicit On

Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports MitaVo

''' <summary>
''' Aviso de la licencia de prueba. Dice cuantos de los 30 dias de prueba quedan desde la fecha de
''' instalacion y lleva a la activacion (frmLCCL) y al registro del producto (frmLCCP). Al
''' arrancar (bInicio) el usuario elige con Aceptar seguir con el sistema en el modo que ya fijo
''' ManejarLc, o salir; desde Acerca de solo se cierra. No comprueba ni cambia la licencia por si
''' mismo: eso lo hacen frmLCCL, frmLCAM y frmLCCP.
''' </summary>
Public Class frmLCMensajeAL
    Inherits ElviLin.frmBase

#Region " Constantes "
    ''' <summary>
    ''' Dias que dura la prueba, contados desde la fecha de instalacion (como en ManejarLc).
    ''' </summary>
    Private Const DIAS_PRUEBA As Integer = 30
#End Region

#Region " Variables "
    Private _dtTI As Date = Nothing
    Private _bInicio As Boolean = False
    Private _bContinuaSistema As Boolean = False
    Private _bAL As Boolean = False
#End Region

#Region " Constructor "
    ''' <summary>
    ''' dtTI es la fecha de instalacion. bInicio es True cuando el aviso sale al arrancar el
    ''' sistema y False cuando se abre desde Acerca de.
    ''' </summary>
    Public Sub New(ByVal dtTI As Date, ByVal bInicio As Boolean)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        _dtTI = dtTI
        _bInicio = bInicio

        ' Al arrancar se muestran Aceptar (seguir) y Cancelar (salir); desde Acerca de solo Cerrar.
        If _bInicio Then
            Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Agregar
        Else
            Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar
        End If
        Me.IgnorarIsDirty = True

        InicializarPantalla()
        InicializarControlesPresentacionVisual()

        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' The message box is measured once the form loads: at start-up the notice is built while the
    ''' splash still runs its own window thread, and measuring then would scroll a window of this
    ''' thread while that one reads the display's events.
    ''' </summary>
    Private Sub frmLCMensajeAL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InicializarControlesPosicion()
    End Sub
#End Region

#Region " Propiedades "
    ''' <summary>
    ''' True cuando el usuario eligio seguir con el sistema o activo una licencia.
    ''' </summary>
    Public ReadOnly Property ContinuaSistema() As Boolean
        Get
            Return _bContinuaSistema
        End Get
    End Property
    ''' <summary>
    ''' True cuando desde este aviso se activo o registro una licencia.
    ''' </summary>
    Public ReadOnly Property AL() As Boolean
        Get
            Return _bAL
        End Get
    End Property
#End Region

#Region " Inicializacion "
    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard

        Me.Header = SoporteDeIdiomas.TomarTexto(80200)
        Me.HeaderImage = My.Resources.Licencia48x48

        SetButtonOpcion1Visible(True, My.Resources.Licencia_24x24, Nothing, SoporteDeIdiomas.TomarTexto(80202), Keys.F11)
        SetButtonOpcion2Visible(True, My.Resources.Promocion_24x24, Nothing, SoporteDeIdiomas.TomarTexto(80201), Keys.F12)

        Me.txtMensaje.Text = ObtenerMensaje()
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Me.txtMensaje.Font = DorraVik.SchemaFuente.FuenteCamposContenido
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim intAnchoTextBox As Integer = 400
        Dim intPosicionTop As Integer = -1
        Dim intPosicionLeft As Integer = -1

        intPosicionTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde
        intPosicionLeft = DorraVik.SchemaFuente.PantallaBorde

        txtMensaje.AutoSizeHeight = True
        txtMensaje.Top = intPosicionTop
        txtMensaje.Left = intPosicionLeft * 2
        txtMensaje.Width = intAnchoTextBox
        ' Solo se lee.
        txtMensaje.Enabled = False

        Me.Width = (intPosicionLeft * 4) + intAnchoTextBox
        Me.Height = txtMensaje.Top + txtMensaje.Height + DorraVik.SchemaFuente.BotoneHeight + (intPosicionLeft * 3)
    End Sub
#End Region

#Region " Metodos "
    ''' <summary>
    ''' Dias de prueba que quedan: el dia 30 todavia cuenta como prueba y desde el 31 la prueba
    ''' ha vencido (el mismo calculo que ManejarLc).
    ''' </summary>
    Private Function ObtenerMensaje() As String
        Dim iDiasRestantes As Long = -1

        iDiasRestantes = DIAS_PRUEBA - DateDiff(DateInterval.Day, _dtTI, Now)

        If iDiasRestantes >= 0 Then
            Return SoporteDeIdiomas.TomarTextoConArgs(81629, iDiasRestantes.ToString)
        Else
            Return SoporteDeIdiomas.TomarTexto(81630)
        End If
    End Function

    ''' <summary>
    ''' Opcion 1 abre la activacion con clave (frmLCCL) y opcion 2 el registro del producto
    ''' (frmLCCP). Una licencia activada o registrada cierra el aviso y, al arrancar, sigue con el
    ''' sistema.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Dim frmLicencia As ElviLin.frmBase = Nothing

        Select Case iNroDeOpcion
            Case 1
                frmLicencia = New frmLCCL()
            Case 2
                frmLicencia = New frmLCCP(DorraVik.IBackgroundSkinBase.enModoPantalla.InsertFromListado)
            Case Else
                Exit Sub
        End Select

        frmLicencia.ShowDialog(Me)

        If frmLicencia.ResultadoDePantalla = enResultadoDePantalla.OK Then
            _bAL = True
            _bContinuaSistema = True
            frmLicencia.Dispose()
            CerrarPantalla(True, True)
        Else
            frmLicencia.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Aceptar sigue con el sistema.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        _bContinuaSistema = True
        Return True
    End Function
#End Region

End Class

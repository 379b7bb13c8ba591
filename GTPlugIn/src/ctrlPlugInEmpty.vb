' Hosts a grid-driven plug-in that fills its parent and paints a skinned background. The
' constructor runs its setup steps in a fixed order and then sets EsInicializar. Grid keys and
' double-clicks go to the edit, view or delete handlers, depending on the Permite flags. Those
' handlers are blocked while a plug-in screen is open. A child form and its action are held in two
' fields, and its FormClosed handler runs the matching follow-up, disposes the form and sends a
' CDS request.
Imports AlroVio
Imports Infragistics.Win.UltraWinGrid

Public Class ctrlPlugInEmpty

#Region " Variables Miembro "

    ''' <summary>
    ''' Created in InicializarFondoDeControl and handed to the base class as ControlBackgroundPaint,
    ''' which paints with it.
    ''' </summary>
    Private _fondoDeControl As DorraVik.BackgroundSkinPlugIn = Nothing
    Private _rowUltimoActivo As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing


    ''' <summary>
    ''' The screen currently open from this control; _FormClosed unhooks it, disposes it and sets
    ''' this back to Nothing.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing

    ''' <summary>
    ''' Picks which post-close routine _FormClosed runs, so it must be set to match the form before
    ''' that form closes.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
        Me.Dock = DockStyle.Fill

        Me.InicializarHerramientas()

        Me.InicializarFondoDeControl()
        Me.InicializarTitulos()

        Me.InicializarCDS()
        Me.InicializarGrids()
        Me.InicializarControles()

        Me.InicializarEventosDeControles()

        Me.EsInicializar = True 'Todos estos métodos de inicialización hacen que se muestre como que se cambio el contenido por lo que se pone esto en TRUE para que no lo muestre o al menos evite guardarlo

    End Sub

    Private Sub InicializarHerramientas()

    End Sub


    Private Sub InicializarFondoDeControl()
        Me._fondoDeControl = New DorraVik.BackgroundSkinPlugIn

        ' The box is sized from Me.Size as it stands during construction.
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        MyBase.ControlBackgroundPaint = Me._fondoDeControl
    End Sub

    Private Sub InicializarTitulos()

    End Sub


    Private Sub InicializarCDS()

    End Sub

#End Region

#Region " Inicializaciones "

    Private Sub InicializarGrids()

    End Sub

    Private Sub InicializarControles()

    End Sub

    Private Sub InicializarEventosDeControles()

    End Sub

#End Region

#Region "Información de Texto de Controles y/o de Información para el Modelo en el Servidor"

    Private Sub LlevarTexto()

    End Sub

    Private Sub LlevarEstiloTexto()

    End Sub

#End Region

#Region " Tratamiento de los Menúes, ToolBar para el control "

    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bEnArbol As Boolean, bEnEditorTexto As Boolean = False, bEnEditorTextoConSeleccion As Boolean = False
        Dim bCampoObligatorio As Boolean = False
        Dim strMensajeNegocios As String = String.Empty, strMensajeTraducido As String = String.Empty
        Dim objCfgUsuarioGrabada As UsuarioConectado = Nothing

        ' Tool enabling is skipped while the control is hidden or loading, so it is not worked out
        ' from partial state.
        If (Me.EsVisible = False Or Me.IsLoading) Then Exit Sub
        objCfgUsuarioGrabada = SistemaPreferencias.UsuarioConectado

    End Sub

    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        Dim gb As String = strNombreDeHerramienta
    End Sub


    Private Sub ManejarXXXAgregar()

    End Sub

    Private Sub ManejarXXXEditar()

    End Sub

    Private Sub ManejarXXXEliminar()

    End Sub

    Private Sub ManejarXXXVisualizar()

    End Sub



    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' The handler is detached first, so the disposed form keeps no reference back to this
        ' control.
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf _FormClosed
        'Libera por seguridad
        Select Case Me._actualPantallaAccion
            Case enActualPantallaAccion.Agregar : Me.FormClosedAgregarEditarXXX()
            Case enActualPantallaAccion.Editar : Me.FormClosedAgregarEditarXXX()
            Case enActualPantallaAccion.Eliminar : Me.FormClosedEliminarXXX()
        End Select
        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing
        ' Sent after every close, whatever the action was.
        Me._CDSEnviar(AlroVio.enCDS.cnCDSParaPaquetesDeDatosYCDSParaRecibirActualizacionesDesdeElServidor, False, True)
    End Sub

    Private Sub FormClosedAgregarEditarXXX()

    End Sub

    Private Sub FormClosedEliminarXXX()

    End Sub

#End Region

#Region " Tratamiento de Grid Principal "

    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As RowEventArgs)

    End Sub

    ''' <summary>
    ''' Tool enabling and tooltips are refreshed on each row change, so they track the active row.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' While a plug-in screen is open, these keys do nothing, so a second screen cannot be
        ' opened.
        If Me.PlugInPantallaAbierta Then Exit Sub
        ' Any modifier cancels the action, so Ctrl+Enter or Shift+Delete does nothing.
        If e.Modifiers <> Keys.None Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                ' Editing wins when both editing and viewing are allowed; viewing is the fallback
                ' when only viewing is allowed.
                If Me.PermiteEditar Then
                    Call Me.ManejarXXXEditar()
                ElseIf Me.PermiteVisualizar Then
                    Call Me.ManejarXXXVisualizar()
                End If
            Case Keys.Delete
                If Me.PermiteEliminar Then
                    Call Me.ManejarXXXEliminar()
                End If
        End Select
    End Sub

    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        ' Applies the same guard and edit-before-view order as the Enter key in _gridKeyDown.
        If Me.PlugInPantallaAbierta Then Exit Sub

        If Me.PermiteEditar Then
            Call Me.ManejarXXXEditar()
        ElseIf Me.PermiteVisualizar Then
            Call Me.ManejarXXXVisualizar()
        End If
    End Sub

    Private Sub InicializarGridColumnasXXX()

    End Sub

    Private Sub ActualizarDataDelGridXXX(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

    End Sub

#End Region

#Region " Enumeraciones "

    ''' <summary>
    ''' The values run 0 to 4, with Nada as the starting value of _actualPantallaAccion.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada = 0
        Agregar = 1
        Editar = 2
        Visualizar = 3
        Eliminar = 4
    End Enum

#End Region

End Class

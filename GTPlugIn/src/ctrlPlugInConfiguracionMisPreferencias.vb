Option Strict On
Option Explicit On 

#Region " Imports "

Imports DorraVik
Imports AlroVio
Imports ElviLin
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports GTAccesoCapaDatosSoporte
Imports CysaTo
Imports CysaTo.EntityClasses
Imports TelsaTra
Imports MitaVo
Imports RalvoNia
Imports GTReportes
Imports GTAyudaDeIconos

#End Region

Public Class ctrlPlugInConfiguracionMisPreferencias
    Inherits ctrlPlugInBase

#Region " Mis Preferencias Herramientas "

    ''' <summary>
    ''' This is the key of the only tool this control owns. The same constant is registered in
    ''' InicializarHerramientas, matched in HerramientaActivada and passed to the base toolbar
    ''' update.
    ''' </summary>
    Private Const HER_MisPreferenciasEditarUsuarioConectado As String = "btnMisPreferenciasEditarUsuarioConectado"

#End Region

#Region " Col grid "

    Private _grdPreferencias As UltraGrid = Nothing

    Private Const COL_Configuracion As String = "colConfiguracion"
    Private Const COL_Valor As String = "colValor"

#End Region

#Region " Enums "

    ''' <summary>
    ''' These values identify rows through each grid row's Tag, and rows are added in this
    ''' declaration order. Nada (0) is what an untagged or absent row converts to.
    ''' </summary>
    Private Enum enConfiguracion
        Nada = 0
        Iniciales
        Nombre
        Email
        Idioma
        AlturaDeLasFilasEnLasListas
        TamanoDeLaFuente
        ColorParaRemanentesNegativos
        ColorParaLosDiasNoLaborables
        SimboloDecimal
        NroDeDecimales
        SimboloMillares
        Mascara
        PresentarSimboloMoneda
    End Enum

    ''' <summary>
    ''' Only Editar is ever assigned; Nada is the value until a dialog has been opened.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada
        Editar = 2
    End Enum

#End Region

#Region " Volatiles "

    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    Private _frmActualPantalla As Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Initialisation order matters. The toolbar key is registered before the background is
    ''' defined; the grid is created before handlers are attached to it; EsInicializar is set only
    ''' after every step has run.
    ''' </summary>
    Public Sub New()
        Call MyBase.New()
        Call InitializeComponent() 'Agregado por el diseñador

        ' Este control debe estar en el Dock llenarlo todo.
        Me.Dock = DockStyle.Fill

        'InicializarHerramientas debe estar antes de inicializar fondo de control,
        'ya que necesita saber cual es la posición actual de la toolbar...
        Call InicializarHerramientas()

        'Inicializar fondo de control.
        Call InicializarFondoDeControl()

        'Los controles deben inicializarse en el siguiente orden:
        'Estos sirven para asignar el título del control y su ícono.
        Call InicializarTitulos()

        'Inicializar CDS
        Call InicializarCDS()

        'Inicializar grids
        Call InicializarGrids()

        'Inicializar controles
        Call InicializarControles()

        'Inicializar eventos de controles
        Call InicializarEventosDeControles()

        'Inicializar finalizado.
        Me.EsInicializar = True

    End Sub

    Private Sub InicializarHerramientas()

        Call Me._lsToolbarElementKey.Add(HER_MisPreferenciasEditarUsuarioConectado)

    End Sub

    Private Sub InicializarFondoDeControl()
        'Creo el objeto que dibujará el fondo del control.
        Me._fondoDeControl = New BackgroundSkinPlugIn()
        Call Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        Me.ControlBackgroundPaint = Me._fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        Me.HeaderImageLarge = My.Resources.MisPreferencias_48x48
        Me.HeaderImageSmall = My.Resources.MisPreferencias_16x16
    End Sub

    ''' <summary>
    ''' UsuarioConectadoCDS and EmpresaSeleccionadaCDS share a handler that reloads the grid and
    ''' activates the first row. UsuarioConectadoModificadoCDS and PresentacionMonedaCDS share one
    ''' that reloads while keeping the active preference selected.
    ''' </summary>
    Private Sub InicializarCDS()

        'CDS que se escuchan

        'Escucho si el idioma cambió.
        Call MyBase.AgregarCDS(enCDS.IdiomaActualCDS, AddressOf Me._CDS_ActIdioma)

        'Se ejecuta cuando el usuario conectado cambió.
        Call MyBase.AgregarCDS(enCDS.UsuarioConectadoCDS, AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar)

        'Se ejecuta cuando la empresa seleccionada cambió.
        Call MyBase.AgregarCDS(enCDS.EmpresaSeleccionadaCDS, AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar)

        'Se ejecuta cuando el usuario conectado se modifica por una cambio de la PresentacionMoneda.
        Call MyBase.AgregarCDS(enCDS.UsuarioConectadoModificadoCDS, AddressOf Me._CDS_ModUsuarioAct_ModPresentacionMoneda)
        Call MyBase.AgregarCDS(enCDS.PresentacionMonedaCDS, AddressOf Me._CDS_ModUsuarioAct_ModPresentacionMoneda)

        'Se ejecuta cuando se abrió una nueva pantalla.  Se utiliza para saber si hay una pantalla abierta.
        Call MyBase.AgregarCDS(enCDS.PlugInPantallaAbiertaCDS, AddressOf Me._CDS_ActPlugInPantallaAbierta)

        'Se ejecuta cuando cambió la apariencia del programa ( tamaño de la fuente o de la grilla. )
        Call MyBase.AgregarCDS(enCDS.PresentacionVisualCDS, AddressOf Me._CDS_ModUsuarioActPresentacionVisual)

    End Sub

    Private Sub InicializarGrids()

        'Creación de grillas, esto debe hacerse por código ya que el VS2003 no tolera las grillas Infragistics.

        'Inicializar la grilla que muestra las preferencias.
        Me._grdPreferencias = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdPreferencias", 0, 53, 0) 'No hay que agregar el header del control
        ' The columns must exist before CambiarGridDefaultSettings styles band 0.
        Call Me.InicializarGridColumnasPreferencias()
        Call Me.CambiarGridDefaultSettings(Me._grdPreferencias)

    End Sub

    Private Sub InicializarControles()

    End Sub

    ''' <summary>
    ''' The handlers attach to _grdPreferencias, so this must run after InicializarGrids has created
    ''' it.
    ''' </summary>
    Private Sub InicializarEventosDeControles()

        'grdPreferencias
        AddHandler Me._grdPreferencias.AfterRowActivate, AddressOf Me._gridAfterRowActivate
        AddHandler Me._grdPreferencias.KeyDown, AddressOf Me._gridKeyDown
        AddHandler Me._grdPreferencias.DoubleClickRow, AddressOf Me._gridDoubleClickRow
        AddHandler Me._grdPreferencias.BeforeCellActivate, AddressOf Me._gridBeforeCellActivate
        AddHandler Me._grdPreferencias.CellChange, AddressOf Me._gridCellChange
        AddHandler Me._grdPreferencias.BeforeCellListDropDown, AddressOf Me._gridBeforeCellListDropDown

    End Sub

#End Region

#Region " Mis Preferencias Form - Others "

    ''' <summary>
    ''' Builds the sample text for number format iMascara by formatting the fixed value
    ''' 1234567.123456789. It uses the signed-in user's decimal symbol, decimal count, thousands
    ''' symbol and currency flag, and the selected company's currency. Only 0, 2 and 3 produce text;
    ''' any other value, negatives included, returns an empty string. A blank or whitespace-only
    ''' symbol is passed as an empty string and a negative decimal count as -1.
    ''' </summary>
    Private Function LlevarMascara(ByVal iMascara As Integer) As String

        Dim strRetornar As String = String.Empty
        Dim strSimboloDecimal As String = String.Empty
        Dim strSimboloMillares As String = String.Empty
        Dim iNroDecimales As Integer = -1
        Dim bPresentarMoneda As Boolean = False
        Dim iFormato As Integer = -1

        'Obtengo los datos del objeto.
        If SistemaPreferencias.UsuarioConectado.SimboloDecimal.Trim.Length > 0 Then strSimboloDecimal = SistemaPreferencias.UsuarioConectado.SimboloDecimal
        If SistemaPreferencias.UsuarioConectado.SimboloMillares.Trim.Length > 0 Then strSimboloMillares = SistemaPreferencias.UsuarioConectado.SimboloMillares
        If SistemaPreferencias.UsuarioConectado.NroDecimales >= 0 Then iNroDecimales = SistemaPreferencias.UsuarioConectado.NroDecimales
        bPresentarMoneda = SistemaPreferencias.UsuarioConectado.PresentarMoneda

        If iMascara >= 0 Then
            Select Case iMascara
                Case 0
                    iFormato = 0
                    ' The three branches differ only in iFormato, which equals iMascara. A new
                    ' format number needs its own case here and a matching item in
                    ' HandleIntializarGridCellMascaraPreferencias.
                    strRetornar = PresentacionNumeros.GetDoubleAsMoneyString(1234567.123456789, strSimboloDecimal, iNroDecimales, strSimboloMillares, iFormato, SistemaPreferencias.EmpresaSeleccionada.Empresa.MonedaEmpresa, bPresentarMoneda)
                Case 2
                    iFormato = 2
                    strRetornar = PresentacionNumeros.GetDoubleAsMoneyString(1234567.123456789, strSimboloDecimal, iNroDecimales, strSimboloMillares, iFormato, SistemaPreferencias.EmpresaSeleccionada.Empresa.MonedaEmpresa, bPresentarMoneda)
                Case 3
                    iFormato = 3
                    strRetornar = PresentacionNumeros.GetDoubleAsMoneyString(1234567.123456789, strSimboloDecimal, iNroDecimales, strSimboloMillares, iFormato, SistemaPreferencias.EmpresaSeleccionada.Empresa.MonedaEmpresa, bPresentarMoneda)
            End Select
        End If

        Return strRetornar

    End Function

#End Region

#Region " Something "

    ''' <summary>
    ''' Styles band 0. The active row gets an opaque flat beige back with black, non-bold text; the
    ''' active cell gets bold white text on an opaque cornflower-to-light-blue vertical gradient.
    ''' The alpha levels 73 and 168 out of 255 apply only where an element is set to UseAlphaLevel,
    ''' here the borders. LlevarEstiloTexto calls this again, so style changes belong here.
    ''' </summary>
    Private Sub CambiarGridDefaultSettings(ByVal grdTarget As UltraGrid)

        'Necesito hacer esto para poder ver elegir sin dificultad.
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.BorderAlpha = Alpha.UseAlphaLevel
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.BackColorAlpha = Alpha.UseAlphaLevel
        grdTarget.DisplayLayout.Bands(0).Override.RowAppearance.ForegroundAlpha = Alpha.UseAlphaLevel

        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.AlphaLevel = CShort(73)
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BorderAlpha = Alpha.UseAlphaLevel
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColorAlpha = Alpha.Opaque
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.Beige
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor2 = Color.Beige
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackGradientStyle = GradientStyle.None
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForegroundAlpha = Alpha.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Color.Black

        'Original
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.FontData.Bold = DefaultableBoolean.[False]
        grdTarget.DisplayLayout.Bands(0).Override.ActiveRowAppearance.TextVAlign = VAlign.Middle

        'Personalizado
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.AlphaLevel = CShort(168)
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BorderAlpha = Alpha.UseAlphaLevel
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackColorAlpha = Alpha.Opaque
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackColor = Color.CornflowerBlue
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackColor2 = Color.LightBlue
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.BackGradientStyle = GradientStyle.Vertical
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.ForegroundAlpha = Alpha.Transparent
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.ForeColor = Color.White

        'Original
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.FontData.Bold = DefaultableBoolean.[True]
        grdTarget.DisplayLayout.Bands(0).Override.ActiveCellAppearance.TextVAlign = VAlign.Middle

    End Sub

#End Region

#Region " LlevarTexto "

    ''' <summary>
    ''' Re-applies every language-dependent text: the control header, both column captions and
    ''' tooltips, each row's label chosen by its Tag, and value-list items whose Tag holds a text
    ''' id. Rows are found only by Tag, so this must run after ActualizarDataDelGridPreferencias has
    ''' tagged them.
    ''' </summary>
    Private Sub LlevarTexto()

        Dim drRow As UltraGridRow = Nothing
        Dim ValItem As ValueListItem = Nothing
        Dim vlLista As ValueList = Nothing

        'grdPreferencias
        Me.HeaderName = SoporteDeIdiomas.TomarTexto(4215)
        Me._grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Configuracion).Header.Caption = SoporteDeIdiomas.TomarTexto(12035)
        Me._grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Configuracion).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(51400)
        Me._grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Valor).Header.Caption = SoporteDeIdiomas.TomarTexto(12036)
        Me._grdPreferencias.DisplayLayout.Bands(0).Columns(COL_Valor).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(51401)
        For Each drRow In Me._grdPreferencias.Rows
            ' An untagged row converts to 0 (Nada) and matches no case.
            Select Case CInt(drRow.Tag)

                Case enConfiguracion.Iniciales
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(12033)

                Case enConfiguracion.Nombre
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(12015)

                Case enConfiguracion.Email
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(12034)

                Case enConfiguracion.Idioma
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(12013)

                Case enConfiguracion.AlturaDeLasFilasEnLasListas
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50400)
                    ' Only rows whose list items carry a text id in Tag are retranslated; the
                    ' language, decimals, symbol and format lists keep the text they were built
                    ' with. Every row listed here must have a ValueList on its value cell, or
                    ' vlLista is Nothing.
                    vlLista = CType(drRow.Cells(COL_Valor).ValueList, ValueList)
                    For Each ValItem In vlLista.ValueListItems
                        ValItem.DisplayText = SoporteDeIdiomas.TomarTexto(CInt(ValItem.Tag))
                    Next

                Case enConfiguracion.TamanoDeLaFuente
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50408)
                    vlLista = CType(drRow.Cells(COL_Valor).ValueList, ValueList)
                    For Each ValItem In vlLista.ValueListItems
                        ValItem.DisplayText = SoporteDeIdiomas.TomarTexto(CInt(ValItem.Tag))
                    Next

                Case enConfiguracion.ColorParaRemanentesNegativos
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50401)
                    vlLista = CType(drRow.Cells(COL_Valor).ValueList, ValueList)
                    For Each ValItem In vlLista.ValueListItems
                        ValItem.DisplayText = SoporteDeIdiomas.TomarTexto(CInt(ValItem.Tag))
                    Next

                Case enConfiguracion.ColorParaLosDiasNoLaborables
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50402)
                    vlLista = CType(drRow.Cells(COL_Valor).ValueList, ValueList)
                    For Each ValItem In vlLista.ValueListItems
                        ValItem.DisplayText = SoporteDeIdiomas.TomarTexto(CInt(ValItem.Tag))
                    Next

                ' The format row's label is translated here, but its sample texts are rebuilt only
                ' by HandleIntializarGridCellMascaraPreferencias.
                Case enConfiguracion.Mascara
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50407)

                Case enConfiguracion.NroDeDecimales
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50405)

                Case enConfiguracion.SimboloDecimal
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50404)

                Case enConfiguracion.SimboloMillares
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50406)

                Case enConfiguracion.PresentarSimboloMoneda
                    drRow.Cells(COL_Configuracion).Value = SoporteDeIdiomas.TomarTexto(50403)
                    vlLista = CType(drRow.Cells(COL_Valor).ValueList, ValueList)
                    For Each ValItem In vlLista.ValueListItems
                        ValItem.DisplayText = SoporteDeIdiomas.TomarTexto(CInt(ValItem.Tag))
                    Next

            End Select
        Next

    End Sub

#End Region

#Region " LlevarEstiloTexto "

    ''' <summary>
    ''' Reapplies row height, the active-row and active-cell style, and the font of each value list.
    ''' ItemHeight stays at 18 whatever font size is chosen.
    ''' </summary>
    Private Sub LlevarEstiloTexto()

        Dim drRow As UltraGridRow = Nothing
        Dim ValItem As ValueListItem = Nothing
        Dim vlLista As ValueList = Nothing

        GridSkinBase.LlevarGridAltura(Me._grdPreferencias)
        Call Me.CambiarGridDefaultSettings(Me._grdPreferencias)

        For Each drRow In Me._grdPreferencias.Rows
            Select Case CInt(drRow.Tag)

                ' This case must list exactly the rows that carry a ValueList. Iniciales, Nombre
                ' and Email have none, and vlLista would be Nothing for them.
                Case enConfiguracion.Idioma, enConfiguracion.SimboloDecimal, enConfiguracion.SimboloMillares, enConfiguracion.Mascara, enConfiguracion.NroDeDecimales, enConfiguracion.AlturaDeLasFilasEnLasListas, enConfiguracion.ColorParaRemanentesNegativos, enConfiguracion.ColorParaLosDiasNoLaborables, enConfiguracion.PresentarSimboloMoneda, enConfiguracion.TamanoDeLaFuente
                    vlLista = CType(drRow.Cells(COL_Valor).ValueList, ValueList)
                    vlLista.Appearance.FontData.Name = ColorYFuenteSchemaAntes.FuenteNombre
                    vlLista.Appearance.FontData.SizeInPoints = SchemaFuente.GridFuenteTamanoCampo
                    vlLista.ItemHeight = 18

            End Select
        Next
        Me.Invalidate()

    End Sub

#End Region

#Region " CDS "

    ''' <summary>Este CDS se dispara cuando se cambia el idioma.</summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)

        'Llevo el nuevo texto del idioma.
        Call Me.LlevarTexto()

    End Sub

    ''' <summary>
    ''' Reloads with False, so after a user or company switch the first row becomes active.
    ''' LlevarTexto and LlevarEstiloTexto follow because the reload rebuilt every row and value
    ''' list.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)

        'Actualizo el grid de preferencias.
        Call Me.ActualizarDataDelGridPreferencias(False)

        'Necesito volver a llevar el texto, ya que al volver a llevar la grilla
        'se perdieron los Tag de las opciones (defino los tag en el método Textos().
        Call Me.LlevarTexto()

        'Vuelvo a llevar las alturas, ya que este evento también se la suficiente para CDSPresentacionVisualCambiar.
        Call Me.LlevarEstiloTexto()

    End Sub

    ''' <summary>
    ''' data must convert to Boolean. True marks an open dialog, which blocks editing in the tools
    ''' and in the grid handlers.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        'Para esta funcionalidad, sólo me interesan los casos que informan estos eventos
        Me.PlugInPantallaAbierta = CBool(data)
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Reloads with True so the preference the user was on stays active.
    ''' </summary>
    Private Sub _CDS_ModUsuarioAct_ModPresentacionMoneda(ByVal data As Object)

        'Actualizo el grid de preferencias.
        Call Me.ActualizarDataDelGridPreferencias(True)

    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Call Me.LlevarEstiloTexto()
    End Sub

#End Region

#Region " Actualizar Herramientas en Toolbar "

    ''' <summary>
    ''' Returns at once while the control is hidden or loading, because row Tags may then be unset.
    ''' Edit is enabled only when no dialog is open, and the hide tooltip text is set only when one
    ''' is. F2 is the edit shortcut.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        Dim strToolTipTextEditar As String = String.Empty
        Dim strToolTipTextEsconder As String = String.Empty
        Dim bAvailableEsconder As Boolean = False
        Dim usuario As UsuarioConectado = Nothing

        'Debo tener todo inicializado para poder continuar.
        'Éste control sólo maneja una herramientas, podría utilizar el evento
        'BeforeToolEnable pero lo hago así para aclarar conceptos.
        'No habilito las herramientas si estoy cargando datos, porque puede que recupere un Tag nulo o diferente al que debería.
        If Not Me.EsVisible Or Me.IsLoading Then Exit Sub

        'Tomo el usuario conectado.
        usuario = SistemaPreferencias.UsuarioConectado

        'La verdad es que siempre hay algo para esconder
        bAvailableEsconder = True

        'El boton editar solo habilitarlo si no hay otra pantalla abierta
        Me.PermiteEditar = Not (Me.PlugInPantallaAbierta)

        'Texto por default para la herramienta de editar.
        strToolTipTextEditar = SoporteDeIdiomas.TomarTexto(50200)
        strToolTipTextEsconder = String.Empty

        'Si hay alguna pantalla abierta tengo estos 
        If Me.PlugInPantallaAbierta Then
            strToolTipTextEsconder = SoporteDeIdiomas.TomarTexto(14000)
        End If

        'Método que actualiza el estado de las herramientas dentro del ToolBar.
        Call MyBase.ActualizarHabilitacionYTooltipsParaHerramientas(HER_MisPreferenciasEditarUsuarioConectado, bAvailableEsconder, Me.PermiteEditar, strToolTipTextEditar, strToolTipTextEsconder, Shortcut.F2)

    End Sub

#End Region

#Region " Herramientas "

    ''' <summary>
    ''' Only the edit tool is handled; other tool names are ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta
            Case HER_MisPreferenciasEditarUsuarioConectado
                Call Me.ManejarMisPreferenciasEditarUsuarioConectado()
        End Select

    End Sub

    ''' <summary>
    ''' Opens the edit dialog modeless, owned by this control, on the signed-in user's entity. The
    ''' method itself does not check PlugInPantallaAbierta or PermiteEditar and always replaces
    ''' _frmActualPantalla, so callers check both first. The recorded action tells _FormClosed how
    ''' to treat the result.
    ''' </summary>
    Private Sub ManejarMisPreferenciasEditarUsuarioConectado()

        'Si no hay una pantalla abierta, la instancio, chequeo su resultado y actualizo los datos del grid y los CDS.
        'Instancio la pantalla.
        Me._frmActualPantalla = New ElviLin.frmMisPreferenciasEditar(SistemaPreferencias.UsuarioConectado.Usuario)

        '*Muestro la pantalla..
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Editar

        'Agrego el evento FormClosed para saber cuando el usuario la cerró.
        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        'Informo que hay una pantalla abierta.
        Call MyBase._CDSEnviar(enCDS.PlugInPantallaAbiertaCDS, True, True)

    End Sub

    ''' <summary>
    ''' Runs once when the edit dialog closes, however it was closed. The result is read before
    ''' Dispose below, because FormClosedEditarMisPreferencias reads the dialog's properties through
    ''' _frmActualPantalla.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        'Dejo de escuchar el evento FormClosed.
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        'Llevo a cabo lo necesario según el caso ( para el caso de Mis Preferencias no es necesario, ya que el único 
        'evento del formulario que se que se ejecuta en aceptar es KeyPresAceptar, cuando se ejecuta este evento el TipoResultado
        'pasa a estar en Aceptar, pero los datos ya son actualizados en el OK Click del formulario ).
        Select Case Me._actualPantallaAccion
            ' Only Editar is handled. Any other action value disposes the dialog without reading
            ' its result.
            Case enActualPantallaAccion.Editar
                Call Me.FormClosedEditarMisPreferencias()
        End Select

        'Libero la pantalla de la memoria.
        Call Me._frmActualPantalla.Dispose()
        ' Clearing the field means the next edit always creates a new dialog instead of reusing a
        ' disposed one.
        Me._frmActualPantalla = Nothing

        'Informo que no hay una pantalla abierta.
        Call MyBase._CDSEnviar(enCDS.PlugInPantallaAbiertaCDS, False, True)

    End Sub

#Region " Manejar FormClosed "

    Private Sub FormClosedEditarMisPreferencias()

        Dim frmPantalla As frmMisPreferenciasEditar = Nothing

        frmPantalla = CType(Me._frmActualPantalla, frmMisPreferenciasEditar)

        ' Any result other than Ok leaves the preferences, the grid and the other modules
        ' untouched. The edited user is loaded into SistemaPreferencias first, because the grid
        ' refresh and the schema sizes below read from it.
        If frmPantalla.ResultadoDePantalla = enResultadoDePantalla.Ok Then

            'Cargo los cambios obtenidos en la pantalla.
            SistemaPreferencias.UsuarioConectado.LlevarUsuario(frmPantalla.Usuario)

            'Actualizo la data del grid.
            Call Me.ActualizarDataDelGridPreferencias(True)

            'Llevo las alturas de las filas.
            Call Me.LlevarEstiloTexto()

            'Verifico si alguna información que afecta la apariencia del programa.
            If frmPantalla.ActualPresentacionCambiar Then

                'Actualizo las propiedades del schema de infragistics.
                SchemaFuente.LlevarTamanosGrid(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, SistemaPreferencias.UsuarioConectado.TamanoDeLaFuente)

                'Llevo al estilo al grid.
                Call Me.LlevarEstiloTexto()

                'Envio CDS.
                Call Me._CDSEnviar(enCDS.PresentacionVisualCDS, Nothing, False)

            End If

            ' Each colour has its own change flag and its own message, so a module listening for
            ' one colour is not refreshed for the other.
            If frmPantalla.ColorParaRemanentesNegativosCambiar Then
                'Envio CDS.
                Call Me._CDSEnviar(enCDS.PresentacionVisualColorRNegativosCDS, Nothing, False)
            End If

            If frmPantalla.ColorParaLosDiasNoLaborablesCambiar Then
                'Envio CDS.
                Call Me._CDSEnviar(enCDS.PresentacionVisualColorDNoLaborablesCDS, Nothing, False)
            End If

            'Chequeo el cambio de la presentación de monedas antes de enviar los CDS
            If frmPantalla.PresentacionMonedaCambiar Then
                ' The currency message goes out before the language or user-modified message
                ' below, whichever branch runs.
                Call Me._CDSEnviar(enCDS.PresentacionMonedaCDS, Nothing, False)
            End If

            'Chequeo si el idioma del Usuario fue modificado, para realizar el cambio.
            If frmPantalla.ActualIdiomaCambiar Then
                ' ManejarCambiarIdioma saves the language and itself sends both IdiomaActualCDS
                ' and UsuarioConectadoModificadoCDS. The Else branch is therefore what keeps the
                ' user-modified message from being sent twice.
                Call ManejarCambiarIdioma(frmPantalla.Usuario.IdiomaUsuario)
            Else
                'Envio CDS.
                Call Me._CDSEnviar(enCDS.UsuarioConectadoModificadoCDS, Nothing, False)
            End If


        End If

    End Sub

#End Region

#End Region

#Region " Grid "

#Region " Grid AfterRowActivate "

    ''' <summary>
    ''' Refreshes the tool state each time another row becomes active.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

#End Region

#Region " Grid KeyDown "

    ''' <summary>
    ''' Acts only when no dialog is open, a cell is active and no modifier key is held. On a cell
    ''' without an editor, Enter opens the edit dialog if editing is permitted; on a drop-down cell,
    ''' Enter or Space toggles edit mode. Checking PlugInPantallaAbierta here keeps a double click
    ''' that also raises KeyDown from opening a second dialog.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        'Si es Enter o F2 muestro la pantalla de editar. Sólo si el botón de editar está habilitado.
        'Se chequea que PlugInPantallaAbierta sea False en vez de registrar el evento.
        'Cuando se realizaba el doble click el evento KeyDown en el mismo grid volvía a disparase y producía que la
        'pantalla se abriera dos veces.
        If Not Me.PlugInPantallaAbierta AndAlso (Me._grdPreferencias.ActiveCell IsNot Nothing And e.Modifiers = Keys.None) Then
            If Me._grdPreferencias.ActiveCell.Editor Is Nothing Then

                'Cuando la celda no esta seleccionada, el enter o espacio edita, o casero eventualmente se rompe
                'por este motivo se solicitó que el kay up funcione.
                Select Case e.KeyCode

                    'Enter - Editar (Ok Click)
                    'Space - Editar (Seleccionar la opción de editar por teclado).
                    Case Keys.Enter
                        If PermiteEditar Then Call Me.ManejarMisPreferenciasEditarUsuarioConectado()

                End Select

            Else
                'Si la celda Activa es de Tipo Combo ( nada mas que el combo )
                If Me._grdPreferencias.ActiveCell.Editor.GetType.Equals(GetType(Infragistics.Win.EditorWithCombo)) Then

                    Select Case e.KeyCode

                        'Los casos de Enter y Space son usados para habilitar los Combos.
                        'Cuando la celda no esta seleccionada, el enter o espacio edita, o casero eventualmente se rompe
                        'por este motivo se solicitó que el key up funcione.
                        'Enter - Habilitar la grilla.
                        'Space - Deshabilitar la grilla.
                        Case Keys.Enter, Keys.Space
                            If Not Me._grdPreferencias.ActiveCell.Editor.IsInEditMode Then
                                Call Me._grdPreferencias.PerformAction(UltraGridAction.EnterEditMode, False, False)
                            Else
                                Call Me._grdPreferencias.PerformAction(UltraGridAction.ExitEditMode, False, False)
                            End If

                    End Select

                End If

            End If
        End If

    End Sub

#End Region

#Region " Grid DoubleClickRow "

    ''' <summary>
    ''' Both checks are needed: PermiteEditar is refreshed only when the tool update runs, and that
    ''' update returns early while hidden or loading.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        If Not Me.PlugInPantallaAbierta Then
            If PermiteEditar Then Call ManejarMisPreferenciasEditarUsuarioConectado()
        End If
    End Sub

#End Region

#Region " Grid BeforeCellActivate "

    ''' <summary>
    ''' The label column can never become the active cell; activation is cancelled and moved to the
    ''' value cell of the same row. While a dialog is open, value cells cannot be activated either.
    ''' </summary>
    Private Sub _gridBeforeCellActivate(ByVal sender As Object, ByVal e As CancelableCellEventArgs)

        If e.Cell.Column.Key = COL_Configuracion Then
            e.Cancel = True
            Me._grdPreferencias.Rows(e.Cell.Row.Index).Cells(COL_Valor).Activate()
        Else
            e.Cancel = PlugInPantallaAbierta
        End If

    End Sub

#End Region

#Region " Grid BeforeCellListDropDown "

    ''' <summary>
    ''' Drop-downs stay closed while the edit dialog is open, so inline changes are not made
    ''' alongside it.
    ''' </summary>
    Private Sub _gridBeforeCellListDropDown(ByVal sender As Object, ByVal e As CancelableCellEventArgs)
        e.Cancel = PlugInPantallaAbierta
    End Sub

#End Region

#Region " Grid BeforeEnterEditMode "

    Private Sub _grdPreferenciasBeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        If Me.PlugInPantallaAbierta Then
            e.Cancel = True
            Exit Sub
        End If

        If Me._grdPreferencias.ActiveCell Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        If Me._grdPreferencias.ActiveCell.Column.Key = COL_Configuracion Then
            e.Cancel = True
            Exit Sub
        End If

        If Me._grdPreferencias.ActiveCell.Column.Key = COL_Valor Then

            Select Case CInt(Me._grdPreferencias.ActiveCell.Row.Tag)

                Case enConfiguracion.Nada, enConfiguracion.Iniciales, enConfiguracion.Nombre, enConfiguracion.Email
                    e.Cancel = True
                    Exit Sub

                Case Else
                    e.Cancel = PlugInPantallaAbierta

            End Select

        End If

    End Sub

#End Region

#Region " Grid CellChange "

    ''' <summary>
    ''' Se ejecuta cuando el usuario selecciona un ítem dentro de cualquer liste de la grilla
    ''' Preferencias.
    ''' </summary>
    ''' <param name="sender">Quien llama a éste ítem.</param>
    ''' <param name="e">Argumentos relacionados con el evento.</param>
    Private Sub _gridCellChange(ByVal sender As Object, ByVal e As CellEventArgs)

        Dim strValueToCompare As String

        'Para simplificar el método....
        strValueToCompare = String.Empty

        'Idioma
        'Altura de las filas en las listas.
        'Tamaño de la fuente
        'Color para saldos negativos
        'Color para días no laborables
        'Símbolo decimal
        'Símbolo para millares
        'Máscara para la presentación de números
        'Preferencias\Moneda\Símbolo

        'Dependiendo de la fila en la cual se realizó el cambio es la configuración O mantenimiento que se ejecuta
        Select Case CType(Me._grdPreferencias.ActiveCell.Row.Tag, enConfiguracion)
            Case enConfiguracion.Idioma
                ' The language row reads the editor value, which is the language key, rather than
                ' a list index.
                Call ManejarCambiarIdioma(CStr(e.Cell.Editor.Value))
            Case enConfiguracion.AlturaDeLasFilasEnLasListas
                ' SelectedItemIndex picks the chosen item and GetValue returns its DataValue. That
                ' is the enum, colour integer, Boolean, count, symbol or format number the list
                ' was built with.
                Call ManejarCambiarAlturaDeLasFilasEnLasListas(CType(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex), enAlturaDeLaFila))

            Case enConfiguracion.TamanoDeLaFuente
                Call ManejarCambiarTamanoDeLaFuente(CType(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex), enTamanoDeLaFuente))

            Case enConfiguracion.ColorParaRemanentesNegativos
                Call ManejarCambiarColorParaRemanentesNegativos(CInt(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex)))

            Case enConfiguracion.ColorParaLosDiasNoLaborables
                Call ManejarCambiarColorParaLosDiasNoLaborables(CInt(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex)))

            Case enConfiguracion.PresentarSimboloMoneda
                Call ManejarCambiarPresentarSimboloMoneda(CBool(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex)))

            Case enConfiguracion.NroDeDecimales
                Call ManejarCambiarNroDecimales(CInt(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex)))

            Case enConfiguracion.SimboloDecimal
                strValueToCompare = CStr(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex))

                ' The decimal and thousands symbols must differ. Choosing the current thousands
                ' symbol as the decimal symbol is refused and the cell reverts to the stored
                ' decimal symbol. Example: thousands "," and decimal "."; picking "," leaves "."
                ' and nothing is saved.
                If strValueToCompare <> SistemaPreferencias.UsuarioConectado.SimboloMillares Then
                    Call ManejarCambiarSimboloDecimal(CStr(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex)))
                Else
                    e.Cell.Value = SistemaPreferencias.UsuarioConectado.SimboloDecimal
                End If

            Case enConfiguracion.SimboloMillares
                strValueToCompare = CStr(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex))

                ' The same rule applies the other way round: a thousands symbol equal to the
                ' current decimal symbol is refused, and the cell reverts to the stored thousands
                ' symbol.
                If strValueToCompare <> SistemaPreferencias.UsuarioConectado.SimboloDecimal Then
                    Call ManejarCambiarSimboloMillares(CStr(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex)))
                Else
                    e.Cell.Value = SistemaPreferencias.UsuarioConectado.SimboloMillares
                End If

            Case enConfiguracion.Mascara
                Call ManejarCambiarMascara(CInt(e.Cell.ValueList.GetValue(e.Cell.ValueList.SelectedItemIndex)))

        End Select

    End Sub

#Region " Managment Grilla Cambia - Actalización, no hace falta actualizar el control se actualiza porque se agrega un CDS "

    ''' <summary>
    ''' The culture is switched first; then the language is written to the user entity and saved. A
    ''' failed save shows the error and returns, and the Finally still restores the cursor. On
    ''' success the shared user is reloaded, texts are re-applied, and the language and
    ''' user-modified messages are sent in that order.
    ''' </summary>
    Private Sub ManejarCambiarIdioma(ByVal strNuevoIdioma As String)

        Dim strMsjError As String = String.Empty
        Dim usuario As UsuarioConectado = Nothing

        'Tomo el usuario conectado.
        usuario = SistemaPreferencias.UsuarioConectado

        Try

            'Configuro el cursor del Form.
            Me.Cursor = Cursors.WaitCursor

            'Llevo el idioma como para ver cuales son los Dlg Busqueda habilitados.
            Call SoporteDeIdiomas.LlevarActualInfoCultura(strNuevoIdioma)

            'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

            Try
                'Edito el usuario.
                usuario.Usuario.IdiomaUsuario = strNuevoIdioma
                Call SoporteUsuarios.EditarUsuario(usuario.Usuario)
            Catch exSql As Exception
                'Muestro un Msj avisando del error.
                strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
                Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")
                Exit Sub
            End Try

            'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
            SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

            'Necesito volver a llevar el texto, ya que al volver a llevar la grilla
            'se perdieron los Tag de las opciones (defino los tag en el método Textos().
            Call Me.LlevarTexto()

            'Envio CDS.
            Call _CDSEnviar(enCDS.IdiomaActualCDS, Nothing, False)

            'Informo que el usuario conectado fue modificado.
            Call _CDSEnviar(enCDS.UsuarioConectadoModificadoCDS, Nothing, False)

        Finally
            'Vuelvo el cursor a su estado por default.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Saves the row height as its enum's integer value written as text. If the save fails, the
    ''' error is shown and the grid is reloaded from the in-memory preferences so the cell shows the
    ''' stored value again; a failure during that reload is ignored. On success the user is
    ''' reloaded, the Infragistics grid sizes are recomputed from row height and font size, this
    ''' grid is restyled, and the other modules are told.
    ''' </summary>
    Private Sub ManejarCambiarAlturaDeLasFilasEnLasListas(ByVal alturaDeLaFila As enAlturaDeLaFila)

        Dim strMsjError As String = String.Empty

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.HeightListInPreferences, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, Convert.ToString(CInt(alturaDeLaFila)), Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Actualizo las propiedades del schema de infragistics.
        SchemaFuente.LlevarTamanosGrid(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, SistemaPreferencias.UsuarioConectado.TamanoDeLaFuente)

        'Llevo al estilo al grid.
        Call Me.LlevarEstiloTexto()

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionVisualCDS, Nothing, False)

    End Sub

    ''' <summary>
    ''' Follows the same sequence as the row height, under FontSizeInPreferences. Both settings feed
    ''' LlevarTamanosGrid, so either change recomputes both sizes.
    ''' </summary>
    Private Sub ManejarCambiarTamanoDeLaFuente(ByVal tamanoDeLaFuente As enTamanoDeLaFuente)

        Dim strMsjError As String = String.Empty

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.FontSizeInPreferences, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, Convert.ToString(CInt(tamanoDeLaFuente)), Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Actualizo las propiedades del schema de infragistics.
        SchemaFuente.LlevarTamanosGrid(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, SistemaPreferencias.UsuarioConectado.TamanoDeLaFuente)

        'Llevo al estilo al grid.
        Call Me.LlevarEstiloTexto()

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionVisualCDS, Nothing, False)

    End Sub

    ''' <summary>
    ''' Saves the colour integer as text (red becomes "16711680") and sends only the
    ''' negative-remainder colour message. This grid needs no restyle.
    ''' </summary>
    Private Sub ManejarCambiarColorParaRemanentesNegativos(ByVal iNuevoColorParaRemanentesNegativos As Integer)

        Dim strMsjError As String = String.Empty

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.ColorForNegativeRemanents, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iNuevoColorParaRemanentesNegativos.ToString, Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionVisualColorRNegativosCDS, Nothing, False)

    End Sub

    ''' <summary>
    ''' Does the same for the non-working-day colour, announced through its own message.
    ''' </summary>
    Private Sub ManejarCambiarColorParaLosDiasNoLaborables(ByVal iNuevoColorParaRemanentesNegativos As Integer)

        Dim strMsjError As String = String.Empty

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.ColorForNonWorkingDay, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iNuevoColorParaRemanentesNegativos.ToString, Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionVisualColorDNoLaborablesCDS, Nothing, False)

    End Sub

    ''' <summary>
    ''' The flag is stored as "1" or "0". After a successful save the format row's list is rebuilt,
    ''' because its samples are formatted with this flag, and then the currency message is sent.
    ''' </summary>
    Private Sub ManejarCambiarPresentarSimboloMoneda(ByVal bNuevoPresentarSimboloMoneda As Boolean)


        Dim strMsjError As String = String.Empty
        Dim drWork As UltraGridRow = Nothing

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.PresentMoneySymbol, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, IIf(bNuevoPresentarSimboloMoneda, "1", "0").ToString, Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Busco el item al cual se le debe actualizar el ValueList.
        For Each drWork In Me._grdPreferencias.Rows

            ' Only the format row is rebuilt, and the loop stops at the first match.
            If CInt(drWork.Tag) = enConfiguracion.Mascara Then
                'Después de cambiar los datos obtengo la mascara y llevo el texto.
                Call Me.HandleIntializarGridCellMascaraPreferencias(drWork.Index)

                Exit For

            End If

        Next

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionMonedaCDS, Nothing, False)

    End Sub

    ''' <summary>
    ''' Saves the decimal symbol, rebuilds the format samples with it and sends the currency
    ''' message. The caller has already checked that it differs from the thousands symbol.
    ''' </summary>
    Private Sub ManejarCambiarSimboloDecimal(ByVal strNuevoSimboloDecimal As String)

        Dim strMsjError As String = String.Empty
        Dim drWork As UltraGridRow = Nothing

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.DecimalSymbol, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, strNuevoSimboloDecimal, Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Busco el item al cual se le debe actualizar el ValueList.
        For Each drWork In Me._grdPreferencias.Rows

            If CInt(drWork.Tag) = enConfiguracion.Mascara Then
                'Después de cambiar los datos obtengo la mascara y llevo el texto.
                Call Me.HandleIntializarGridCellMascaraPreferencias(drWork.Index)

                Exit For

            End If

        Next

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionMonedaCDS, Nothing, False)
    End Sub

    ''' <summary>
    ''' The decimal count (0 to 10) is stored as text, and the format samples are rebuilt with the
    ''' new count.
    ''' </summary>
    Private Sub ManejarCambiarNroDecimales(ByVal iNuevoNroDecimales As Integer)

        Dim strMsjError As String = String.Empty
        Dim drWork As UltraGridRow = Nothing

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.NrOfDecimals, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iNuevoNroDecimales.ToString, Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Busco el item al cual se le debe actualizar el ValueList.
        For Each drWork In Me._grdPreferencias.Rows

            If CInt(drWork.Tag) = enConfiguracion.Mascara Then
                'Después de cambiar los datos obtengo la mascara y llevo el texto.
                Call Me.HandleIntializarGridCellMascaraPreferencias(drWork.Index)

                Exit For

            End If

        Next

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionMonedaCDS, Nothing, False)

    End Sub

    ''' <summary>
    ''' The thousands symbol follows the same sequence; the caller has already checked that it
    ''' differs from the decimal symbol.
    ''' </summary>
    Private Sub ManejarCambiarSimboloMillares(ByVal strNuevoSimboloMillares As String)

        Dim strMsjError As String = String.Empty
        Dim drWork As UltraGridRow = Nothing

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.ThousandSymbol, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, strNuevoSimboloMillares, Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Busco el item al cual se le debe actualizar el ValueList.
        For Each drWork In Me._grdPreferencias.Rows

            If CInt(drWork.Tag) = enConfiguracion.Mascara Then
                'Después de cambiar los datos obtengo la mascara y llevo el texto.
                Call Me.HandleIntializarGridCellMascaraPreferencias(drWork.Index)

                Exit For

            End If

        Next

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionMonedaCDS, Nothing, False)

    End Sub

    ''' <summary>
    ''' The format number is saved. The samples do not depend on which format is chosen, so the list
    ''' is not rebuilt here.
    ''' </summary>
    Private Sub ManejarCambiarMascara(ByVal iNuevoMascara As Integer)

        Dim strMsjError As String = String.Empty

        'Acá no uso SBO porque estoy solucionando el tema de actualizar las preferencias y sin esto no se actualizan los datos como es debido.

        Try
            'Edito el usuario.
            Call SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.NrFormat, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iNuevoMascara.ToString, Nothing)
        Catch exSql As Exception
            'Muestro un Msj avisando del error.
            strMsjError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exSql)
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Ok, "", "", "")

            'Reseteo la informacion en el grid porque no se pudieron grabar como es debido.
            Try
                Call ActualizarDataDelGridPreferencias(True)
            Catch

            End Try

            Exit Sub

        End Try

        'Todo ok actualizo los datos del usuario en el SistemaPreferencias.
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(SistemaPreferencias.UsuarioConectado.Usuario)

        'Envio CDS.
        Call Me._CDSEnviar(enCDS.PresentacionMonedaCDS, Nothing, False)

    End Sub

#End Region

#End Region

#Region " Grid InicializarGridColumnasPreferencias "

    ''' <summary>
    ''' Binds an empty UltraDataSource with two columns. The label column is typed String and the
    ''' value column Object, because values are strings, integers, enums and Booleans. IsLoading
    ''' stays True throughout so tool updates are skipped.
    ''' </summary>
    Private Sub InicializarGridColumnasPreferencias()

        Dim bdWork As UltraGridBand = Me._grdPreferencias.DisplayLayout.Bands(0)
        Dim undsWork As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing
        Dim udColumna As UltraGridColumn = Nothing

        Me.IsLoading = True

        'Por un lema de rendimiento trabajo el grid con un DataSource.
        undsWork = New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        ' The source is bound before BeginInit, and the columns are added inside the Begin/EndInit
        ' pairs, which must stay balanced.
        Me._grdPreferencias.DataSource = undsWork

        CType(Me._grdPreferencias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(undsWork, System.ComponentModel.ISupportInitialize).BeginInit()

        'Creo las columnas Código y Descripción.
        undsWork.Band.Columns.Add(COL_Configuracion, GetType(String))
        undsWork.Band.Columns.Add(COL_Valor, GetType(Object))

#Region " Col Configuración " 'Valor

        udColumna = New UltraGridColumn(COL_Configuracion)
        udColumna.Header.VisiblePosition = 0
        udColumna.Header.Appearance.TextHAlign = HAlign.Left
        udColumna.CellAppearance.TextHAlign = HAlign.Left

        'Que por más que se ponga true no es seleccionable
        udColumna.CellClickAction = CellClickAction.EditAndSelectText

        'Dimesiones
        udColumna.Width = 170
        udColumna.MinWidth = 20

        'Agrego la columna al grid.
        Call bdWork.Columns.AddRange(New Object() {udColumna})

        'Llevo a cabo determinadas acciones sólo cuando estoy comparando por la columna de la Entidad.
        Me._grdPreferencias.DisplayLayout.Bands(0).ScrollTipField = udColumna.Key

#End Region

#Region " Col Valor " 'Valor

        udColumna = New UltraGridColumn(COL_Valor)
        udColumna.Header.VisiblePosition = 1
        udColumna.Header.Appearance.TextHAlign = HAlign.Left
        udColumna.CellAppearance.TextHAlign = HAlign.Left

        'Que por más que se ponga true no es seleccionable
        udColumna.CellClickAction = CellClickAction.EditAndSelectText

        'Dimesiones
        udColumna.Width = 170
        udColumna.MinWidth = 20

        'Agrego la columna al grid.
        Call bdWork.Columns.AddRange(New Object() {udColumna})

#End Region

        CType(undsWork, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._grdPreferencias, System.ComponentModel.ISupportInitialize).EndInit()

        Me.IsLoading = False

    End Sub

#End Region

#Region " Grid ActualizarDataDelGridPreferencias "

    ''' <summary>
    ''' Rebuilds all thirteen rows from SistemaPreferencias, in the order of enConfiguracion. Each
    ''' row gets its Tag right after it is added, and LlevarTexto, LlevarEstiloTexto and CellChange
    ''' find rows only through that Tag. With True, the row whose Tag matches the previously active
    ''' row is activated again; with False, or when no row was active, the first row is.
    ''' </summary>
    Private Sub ActualizarDataDelGridPreferencias(ByVal bEvitarReseleccionarActivo As Boolean)

        Dim enConfigActiva As enConfiguracion = enConfiguracion.Nada
        Dim drRowActivo As UltraGridRow = Nothing
        Dim drRowAAgregar As UltraGridRow = Nothing
        ' One two-element array serves every row: index 0 holds the label and index 1 the value.
        Dim drWork As Object() = New Object(1) {}
        Dim uddrAIngresar As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
        Dim EsDtWork As EmpresaSeleccionada = Nothing
        Dim EmpresaDtWork As EmpresaEntity = Nothing
        Dim DtUsuarioConectado As UsuarioConectado = Nothing
        Dim miUsuario As UsuarioEntity = Nothing

        Me.IsLoading = True

        'Agarro el valor activo del grid, con esto sabré cual es el valor que tengo que seleccionar después de volver a cargar la información.
        If bEvitarReseleccionarActivo AndAlso Me._grdPreferencias.ActiveRow IsNot Nothing Then
            ' The Tag is read before the rows are cleared, since the old row objects are gone
            ' afterwards.
            enConfigActiva = CType(Me._grdPreferencias.ActiveRow.Tag, enConfiguracion)
        End If

        'Obtengo los datos de las entidades involucradas.
        EsDtWork = SistemaPreferencias.EmpresaSeleccionada
        EmpresaDtWork = SistemaPreferencias.EmpresaSeleccionada.Empresa
        DtUsuarioConectado = SistemaPreferencias.UsuarioConectado
        miUsuario = SistemaPreferencias.UsuarioConectado.Usuario

        Call Me._grdPreferencias.BeginUpdate()

        'Vacío el grid.
        CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con Iniciales
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(12033)
        drWork(1) = DtUsuarioConectado.Usuario.InicialesUsuario

        'Agrego el row que contiene la columna de cobertura.
        CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.Iniciales

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.Iniciales Then drRowActivo = drRowAAgregar


        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con Nombre
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(12015)
        drWork(1) = DtUsuarioConectado.Usuario.NombreUsuario

        'Agrego el row que contiene la columna de cobertura.
        CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.Nombre

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.Nombre Then drRowActivo = drRowAAgregar


        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con Email
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(12034)

        ' An empty or whitespace-only e-mail is shown as "-".
        If DtUsuarioConectado.Usuario.EmailUsuario.Trim.Length > 0 Then
            drWork(1) = DtUsuarioConectado.Usuario.EmailUsuario
        Else
            drWork(1) = "-"
        End If

        'Agrego el row que contiene la columna de cobertura.
        CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.Email

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.Email Then drRowActivo = drRowAAgregar


        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con Idioma
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(12013)
        ' The cell holds the language key; the value list set up for this row maps each key to its
        ' native name.
        drWork(1) = DtUsuarioConectado.Usuario.IdiomaUsuario

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellIdiomasPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.Idioma

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.Idioma Then drRowActivo = drRowAAgregar


        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con AlturaDeLasFilasEnLasListas
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50400)
        ' The stored row-height enum is the cell value, and the drop-down list shows its
        ' translated label.
        drWork(1) = DtUsuarioConectado.AlturaDeLaFila

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellAlturaDeLasFilasEnLasListasPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.AlturaDeLasFilasEnLasListas

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.AlturaDeLasFilasEnLasListas Then drRowActivo = drRowAAgregar


        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con TamanoDeLaFuente
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50408)
        drWork(1) = DtUsuarioConectado.TamanoDeLaFuente

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellTamanoDeLaFuentePreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.TamanoDeLaFuente

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.TamanoDeLaFuente Then drRowActivo = drRowAAgregar

        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con ColorParaRemanentesNegativos
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50401)
        ' The colour integer is the cell value and is shown through the colour list's DataValues.
        drWork(1) = DtUsuarioConectado.ColorParaRemanentesNegativosRGB

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellColorPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.ColorParaRemanentesNegativos

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.ColorParaRemanentesNegativos Then drRowActivo = drRowAAgregar

        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con ColorParaLosDiasNoLaborables
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50402)
        drWork(1) = DtUsuarioConectado.ColorParaLosDiasNoLaborablesRGB

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellColorPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.ColorParaLosDiasNoLaborables

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.ColorParaLosDiasNoLaborables Then drRowActivo = drRowAAgregar

        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con SimboloDecimal
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50404)
        drWork(1) = DtUsuarioConectado.SimboloDecimal

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellSimboloDecimalesPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.SimboloDecimal

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.SimboloDecimal Then drRowActivo = drRowAAgregar

        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con NroDecimales
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50405)
        drWork(1) = DtUsuarioConectado.NroDecimales

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellNroDecimalesPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.NroDeDecimales

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.NroDeDecimales Then drRowActivo = drRowAAgregar

        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con SimboloMillares
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50406)
        drWork(1) = DtUsuarioConectado.SimboloMillares

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellSimboloMiliaresPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.SimboloMillares

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.SimboloMillares Then drRowActivo = drRowAAgregar

        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con Mascara
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50407)
        drWork(1) = DtUsuarioConectado.Mascara

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellMascaraPreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.Mascara

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.Mascara Then drRowActivo = drRowAAgregar


        'Cargo el drWork con los datos para agregar una nueva fila al grid que se correspondan con PresentarSimboloMoneda
        'Cargo los datos en las dos columnas de la grilla.
        drWork(0) = SoporteDeIdiomas.TomarTexto(50403)
        drWork(1) = DtUsuarioConectado.PresentarMoneda

        'Agrego el row que contiene la columna de cobertura.
        uddrAIngresar = CType(Me._grdPreferencias.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(drWork)

        'Prepara la celda para contener un ValueList y la pinta como ComboBox.
        Call Me.HandleIntializarGridCellTrueFalsePreferencias(uddrAIngresar.Index)

        'Obtengo el row recién creado.
        drRowAAgregar = Me._grdPreferencias.Rows(Me._grdPreferencias.Rows.Count - 1)

        'Le asigno la configuración.  Lo utilizo para preferencias.
        drRowAAgregar.Tag = enConfiguracion.PresentarSimboloMoneda

        'Chequeo si es la configuración activa.  Si lo es, lo seteo como el row activo.
        If enConfigActiva = enConfiguracion.PresentarSimboloMoneda Then drRowActivo = drRowAAgregar

        ' EndUpdate runs before the sort and the activation, so both act on the finished rows.
        Call Me._grdPreferencias.EndUpdate()

        'Hago que el grid se muestre ordenado de la misma manera que estaba
        If Me._grdPreferencias.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' Setting the indicator to None and back makes the existing sort apply to the freshly
            ' added rows.
            Dim ug As UltraGridColumn = Me._grdPreferencias.DisplayLayout.Bands(0).SortedColumns(0)
            Dim gridSortIndicator As SortIndicator = Me._grdPreferencias.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            ug.SortIndicator = SortIndicator.None
            ug.SortIndicator = gridSortIndicator
        End If

        ' The label cell is activated here, but BeforeCellActivate moves activation to the value
        ' cell of the same row.
        If drRowActivo IsNot Nothing Then
            'Selecciono el Row
            drRowActivo.Cells(COL_Configuracion).Activate()
        Else
            'Selecciono el Row
            If Me._grdPreferencias.Rows.Count > 0 Then
                Me._grdPreferencias.Rows(0).Cells(COL_Configuracion).Activate()
            End If
        End If

        ' IsLoading is cleared before the tool update, because that update returns early while
        ' loading.
        Me.IsLoading = False
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Offers the row heights Alto, Medio and Bajo. Each item's Tag keeps its text id (50600 to
    ''' 50602) so LlevarTexto can retranslate it. The drop-down button is never drawn.
    ''' </summary>
    Private Sub HandleIntializarGridCellAlturaDeLasFilasEnLasListasPreferencias(ByVal iRowIndex As Integer)

        Dim vliItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)
        VL.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never
        vliItem = VL.ValueListItems.Add(enAlturaDeLaFila.Alto, SoporteDeIdiomas.TomarTexto(50600))
        vliItem.Tag = 50600
        vliItem = VL.ValueListItems.Add(enAlturaDeLaFila.Medio, SoporteDeIdiomas.TomarTexto(50601))
        vliItem.Tag = 50601
        vliItem = VL.ValueListItems.Add(enAlturaDeLaFila.Bajo, SoporteDeIdiomas.TomarTexto(50602))
        vliItem.Tag = 50602

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    ''' <summary>
    ''' Uses the same three text ids as the row-height list, so both lists show the same labels
    ''' while this one stores enTamanoDeLaFuente values.
    ''' </summary>
    Private Sub HandleIntializarGridCellTamanoDeLaFuentePreferencias(ByVal iRowIndex As Integer)

        Dim vliItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)
        VL.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never
        vliItem = VL.ValueListItems.Add(enTamanoDeLaFuente.Grande, SoporteDeIdiomas.TomarTexto(50600))
        vliItem.Tag = 50600
        vliItem = VL.ValueListItems.Add(enTamanoDeLaFuente.Medio, SoporteDeIdiomas.TomarTexto(50601))
        vliItem.Tag = 50601
        vliItem = VL.ValueListItems.Add(enTamanoDeLaFuente.Pequena, SoporteDeIdiomas.TomarTexto(50602))
        vliItem.Tag = 50602

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    ''' <summary>
    ''' Each item's Tag holds the text id of its Boolean label, so LlevarTexto can retranslate it.
    ''' </summary>
    Private Sub HandleIntializarGridCellTrueFalsePreferencias(ByVal iRowIndex As Integer)

        Dim vliItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)
        VL.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never

        'True
        vliItem = VL.ValueListItems.Add(True, AyudaGeneral.ObtenerBooleanComoString(True))
        vliItem.Tag = AyudaGeneral.ObtenerBooleanComoIdiomaID(True)

        'False
        vliItem = VL.ValueListItems.Add(False, AyudaGeneral.ObtenerBooleanComoString(False))
        vliItem.Tag = AyudaGeneral.ObtenerBooleanComoIdiomaID(False)

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    Private Sub HandleIntializarGridCellNroDecimalesPreferencias(ByVal iRowIndex As Integer)

        Dim vliItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing
        Dim i As Integer = -1

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)
        VL.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never
        ' Builds eleven items, 0 through 10. Value and text are the same number and carry no Tag.
        For i = 0 To 10
            vliItem = VL.ValueListItems.Add(i, i.ToString)
        Next

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    ''' <summary>
    ''' Only "." and "," are offered for the decimal symbol; the thousands list offers these plus
    ''' ":", ";", "-" and "_".
    ''' </summary>
    Private Sub HandleIntializarGridCellSimboloDecimalesPreferencias(ByVal iRowIndex As Integer)

        Dim vliItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing
        Dim i As Integer = -1

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)

        'Cambio el apariencia de la celda en edición, ya que esta me parece fea.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Appearance.FontData.Bold = DefaultableBoolean.True

        VL.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never
        vliItem = VL.ValueListItems.Add(".", ".")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True
        vliItem = VL.ValueListItems.Add(",", ",")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    Private Sub HandleIntializarGridCellSimboloMiliaresPreferencias(ByVal iRowIndex As Integer)

        Dim vliItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing
        Dim i As Integer = -1

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)

        'Cambio el apariencia de la celda en edición, ya que esta me parece fea.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Appearance.FontData.Bold = DefaultableBoolean.True

        VL.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never
        vliItem = VL.ValueListItems.Add(".", ".")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True
        vliItem = VL.ValueListItems.Add(",", ",")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True
        vliItem = VL.ValueListItems.Add(":", ":")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True
        vliItem = VL.ValueListItems.Add(";", ";")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True
        vliItem = VL.ValueListItems.Add("-", "-")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True
        vliItem = VL.ValueListItems.Add("_", "_")
        vliItem.Appearance.FontData.Bold = DefaultableBoolean.True

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    Private Sub HandleIntializarGridCellMascaraPreferencias(ByVal iRowIndex As Integer)

        Dim vliItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing
        Dim i As Integer = -1

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)
        VL.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never
        ' Values 0, 2 and 3 match the cases in LlevarMascara. The texts are computed from the
        ' user's settings when the list is built, so every setting that feeds them must rebuild
        ' this list.
        vliItem = VL.ValueListItems.Add(0, Me.LlevarMascara(0))
        vliItem = VL.ValueListItems.Add(2, Me.LlevarMascara(2))
        vliItem = VL.ValueListItems.Add(3, Me.LlevarMascara(3))

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    ''' <summary>
    ''' Builds five colours shown as pictures only. DataValue is the packed RGB integer that gets
    ''' saved, and Tag is the text id LlevarTexto uses.
    ''' </summary>
    Private Sub HandleIntializarGridCellColorPreferencias(ByVal iRowIndex As Integer)

        Dim viItem As ValueListItem = Nothing
        Dim VL As ValueList = Nothing
        Dim EC As EditorWithCombo = Nothing

        'Defino el objeto que me ayudará a introducir valores directamente con el teclado.
        VL = New ValueList()
        EC = New EditorWithCombo()

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)
        VL.DisplayStyle = ValueListDisplayStyle.Picture
        EC.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        EC.ButtonDisplayStyle = ButtonDisplayStyle.Never

        'Azul
        viItem = New ValueListItem
        ' The Integer overload of Color.FromArgb reads the value as 0xAARRGGBB, so 255 gives alpha
        ' 0 and blue 255. The zero alpha does no harm, because DrawColorImage reads only R, G and
        ' B and builds opaque colours from them.
        viItem.Appearance.Image = Me.DrawColorImage(Color.FromArgb(255))
        ' DataValue is the same integer passed to FromArgb. CellChange hands it on with CInt and
        ' it is saved as text, so the swatch and the stored value must stay in step.
        viItem.DataValue = 255
        viItem.Appearance.ImageAlpha = Alpha.Transparent
        viItem.DisplayText = SoporteDeIdiomas.TomarTexto(17800)
        viItem.Tag = 17800
        VL.ValueListItems.Add(viItem)

        'Rojo
        viItem = New ValueListItem
        ' 16711680 is 0xFF0000, so only red is set (R=255). The swatch gets border (130,0,0),
        ' light end (255,60,60) and dark end (195,0,0).
        viItem.Appearance.Image = Me.DrawColorImage(Color.FromArgb(16711680))
        viItem.DataValue = 16711680
        viItem.Appearance.ImageAlpha = Alpha.Transparent
        viItem.DisplayText = SoporteDeIdiomas.TomarTexto(17801)
        viItem.Tag = 17801
        VL.ValueListItems.Add(viItem)

        'Verde
        viItem = New ValueListItem
        ' 49152 is 0xC000, so only green is set, at 192. The swatch gets border (0,67,0), light
        ' end (60,252,60) and dark end (0,132,0).
        viItem.Appearance.Image = Me.DrawColorImage(Color.FromArgb(49152))
        viItem.DataValue = 49152
        viItem.Appearance.ImageAlpha = Alpha.Transparent
        viItem.DisplayText = SoporteDeIdiomas.TomarTexto(17802)
        viItem.Tag = 17802
        VL.ValueListItems.Add(viItem)

        'Amarillo
        viItem = New ValueListItem
        ' 16776960 is 0xFFFF00, so red and green are 255 and blue is 0.
        viItem.Appearance.Image = Me.DrawColorImage(Color.FromArgb(16776960))
        viItem.DataValue = 16776960
        viItem.Appearance.ImageAlpha = Alpha.Transparent
        viItem.DisplayText = SoporteDeIdiomas.TomarTexto(17803)
        viItem.Tag = 17803
        VL.ValueListItems.Add(viItem)

        'Negro
        viItem = New ValueListItem
        ' Zero gives R=G=B=0. Every downward step below clamps to 0, so the border and the dark
        ' end are black and only the light end (60,60,60) differs.
        viItem.Appearance.Image = Me.DrawColorImage(Color.FromArgb(0))
        viItem.DataValue = 0
        viItem.Appearance.ImageAlpha = Alpha.Transparent
        viItem.DisplayText = SoporteDeIdiomas.TomarTexto(17804)
        viItem.Tag = 17804
        VL.ValueListItems.Add(viItem)

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = VL
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = EC

    End Sub

    ''' <summary>
    ''' The setup is per cell, so only this row's value cell becomes a drop-down list.
    ''' IgnoreRowColActivation makes the cell's AllowEdit apply whatever the row or column
    ''' activation is.
    ''' </summary>
    Private Sub HandleSetupRowAndCellToComboBoxPreferencias(ByVal iRowIndex As Integer)

        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Style = ColumnStyle.DropDownList
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).CellDisplayStyle = CellDisplayStyle.FormattedText
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Activation = Activation.AllowEdit
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).IgnoreRowColActivation = True

    End Sub

    ''' <summary>
    ''' Items are keyed by language key with the native name as text and carry no Tag, so
    ''' LlevarTexto leaves them unchanged after a language switch.
    ''' </summary>
    Private Sub HandleIntializarGridCellIdiomasPreferencias(ByVal iRowIndex As Integer)

        Dim vlLista As New ValueList
        Dim ecEditor As New EditorWithCombo
        Dim idWork As IdiomaInfo = Nothing

        'Define la columna y la fila como combobox.
        Call Me.HandleSetupRowAndCellToComboBoxPreferencias(iRowIndex)

        vlLista.DisplayStyle = ValueListDisplayStyle.DisplayTextAndPicture

        'Por cada idioma posible
        For Each idWork In SoporteDeIdiomas.TomarIdiomasDisponibles

            'Agrego el item a la lista de valores
            'Con el key del idioma y el nombre como debe ser mostrado
            vlLista.ValueListItems.Add(idWork.KeyIdioma, idWork.NombreNativoDeIdioma)

        Next

        ecEditor.ButtonAlignment = Infragistics.Win.ButtonAlignment.Right
        ecEditor.ButtonDisplayStyle = ButtonDisplayStyle.Never

        'Agrega el ValueList al grid.
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).ValueList = vlLista
        Me._grdPreferencias.Rows(iRowIndex).Cells(COL_Valor).Editor = ecEditor

    End Sub

    ''' <summary>
    ''' Draws a 39x29 swatch for a colour list item: a rounded rectangle with a vertical gradient
    ''' from a lighter to a darker version of the base colour, plus a darker border. Every channel
    ''' is clamped to 0..255. Example for blue (0,0,255): border (0,0,130), light end (60,60,255),
    ''' dark end (0,0,195).
    ''' </summary>
    Private Function DrawColorImage(ByVal clrBase As Color) As Bitmap

        Dim btmColorImage As New Bitmap(39, 29)
        Dim gfxWork As Graphics = Graphics.FromImage(btmColorImage)
        Dim rcd As New RoundedCornersDrawing
        Dim clrColor1 As New Color
        Dim clrColor2 As New Color
        Dim clrbordercolor As New Color
        Dim ideltagradiente As Integer = 125
        Dim ideltaborde As Integer = 60
        Dim ic1r As Integer = -1
        Dim ic1g As Integer = -1
        Dim ic1b As Integer = -1

        'Claculo del color de gradiente
        If clrBase.R - ideltagradiente < 0 Then
            ic1r = 0
        Else
            ic1r = clrBase.R - ideltagradiente
        End If

        If clrBase.G - ideltagradiente < 0 Then
            ic1g = 0
        Else
            ic1g = clrBase.G - ideltagradiente
        End If

        If clrBase.B - ideltagradiente < 0 Then
            ic1b = 0
        Else
            ic1b = clrBase.B - ideltagradiente
        End If
        clrbordercolor = Color.FromArgb(ic1r, ic1g, ic1b)

        'Color1 mas claro
        If clrBase.R + ideltaborde > 255 Then
            ic1r = 255
        Else
            ic1r = clrBase.R + ideltaborde
        End If

        If clrBase.G + ideltaborde > 255 Then
            ic1g = 255
        Else
            ic1g = clrBase.G + ideltaborde
        End If

        If clrBase.B + ideltaborde > 255 Then
            ic1b = 255
        Else
            ic1b = clrBase.B + ideltaborde
        End If
        clrColor1 = Color.FromArgb(ic1r, ic1g, ic1b)

        'Color 2 más oscuro
        If clrBase.R - ideltaborde < 0 Then
            ic1r = 0
        Else
            ic1r = clrBase.R - ideltaborde
        End If

        If clrBase.G - ideltaborde < 0 Then
            ic1g = 0
        Else
            ic1g = clrBase.G - ideltaborde
        End If

        If clrBase.B - ideltaborde < 0 Then
            ic1b = 0
        Else
            ic1b = clrBase.B - ideltaborde
        End If
        clrColor2 = Color.FromArgb(ic1r, ic1g, ic1b)

        'Se dibuja
        gfxWork.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        'Dibujo el RunDown
        rcd.DrawRectangle(gfxWork, New Rectangle(2, 6, 35, 17), clrColor1, clrColor2, Drawing2D.LinearGradientMode.Vertical, clrbordercolor, 1, 7)
        Call gfxWork.Dispose()

        Return btmColorImage

    End Function

#End Region

#End Region

End Class

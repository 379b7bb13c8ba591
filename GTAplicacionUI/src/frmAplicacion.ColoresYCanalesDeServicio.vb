' Applies the color schema and localized texts to the main form, and routes enCDS service-channel
' codes between the form and its ribbon, timer and plug-in administrators. _CDSEnviar is the hub:
' it runs the form's own handler for the code, then forwards the same code and data to each
' administrator. Secondary screens (company change, about, backup, restore) are shown modeless,
' recorded in _frmActualPantalla with an action code, and lock the menu through a BloquedarMenu
' broadcast. When such a screen closes, _FormClosed runs the follow-up for its action, disposes it
' and unlocks the menu, except after a restore that shuts the application down.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports RalvoNia

Partial Public Class frmAplicacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every color from DorraVik.ColorYFuenteSchemaAntes and pushes it into the toolbar
    ''' manager, the explorer bar, its scrollbar and the status strip, then repaints. Large-header
    ''' border colors end as ColorBordeBasico, which matches the unfocused state kept by
    ''' _uebMainLostFocus.
    ''' </summary>
    Private Sub LlevarColores()
        ' Both styles stay Default when the schema's mode is not one of the four
        ' LinearGradientMode values handled below.
        Dim backGradientStyleLargeExplorer As Infragistics.Win.GradientStyle = Infragistics.Win.GradientStyle.Default
        Dim backGradientStyleSmallExplorer As Infragistics.Win.GradientStyle = Infragistics.Win.GradientStyle.Default

        Me.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoBasicoCapaInternal

        ' The explorer bar keeps horizontal and vertical but swaps the two diagonals, while the
        ' toolbar swaps horizontal and vertical and keeps the diagonals. For example, Horizontal
        ' gives Horizontal on the explorer bar and Vertical on the toolbar, and BackwardDiagonal
        ' gives ForwardDiagonal on the explorer bar and BackwardDiagonal on the toolbar.
        Select Case DorraVik.ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
            Case Drawing2D.LinearGradientMode.Horizontal
                backGradientStyleLargeExplorer = Infragistics.Win.GradientStyle.Horizontal
                backGradientStyleSmallExplorer = Infragistics.Win.GradientStyle.Vertical

            Case Drawing2D.LinearGradientMode.Vertical
                backGradientStyleLargeExplorer = Infragistics.Win.GradientStyle.Vertical
                backGradientStyleSmallExplorer = Infragistics.Win.GradientStyle.Horizontal

            Case Drawing2D.LinearGradientMode.BackwardDiagonal
                backGradientStyleLargeExplorer = Infragistics.Win.GradientStyle.ForwardDiagonal
                backGradientStyleSmallExplorer = Infragistics.Win.GradientStyle.BackwardDiagonal

            Case Drawing2D.LinearGradientMode.ForwardDiagonal
                backGradientStyleLargeExplorer = Infragistics.Win.GradientStyle.BackwardDiagonal
                backGradientStyleSmallExplorer = Infragistics.Win.GradientStyle.ForwardDiagonal
        End Select

        'Toolbar
        Me.utmExplorerContents.Appearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        ' The toolbar's normal, hot-track and pressed states all take the toolbar gradient style,
        ' so the three states differ only in their color pairs and borders.
        Me.utmExplorerContents.ToolbarSettings.Appearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.utmExplorerContents.ToolbarSettings.Appearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.utmExplorerContents.ToolbarSettings.Appearance.BackGradientStyle = backGradientStyleSmallExplorer
        Me.utmExplorerContents.ToolbarSettings.Appearance.BorderColor = Color.Transparent

        Me.utmExplorerContents.ToolbarSettings.HotTrackAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.utmExplorerContents.ToolbarSettings.HotTrackAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.utmExplorerContents.ToolbarSettings.HotTrackAppearance.BackGradientStyle = backGradientStyleSmallExplorer
        Me.utmExplorerContents.ToolbarSettings.HotTrackAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico

        Me.utmExplorerContents.ToolbarSettings.PressedAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.utmExplorerContents.ToolbarSettings.PressedAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.utmExplorerContents.ToolbarSettings.PressedAppearance.BackGradientStyle = backGradientStyleSmallExplorer
        Me.utmExplorerContents.ToolbarSettings.PressedAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico

        'Change the fore and back color for the expando buttons
        Me.uebMain.Appearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.Appearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        ' The outer border uses the focused color permanently, unlike the group headers, whose
        ' borders switch with focus.
        Me.uebMain.Appearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        Me.uebMain.Appearance.BackGradientStyle = backGradientStyleLargeExplorer

        'Large appearances
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderAppearance.BackGradientStyle = backGradientStyleLargeExplorer

        'Small appearances
        Me.uebMain.GroupSettings.AppearancesSmall.Appearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.GroupSettings.AppearancesSmall.Appearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.uebMain.GroupSettings.AppearancesSmall.Appearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.uebMain.GroupSettings.AppearancesSmall.Appearance.BackGradientStyle = backGradientStyleLargeExplorer


        'Large SelectedHeaderAppearanceSups
        Me.uebMain.GroupSettings.AppearancesLarge.ActiveHeaderAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.uebMain.GroupSettings.AppearancesLarge.ActiveHeaderAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.uebMain.GroupSettings.AppearancesLarge.ActiveHeaderAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.uebMain.GroupSettings.AppearancesLarge.ActiveHeaderAppearance.BackGradientStyle = backGradientStyleLargeExplorer


        ' Active and hot-tracked small groups reuse the plain panel colors with a transparent
        ' border, so in small-image mode hovering or activating a group does not change its look.
        Me.uebMain.GroupSettings.AppearancesSmall.ActiveAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.GroupSettings.AppearancesSmall.ActiveAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.uebMain.GroupSettings.AppearancesSmall.ActiveAppearance.BorderColor = Color.Transparent
        Me.uebMain.GroupSettings.AppearancesSmall.ActiveAppearance.BackGradientStyle = backGradientStyleLargeExplorer

        'Large HotTrackappearances
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderHotTrackAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderHotTrackAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderHotTrackAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderHotTrackAppearance.BackGradientStyle = backGradientStyleLargeExplorer

        Me.uebMain.GroupSettings.AppearancesSmall.HotTrackAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.GroupSettings.AppearancesSmall.HotTrackAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.uebMain.GroupSettings.AppearancesSmall.HotTrackAppearance.BorderColor = Color.Transparent
        Me.uebMain.GroupSettings.AppearancesSmall.HotTrackAppearance.BackGradientStyle = backGradientStyleLargeExplorer

        'Normal item
        Me.uebMain.ItemSettings.AppearancesSmall.Appearance.BackColor = Color.Transparent
        Me.uebMain.ItemSettings.AppearancesSmall.Appearance.BackColor2 = Color.Transparent
        Me.uebMain.ItemSettings.AppearancesSmall.Appearance.BorderColor = Color.Transparent
        Me.uebMain.ItemSettings.AppearancesSmall.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.None

        Me.uebMain.ItemSettings.AppearancesSmall.ActiveAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.uebMain.ItemSettings.AppearancesSmall.ActiveAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.uebMain.ItemSettings.AppearancesSmall.ActiveAppearance.BorderColor = Color.Transparent
        Me.uebMain.ItemSettings.AppearancesSmall.ActiveAppearance.BackGradientStyle = backGradientStyleLargeExplorer

        Me.uebMain.ItemSettings.AppearancesSmall.HotTrackAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.uebMain.ItemSettings.AppearancesSmall.HotTrackAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.uebMain.ItemSettings.AppearancesSmall.HotTrackAppearance.BorderColor = Color.Transparent
        Me.uebMain.ItemSettings.AppearancesSmall.HotTrackAppearance.BackGradientStyle = backGradientStyleLargeExplorer

        Me.uebMain.NavigationOverflowButtonAreaAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.NavigationOverflowButtonAreaAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.uebMain.NavigationOverflowButtonAreaAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        Me.uebMain.NavigationOverflowButtonAreaAppearance.BackGradientStyle = backGradientStyleLargeExplorer

        'Scrollbar

        'Make the scrollbar look more integrated
        Me.uebMain.ScrollBarLook.Appearance.BorderColor = Color.Transparent

        ' Scrollbar parts use a fixed vertical gradient that does not follow the schema's gradient
        ' mode, so the scrollbar looks the same whatever orientation is configured.
        Me.uebMain.ScrollBarLook.ButtonAppearance.BorderColor2 = Color.Transparent
        Me.uebMain.ScrollBarLook.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        Me.uebMain.ScrollBarLook.ButtonAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.uebMain.ScrollBarLook.ButtonAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.ScrollBarLook.ButtonAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.uebMain.ScrollBarLook.ButtonAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        Me.uebMain.ScrollBarLook.ThumbAppearance.BorderAlpha = Infragistics.Win.Alpha.Opaque

        Me.uebMain.ScrollBarLook.ThumbAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        Me.uebMain.ScrollBarLook.ThumbAppearance.BorderColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2

        Me.uebMain.ScrollBarLook.ThumbAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.uebMain.ScrollBarLook.ThumbAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.uebMain.ScrollBarLook.ThumbAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        Me.uebMain.ScrollBarLook.TrackAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.uebMain.ScrollBarLook.TrackAppearance.BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        Me.uebMain.ScrollBarLook.TrackAppearance.BackColor2 = DorraVik.ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        Me.uebMain.ScrollBarLook.TrackAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        ' Alpha 200 out of 255 leaves the status strip about 78 percent opaque, tinted with the
        ' RGB of ColorBordeBasicoDegrado2. The label is made transparent so this tint shows
        ' through it.
        Me.ssMain.BackColor = Color.FromArgb(200, DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasicoDegrado2)
        Me.tsslEstatusDeSistema.BackColor = Color.Transparent

        ' Forces an immediate repaint so the new appearances are visible without waiting for the
        ' next invalidation.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Refreshes every user-visible string from MitaVo.SoporteDeIdiomas, looking each one up by
    ''' numeric id. It is called on language change, on a new day and after the about screen, so it
    ''' must be safe to run repeatedly.
    ''' </summary>
    Private Sub LlevarTextos()
        Me.ctrlHeader.LlevarTexto()

        ' These customized strings apply to the explorer bar library's own quick-customize button
        ' and menu, not to a single control instance.
        Infragistics.Win.UltraWinExplorerBar.Resources.Customizer.SetCustomizedString("NavigationQuickCustomizeButton_Tooltip", MitaVo.SoporteDeIdiomas.TomarTexto(4500))
        Infragistics.Win.UltraWinExplorerBar.Resources.Customizer.SetCustomizedString("NavigationQuickCustomizeMenu_ShowMoreButtons", MitaVo.SoporteDeIdiomas.TomarTexto(4501))
        Infragistics.Win.UltraWinExplorerBar.Resources.Customizer.SetCustomizedString("NavigationQuickCustomizeMenu_ShowFewerButtons", MitaVo.SoporteDeIdiomas.TomarTexto(4502))

        ' The window title is the application title plus the version. Warning and Error append a
        ' translated suffix in parentheses, and any other ModoL value leaves the current title
        ' unchanged.
        Select Case ModoL
            Case enModoL.All
                Me.Text = My.Application.Info.Title + " - " + VersionAplicacion

            Case enModoL.Warning
                Me.Text = My.Application.Info.Title + " - " + VersionAplicacion + " (" + MitaVo.SoporteDeIdiomas.TomarTexto(76606) + ")"

            Case enModoL.Error
                Me.Text = My.Application.Info.Title + " - " + VersionAplicacion + " (" + MitaVo.SoporteDeIdiomas.TomarTexto(76604) + ")"
        End Select
        ' Copied after the Select so the ribbon caption always matches the title just built.
        Me.utmRibbon.Ribbon.Caption = Me.Text

        ' Passes eight translated strings, in this order, to the SQL Express helper, which keeps
        ' them for its own messages.
        DalvoLio.SQLExpressAyuda.LlevarTextos(MitaVo.SoporteDeIdiomas.TomarTexto(16031), _
                                     MitaVo.SoporteDeIdiomas.TomarTexto(79631), _
                                     MitaVo.SoporteDeIdiomas.TomarTexto(79602), _
                                     MitaVo.SoporteDeIdiomas.TomarTexto(79603), _
                                     MitaVo.SoporteDeIdiomas.TomarTexto(79601), _
                                     MitaVo.SoporteDeIdiomas.TomarTexto(79632), _
                                     MitaVo.SoporteDeIdiomas.TomarTexto(79633), _
                                     MitaVo.SoporteDeIdiomas.TomarTexto(79634))

    End Sub

#Region " EVENTOS "

    ''' <summary>
    ''' Toggles the header between a collapsed height of 31 and an expanded height of 85 pixels.
    ''' </summary>
    Private Sub _ctrlHeaderIsMinimizedChanged(ByVal bIsMinimized As Boolean)
        If bIsMinimized = True Then
            Me.ctrlHeader.Height = 31
        Else
            Me.ctrlHeader.Height = 85
        End If
        Me.ctrlHeader.Refresh()
    End Sub
    ''' <summary>
    ''' Minimizing switches the explorer bar to a navigation pane with large images and no expansion
    ''' indicators, and shrinks the left panel to 39 pixels. The width it had before is saved first
    ''' so that expanding can restore it.
    ''' </summary>
    Private Sub _ctrlExpTopBarIsMinimizedChanged(ByVal bIsMinimized As Boolean)
        If bIsMinimized = True Then
            Me.uebMain.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane
            Me.uebMain.GroupSettings.ShowExpansionIndicator = Infragistics.Win.DefaultableBoolean.False
            Me.uebMain.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImages
            ' Must be saved before the width changes below, or expanding would restore 39.
            _iExplorerLastKnownWidth = Me.panLeft.Width
            Me.panLeft.Width = 39
        Else
            Me.uebMain.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Toolbox
            Me.uebMain.GroupSettings.ShowExpansionIndicator = Infragistics.Win.DefaultableBoolean.True
            Me.uebMain.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.SmallImagesWithText
            Me.panLeft.Width = _iExplorerLastKnownWidth
        End If

        Me.ctrlExpTopBar.Refresh()
    End Sub

#End Region

#Region " FORMS - CLOSED "

    ''' <summary>
    ''' Shared FormClosed handler for every modeless secondary screen opened by the _CDSVis*
    ''' methods. _actualPantallaAccion selects the follow-up. Actions without a case here, such as
    ''' DDBBRespaldo, only get the dispose and unlock steps.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        Dim bResultDDBBRestauracion As Boolean = False
        ' Detaches the handler before disposing, so the disposed form keeps no reference to this
        ' main form through the delegate.
        RemoveHandler CType(_frmActualPantalla, System.Windows.Forms.Form).FormClosed, AddressOf _FormClosed

        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.CambiarEmpresa
                FormClosedRibbonCambiarEmpresa()

            Case enActualPantallaAccion.DDBBRestauracion
                bResultDDBBRestauracion = FormClosedRibbonDDBBRestauracion()

            Case enActualPantallaAccion.About
                FormClosedRibbonAbout()

        End Select
        ' The follow-up methods above read properties of the closed form, so disposal has to come
        ' after them.
        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing


        ' A restore that requested shutdown has already called Me.Close, so the menu is left
        ' locked. Every other path broadcasts BloquedarMenu with False to unlock it.
        If bResultDDBBRestauracion = False Then
            Me._CDSEnviar(enCDS.BloquedarMenu, False)
        End If

    End Sub

    ''' <summary>
    ''' The timer control stopped in _CDSVisCambiarEmpresa is restarted on both OK and other
    ''' results. On OK, the new company is stored before the period, header and ActEmpresa
    ''' broadcast, so they see the new company.
    ''' </summary>
    Private Sub FormClosedRibbonCambiarEmpresa()
        Dim frm As ElviLin.frmEmpresaSelecionandaCambiar = Nothing

        frm = CType(Me._frmActualPantalla, ElviLin.frmEmpresaSelecionandaCambiar)
        If frm.ResultadoDePantalla = ElviLin.enResultadoDePantalla.OK Then

            SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(frm.Empresa)
            Me._tiempoAdministrador.StartTiempoControl()

            ActualizarPeriod(-1)

            Me.ctrlHeader.LlevarTexto()
            Me._CDSEnviar(enCDS.ActEmpresa)

        Else
            Me._tiempoAdministrador.StartTiempoControl()
        End If
    End Sub
    ''' <summary>
    ''' Only when the about screen's AL flag is True are the license re-checked, the texts rebuilt
    ''' and ActLicencia broadcast to the administrators.
    ''' </summary>
    Private Sub FormClosedRibbonAbout()
        Dim frm As ElviLin.frmAbout = Nothing

        frm = CType(Me._frmActualPantalla, ElviLin.frmAbout)
        If frm.AL = True Then

            ' LlevarTextos builds the title from ModoL, so it runs after ComprobarLicencia.
            Call ComprobarLicencia()
            Call LlevarTextos()

            Me._CDSEnviar(enCDS.ActLicencia)
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the restore screen asked to shut the system down. In that case a
    ''' cancelled restore first shows an informational modal, then the main form is flagged and
    ''' closed.
    ''' </summary>
    Private Function FormClosedRibbonDDBBRestauracion() As Boolean
        Dim bResult As Boolean = False
        Dim frm As ElviLin.frmBBDDRestauracion = Nothing

        frm = CType(Me._frmActualPantalla, ElviLin.frmBBDDRestauracion)
        If frm.CerrarSistema = True Then
            If frm.ResultadoDePantalla = ElviLin.enResultadoDePantalla.Cancel Then
                ElviLin.AyudaPantalla.MostrarMensajeModal( _
                    Me, _
                    MitaVo.SoporteDeIdiomas.TomarTexto(78201), _
                    MitaVo.SoporteDeIdiomas.TomarTexto(79630), _
                    ElviLin.frmMsgBox.enMsgBoxTipo.Information, ElviLin.frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            End If
            bResult = True
            ' The flag is set before Me.Close so that the main form's own closing logic can see
            ' that a restore caused the shutdown.
            Me._bBBDDRestauracion = True
            Me.Close()
        End If
        Return bResult
    End Function

#End Region

#Region " CONTENIDO DE ULTRA EXPLORER BAR "

    ''' <summary>
    ''' While the explorer bar has focus, the three large-header states share the focused border
    ''' color. _uebMainLostFocus puts back ColorBordeBasico, the value LlevarColores assigns
    ''' initially.
    ''' </summary>
    Private Sub _uebMainGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        Me.uebMain.GroupSettings.AppearancesLarge.ActiveHeaderAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderHotTrackAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1
    End Sub
    Private Sub _uebMainLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.uebMain.GroupSettings.AppearancesLarge.ActiveHeaderAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.uebMain.GroupSettings.AppearancesLarge.HeaderHotTrackAppearance.BorderColor = DorraVik.ColorYFuenteSchemaAntes.ColorBordeBasico
    End Sub

#End Region

#Region " PARTICIPANTES - TIEMPO ADMINISTRADOR "

    ''' <summary>
    ''' Shows a wait cursor while the timer administrator's code is dispatched. Finally restores the
    ''' default cursor even when a handler throws.
    ''' </summary>
    Private Sub _OnCDSTiempoAdministrador(ByVal cds As AlroVio.enCDS, ByVal data As Object)
        Try
            Me.Cursor = Cursors.WaitCursor
            Me._CDSEnviar(cds, data)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " PARTICIPANTES - MENU ADMINISTRADOR "

    ''' <summary>
    ''' Same wait-cursor wrapper as the timer path, for codes raised by the ribbon administrator.
    ''' </summary>
    Private Sub _OnCDSRibbonAdministrador(ByVal cds As AlroVio.enCDS, ByVal data As Object)
        Try
            Me.Cursor = Cursors.WaitCursor

            Me._CDSEnviar(cds, data)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region " PARTICIPANTES - PLUGIN ADMINISTRADOR "

    ''' <summary>
    ''' Passes True so _CDSEnviar does not send the code back to the plug-in administrator it came
    ''' from, which would otherwise loop.
    ''' </summary>
    Private Sub _OnCDSPlugInAdministrador(ByVal cds As AlroVio.enCDS, ByVal data As Object)
        Me._CDSEnviar(cds, data, True)
    End Sub

#End Region

#Region " PARTICIPANTES - CANALS DE SERVICIO "

    ''' <summary>
    ''' Central dispatcher. The form's own handler runs first, then the code goes to the ribbon and
    ''' timer administrators when they exist, and last to the plug-in administrator unless it sent
    ''' the code. Codes with no case here, such as BloquedarMenu, skip local handling and are only
    ''' forwarded. A handler that calls _CDSEnviar again, as the _CDSVis* methods do, delivers that
    ''' inner code to the administrators before the outer one.
    ''' </summary>
    Private Sub _CDSEnviar(ByVal cds As AlroVio.enCDS, Optional ByVal data As Object = Nothing, Optional ByVal bReceivedFromPlugInAdministrdor As Boolean = False)

        Select Case cds
            Case AlroVio.enCDS.ActIdioma
                Me._CDSActIdioma(data)

            Case AlroVio.enCDS.ActSalir
                Me._CDSActSalir(data)

            Case AlroVio.enCDS.ActDesconnectar
                Me._CDSActDesconnectar(data)

            Case AlroVio.enCDS.VisCambiarEmpresa
                Me._CDSVisCambiarEmpresa(data)

            Case AlroVio.enCDS.ModEmpresaAct
                Me._CDSModEmpresaAct(data)

            Case AlroVio.enCDS.ActDiaNuevo
                Me._CDSActDiaNuevo(data)

            Case AlroVio.enCDS.VisPantallaAbout
                Me._CDSVisPantallaAbout(data)

            Case AlroVio.enCDS.ModUsuarioAct
                Me._CDSModUsuarioAct(data)

            Case AlroVio.enCDS.VisualizarBBDDRespaldo
                Me._CDSVisualizarBBDDRespaldo(data)

            Case AlroVio.enCDS.VisBBDDRestauracion
                Me._CDSVisBBDDRestauracion(data)

            Case AlroVio.enCDS.ModEmpresaActualImportar
                Me._CDSModEmpresaActualImportar(data)
        End Select

        ' The ribbon and timer administrators are null-checked, so codes sent before they are
        ' created are simply not delivered to them.
        If Me._ribbonAdministrador IsNot Nothing Then
            Me._ribbonAdministrador._CDS(cds, data)
        End If

        If Me._tiempoAdministrador IsNot Nothing Then
            Me._tiempoAdministrador._CDS(cds, data)
        End If

        ' The plug-in administrator is called with Nothing as its first argument and False as its
        ' last argument.
        If bReceivedFromPlugInAdministrdor = False Then
            Me._plugInAdministrador._CDS(Nothing, cds, data, False)
        End If

    End Sub

    Private Sub _CDSActSalir(ByVal data As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stops the timer control and resets the font schema, then saves the connected user's
    ''' information before hiding the main form and showing the login modally. A successful login
    ''' re-runs ManejarLogin, shows the form again and refocuses the current plug-in menu. Any other
    ''' result closes the application. The login form is disposed in both cases.
    ''' </summary>
    Private Sub _CDSActDesconnectar(ByVal data As Object)
        Dim frm As New ElviLin.frmLogin

        Me._tiempoAdministrador.StopTiempoControl()

        DorraVik.SchemaFuente.ResetearSchema()
        Me.SalvarInformationDeUsuarioConectado()

        Me.Hide()
        ' ShowDialog blocks here until the login form closes, so nothing below runs while the main
        ' form is hidden.
        frm.ShowDialog(Me)

        If frm.ResultadoDePantalla = ElviLin.enResultadoDePantalla.OK Then
            Me.ManejarLogin()
            Me.Show()

            Me._plugInAdministrador.FocusActualMenu()

        Else
            Me.Close()
        End If

        frm.Dispose()
        frm = Nothing

    End Sub

    Private Sub _CDSActIdioma(ByVal data As Object)
        Call LlevarTextos()
    End Sub

    ''' <summary>
    ''' Stops the timer control while the company selector is open. FormClosedRibbonCambiarEmpresa
    ''' restarts it. The selector gets the connected user's id and the current company's id.
    ''' </summary>
    Private Function _CDSVisCambiarEmpresa(ByVal data As Object) As Boolean
        Dim frm As ElviLin.frmEmpresaSelecionandaCambiar = Nothing

        Me._tiempoAdministrador.StopTiempoControl()

        frm = New ElviLin.frmEmpresaSelecionandaCambiar(ElviLin.frmEmpresaSelecionandaCambiar.enPantallaAccione.PEMP_CEMP, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)
        frm.Show(Me)

        ' The action code and the closed handler are set up before _frmActualPantalla is assigned,
        ' and _FormClosed relies on both, so none of these three steps may be dropped.
        Me._actualPantallaAccion = enActualPantallaAccion.CambiarEmpresa
        AddHandler frm.FormClosed, AddressOf _FormClosed
        ' Locks the menu while the secondary screen is open. _FormClosed sends the matching
        ' unlock.
        Me._CDSEnviar(AlroVio.enCDS.BloquedarMenu, True)

        Me._frmActualPantalla = frm
    End Function


    Private Sub _CDSModEmpresaAct(ByVal data As Object)
        Me.ctrlHeader.LlevarTexto()
    End Sub

    ''' <summary>
    ''' Runs on a new day: re-checks the license and rebuilds the title from the resulting ModoL. If
    ''' the mode is now Error, a modal message is shown and the main form closes.
    ''' </summary>
    Private Sub _CDSActDiaNuevo(ByVal data As Object)
        Call ComprobarLicencia()
        Call LlevarTextos()

        If SistemaPreferencias.ModoL = enModoL.Error Then
            ElviLin.AyudaPantalla.MostrarMensajeModal( _
                Me, _
                MitaVo.SoporteDeIdiomas.TomarTexto(10000), _
                MitaVo.SoporteDeIdiomas.TomarTexto(80009), _
                ElviLin.frmMsgBox.enMsgBoxTipo.Information, ElviLin.frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the about screen modeless and registers it as the current secondary screen with the
    ''' About action, so FormClosedRibbonAbout runs when it closes.
    ''' </summary>
    Private Sub _CDSVisPantallaAbout(ByVal data As Object)
        Dim frm As ElviLin.frmAbout = Nothing


        frm = New ElviLin.frmAbout()
        frm.Show(Me)

        Me._actualPantallaAccion = enActualPantallaAccion.About
        AddHandler frm.FormClosed, AddressOf _FormClosed
        Me._CDSEnviar(AlroVio.enCDS.BloquedarMenu, True)

        Me._frmActualPantalla = frm
    End Sub
    ''' <summary>
    ''' Opens the backup screen with True and registers DDBBRespaldo. _FormClosed has no specific
    ''' case for that action, so closing it only disposes the form and unlocks the menu.
    ''' </summary>
    Private Sub _CDSVisualizarBBDDRespaldo(ByVal data As Object)
        Dim frm As ElviLin.frmBBDDRespaldo = Nothing


        frm = New ElviLin.frmBBDDRespaldo(True)
        frm.Show(Me)

        Me._actualPantallaAccion = enActualPantallaAccion.DDBBRespaldo
        AddHandler frm.FormClosed, AddressOf _FormClosed
        Me._CDSEnviar(AlroVio.enCDS.BloquedarMenu, True)

        Me._frmActualPantalla = frm
    End Sub
    ''' <summary>
    ''' Opens the restore screen and registers DDBBRestauracion. On close,
    ''' FormClosedRibbonDDBBRestauracion decides whether the application shuts down or the menu is
    ''' unlocked.
    ''' </summary>
    Private Sub _CDSVisBBDDRestauracion(ByVal data As Object)
        Dim frm As ElviLin.frmBBDDRestauracion = Nothing


        frm = New ElviLin.frmBBDDRestauracion
        frm.Show(Me)

        Me._actualPantallaAccion = enActualPantallaAccion.DDBBRestauracion
        AddHandler frm.FormClosed, AddressOf _FormClosed
        Me._CDSEnviar(AlroVio.enCDS.BloquedarMenu, True)

        Me._frmActualPantalla = frm
    End Sub

    ''' <summary>
    ''' A change to the current user only refreshes the header texts, the same as a change to the
    ''' current company in _CDSModEmpresaAct.
    ''' </summary>
    Private Sub _CDSModUsuarioAct(ByVal data As Object)
        Me.ctrlHeader.LlevarTexto()
    End Sub

#End Region

End Class

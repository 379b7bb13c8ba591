' Builds one read-only, single-selection UltraGrid and adds it to the given control collection.
' The grid has a soft inset border, beige near-opaque cells, styled scroll bars and headers that
' sort on click. Border and scroll-bar colours are read from shared ColorYFuenteSchemaAntes
' members when the grid is built; Color is a value type, so later changes to those members do not
' restyle an existing grid. The single shared method sets layout and band-0 overrides between
' BeginInit and EndInit, then calls the inherited GridSkinBase helpers, optionally clears the
' active-row highlight, and finally names and parents the grid.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports AlroVio
''' <summary>
''' Inherits GridSkinBase for its shared helpers and declares no instance state.
''' </summary>
Public Class GridSkinPantalla
    Inherits GridSkinBase

    ''' <summary>
    ''' Unlike GridSkinCuaderno, this function takes no position: Left, Top and Anchor stay at their
    ''' defaults, so the caller must place the returned grid. bUseActiveRowAppearance defaults to
    ''' True; passing False leaves the active row without the highlight defined below.
    ''' </summary>
    Public Shared Function GridSkinNormal(ByVal ownerControls As System.Windows.Forms.Control.ControlCollection, _
        ByVal strGridNombre As String, ByVal iGridTabIndex As Integer, Optional ByVal bUseActiveRowAppearance As Boolean = True) As UltraGrid

        Dim objGraficGridNormal As UltraGrid = Nothing

        objGraficGridNormal = New UltraGrid

        ' BeginInit batches every change up to EndInit; new settings belong inside this pair.
        objGraficGridNormal.BeginInit()

        objGraficGridNormal.DisplayLayout.Appearance.BackColor = Color.Transparent
        objGraficGridNormal.DisplayLayout.Appearance.BackColor2 = Color.Transparent
        objGraficGridNormal.AlphaBlendMode = Infragistics.Win.AlphaBlendMode.Disabled
        objGraficGridNormal.UseAppStyling = False
        objGraficGridNormal.UseOsThemes = DefaultableBoolean.False

        objGraficGridNormal.DisplayLayout.Bands(0).Reset()

        objGraficGridNormal.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        objGraficGridNormal.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        objGraficGridNormal.DisplayLayout.CaptionVisible = DefaultableBoolean.False
        objGraficGridNormal.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        objGraficGridNormal.DisplayLayout.GroupByBox.Hidden = True
        objGraficGridNormal.DisplayLayout.MaxColScrollRegions = 1
        objGraficGridNormal.DisplayLayout.MaxRowScrollRegions = 1
        ' Scroll bars are not turned off here as they are in GridSkinCuaderno. They use the
        ' Office2007 view style and are coloured further by the ScrollBarLook blocks below.
        objGraficGridNormal.DisplayLayout.ScrollBarLook.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.Office2007
        objGraficGridNormal.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        objGraficGridNormal.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        objGraficGridNormal.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl


        ' FromArgb(175, colour) keeps the RGB of ColorBordeBasico and replaces its alpha with 175,
        ' giving a partly transparent grid border.
        objGraficGridNormal.DisplayLayout.Appearance.BorderColor = Color.FromArgb(175, ColorYFuenteSchemaAntes.ColorBordeBasico)


        objGraficGridNormal.DisplayLayout.Bands(0).Override.Reset()

        objGraficGridNormal.DisplayLayout.Bands(0).Override.Reset()

        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowDelete = DefaultableBoolean.False
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowGroupBy = DefaultableBoolean.False
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowRowFiltering = DefaultableBoolean.False
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False
        objGraficGridNormal.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.False
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        objGraficGridNormal.DisplayLayout.Bands(0).Override.MaxSelectedRows = 1
        ' Headers use AlphaLevel 175 here, against 125 in GridSkinCuaderno, over a vertical
        ' Khaki-to-AntiqueWhite gradient.
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.AlphaLevel = CType(175, Short)
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Color.Khaki

        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = System.Drawing.Color.AntiqueWhite
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderAlpha = Alpha.UseAlphaLevel

        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        ' Clicking a header sorts by that one column only; GridSkinCuaderno never sets
        ' HeaderClickAction.
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn

        objGraficGridNormal.DisplayLayout.Bands(0).Override.RowAppearance.BackColorAlpha = Alpha.Transparent
        objGraficGridNormal.DisplayLayout.Bands(0).Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False

        ' When True, the active row gets AlphaLevel 125 over a vertical
        ' CornflowerBlue-to-LightBlue gradient with white text. When False, the appearance object
        ' is set to Nothing instead.
        If bUseActiveRowAppearance = True Then

            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.AlphaLevel = CType(125, Short)
            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BorderAlpha = Alpha.Transparent

            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColorAlpha = Alpha.UseAlphaLevel

            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.CornflowerBlue

            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor2 = Color.LightBlue
            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForegroundAlpha = Alpha.Opaque
            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Color.White

        Else
            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance = Nothing
        End If

        ' Cell backgrounds draw Beige at AlphaLevel 250, close to opaque, and cell images use the
        ' same level. Cell borders are transparent and the text stays fully opaque.
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.AlphaLevel = CType(250, Short)

        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.BackColorAlpha = Alpha.UseAlphaLevel
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.BackColor = Color.Beige
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.ImageBackgroundAlpha = Alpha.UseAlphaLevel
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.BorderAlpha = Alpha.Transparent
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.ImageAlpha = Alpha.UseAlphaLevel

        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

        ' These blocks style the scroll-bar border, buttons, thumb and track. Buttons and thumb
        ' share the ColorFondoPanelDegradado1/2 pair as their background. The track background
        ' uses the ColorFondoLoginBasicoCapaExternaDegradado1/2 pair, which also colours the thumb
        ' border.
        With objGraficGridNormal.DisplayLayout.ScrollBarLook.Appearance
            .BorderColor = Color.Transparent
        End With

        With objGraficGridNormal.DisplayLayout.ScrollBarLook.ButtonAppearance
            .BorderColor2 = Color.Transparent
            .BorderAlpha = Infragistics.Win.Alpha.Transparent
            .BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
            .BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
            .BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        End With

        With objGraficGridNormal.DisplayLayout.ScrollBarLook.ThumbAppearance
            .BorderAlpha = Infragistics.Win.Alpha.Opaque
            .BorderColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
            .BorderColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
            .BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
            .BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
            .BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        End With

        With objGraficGridNormal.DisplayLayout.ScrollBarLook.TrackAppearance
            .BorderAlpha = Infragistics.Win.Alpha.Transparent
            .BackColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
            .BackColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
            .BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        End With

        ' InicializarGridAltura runs after all appearance settings and before AddStandardsToGrid,
        ' in the same order as GridSkinCuaderno.
        InicializarGridAltura(objGraficGridNormal)

        ' This call passes True, whereas GridSkinCuaderno passes False. The active-row appearance
        ' is cleared again after this call, so when bUseActiveRowAppearance is False, Nothing is
        ' the last value assigned whatever the helper sets.
        GridSkinBase.AddStandardsToGrid(objGraficGridNormal, True)
        If bUseActiveRowAppearance = False Then
            objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance = Nothing
        End If

        objGraficGridNormal.TabIndex = iGridTabIndex
        objGraficGridNormal.Name = strGridNombre
        objGraficGridNormal.Visible = True
        ' The grid is parented before EndInit, so initialization finishes with the grid already in
        ' its container.
        ownerControls.Add(objGraficGridNormal)

        objGraficGridNormal.EndInit()

        Return objGraficGridNormal
    End Function

End Class

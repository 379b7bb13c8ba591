' Builds one read-only, single-selection UltraGrid with a borderless, transparent look, places it
' using the caller's top coordinate, and adds it to the given control collection. The single
' shared method does all its work between BeginInit and EndInit. It sets layout and band-0
' overrides first, then calls the two inherited GridSkinBase helpers, then sets the final border
' styles, name and parent. Nothing is stored on the class, so each call returns a new grid that
' the caller reaches through the collection it was added to.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports AlroVio
''' <summary>
''' Inherits GridSkinBase to reach its shared helpers and declares no instance state.
''' </summary>
Public Class GridSkinCuaderno
    Inherits GridSkinBase

    ''' <summary>
    ''' ownerControls already holds the grid when it is returned. strGridNombre becomes the
    ''' control's Name and iGridTabIndex its TabIndex, with no check for duplicates in the
    ''' collection. iGridTop is used as given, so the caller decides the vertical spacing when
    ''' several grids share one container.
    ''' </summary>
    Public Shared Function GridSkinNormal(ByVal ownerControls As System.Windows.Forms.Control.ControlCollection, _
        ByVal strGridNombre As String, ByVal iGridTabIndex As Integer, ByVal iGridTop As Integer) As UltraGrid

        Dim objGraficGridNormal As UltraGrid = Nothing

        objGraficGridNormal = New UltraGrid

        ' BeginInit holds back the grid's initialization until the EndInit at the end, so the
        ' property changes below apply as one batch; new settings belong between these two calls.
        objGraficGridNormal.BeginInit()

        ' Left is fixed 55 pixels from the container's left edge. The later anchor to all four
        ' sides makes the grid stretch with its parent once added, keeping these offsets.
        objGraficGridNormal.Anchor = AnchorStyles.None
        objGraficGridNormal.Left = 55
        objGraficGridNormal.Top = iGridTop
        objGraficGridNormal.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or _
            AnchorStyles.Bottom Or AnchorStyles.Right

        ' A transparent background, with app styling and OS themes switched off, keeps the grid
        ' from drawing a themed background, so the parent shows through.
        objGraficGridNormal.DisplayLayout.Appearance.BackColor = Color.Transparent
        objGraficGridNormal.DisplayLayout.Appearance.BackColor2 = Color.Transparent
        objGraficGridNormal.AlphaBlendMode = Infragistics.Win.AlphaBlendMode.Disabled
        objGraficGridNormal.UseAppStyling = False
        objGraficGridNormal.UseOsThemes = DefaultableBoolean.False

        objGraficGridNormal.DisplayLayout.Bands(0).Reset()

        objGraficGridNormal.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        objGraficGridNormal.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        objGraficGridNormal.DisplayLayout.CaptionVisible = DefaultableBoolean.False
        objGraficGridNormal.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        objGraficGridNormal.DisplayLayout.GroupByBox.Hidden = True
        objGraficGridNormal.DisplayLayout.MaxColScrollRegions = 1
        objGraficGridNormal.DisplayLayout.MaxRowScrollRegions = 1
        ' No scroll bars are shown, so rows beyond the visible area have no scroll bar to reach
        ' them.
        objGraficGridNormal.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None
        objGraficGridNormal.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        objGraficGridNormal.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        objGraficGridNormal.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl

        objGraficGridNormal.DisplayLayout.Bands(0).Override.Reset()

        objGraficGridNormal.DisplayLayout.Bands(0).Override.Reset()

        ' This override block makes band 0 read-only: no add, delete, update, grouping, filtering,
        ' summaries or multi-cell operations. A click selects the whole row, and at most one row
        ' can be selected.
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
        ' The header background uses AlphaLevel 125 rather than full opacity, while the header
        ' text stays opaque through ForegroundAlpha.
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.AlphaLevel = CType(125, Short)
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Color.Khaki

        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = System.Drawing.Color.AntiqueWhite
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderAlpha = Alpha.UseAlphaLevel
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
        objGraficGridNormal.DisplayLayout.Bands(0).Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard

        objGraficGridNormal.DisplayLayout.Bands(0).Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn
        objGraficGridNormal.DisplayLayout.Bands(0).Override.RowAppearance.BackColorAlpha = Alpha.Transparent
        objGraficGridNormal.DisplayLayout.Bands(0).Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        ' Because BackColorAlpha is UseAlphaLevel, AlphaLevel 100 governs the active-row
        ' background. That background fades vertically from grey (190,190,190) to a bluish grey
        ' (140,140,190). ForeColor Nothing leaves the text colour unset.
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.AlphaLevel = CType(100, Short)
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BorderAlpha = Alpha.Transparent

        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColorAlpha = Alpha.UseAlphaLevel
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.FromArgb(150, 190, 190, 190)

        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor2 = Color.FromArgb(150, 140, 140, 190)
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForegroundAlpha = Alpha.Opaque
        objGraficGridNormal.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Nothing

        ' Cell backgrounds, borders and images are transparent, so only the opaque cell text is
        ' drawn over the parent.
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.BackColorAlpha = Alpha.Transparent
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.ImageBackgroundAlpha = Alpha.Transparent
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.BorderAlpha = Alpha.Transparent
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.ImageAlpha = Alpha.Transparent
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        objGraficGridNormal.DisplayLayout.Bands(0).Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

        ' InicializarGridAltura runs after all appearance settings and before AddStandardsToGrid;
        ' keep this order when inserting settings.
        InicializarGridAltura(objGraficGridNormal)

        ' This call passes False, whereas GridSkinPantalla passes True. The two border styles
        ' below are assigned after this call, so their values stand whatever the helper sets.
        GridSkinBase.AddStandardsToGrid(objGraficGridNormal, False)
        objGraficGridNormal.DisplayLayout.Bands(0).Override.BorderStyleCell = UIElementBorderStyle.None
        objGraficGridNormal.DisplayLayout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None


        objGraficGridNormal.TabIndex = iGridTabIndex
        objGraficGridNormal.Name = strGridNombre
        objGraficGridNormal.Visible = True
        ' The grid is parented before EndInit, so the held-back initialization completes with the
        ' grid already in its container.
        ownerControls.Add(objGraficGridNormal)

        objGraficGridNormal.EndInit()

        Return objGraficGridNormal
    End Function

End Class

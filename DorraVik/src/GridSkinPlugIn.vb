' Two shared factory functions build an Infragistics UltraGrid as a read-only list where one whole
' row can be selected, with khaki headers, beige cells and gradient scrollbars, and place it in a
' caller's control collection. Both follow the same order: BeginInit, geometry and anchoring from
' the host size, layout and band overrides, appearances, the shared helpers InicializarGridAltura
' and AddStandardsToGrid, naming, adding to the owner, then EndInit. They differ in a few ways.
' GridSkinNormal takes a bottom margin, anchors to all four sides, accepts a Nothing owner and
' colours the active row. GridSkinPresentacionAbajo leaves the top edge free, sets no active-row
' colours and adds to the owner unconditionally. Scrollbar colours come from shared members of
' ColorYFuenteSchemaAntes, so changing that scheme restyles every grid built here.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Holds only shared factories; callers use GridSkinPlugIn.GridSkinNormal or
''' GridSkinPresentacionAbajo without creating an instance.
''' </summary>
Public Class GridSkinPlugIn
    Inherits GridSkinBase

    ''' <summary>
    ''' Returns a new grid sized so it leaves 53 px on the left, 52 px on the right and 52 px plus
    ''' iGridBottomMargin below it. For example, with controlSize 800x600 and the defaults, the
    ''' width is 800-105=695, the height is 600-(52+53+0)=495, left is 53 and top is 53. No lower
    ''' bound is applied, so a host shorter than 52+iGridTop+iGridBottomMargin produces a
    ''' non-positive height.
    ''' </summary>
    Shared Function GridSkinNormal(ownerControls As Control.ControlCollection, controlSize As Size, strGridNombre As String, iGridTabIndex As Integer, Optional iGridTop As Integer = 53, Optional iGridBottomMargin As Integer = 0) As Infragistics.Win.UltraWinGrid.UltraGrid
        Dim grid1 As Infragistics.Win.UltraWinGrid.UltraGrid = Nothing
        grid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        ' BeginInit is paired with EndInit at the end, so the many property changes below are
        ' applied as one batch rather than repainting or relaying out after each one.
        grid1.BeginInit()
        ' The anchor is cleared while position and size are set and only afterwards anchored on
        ' all sides. When controlSize matches the container, the grid therefore keeps these
        ' margins and stretches as the container resizes.
        grid1.Anchor = AnchorStyles.None
        grid1.Width = controlSize.Width - 105
        grid1.Left = 53
        grid1.Height = controlSize.Height - (52 + iGridTop + iGridBottomMargin)
        grid1.Top = iGridTop
        grid1.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom

        ' A transparent layout background lets the host control's own background show behind empty
        ' grid areas.
        grid1.DisplayLayout.Appearance.BackColor = System.Drawing.Color.Transparent
        grid1.DisplayLayout.Appearance.BackColor2 = System.Drawing.Color.Transparent

        ' Alpha blending, application styling and OS themes are all switched off, so the explicit
        ' appearance values assigned below decide how the grid looks.
        grid1.AlphaBlendMode = Infragistics.Win.AlphaBlendMode.Disabled
        grid1.UseAppStyling = False
        grid1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]

        ' Resetting band 0 clears any band-level settings before the layout-wide options are
        ' applied.
        grid1.DisplayLayout.Bands(0).Reset()
        grid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        grid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        grid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        grid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand

        ' Hiding the group-by box matches AllowGroupBy False below, so no grouping UI appears even
        ' though ViewStyleBand is OutlookGroupBy.
        CType(grid1.DisplayLayout.GroupByBox, Infragistics.Win.UltraWinGrid.SpecialBoxBase).Hidden = True
        ' Limiting scroll regions to one each stops the user from splitting the grid into several
        ' scrolling panes.
        grid1.DisplayLayout.MaxColScrollRegions = 1
        grid1.DisplayLayout.MaxRowScrollRegions = 1
        grid1.DisplayLayout.ScrollBarLook.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.VisualStudio2005

        ' Vertical scrolling stops once the last row is visible, instead of allowing the rows to
        ' scroll past the bottom.
        grid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        grid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        ' Tab leaves the grid for the next control instead of stepping from cell to cell, as suits
        ' a read-only list.
        grid1.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl

        grid1.DisplayLayout.Bands(0).Override.Reset()

        ' Resetting the band override makes every setting below start from defaults. The block
        ' then makes band 0 read-only: no adding, deleting, updating, filtering, summaries or
        ' grouping. Columns may still be resized freely and moved within their group, but not
        ' swapped.
        grid1.DisplayLayout.Bands(0).Override.Reset()
        grid1.DisplayLayout.Bands(0).Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        grid1.DisplayLayout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup
        grid1.DisplayLayout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        grid1.DisplayLayout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        grid1.DisplayLayout.Bands(0).Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        grid1.DisplayLayout.Bands(0).Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        grid1.DisplayLayout.Bands(0).Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed
        grid1.DisplayLayout.Bands(0).Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed
        grid1.DisplayLayout.Bands(0).Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None
        grid1.DisplayLayout.Bands(0).Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        grid1.DisplayLayout.Bands(0).Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        grid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        ' A click on any cell selects the whole row, and MaxSelectedRows 1 keeps the selection to
        ' a single row.
        grid1.DisplayLayout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

        grid1.DisplayLayout.Bands(0).Override.MaxSelectedRows = 1

        ' Headers get a vertical khaki-to-antique-white gradient with left-aligned, vertically
        ' centred text. The 125 alpha level only affects parts whose alpha is UseAlphaLevel; here
        ' the back colour and border are set to Opaque instead.
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.AlphaLevel = CType(125, Short)
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Color.Khaki
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Color.AntiqueWhite
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Transparent
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
        grid1.DisplayLayout.Bands(0).Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        ' Clicking a header sorts on that single column, replacing any previous sort column.
        grid1.DisplayLayout.Bands(0).Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        ' Auto-sizing a column measures only the rows currently visible, and dragging anywhere on
        ' the column edge, not just the header, resizes it.
        grid1.DisplayLayout.Bands(0).Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
        grid1.DisplayLayout.Bands(0).Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn
        grid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        ' Row selectors are hidden, so rows have no selector column on their left.
        grid1.DisplayLayout.Bands(0).Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        ' The active row is drawn with an opaque vertical gradient from cornflower blue to light
        ' blue and white text, which sets it apart from the beige cells.
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.AlphaLevel = CType(100, Short)
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor = Color.CornflowerBlue
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColor2 = Color.LightBlue
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Transparent
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = System.Drawing.Color.White
        ' Cells get an opaque beige background with vertically centred text. Only the cell border
        ' uses the 125 alpha level, because it alone is set to UseAlphaLevel.
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.AlphaLevel = CType(125, Short)
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.BackColor = Color.Beige
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Transparent
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

        ' Scrollbar parts take their colours from the shared scheme. Buttons and thumb use the
        ' panel gradient pair, while the track and the thumb border use the outer-layer login
        ' gradient pair, so the thumb stands out against the track.
        grid1.DisplayLayout.ScrollBarLook.Appearance.BorderColor = Color.Transparent
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BorderColor2 = Color.Transparent
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BorderColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BorderColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        ' The shared helpers run after all the styling above, so any property they set wins over
        ' the value assigned earlier in this method.
        InicializarGridAltura(grid1)
        AddStandardsToGrid(grid1, False)
        ' TabIndex and Name come from the caller; the name is the key by which the grid can later
        ' be found in the owner's Controls collection.
        grid1.TabIndex = iGridTabIndex
        grid1.Name = strGridNombre
        grid1.Visible = True
        ' With a Nothing owner the grid is returned without a parent, and the caller must add it
        ' to a container before it can be shown.
        If ownerControls IsNot Nothing Then
            ownerControls.Add(grid1)
        End If
        ' EndInit runs after the grid has been added, so the batched settings are applied once the
        ' grid has its parent.
        grid1.EndInit()
        Return grid1
    End Function

    ''' <summary>
    ''' Builds the same read-only grid without a bottom-margin parameter; its height is the host
    ''' height minus 52+iGridTop. For example, with an 800x600 host and iGridTop 400, the grid is
    ''' 695 wide and 148 high, starting at y=400.
    ''' </summary>
    Shared Function GridSkinPresentacionAbajo(ownerControls As Control.ControlCollection, controlSize As Size, strGridNombre As String, iGridTabIndex As Integer, Optional iGridTop As Integer = 53) As Infragistics.Win.UltraWinGrid.UltraGrid
        Dim grid1 As Infragistics.Win.UltraWinGrid.UltraGrid = Nothing
        grid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        grid1.BeginInit()
        grid1.Anchor = AnchorStyles.None
        grid1.Width = controlSize.Width - 105
        grid1.Left = 53
        grid1.Height = controlSize.Height - (52 + iGridTop)
        grid1.Top = iGridTop
        ' There is no top anchor here. When the container's height changes, the grid keeps its
        ' distance from the bottom edge and its own height, and moves up or down instead of
        ' stretching; its width still follows the container.
        grid1.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom

        grid1.DisplayLayout.Appearance.BackColor = System.Drawing.Color.Transparent
        grid1.DisplayLayout.Appearance.BackColor2 = System.Drawing.Color.Transparent

        grid1.AlphaBlendMode = Infragistics.Win.AlphaBlendMode.Disabled
        grid1.UseAppStyling = False
        grid1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]

        ' The layout, band and scroll settings from here to the scrollbar colours repeat those of
        ' GridSkinNormal, so a change to the shared look has to be made in both functions.
        grid1.DisplayLayout.Bands(0).Reset()
        grid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        grid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        grid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        grid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand

        CType(grid1.DisplayLayout.GroupByBox, Infragistics.Win.UltraWinGrid.SpecialBoxBase).Hidden = True
        grid1.DisplayLayout.MaxColScrollRegions = 1
        grid1.DisplayLayout.MaxRowScrollRegions = 1
        grid1.DisplayLayout.ScrollBarLook.ViewStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle.VisualStudio2005

        grid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        grid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        grid1.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl

        grid1.DisplayLayout.Bands(0).Override.Reset()

        grid1.DisplayLayout.Bands(0).Override.Reset()
        grid1.DisplayLayout.Bands(0).Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        grid1.DisplayLayout.Bands(0).Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup
        grid1.DisplayLayout.Bands(0).Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        grid1.DisplayLayout.Bands(0).Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        grid1.DisplayLayout.Bands(0).Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        grid1.DisplayLayout.Bands(0).Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        grid1.DisplayLayout.Bands(0).Override.AllowGroupMoving = Infragistics.Win.UltraWinGrid.AllowGroupMoving.NotAllowed
        grid1.DisplayLayout.Bands(0).Override.AllowGroupSwapping = Infragistics.Win.UltraWinGrid.AllowGroupSwapping.NotAllowed
        grid1.DisplayLayout.Bands(0).Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.None
        grid1.DisplayLayout.Bands(0).Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        grid1.DisplayLayout.Bands(0).Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        grid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        grid1.DisplayLayout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

        ' A single selected row and row-select clicks keep the grid acting as a one-item picker,
        ' as in GridSkinNormal.
        grid1.DisplayLayout.Bands(0).Override.MaxSelectedRows = 1

        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.AlphaLevel = CType(125, Short)
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Color.Khaki
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Color.AntiqueWhite
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.BorderAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Transparent
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        grid1.DisplayLayout.Bands(0).Override.HeaderAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
        grid1.DisplayLayout.Bands(0).Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        grid1.DisplayLayout.Bands(0).Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        grid1.DisplayLayout.Bands(0).Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
        grid1.DisplayLayout.Bands(0).Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn
        grid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.Bands(0).Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]

        ' Only alpha modes are set for the active row and no colours are assigned. Unlike
        ' GridSkinNormal, this grid draws its active row with whatever colours it gets elsewhere,
        ' for example from the helpers below.
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.Bands(0).Override.ActiveRowAppearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel

        grid1.DisplayLayout.Bands(0).Override.CellAppearance.AlphaLevel = CType(125, Short)
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.BackColor = Color.Beige
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.ForegroundAlpha = Infragistics.Win.Alpha.Transparent
        grid1.DisplayLayout.Bands(0).Override.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

        ' These scrollbar colours match GridSkinNormal, so both kinds of grid change together when
        ' ColorYFuenteSchemaAntes changes.
        grid1.DisplayLayout.ScrollBarLook.Appearance.BorderColor = Color.Transparent
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BorderColor2 = Color.Transparent
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        grid1.DisplayLayout.ScrollBarLook.ButtonAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BorderColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BorderColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        grid1.DisplayLayout.ScrollBarLook.ThumbAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BackColor = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado1
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BackColor2 = ColorYFuenteSchemaAntes.ColorFondoLoginBasicoCapaExternaDegradado2
        grid1.DisplayLayout.ScrollBarLook.TrackAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

        ' These helpers run after the styling, as in GridSkinNormal, so their settings take
        ' precedence where they overlap with the values above.
        InicializarGridAltura(grid1)
        AddStandardsToGrid(grid1, False)
        grid1.TabIndex = iGridTabIndex
        grid1.Name = strGridNombre
        grid1.Visible = True
        ' There is no Nothing check here: ownerControls must be a real collection, or this call
        ' throws before EndInit runs.
        ownerControls.Add(grid1)
        grid1.EndInit()
        Return grid1
    End Function

End Class

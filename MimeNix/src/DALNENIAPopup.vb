' Shows an arbitrary control as a drop-down by hosting it in a ToolStripControlHost. PopupShow
' pins both the drop-down and the target to the target's current size, saving the target's own
' size limits, then shows at the given position. PopupClose undoes this and needs a preceding
' PopupShow, since it uses the stored host and target. The nested renderer overrides drawing hooks
' with empty bodies.
Imports System.Windows.Forms

Partial Public Class DALNENIAPopup
    Inherits ToolStripDropDown


    Private _host As ToolStripControlHost
    Private _ctrlTarget As Control

    Private _targetMinSizeOriginal As Size
    Private _targetMaxSizeOriginal As Size

    Public Sub PopupShow(ByVal ctrlTarget As Control, ByVal owner As Control, ByVal position As Point)
        ' A previous show that was not ended with PopupClose (e.g. auto-closed) is ended here first.
        If _host IsNot Nothing Then
            PopupClose()
        End If

        _ctrlTarget = ctrlTarget
        ' The host places the control, so any location it had in a previous parent is reset to the
        ' origin.
        _ctrlTarget.Location = Point.Empty

        ' Fixing the drop-down's own minimum and maximum to the target size makes it open exactly
        ' as large as the hosted control.
        MinimumSize = _ctrlTarget.Size
        MaximumSize = _ctrlTarget.Size

        ' The original limits are saved before pinning them. A previous show is ended above,
        ' so a second call does not save the pinned size as the original.
        _targetMinSizeOriginal = _ctrlTarget.MinimumSize
        _targetMaxSizeOriginal = _ctrlTarget.MaximumSize
        _ctrlTarget.MinimumSize = _ctrlTarget.Size
        ' Pinning the target's limits keeps the drop-down's layout from resizing the control while
        ' it is hosted.
        _ctrlTarget.MaximumSize = _ctrlTarget.Size

        _ctrlTarget.BackColor = Color.Transparent

        _host = New ToolStripControlHost(ctrlTarget)
        _host.Size = ctrlTarget.Size
        ' Zero margin and padding leave no gap between the drop-down's edge and the control.
        _host.Margin = Padding.Empty
        _host.Padding = Padding.Empty

        Items.Add(_host)

        Show(owner, position)
    End Sub

    Public Sub PopupClose()
        Items.Remove(_host)

        ' Restore target min/max, so it can be re-used in a regular control layout
        _ctrlTarget.MinimumSize = _targetMinSizeOriginal
        _ctrlTarget.MaximumSize = _targetMaxSizeOriginal

        ' Both references are cleared before Close, so a later PopupShow sees no pending host and
        ' starts fresh.
        _ctrlTarget = Nothing
        _host = Nothing

        Close()
    End Sub

#Region "Classes"
    ''' <summary>
    ''' Every override is empty, so a tool strip drawn with this renderer paints no arrows, grips,
    ''' borders, backgrounds, item text or images of its own.
    ''' </summary>
    Private Class RemoverRender
        Inherits ToolStripSystemRenderer
        Protected Overrides Sub OnRenderArrow(ByVal e As ToolStripArrowRenderEventArgs)
        End Sub

        Protected Overrides Sub OnRenderButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderGrip(ByVal e As ToolStripGripRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderImageMargin(ByVal e As ToolStripRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderItemCheck(ByVal e As ToolStripItemImageRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderItemImage(ByVal e As ToolStripItemImageRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderLabelBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderOverflowButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderSeparator(ByVal e As ToolStripSeparatorRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderSplitButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderStatusStripSizingGrip(ByVal e As ToolStripRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderToolStripContentPanelBackground(ByVal e As ToolStripContentPanelRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderToolStripPanelBackground(ByVal e As ToolStripPanelRenderEventArgs)
        End Sub

        Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
        End Sub
        Protected Overrides Sub OnRenderDropDownButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub

        Protected Overrides Sub OnRenderToolStripStatusLabelBackground(ByVal e As ToolStripItemRenderEventArgs)
        End Sub
    End Class
#End Region

End Class

' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinExplorerBar): a navigation
' pane that paints its groups and their items as a plain list; a click on a group header opens or
' closes it, a click on an item makes it active and raises ActiveItemChanged and ItemClick.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar

#Region "Enums and settings"
    Public Enum UltraExplorerBarStyle
        [Default]
        OutlookNavigationPane
        Toolbox
        ExplorerBar
    End Enum

    Public Enum UltraExplorerBarViewStyle
        [Default]
        Office2007
    End Enum

    Public Enum GroupStyle
        [Default]
        SmallImagesWithText
        LargeImagesWithText
        LargeImages
    End Enum

    Public Enum ItemDragStyle
        [Default]
        None
    End Enum

    Public Enum ItemSortType
        None
        Ascending
        Descending
    End Enum

    Public Enum ItemHotTrackStyle
        [Default]
        HighlightEntireItem
    End Enum

    Public Class AppearancesSmall
        Public Property Appearance As New Infragistics.Win.Appearance()
        Public Property HeaderAppearance As New Infragistics.Win.Appearance()
        Public Property ItemAreaAppearance As New Infragistics.Win.Appearance()
        Public Property ActiveAppearance As New Infragistics.Win.Appearance()
        Public Property HotTrackAppearance As New Infragistics.Win.Appearance()
        Public Property ActiveHeaderAppearance As New Infragistics.Win.Appearance()
        Public Property HeaderHotTrackAppearance As New Infragistics.Win.Appearance()
        Public Property EditAppearance As New Infragistics.Win.Appearance()
    End Class

    Public Class AppearancesLarge
        Inherits AppearancesSmall
    End Class

    Public Class GroupSettings
        Public ReadOnly Property AppearancesSmall As New AppearancesSmall()
        Public ReadOnly Property AppearancesLarge As New AppearancesLarge()
        Public Property Style As GroupStyle
        Public Property ShowExpansionIndicator As DefaultableBoolean
        Public Property NavigationAllowHide As DefaultableBoolean
        Public Property ItemSort As ItemSortType
        Public Property HeaderVisible As DefaultableBoolean
        Public Property AllowItemUncheck As DefaultableBoolean
        Public Property AllowItemDrop As DefaultableBoolean
        Public Property AllowEdit As DefaultableBoolean
        Public Property AllowDrag As DefaultableBoolean
    End Class

    Public Class ItemSettings
        Public ReadOnly Property AppearancesSmall As New AppearancesSmall()
        Public ReadOnly Property AppearancesLarge As New AppearancesLarge()
        Public Property ShowToolTips As DefaultableBoolean
        Public Property Indent As Integer
        Public Property HotTracking As DefaultableBoolean
        Public Property HotTrackStyle As ItemHotTrackStyle
        Public Property HotTrackBorderStyle As UIElementBorderStyle
        Public Property AllowEdit As DefaultableBoolean
        Public Property AllowDragMove As ItemDragStyle
        Public Property AllowDragCopy As ItemDragStyle
    End Class

    Public Class UltraExplorerBarKeyActionMapping
        Public Sub New(keyCode As Keys)
            Me.KeyCode = keyCode
        End Sub

        Public ReadOnly Property KeyCode As Keys
    End Class

    Public Class KeyActionMappings
        Inherits List(Of UltraExplorerBarKeyActionMapping)
    End Class
#End Region

#Region "Groups and items"
    Public Class UltraExplorerBarItem
        Inherits Infragistics.Shared.SubObjectBase

        Private _visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        Public Property Text As String
        Public Property ToolTipText As String
        Public Property Checked As Boolean
        Public ReadOnly Property Settings As New ItemSettings()
        Friend Property GroupDe As UltraExplorerBarGroup

        Public ReadOnly Property Group As UltraExplorerBarGroup
            Get
                Return GroupDe
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                GroupDe?.Barra?.Invalidate()
            End Set
        End Property

        ''' <summary>True makes this the bar's active item.</summary>
        Public Property Active As Boolean
            Get
                Return GroupDe?.Barra IsNot Nothing AndAlso GroupDe.Barra.ActiveItem Is Me
            End Get
            Set(value As Boolean)
                If GroupDe?.Barra Is Nothing Then Return
                If value Then
                    GroupDe.Barra.ActiveItem = Me
                ElseIf Active Then
                    GroupDe.Barra.ActiveItem = Nothing
                End If
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarItem)

        Private ReadOnly _grupo As UltraExplorerBarGroup

        Friend Sub New(grupo As UltraExplorerBarGroup)
            _grupo = grupo
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As UltraExplorerBarItem
            Get
                Dim it As UltraExplorerBarItem = Me.FirstOrDefault(Function(i) String.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase))
                If it Is Nothing Then Throw New ArgumentException("Key not found: " & key)
                Return it
            End Get
        End Property

        Public Function Exists(key As String) As Boolean
            Return Me.Any(Function(i) String.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overloads Function Add(key As String, text As String) As UltraExplorerBarItem
            Dim it As New UltraExplorerBarItem(key) With {.Text = text}
            Add(it)
            Return it
        End Function

        Public Sub AddRange(items As UltraExplorerBarItem())
            For Each it As UltraExplorerBarItem In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarItem)
            item.GroupDe = _grupo
            MyBase.InsertItem(index, item)
            _grupo.Barra?.Invalidate()
        End Sub
    End Class

    Public Class UltraExplorerBarGroup
        Inherits Infragistics.Shared.SubObjectBase

        Private _expanded As Boolean = True
        Private _visible As Boolean = True

        Public Sub New()
            Items = New UltraExplorerBarItemsCollection(Me)
        End Sub

        Public Sub New(key As String)
            Me.New()
            Me.Key = key
        End Sub

        Public Property Key As String
        Public Property Text As String
        Public Property ToolTipText As String
        Public ReadOnly Property Items As UltraExplorerBarItemsCollection
        Public ReadOnly Property Settings As New GroupSettings()
        Friend Property Barra As UltraExplorerBar

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                Barra?.Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Barra?.Invalidate()
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraExplorerBarGroup)

        Private ReadOnly _barra As UltraExplorerBar

        Friend Sub New(barra As UltraExplorerBar)
            _barra = barra
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As UltraExplorerBarGroup
            Get
                Dim g As UltraExplorerBarGroup = Me.FirstOrDefault(Function(x) String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
                If g Is Nothing Then Throw New ArgumentException("Key not found: " & key)
                Return g
            End Get
        End Property

        Public Sub AddRange(groups As UltraExplorerBarGroup())
            For Each g As UltraExplorerBarGroup In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarGroup)
            item.Barra = _barra
            MyBase.InsertItem(index, item)
            _barra.Invalidate()
        End Sub
    End Class

    ''' <summary>The bar's texts, which the program may replace (the stand-in keeps them).</summary>
    Public Class Resources
        ''' <summary>
        ''' Strings stored through SetCustomizedString are kept, but nothing in this stub reads them
        ''' for display. In the real control, customized strings replace the texts that the control
        ''' shows.
        ''' </summary>
        Public Shared ReadOnly Property Customizer As New ResourceCustomizer()
    End Class

    Public Class ResourceCustomizer
        Private ReadOnly _textos As New Dictionary(Of String, String)

        Public Sub SetCustomizedString(name As String, value As String)
            _textos(name) = value
        End Sub

        Public Function GetCustomizedString(name As String) As String
            Dim v As String = Nothing
            _textos.TryGetValue(name, v)
            Return v
        End Function
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs

        Friend Sub New(item As UltraExplorerBarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As UltraExplorerBarItem
    End Class
#End Region

    Public Class UltraExplorerBar
        Inherits Control
        Implements ISupportInitialize

        Private _activeItem As UltraExplorerBarItem
        Private ReadOnly _tip As New ToolTip()
        Private _tipObjeto As Object

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Groups = New UltraExplorerBarGroupsCollection(Me)
            ' Only a Tab mapping is added, and this stub never reads KeyActionMappings, so the bar
            ' has no keyboard navigation. The real UltraExplorerBar comes with a full set of
            ' default key mappings that drive keyboard navigation.
            KeyActionMappings.Add(New UltraExplorerBarKeyActionMapping(Keys.Tab))
        End Sub

        Public Event ActiveItemChanged(sender As Object, e As ItemEventArgs)
        Public Event ItemClick(sender As Object, e As ItemEventArgs)

        Public ReadOnly Property Groups As UltraExplorerBarGroupsCollection
        Public ReadOnly Property GroupSettings As New GroupSettings()
        Public ReadOnly Property ItemSettings As New ItemSettings()
        Public ReadOnly Property KeyActionMappings As New KeyActionMappings()
        Public Property ScrollBarLook As New UltraWinScrollBar.ScrollBarLook()
        Public Property Appearance As New Infragistics.Win.Appearance()
        Public Property NavigationOverflowButtonAreaAppearance As New Infragistics.Win.Appearance()
        Public Property NavigationSplitterAppearance As New Infragistics.Win.Appearance()
        ''' <summary>
        ''' Style, ViewStyle, ColumnCount, BorderStyle, ImageSizeSmall and the Use… flags are only
        ''' stored here and never change painting or behaviour. In the real control they select the
        ''' layout, such as the Outlook navigation pane, and the look of the bar.
        ''' </summary>
        Public Property Style As UltraExplorerBarStyle
        Public Property ViewStyle As UltraExplorerBarViewStyle
        Public Property ActiveGroup As UltraExplorerBarGroup
        Public Property UseOsThemes As DefaultableBoolean
        Public Property UseLargeNavigationOverflowButtonImages As DefaultableBoolean
        Public Property UseLargeGroupHeaderImages As DefaultableBoolean
        Public Property UseAppStyling As Boolean
        Public Property ShowDefaultContextMenu As Boolean
        Public Property NavigationCurrentGroupAreaHeaderVisible As Boolean
        Public Property NavigationAllowGroupReorder As DefaultableBoolean
        Public Property ImageSizeSmall As Size
        Public Property ColumnCount As Integer
        Public Property BorderStyle As UIElementBorderStyle

        ''' <summary>Setting another item raises ActiveItemChanged.</summary>
        Public Property ActiveItem As UltraExplorerBarItem
            Get
                Return _activeItem
            End Get
            Set(value As UltraExplorerBarItem)
                If value Is _activeItem Then Return
                _activeItem = value
                If value IsNot Nothing Then ActiveGroup = value.Group
                Invalidate()
                RaiseEvent ActiveItemChanged(Me, New ItemEventArgs(value))
            End Set
        End Property

        Public Function GetItemByKey(key As String) As UltraExplorerBarItem
            For Each g As UltraExplorerBarGroup In Groups
                For Each it As UltraExplorerBarItem In g.Items
                    If String.Equals(it.Key, key, StringComparison.OrdinalIgnoreCase) Then Return it
                Next
            Next
            Return Nothing
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Each visible group header and (when open) its visible items, top to bottom.</summary>
        Private Iterator Function Renglones() As IEnumerable(Of Tuple(Of Object, Rectangle))
            Dim alto As Integer = Font.Height + 10
            Dim y As Integer = 0
            For Each g As UltraExplorerBarGroup In Groups
                If Not g.Visible Then Continue For
                Yield Tuple.Create(Of Object, Rectangle)(g, New Rectangle(0, y, ClientSize.Width, alto))
                y += alto
                If Not g.Expanded Then Continue For
                For Each it As UltraExplorerBarItem In g.Items
                    If Not it.Visible Then Continue For
                    Yield Tuple.Create(Of Object, Rectangle)(it, New Rectangle(0, y, ClientSize.Width, alto))
                    y += alto
                Next
            Next
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            ' Only Appearance.BackColor is used from the bar's own appearances. Header and item
            ' appearances in GroupSettings and ItemSettings are ignored, and every header is drawn
            ' with system colors, unlike the real control, which applies them.
            g.Clear(If(Appearance Is Nothing OrElse Appearance.BackColor.IsEmpty, SystemColors.Window, Appearance.BackColor))
            Dim negrita As New Font(Font, FontStyle.Bold)
            For Each r In Renglones()
                Dim grupo As UltraExplorerBarGroup = TryCast(r.Item1, UltraExplorerBarGroup)
                If grupo IsNot Nothing Then
                    g.FillRectangle(SystemBrushes.Control, r.Item2)
                    g.DrawRectangle(SystemPens.ControlDark, r.Item2.X, r.Item2.Y, r.Item2.Width - 1, r.Item2.Height - 1)
                    TextRenderer.DrawText(g, If(grupo.Expanded, "- ", "+ ") & grupo.Text, negrita, r.Item2, SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
                Else
                    Dim it As UltraExplorerBarItem = DirectCast(r.Item1, UltraExplorerBarItem)
                    Dim activo As Boolean = it Is _activeItem
                    If activo Then g.FillRectangle(SystemBrushes.Highlight, r.Item2)
                    Dim x As Integer = 12
                    ' The item image is taken from its own small appearance, or else from its
                    ' large one, and is drawn scaled to the row height minus 4, for example 23
                    ' pixels for a 27-pixel row. ImageSizeSmall and the bar's appearances do not
                    ' affect this in the stub.
                    Dim img As Image = If(it.Settings.AppearancesSmall.Appearance.GetImage(), it.Settings.AppearancesLarge.Appearance.GetImage())
                    If img IsNot Nothing Then
                        Dim lado As Integer = r.Item2.Height - 4
                        g.DrawImage(img, x, r.Item2.Y + 2, lado, lado)
                        x += lado + 4
                    End If
                    TextRenderer.DrawText(g, it.Text, Font, New Rectangle(x, r.Item2.Y, r.Item2.Width - x, r.Item2.Height), If(activo, SystemColors.HighlightText, ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                End If
            Next
            negrita.Dispose()
        End Sub

        Private Function ObjetoEn(pt As Point) As Object
            For Each r In Renglones()
                If r.Item2.Contains(pt) Then Return r.Item1
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim o As Object = ObjetoEn(e.Location)
            Dim grupo As UltraExplorerBarGroup = TryCast(o, UltraExplorerBarGroup)
            If grupo IsNot Nothing Then
                ' A header click always toggles Expanded, whatever Style is set. In the real
                ' control's OutlookNavigationPane style, clicking a group header makes that group
                ' the selected one instead of expanding it in place.
                grupo.Expanded = Not grupo.Expanded
            ElseIf o IsNot Nothing Then
                Dim it As UltraExplorerBarItem = DirectCast(o, UltraExplorerBarItem)
                ActiveItem = it
                RaiseEvent ItemClick(Me, New ItemEventArgs(it))
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim o As Object = ObjetoEn(e.Location)
            If o Is _tipObjeto Then Return
            _tipObjeto = o
            ' Tooltips are shown from ToolTipText on every hover change, and
            ' ItemSettings.ShowToolTips is ignored. In the real control, ShowToolTips decides
            ' whether item tooltips appear.
            Dim texto As String = If(TypeOf o Is UltraExplorerBarItem, DirectCast(o, UltraExplorerBarItem).ToolTipText, If(TypeOf o Is UltraExplorerBarGroup, DirectCast(o, UltraExplorerBarGroup).ToolTipText, Nothing))
            _tip.SetToolTip(Me, texto)
        End Sub
    End Class

End Namespace

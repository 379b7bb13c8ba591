' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinToolbars): a toolbars manager
' whose ribbon (application menu and quick access toolbar) and docked toolbars are shown as
' ToolStrip buttons in its dock areas; a click raises ToolClick, a state button toggles Checked.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinToolbars

#Region "Enums"
    Public Enum DockedPosition
        Top
        Bottom
        Left
        Right
        Floating
    End Enum

    Public Enum ToolDisplayStyle
        DefaultForToolType
        ImageOnlyOnToolbars
        TextOnlyAlways
        ImageAndText
    End Enum

    Public Enum GrabHandleStyle
        [Default]
        None
        Hidden
    End Enum

    Public Enum FormDisplayStyle
        [Default]
        Standard
    End Enum

    Public Enum LabelMenuDisplayStyle
        [Default]
        Header
    End Enum
#End Region

#Region "Settings"
    Public Class ToolAppearances
        Public Property Appearance As New Infragistics.Win.Appearance()
        Public Property HotTrackAppearance As New Infragistics.Win.Appearance()
        Public Property PressedAppearance As New Infragistics.Win.Appearance()
    End Class

    ''' <summary>Settings every instance of a tool shares.</summary>
    Public Class SharedProps
        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Private _caption As String
        Friend Herramienta As ToolBase

        Public Property AppearancesSmall As New ToolAppearances()
        Public Property AppearancesLarge As New ToolAppearances()
        Public Property ToolTipText As String
        Public Property ToolTipTitle As String
        Public Property DescriptionOnMenu As String
        Public Property DisplayStyle As ToolDisplayStyle
        Public Property KeyTip As String
        Public Property ShowInCustomizer As Boolean = True
        Public Property AllowMultipleInstances As Boolean
        ''' <summary>
        ''' The shortcut is only stored in this stub; pressing the key clicks no tool and raises no
        ''' ToolClick, unlike Infragistics, where a tool's shortcut activates it.
        ''' </summary>
        Public Property Shortcut As Shortcut
        Public Property Width As Integer

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Herramienta?.Avisar()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Herramienta?.Avisar()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Herramienta?.Avisar()
            End Set
        End Property
    End Class

    ''' <summary>Settings of one instance of a tool on a toolbar.</summary>
    Public Class InstanceProps
        Friend Herramienta As ToolBase
        Public Property IsFirstInGroup As Boolean
        Public Property AppearancesSmall As New ToolAppearances()

        ''' <summary>
        ''' The width of the button the manager builds for the tool as it is now (caption, image and
        ''' display style, in the toolbars' font), so a new caption or image counts at once, not
        ''' only once the toolbars are rebuilt.
        ''' </summary>
        Public ReadOnly Property Width As Integer
            Get
                Dim m As UltraToolbarsManager = Herramienta.Manager
                ' A control container keeps the caption's measure: its control must not move onto (and
                ' be disposed with) the spare strip below.
                If m Is Nothing OrElse TypeOf Herramienta Is ControlContainerTool Then Return TextRenderer.MeasureText(If(Herramienta.SharedProps.Caption, String.Empty), SystemFonts.MenuFont).Width + 16
                Dim it As ToolStripItem = m.Boton(Herramienta, New ToolStripButton())
                If it Is Nothing Then Return 0
                ' Measured laid out on a strip like the toolbars' own; only then does the image count.
                ' The strip and its button are disposed here, on the UI thread, not left to the finalizer.
                Using barra As New ToolStrip()
                    If m.Areas.Count > 0 Then barra.Font = m.Areas(0).Barra.Font
                    barra.Items.Add(it)
                    barra.PerformLayout()
                    Return it.GetPreferredSize(Size.Empty).Width
                End Using
            End Get
        End Property
    End Class

    Public Class ToolbarSettings
        Public Property AllowCustomize As DefaultableBoolean
        Public Property AllowDockBottom As DefaultableBoolean
        Public Property AllowDockLeft As DefaultableBoolean
        Public Property AllowDockRight As DefaultableBoolean
        Public Property AllowDockTop As DefaultableBoolean
        Public Property AllowFloating As DefaultableBoolean
        Public Property AllowHiding As DefaultableBoolean
        Public Property BorderStyleDocked As UIElementBorderStyle
        Public Property FillEntireRow As DefaultableBoolean
        Public Property GrabHandleStyle As GrabHandleStyle
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property ToolDisplayStyle As ToolDisplayStyle
        Public Property ToolSpacing As Integer
        Public Property UseLargeImages As DefaultableBoolean
        Public Property ShowIconArea As DefaultableBoolean
        Public Property LabelDisplayStyle As LabelMenuDisplayStyle
        Public Property CaptionPlacement As TextPlacement
        Public Property Appearance As New Infragistics.Win.Appearance()
        Public Property DockedAppearance As New Infragistics.Win.Appearance()
        Public Property PressedAppearance As New Infragistics.Win.Appearance()
        Public Property HotTrackAppearance As New Infragistics.Win.Appearance()
        Public Property ToolAppearance As New Infragistics.Win.Appearance()
    End Class
#End Region

#Region "Tools"
    ''' <summary>A tool: the manager's own (root) tool, or an instance of it on a toolbar or menu.</summary>
    Public MustInherit Class ToolBase
        Inherits Infragistics.Shared.SubObjectBase

        Private ReadOnly _shared As New SharedProps()
        Friend Coleccion As ToolsCollection

        Protected Sub New(key As String)
            Me.Key = key
            _shared.Herramienta = Me
            InstanceProps = New InstanceProps() With {.Herramienta = Me}
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property InstanceProps As InstanceProps

        Friend ReadOnly Property Manager As UltraToolbarsManager
            Get
                Return Coleccion?.Manager
            End Get
        End Property

        ''' <summary>The manager's tool of the same key (itself for a root tool).</summary>
        Friend ReadOnly Property Raiz As ToolBase
            Get
                Dim m As UltraToolbarsManager = Manager
                If m Is Nothing OrElse Coleccion Is m.Tools OrElse Not m.Tools.Exists(Key) Then Return Me
                Return m.Tools(Key)
            End Get
        End Property

        Public ReadOnly Property SharedProps As SharedProps
            Get
                Dim r As ToolBase = Raiz
                Return If(r Is Me, _shared, r.SharedProps)
            End Get
        End Property

        Friend Sub Avisar()
            Manager?.Pedir()
        End Sub
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class StateButtonTool
        Inherits ToolBase

        Private _checked As Boolean

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Public Sub New(key As String, optionSetKey As String)
            ' The option set key is ignored in this stub, so state buttons given the same key are
            ' not made mutually exclusive, unlike Infragistics, where checking one tool of an
            ' option set unchecks the others.
            MyBase.New(key)
        End Sub

        ''' <summary>Shared by every instance of the tool.</summary>
        Public Property Checked As Boolean
            Get
                Dim r As StateButtonTool = TryCast(Raiz, StateButtonTool)
                Return If(r Is Nothing OrElse r Is Me, _checked, r.Checked)
            End Get
            Set(value As Boolean)
                Dim r As StateButtonTool = TryCast(Raiz, StateButtonTool)
                If r Is Nothing OrElse r Is Me Then _checked = value Else r.Checked = value
                Avisar()
            End Set
        End Property

        ''' <summary>Sets Checked without raising ToolClick (the stand-in's Checked raises none either).</summary>
        Public Sub InitializeChecked(bChecked As Boolean)
            Checked = bChecked
        End Sub
    End Class

    ''' <summary>A tool that shows a control of the program.</summary>
    Public Class ControlContainerTool
        Inherits ToolBase

        Private _control As Control

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Public Property CanSetWidth As Boolean

        Public Property Control As Control
            Get
                Dim r As ControlContainerTool = TryCast(Raiz, ControlContainerTool)
                Return If(r Is Nothing OrElse r Is Me, _control, r.Control)
            End Get
            Set(value As Control)
                _control = value
            End Set
        End Property
    End Class

    ''' <summary>Tools by key. The manager's collection holds the root tools; the others hold instances.</summary>
    Public Class ToolsCollection
        Implements IEnumerable

        Private ReadOnly _tools As New List(Of ToolBase)
        Private ReadOnly _manager As Func(Of UltraToolbarsManager)

        Friend Sub New(manager As Func(Of UltraToolbarsManager))
            _manager = manager
        End Sub

        Friend ReadOnly Property Manager As UltraToolbarsManager
            Get
                Return _manager()
            End Get
        End Property

        ''' <summary>The tool of that key, or Nothing.</summary>
        Default Public ReadOnly Property Item(key As String) As ToolBase
            Get
                Return _tools.Find(Function(t) String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ToolBase
            Get
                Return _tools(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _tools.Count
            End Get
        End Property

        Public Function Exists(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function

        Public Function Add(tool As ToolBase) As ToolBase
            tool.Coleccion = Me
            _tools.Add(tool)
            Manager?.Pedir()
            Return tool
        End Function

        Public Sub AddRange(tools As ToolBase())
            For Each t As ToolBase In tools
                Add(t)
            Next
        End Sub

        ''' <summary>Adds an instance of the manager's tool of that key.</summary>
        Public Function AddTool(key As String) As ToolBase
            Return InsertTool(_tools.Count, key)
        End Function

        Public Function InsertTool(index As Integer, key As String) As ToolBase
            Dim raiz As ToolBase = Manager.Tools(key)
            Dim inst As ToolBase
            If TypeOf raiz Is StateButtonTool Then
                inst = New StateButtonTool(key)
            ElseIf TypeOf raiz Is ControlContainerTool Then
                inst = New ControlContainerTool(key)
            Else
                inst = New ButtonTool(key)
            End If
            inst.Coleccion = Me
            _tools.Insert(index, inst)
            Manager.Pedir()
            Return inst
        End Function

        Public Sub Remove(tool As ToolBase)
            _tools.Remove(tool)
            Manager?.Pedir()
        End Sub

        Public Sub Clear()
            _tools.Clear()
            Manager?.Pedir()
        End Sub

        Public Function GetEnumerator() As ToolEnumerator
            Return New ToolEnumerator(_tools.ToArray())
        End Function

        Private Function EnumeradorGeneral() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Walks a snapshot of a tools collection.</summary>
    Public Class ToolEnumerator
        Implements IEnumerator

        Private ReadOnly _tools As ToolBase()
        Private _i As Integer = -1

        Friend Sub New(tools As ToolBase())
            _tools = tools
        End Sub

        Public ReadOnly Property Current As ToolBase
            Get
                Return _tools(_i)
            End Get
        End Property

        Private ReadOnly Property ActualGeneral As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _i += 1
            Return _i < _tools.Length
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            _i = -1
        End Sub
    End Class
#End Region

#Region "Toolbars and ribbon"
    Public Class UltraToolbar
        Friend ManagerDe As UltraToolbarsManager

        Public Sub New(key As String)
            Me.Key = key
            Tools = New ToolsCollection(Function() ManagerDe)
        End Sub

        Public ReadOnly Property Key As String
        Public Property Text As String
        Public Property DockedColumn As Integer
        Public Property DockedRow As Integer
        Public Property DockedPosition As DockedPosition
        Public Property FloatingLocation As Point
        Public Property FloatingSize As Size
        Public Property Visible As Boolean = True
        Public Property Settings As New ToolbarSettings()
        Public ReadOnly Property Tools As ToolsCollection

        ''' <summary>The designer's name for the toolbar's instance tools.</summary>
        Public ReadOnly Property NonInheritedTools As ToolsCollection
            Get
                Return Tools
            End Get
        End Property
    End Class

    Public Class UltraToolbarsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraToolbar)

        Private ReadOnly _manager As UltraToolbarsManager

        Friend Sub New(manager As UltraToolbarsManager)
            _manager = manager
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As UltraToolbar
            Get
                Return Me.FirstOrDefault(Function(t) String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Sub AddRange(toolbars As UltraToolbar())
            For Each t As UltraToolbar In toolbars
                Add(t)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraToolbar)
            item.ManagerDe = _manager
            MyBase.InsertItem(index, item)
            _manager.Pedir()
        End Sub
    End Class

    Public Class ApplicationMenuArea
        Friend Sub New(manager As UltraToolbarsManager)
            Tools = New ToolsCollection(Function() manager)
        End Sub

        Public Property MinWidth As Integer
        Public Property MaxWidth As Integer
        Public Property Settings As New ToolbarSettings()
        Public ReadOnly Property Tools As ToolsCollection

        Public ReadOnly Property NonInheritedTools As ToolsCollection
            Get
                Return Tools
            End Get
        End Property
    End Class

    Public Class ApplicationMenu
        Friend Sub New(manager As UltraToolbarsManager)
            ToolAreaLeft = New ApplicationMenuArea(manager)
            ToolAreaRight = New ApplicationMenuArea(manager)
        End Sub

        Public ReadOnly Property ToolAreaLeft As ApplicationMenuArea
        Public ReadOnly Property ToolAreaRight As ApplicationMenuArea
    End Class

    Public Class QuickAccessToolbar
        Friend Sub New(manager As UltraToolbarsManager)
            Tools = New ToolsCollection(Function() manager)
        End Sub

        Public ReadOnly Property Tools As ToolsCollection
        Public ReadOnly Property SharedProps As New SharedProps()
        Public Property Visible As Boolean = True
    End Class

    Public Class Ribbon
        Friend Sub New(manager As UltraToolbarsManager)
            ApplicationMenu = New ApplicationMenu(manager)
            QuickAccessToolbar = New QuickAccessToolbar(manager)
        End Sub

        Public ReadOnly Property ApplicationMenu As ApplicationMenu
        Public ReadOnly Property QuickAccessToolbar As QuickAccessToolbar
        Public Property ApplicationMenuButtonImage As Image
        Public Property Caption As String
        Public Property IsMinimized As Boolean
        Public Property Visible As Boolean
    End Class

    ''' <summary>An element of the ribbon's caption area (only met through creation filters).</summary>
    Public Class RibbonCaptionAreaUIElement
        Inherits UIElement

        Friend Sub New()
            MyBase.New(Nothing, Rectangle.Empty)
        End Sub
    End Class

    Public Class QatQuickCustomizeToolUIElement
        Inherits UIElement

        Friend Sub New(parent As UIElement)
            MyBase.New(parent, Rectangle.Empty)
        End Sub
    End Class
#End Region

#Region "Event arguments"
    Public Class ToolClickEventArgs
        Inherits EventArgs

        Friend Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub

        Public ReadOnly Property Tool As ToolBase
    End Class

    Public Class CancelableToolEventArgs
        Inherits CancelEventArgs

        Friend Sub New(tool As ToolBase)
            Me.Tool = tool
        End Sub

        Public ReadOnly Property Tool As ToolBase
    End Class
#End Region

    ''' <summary>An edge of the container where the manager shows its toolbars (the ribbon goes to the top one).</summary>
    Public Class UltraToolbarsDockArea
        Inherits Panel

        Private _pos As DockedPosition
        Private _manager As UltraToolbarsManager
        Friend ReadOnly Barra As New ToolStrip()

        Public Property InitialResizeAreaExtent As Integer

        Public Sub New()
            Barra.Dock = DockStyle.Fill
            Barra.GripStyle = ToolStripGripStyle.Hidden
            Barra.Visible = False
            Controls.Add(Barra)
        End Sub

        Public Property DockedPosition As DockedPosition
            Get
                Return _pos
            End Get
            Set(value As DockedPosition)
                _pos = value
                Select Case value
                    Case DockedPosition.Top : Dock = DockStyle.Top
                    Case DockedPosition.Bottom : Dock = DockStyle.Bottom
                    Case DockedPosition.Left : Dock = DockStyle.Left
                    Case DockedPosition.Right : Dock = DockStyle.Right
                End Select
                Barra.LayoutStyle = If(value = DockedPosition.Left OrElse value = DockedPosition.Right, ToolStripLayoutStyle.VerticalStackWithOverflow, ToolStripLayoutStyle.HorizontalStackWithOverflow)
            End Set
        End Property

        Public Property ToolbarsManager As UltraToolbarsManager
            Get
                Return _manager
            End Get
            Set(value As UltraToolbarsManager)
                _manager = value
                value?.Areas.Add(Me)
                value?.Pedir()
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            _manager?.Pedir()
        End Sub
    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Private _pendiente As Boolean
        Private _iniciando As Boolean
        Friend ReadOnly Areas As New List(Of UltraToolbarsDockArea)

        Public Sub New()
            Tools = New ToolsCollection(Function() Me)
            Toolbars = New UltraToolbarsCollection(Me)
            Ribbon = New Ribbon(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Event ToolClick(sender As Object, e As ToolClickEventArgs)
        Public Event BeforeToolActivate(sender As Object, e As CancelableToolEventArgs)

        Public ReadOnly Property Tools As ToolsCollection
        Public ReadOnly Property Toolbars As UltraToolbarsCollection
        Public ReadOnly Property Ribbon As Ribbon
        Public ReadOnly Property ToolbarSettings As New ToolbarSettings()
        Public Property Appearance As New Infragistics.Win.Appearance()
        Public Property DesignerFlags As Integer
        Public Property DockWithinContainer As Control
        Public Property DockWithinContainerBaseType As Type
        Public Property FormDisplayStyle As FormDisplayStyle
        Public Property ImageSizeSmall As Size
        Public Property LockToolbars As Boolean
        Public Property Office2007UICompatibility As Boolean
        Public Property ShowFullMenusDelay As Integer
        Public Property ShowQuickCustomizeButton As Boolean
        Public Property AlwaysShowMenusExpanded As DefaultableBoolean
        ''' <summary>
        ''' Both filters are only stored in this stub; no UI elements are built for them to act on,
        ''' unlike Infragistics, which passes the elements it creates and draws through these
        ''' filters.
        ''' </summary>
        Public Property CreationFilter As IUIElementCreationFilter
        Public Property DrawFilter As IUIElementDrawFilter

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _iniciando = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _iniciando = False
            Pedir()
        End Sub

        ''' <summary>Asks for the buttons to be rebuilt once the current work is done.</summary>
        Friend Sub Pedir()
            If _pendiente OrElse _iniciando Then Return
            Dim area As UltraToolbarsDockArea = Areas.FirstOrDefault(Function(a) a.IsHandleCreated)
            If area Is Nothing Then Return
            _pendiente = True
            area.BeginInvoke(New MethodInvoker(AddressOf Reconstruir))
        End Sub

        Private Sub Reconstruir()
            _pendiente = False
            For Each area As UltraToolbarsDockArea In Areas
                Dim items As New List(Of ToolStripItem)
                ' An edge of a container shows the toolbars once, in the last dock area given for it;
                ' an earlier one of that edge (a designer may hand several) stays empty.
                Dim propia As Boolean = area Is Areas.FindLast(Function(a) a.Parent Is area.Parent AndAlso a.DockedPosition = area.DockedPosition)
                If propia AndAlso area.DockedPosition = DockedPosition.Top AndAlso Ribbon.Visible Then
                    Dim menu As New ToolStripDropDownButton(If(Ribbon.ApplicationMenuButtonImage Is Nothing, "Menu", String.Empty), Ribbon.ApplicationMenuButtonImage)
                    For Each t As ToolBase In Ribbon.ApplicationMenu.ToolAreaLeft.Tools.Cast(Of ToolBase)().Concat(Ribbon.ApplicationMenu.ToolAreaRight.Tools.Cast(Of ToolBase)())
                        Dim it As ToolStripItem = Boton(t, New ToolStripMenuItem())
                        If it IsNot Nothing Then menu.DropDownItems.Add(it)
                    Next
                    items.Add(menu)
                    For Each t As ToolBase In Ribbon.QuickAccessToolbar.Tools
                        Dim it As ToolStripItem = Boton(t, New ToolStripButton())
                        If it IsNot Nothing Then items.Add(it)
                    Next
                End If
                For Each tb As UltraToolbar In Toolbars
                    ' A toolbar is shown only in the dock area of its own edge, in the order of
                    ' the collection; DockedRow, DockedColumn, FloatingLocation and FloatingSize
                    ' are never read in this stub, so a floating toolbar gets no window of its own
                    ' as it does in Infragistics.
                    If Not propia OrElse tb.DockedPosition <> area.DockedPosition OrElse Not tb.Visible Then Continue For
                    For Each t As ToolBase In tb.Tools
                        If t.InstanceProps.IsFirstInGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator())
                        Dim it As ToolStripItem = Boton(t, New ToolStripButton())
                        If it IsNot Nothing Then items.Add(it)
                    Next
                Next
                area.Barra.SuspendLayout()
                area.Barra.Items.Clear()
                area.Barra.Items.AddRange(items.ToArray())
                area.Barra.Visible = items.Count > 0
                area.Barra.ResumeLayout()
                ' Laid out once more: Mono counts an item's image only from its second layout on.
                area.Barra.PerformLayout()
                Dim pref As Size = area.Barra.PreferredSize
                If area.Dock = DockStyle.Top OrElse area.Dock = DockStyle.Bottom Then
                    area.Height = If(items.Count > 0, pref.Height, 0)
                Else
                    area.Width = If(items.Count > 0, pref.Width, 0)
                End If
            Next
        End Sub

        ''' <summary>The item that shows a tool, or Nothing when the tool is hidden.</summary>
        Friend Function Boton(t As ToolBase, it As ToolStripItem) As ToolStripItem
            Dim sp As SharedProps = t.SharedProps
            If Not sp.Visible Then Return Nothing
            Dim cc As ControlContainerTool = TryCast(t, ControlContainerTool)
            If cc IsNot Nothing Then
                If cc.Control Is Nothing Then Return Nothing
                Return New ToolStripControlHost(cc.Control) With {.Tag = t}
            End If
            it.Text = sp.Caption
            it.Image = If(If(t.InstanceProps.AppearancesSmall.Appearance?.GetImage(), sp.AppearancesSmall.Appearance?.GetImage()), sp.AppearancesLarge.Appearance?.GetImage())
            it.ToolTipText = If(String.IsNullOrEmpty(sp.ToolTipText), sp.ToolTipTitle, sp.ToolTipText)
            it.Enabled = sp.Enabled
            it.Tag = t
            Dim estilo As ToolDisplayStyle = If(sp.DisplayStyle <> ToolDisplayStyle.DefaultForToolType, sp.DisplayStyle, ToolbarSettings.ToolDisplayStyle)
            ' A button's own style (DefaultForToolType) is image only on a toolbar, image and text on a menu.
            If (estilo = ToolDisplayStyle.ImageOnlyOnToolbars OrElse estilo = ToolDisplayStyle.DefaultForToolType) AndAlso it.Image IsNot Nothing AndAlso TypeOf it Is ToolStripButton Then
                it.DisplayStyle = ToolStripItemDisplayStyle.Image
            ElseIf estilo = ToolDisplayStyle.TextOnlyAlways OrElse it.Image Is Nothing Then
                it.DisplayStyle = ToolStripItemDisplayStyle.Text
            Else
                it.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            End If
            Dim sb As StateButtonTool = TryCast(t, StateButtonTool)
            If sb IsNot Nothing Then
                If TypeOf it Is ToolStripButton Then DirectCast(it, ToolStripButton).Checked = sb.Checked
                If TypeOf it Is ToolStripMenuItem Then DirectCast(it, ToolStripMenuItem).Checked = sb.Checked
            End If
            AddHandler it.Click, AddressOf BotonClic
            Return it
        End Function

        Private Sub BotonClic(sender As Object, e As EventArgs)
            Dim t As ToolBase = DirectCast(DirectCast(sender, ToolStripItem).Tag, ToolBase)
            Dim c As New CancelableToolEventArgs(t)
            RaiseEvent BeforeToolActivate(Me, c)
            If c.Cancel Then Return
            Dim sb As StateButtonTool = TryCast(t, StateButtonTool)
            If sb IsNot Nothing Then sb.Checked = Not sb.Checked
            RaiseEvent ToolClick(Me, New ToolClickEventArgs(t))
        End Sub
    End Class

End Namespace

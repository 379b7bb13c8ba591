' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinScrollBar): the scroll bar
' rests on the Windows Forms VScrollBar; its look settings are kept.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinScrollBar

    Public Enum ScrollBarViewStyle
        [Default]
        Office2007
        VisualStudio2005
    End Enum

    ''' <summary>Appearances of a scroll bar's parts.</summary>
    Public Class ScrollBarLook
        Public Property ViewStyle As ScrollBarViewStyle
        Public Property Appearance As New Infragistics.Win.Appearance()
        Public Property ButtonAppearance As New Infragistics.Win.Appearance()
        Public Property ThumbAppearance As New Infragistics.Win.Appearance()
        Public Property TrackAppearance As New Infragistics.Win.Appearance()
    End Class

    ''' <summary>Value range settings, shared with the bar itself.</summary>
    Public Class ScrollBarInfo
        Private ReadOnly _barra As UltraScrollBar

        Friend Sub New(barra As UltraScrollBar)
            _barra = barra
        End Sub

        Public Property ButtonStyle As UIElementButtonStyle
        Public Property SetFocusOnClick As Boolean
        ''' <summary>
        ''' Orientation is only stored: the bar always derives from VScrollBar and stays vertical,
        ''' whereas the Infragistics bar lies horizontally when Orientation asks for it.
        ''' </summary>
        Public Property Orientation As Orientation

        Public Property ViewStyle As ScrollBarViewStyle
            Get
                Return _barra.ScrollBarLook.ViewStyle
            End Get
            Set(value As ScrollBarViewStyle)
                _barra.ScrollBarLook.ViewStyle = value
            End Set
        End Property

        Public Property ScrollBarLook As ScrollBarLook
            Get
                Return _barra.ScrollBarLook
            End Get
            Set(value As ScrollBarLook)
                _barra.ScrollBarLook = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _barra.Value
            End Get
            Set(v As Integer)
                _barra.Value = v
            End Set
        End Property

        Public Property Minimum As Integer
            Get
                Return _barra.Minimum
            End Get
            Set(v As Integer)
                _barra.Minimum = v
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _barra.Maximum
            End Get
            Set(v As Integer)
                _barra.Maximum = v
            End Set
        End Property

        Public Property LargeChange As Integer
            Get
                Return _barra.LargeChange
            End Get
            Set(v As Integer)
                _barra.LargeChange = v
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _barra.Enabled
            End Get
            Set(v As Boolean)
                _barra.Enabled = v
            End Set
        End Property
    End Class

    Public Class UltraScrollBar
        Inherits VScrollBar
        Implements ISupportInitialize

        Public Sub New()
            ScrollBarInfo = New ScrollBarInfo(Me)
        End Sub

        Public ReadOnly Property ScrollBarInfo As ScrollBarInfo
        ''' <summary>
        ''' Look settings, themes and flat mode are kept without effect, since the VScrollBar base
        ''' paints itself; Infragistics draws its bar with these view styles and appearances.
        ''' </summary>
        Public Property ScrollBarLook As New ScrollBarLook()
        Public Property UseOsThemes As DefaultableBoolean
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseAppStyling As Boolean
        Public Property NonAutoSize As Size

        Public ReadOnly Property ButtonAppearance As Infragistics.Win.Appearance
            Get
                Return ScrollBarLook.ButtonAppearance
            End Get
        End Property

        Public ReadOnly Property ThumbAppearance As Infragistics.Win.Appearance
            Get
                Return ScrollBarLook.ThumbAppearance
            End Get
        End Property

        Public ReadOnly Property TrackAppearance As Infragistics.Win.Appearance
            Get
                Return ScrollBarLook.TrackAppearance
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinEditors): the check editor
' rests on the Windows Forms CheckBox.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Public Shadows Property Appearance As New Infragistics.Win.Appearance()
        Public Property HotTrackingAppearance As New Infragistics.Win.Appearance()
        Public Property GlyphInfo As Object
        Public Property DrawFilter As IUIElementDrawFilter
        Public Property UseOsThemes As DefaultableBoolean
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseAppStyling As Boolean

        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Public Event BeforeCheckStateChanged(sender As Object, e As CancelEventArgs)
        Public Event AfterCheckStateChanged(sender As Object, e As EventArgs)

        ''' <summary>A click toggles the check unless BeforeCheckStateChanged cancels it.</summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            Dim c As New CancelEventArgs()
            RaiseEvent BeforeCheckStateChanged(Me, c)
            If Not c.Cancel Then MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            RaiseEvent AfterCheckStateChanged(Me, e)
        End Sub

        ''' <summary>
        ''' Only Appearance.ForeColor is copied onto the CheckBox before painting. Its back color,
        ''' image and the HotTrackingAppearance are never drawn here, although the real
        ''' UltraCheckEditor renders its appearances.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Appearance IsNot Nothing AndAlso Not Appearance.ForeColor.IsEmpty Then ForeColor = Appearance.ForeColor
            MyBase.OnPaint(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

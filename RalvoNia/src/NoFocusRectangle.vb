Option Strict On
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

' -----------------------------------------------------------------------
' NoFocusRectangle
' ---
' para ocultar el rectangulo que indica que tenemos el foco en un row
' -----------------------------------------------------------------------
Public Class NoFocusRectangle
  Implements Infragistics.Win.IUIElementDrawFilter

  ''' <summary>
  ''' Called only for the BeforeDrawFocus phase. Returning True tells the control this phase is
  ''' already handled, so the focus rectangle is never drawn while other elements draw normally.
  ''' </summary>
  Public Function DrawElement(ByVal drawPhase As Infragistics.Win.DrawPhase, ByRef drawParams As Infragistics.Win.UIElementDrawParams) As Boolean Implements Infragistics.Win.IUIElementDrawFilter.DrawElement
    ' draw all other UI elements except the rectangle that
    ' is drawn to indicate when a control has focus
    Return True
  End Function

  ''' <summary>
  ''' Keep this to the single focus phase. DrawElement returns True without checking the phase, so
  ''' any phase added here would be suppressed too.
  ''' </summary>
  Public Function GetPhasesToFilter(ByRef drawParams As Infragistics.Win.UIElementDrawParams) As Infragistics.Win.DrawPhase Implements Infragistics.Win.IUIElementDrawFilter.GetPhasesToFilter
    ' The return value of this method indicates which draw phases are called back to
    ' the filter. In this case, we aren't changing what is drawn; just filtering
    ' out the drawing of the focus rectangle, so we'll deal with this in the BeforeDrawFocus.
    Return DrawPhase.BeforeDrawFocus
  End Function

End Class ' de NoFocusRectangle

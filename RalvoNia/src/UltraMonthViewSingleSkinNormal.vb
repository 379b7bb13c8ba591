Option Strict On
Option Explicit On

' -----------------------------------------------------------------------
' UltraMonthViewSingleSkinNormal
' -----------------------------------------------------------------------
Public Class UltraMonthViewSingleSkinNormal

  ''' <summary>
  ''' Deja el calendario solo para mostrar y seleccionar dias: sin el dialogo de citas ni el
  ''' indicador de "clic para agregar", porque quien lo usa agrega y edita los dias con sus propias
  ''' herramientas y teclas.
  ''' </summary>
  Public Shared Sub UltraMonthViewSingleSkin(ByRef umvsTarget As Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle)

    umvsTarget.AutoAppointmentDialog = False
    umvsTarget.ShowClickToAddIndicator = Infragistics.Win.DefaultableBoolean.False

  End Sub

End Class ' de UltraMonthViewSingleSkinNormal

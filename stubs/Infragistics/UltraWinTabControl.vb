' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinTabControl): a tab page rests
' on the Windows Forms Panel.
Namespace Infragistics.Win.UltraWinTabControl

    Public Class UltraTabPageControl
        Inherits Panel
    End Class

End Namespace

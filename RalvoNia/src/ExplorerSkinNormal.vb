Option Strict On
Option Explicit On

' -----------------------------------------------------------------------
' ExplorerSkinNormal
' -----------------------------------------------------------------------
Public Class ExplorerSkinNormal

  ''' <summary>
  ''' Removes every key mapping the Tab test matches, so Tab is no longer handled as an explorer
  ''' bar action.
  ''' </summary>
  Public Shared Sub ExplorerSkin(ByRef uebTarget As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar)
    Dim i As Integer = 0

    ' Eliminate the Tab Mapping so this control will process these keys
    ' but here we need to eliminate
    For i = (uebTarget.KeyActionMappings.Count - 1) To 0 Step -1
      Dim Map As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarKeyActionMapping = uebTarget.KeyActionMappings(i)

      'If Key is Tab clear the Mapping
      If Map.KeyCode = Keys.Tab Then
        uebTarget.KeyActionMappings.Remove(Map)
      End If
    Next

  End Sub

End Class ' de ExplorerSkinNormal

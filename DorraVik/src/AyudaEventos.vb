' Translates a WinForms key event into an enKeyAccion value. One shared function takes
' PreviewKeyDown arguments and one takes KeyDown arguments, and both use the same table. Each
' reads the event's Modifiers and KeyCode and picks one of four groups by the exact modifier
' state: none, Shift, Control or Alt. Within that group it maps thirteen keys: the four arrows,
' Home, End, PageDown, PageUp, Enter, Delete, Escape, Tab and Space. Any other key, or any mix of
' modifiers, leaves the result at 0. The class keeps no state, so callers may invoke either
' function from any handler in any order.
Imports AlroVio

''' <summary>
''' Holds only the shared mapping functions and has no fields, so nothing needs to be created or
''' reset before calling them.
''' </summary>
Public Class AyudaEventos
    ''' <summary>
    ''' Maps a PreviewKeyDown event to an action, and the result depends only on e.Modifiers and
    ''' e.KeyCode. This table must stay in step with ObtenerKeyAccionParaKeyDown so the same
    ''' keystroke yields the same action whichever event the caller hooks.
    ''' </summary>
    Public Shared Function ObtenerKeyAccionParaPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) As AlroVio.enKeyAccion
        ' 0 is the fall-through result, returned unchanged when the modifier state matches none of
        ' the four groups below or when the key is not one of the thirteen listed in a group.
        Dim key As AlroVio.enKeyAccion = 0
        ' Modifiers is compared for equality, not tested as a flag, so each block fires only for
        ' its exact modifier state. Since Modifiers holds a single value, at most one of the four
        ' blocks assigns key; for example, plain Down gives NAVIGATE_DOWN.
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.NAVIGATE_LEFT
                Case Keys.Up
                    key = enKeyAccion.NAVIGATE_UP
                Case Keys.Right
                    key = enKeyAccion.NAVIGATE_RIGHT
                Case Keys.Down
                    key = enKeyAccion.NAVIGATE_DOWN
                Case Keys.Home
                    key = enKeyAccion.NAVIGATE_HOME
                Case Keys.End
                    key = enKeyAccion.NAVIGATE_END
                Case Keys.PageDown
                    key = enKeyAccion.NAVIGATE_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.NAVIGATE_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.NAVIGATE_ENTER
                Case Keys.Delete
                    key = enKeyAccion.NAVIGATE_DELETE
                Case Keys.Escape
                    key = enKeyAccion.NAVIGATE_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.NAVIGATE_TAB
                Case Keys.Space
                    key = enKeyAccion.NAVIGATE_SPACEBAR

            End Select
        End If

        ' Shift-only combinations map to the SELECT_ group. Shift+Down arrives with Modifiers =
        ' Keys.Shift and KeyCode = Keys.Down, so this block sets SELECT_DOWN. Ctrl+Shift+Down has
        ' Modifiers = Shift Or Control, which equals neither operand here nor any other block's
        ' test, so it returns 0.
        If e.Modifiers = Keys.Shift Or e.Modifiers = Keys.ShiftKey Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.SELECT_LEFT
                Case Keys.Up
                    key = enKeyAccion.SELECT_UP
                Case Keys.Right
                    key = enKeyAccion.SELECT_RIGHT
                Case Keys.Down
                    key = enKeyAccion.SELECT_DOWN
                Case Keys.Home
                    key = enKeyAccion.SELECT_HOME
                Case Keys.End
                    key = enKeyAccion.SELECT_END
                Case Keys.PageDown
                    key = enKeyAccion.SELECT_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.SELECT_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.SELECT_ENTER
                Case Keys.Delete
                    key = enKeyAccion.SELECT_DELETE
                Case Keys.Escape
                    key = enKeyAccion.SELECT_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.SELECT_TAB
                Case Keys.Space
                    key = enKeyAccion.SELECT_SPACEBAR

            End Select
        End If

        ' Control-only combinations map to the SELECT_ULTRAROW_ group, keyed on the same thirteen
        ' keys as the other blocks. Adding a key to one block does not add it here.
        If e.Modifiers = Keys.Control Or e.Modifiers = Keys.ControlKey Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.SELECT_ULTRAROW_LEFT
                Case Keys.Up
                    key = enKeyAccion.SELECT_ULTRAROW_UP
                Case Keys.Right
                    key = enKeyAccion.SELECT_ULTRAROW_RIGHT
                Case Keys.Down
                    key = enKeyAccion.SELECT_ULTRAROW_DOWN
                Case Keys.Home
                    key = enKeyAccion.SELECT_ULTRAROW_HOME
                Case Keys.End
                    key = enKeyAccion.SELECT_ULTRAROW_END
                Case Keys.PageDown
                    key = enKeyAccion.SELECT_ULTRAROW_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.SELECT_ULTRAROW_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.SELECT_ULTRAROW_ENTER
                Case Keys.Delete
                    key = enKeyAccion.SELECT_ULTRAROW_DELETE
                Case Keys.Escape
                    key = enKeyAccion.SELECT_ULTRAROW_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.SELECT_ULTRAROW_TAB
                Case Keys.Space
                    key = enKeyAccion.SELECT_ULTRAROW_SPACEBAR

            End Select
        End If

        ' In the Alt-only group, the four arrows map to NAVIGATE_PAN_ values while the other nine
        ' keys map to NAVIGATE_PANE_ values, so code matching Alt actions must check both
        ' prefixes.
        If e.Modifiers = Keys.Alt Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.NAVIGATE_PAN_LEFT
                Case Keys.Up
                    key = enKeyAccion.NAVIGATE_PAN_UP
                Case Keys.Right
                    key = enKeyAccion.NAVIGATE_PAN_RIGHT
                Case Keys.Down
                    key = enKeyAccion.NAVIGATE_PAN_DOWN
                Case Keys.Home
                    key = enKeyAccion.NAVIGATE_PANE_HOME
                Case Keys.End
                    key = enKeyAccion.NAVIGATE_PANE_END
                Case Keys.PageDown
                    key = enKeyAccion.NAVIGATE_PANE_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.NAVIGATE_PANE_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.NAVIGATE_PANE_ENTER
                Case Keys.Delete
                    key = enKeyAccion.NAVIGATE_PANE_DELETE
                Case Keys.Escape
                    key = enKeyAccion.NAVIGATE_PANE_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.NAVIGATE_PANE_TAB
                Case Keys.Space
                    key = enKeyAccion.NAVIGATE_PANE_SPACEBAR

            End Select
        End If


        ' Returns the single value chosen above, or 0. No exception is raised for unmapped keys,
        ' so callers tell an unmapped keystroke only by the 0 result.
        Return key

    End Function
    ''' <summary>
    ''' Gives the same mapping as ObtenerKeyAccionParaPreviewKeyDown but takes KeyEventArgs, with
    ''' identical blocks and the same thirteen keys per block. Any change to one table must be
    ''' copied to the other, or the two events will disagree for the same keystroke.
    ''' </summary>
    Public Shared Function ObtenerKeyAccionParaKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs) As AlroVio.enKeyAccion
        ' Starts at 0 and keeps it for any combination the blocks below do not list, such as
        ' Control+Alt+Left or plain F2.
        Dim key As AlroVio.enKeyAccion = 0
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.NAVIGATE_LEFT
                Case Keys.Up
                    key = enKeyAccion.NAVIGATE_UP
                Case Keys.Right
                    key = enKeyAccion.NAVIGATE_RIGHT
                Case Keys.Down
                    key = enKeyAccion.NAVIGATE_DOWN
                Case Keys.Home
                    key = enKeyAccion.NAVIGATE_HOME
                Case Keys.End
                    key = enKeyAccion.NAVIGATE_END
                Case Keys.PageDown
                    key = enKeyAccion.NAVIGATE_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.NAVIGATE_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.NAVIGATE_ENTER
                Case Keys.Delete
                    key = enKeyAccion.NAVIGATE_DELETE
                Case Keys.Escape
                    key = enKeyAccion.NAVIGATE_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.NAVIGATE_TAB
                Case Keys.Space
                    key = enKeyAccion.NAVIGATE_SPACEBAR

            End Select
        End If

        If e.Modifiers = Keys.Shift Or e.Modifiers = Keys.ShiftKey Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.SELECT_LEFT
                Case Keys.Up
                    key = enKeyAccion.SELECT_UP
                Case Keys.Right
                    key = enKeyAccion.SELECT_RIGHT
                Case Keys.Down
                    key = enKeyAccion.SELECT_DOWN
                Case Keys.Home
                    key = enKeyAccion.SELECT_HOME
                Case Keys.End
                    key = enKeyAccion.SELECT_END
                Case Keys.PageDown
                    key = enKeyAccion.SELECT_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.SELECT_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.SELECT_ENTER
                Case Keys.Delete
                    key = enKeyAccion.SELECT_DELETE
                Case Keys.Escape
                    key = enKeyAccion.SELECT_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.SELECT_TAB
                Case Keys.Space
                    key = enKeyAccion.SELECT_SPACEBAR

            End Select
        End If

        If e.Modifiers = Keys.Control Or e.Modifiers = Keys.ControlKey Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.SELECT_ULTRAROW_LEFT
                Case Keys.Up
                    key = enKeyAccion.SELECT_ULTRAROW_UP
                Case Keys.Right
                    key = enKeyAccion.SELECT_ULTRAROW_RIGHT
                Case Keys.Down
                    key = enKeyAccion.SELECT_ULTRAROW_DOWN
                Case Keys.Home
                    key = enKeyAccion.SELECT_ULTRAROW_HOME
                Case Keys.End
                    key = enKeyAccion.SELECT_ULTRAROW_END
                Case Keys.PageDown
                    key = enKeyAccion.SELECT_ULTRAROW_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.SELECT_ULTRAROW_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.SELECT_ULTRAROW_ENTER
                Case Keys.Delete
                    key = enKeyAccion.SELECT_ULTRAROW_DELETE
                Case Keys.Escape
                    key = enKeyAccion.SELECT_ULTRAROW_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.SELECT_ULTRAROW_TAB
                Case Keys.Space
                    key = enKeyAccion.SELECT_ULTRAROW_SPACEBAR

            End Select
        End If

        ' In the Alt block, arrows give NAVIGATE_PAN_ and the other keys give NAVIGATE_PANE_,
        ' exactly as in the preview version.
        If e.Modifiers = Keys.Alt Then
            Select Case e.KeyCode
                Case Keys.Left
                    key = enKeyAccion.NAVIGATE_PAN_LEFT
                Case Keys.Up
                    key = enKeyAccion.NAVIGATE_PAN_UP
                Case Keys.Right
                    key = enKeyAccion.NAVIGATE_PAN_RIGHT
                Case Keys.Down
                    key = enKeyAccion.NAVIGATE_PAN_DOWN
                Case Keys.Home
                    key = enKeyAccion.NAVIGATE_PANE_HOME
                Case Keys.End
                    key = enKeyAccion.NAVIGATE_PANE_END
                Case Keys.PageDown
                    key = enKeyAccion.NAVIGATE_PANE_PAGEDOWN
                Case Keys.PageUp
                    key = enKeyAccion.NAVIGATE_PANE_PAGEUP
                Case Keys.Enter
                    key = enKeyAccion.NAVIGATE_PANE_ENTER
                Case Keys.Delete
                    key = enKeyAccion.NAVIGATE_PANE_DELETE
                Case Keys.Escape
                    key = enKeyAccion.NAVIGATE_PANE_ESCAPE
                Case Keys.Tab
                    key = enKeyAccion.NAVIGATE_PANE_TAB
                Case Keys.Space
                    key = enKeyAccion.NAVIGATE_PANE_SPACEBAR

            End Select
        End If


        ' Returns the mapped action, or 0 when nothing matched.
        Return key
    End Function
End Class

''' <summary>
''' Moves keyboard focus one step backwards in tab order across nested containers.
''' FocusControlePrevia picks the sibling just before the target by TabIndex. A sibling counts if it
''' is a focusable tab stop or holds one at any depth. FocusControleUltimo then descends into that
''' sibling to its deepest last-in-tab-order control. With no predecessor, the step continues from
''' the parent container, and at form level it wraps to the last control.
''' </summary>
Public Class AyudaControles

	Private Shared Function ControleTieneSubControlesCanFocusYTabStop(ByVal ctrlTarget As Windows.Forms.Control) As Boolean

		Dim bRet As Boolean = False
		If ctrlTarget.Controls.Count > 0 Then
			For Each Ctrl As Windows.Forms.Control In ctrlTarget.Controls
				If Ctrl.CanFocus = True And Ctrl.TabStop = True Then
					bRet = True
					Exit For
				Else
					If ControleTieneSubControlesCanFocusYTabStop(Ctrl) = True Then
						bRet = True
						Exit For
					End If
				End If
			Next
		End If

		Return bRet

	End Function

	Shared Sub FocusControlePrevia(ByVal ctrlTarget As Windows.Forms.Control)

		Dim ctrlPrevia As Windows.Forms.Control = Nothing
		Dim ctrlUltimaPrevia As Windows.Forms.Control = Nothing
		Dim iControlIdx As Integer = -1
		Dim iTargetIdx As Integer = -1
		Dim iUltimoTabIActual As Integer
		Dim sdOrdenados As Generic.SortedDictionary(Of Integer, Windows.Forms.Control) = Nothing

		iUltimoTabIActual = -1

		If ctrlTarget.Parent Is Nothing Then
			Exit Sub
		End If

		iControlIdx = 0
		sdOrdenados = New Generic.SortedDictionary(Of Integer, Windows.Forms.Control)

		For Each Ctrl As Windows.Forms.Control In ctrlTarget.Parent.Controls

			' Precedence reads this as (CanFocus And TabStop) Or has-qualifying-descendant, so
			' panels with focusable children qualify. Two qualifying siblings sharing a TabIndex
			' make Add throw ArgumentException.
			If Ctrl.CanFocus = True And Ctrl.TabStop = True Or _
			ControleTieneSubControlesCanFocusYTabStop(Ctrl) = True Then
				sdOrdenados.Add(Ctrl.TabIndex, Ctrl)
				If Ctrl.TabIndex > iUltimoTabIActual Then
					iUltimoTabIActual = Ctrl.TabIndex
				End If
			End If

		Next

		' For example, with TabIndex 0 (A), 2 (B) and 5 (target), the loop ends with iTargetIdx 3
		' and ctrlUltimaPrevia B. If the target is not listed, ctrlUltimaPrevia ends as the
		' highest-TabIndex sibling.
		For Each Ctrl As Windows.Forms.Control In sdOrdenados.Values

			iControlIdx += 1
			If Ctrl Is ctrlTarget Then
				iTargetIdx = iControlIdx
				Exit For
			End If
			ctrlUltimaPrevia = Ctrl

		Next

		If iTargetIdx = 1 Or ctrlUltimaPrevia Is Nothing Then

			If TypeOf ctrlTarget.Parent IsNot Windows.Forms.Form Then

				FocusControlePrevia(ctrlTarget.Parent)

			Else

				If iUltimoTabIActual >= 0 Then

					Try

						FocusControleUltimo(sdOrdenados(iUltimoTabIActual))

					Catch

					End Try

				End If

			End If

		Else

			FocusControleUltimo(ctrlUltimaPrevia)

		End If

	End Sub

	Private Shared Sub FocusControleUltimo(ByVal ctrlTarget As Windows.Forms.Control)

		Dim iUltimoTabIActual As Integer = -1
		Dim sdOrdenados As Generic.SortedDictionary(Of Integer, Windows.Forms.Control) = Nothing

		sdOrdenados = New Generic.SortedDictionary(Of Integer, Windows.Forms.Control)

		For Each Ctrl As Windows.Forms.Control In ctrlTarget.Controls
			If Ctrl.CanFocus = True And Ctrl.TabStop = True Or _
			ControleTieneSubControlesCanFocusYTabStop(Ctrl) = True Then
				sdOrdenados.Add(Ctrl.TabIndex, Ctrl)
				If Ctrl.TabIndex > iUltimoTabIActual Then
					iUltimoTabIActual = Ctrl.TabIndex
				End If
			End If
		Next

		' Only a control without qualifying children gets focus, and a failing Focus call is
		' ignored.
		If sdOrdenados.Count > 0 Then

			FocusControleUltimo(sdOrdenados(iUltimoTabIActual))

		Else

			Try

				ctrlTarget.Focus()

			Catch

			End Try

		End If

	End Sub

End Class

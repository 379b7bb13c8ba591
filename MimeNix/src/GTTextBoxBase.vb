' Text box that, while IgnorarCopia is set, swallows paste and context-menu messages and takes
' focus instead.
Imports System.Windows.Forms


Public Class GTTextBoxBase

	Dim _bIgnorarCopia As Boolean = False

	Public Property IgnorarCopia() As Boolean
		Get
			Return _bIgnorarCopia
		End Get
		Set(ByVal value As Boolean)
			_bIgnorarCopia = value
			' Clearing the strip is one-way: turning the flag off does not restore it.
			If _bIgnorarCopia Then
				Me.ContextMenuStrip = Nothing
			End If
		End Set
	End Property

	Protected Overrides Sub WndProc(ByRef m As Message)
		Const WM_PASTE As Int32 = &H302
		Const WM_CONTEXTMENU As Int32 = &H7B
		Select Case m.Msg
			Case WM_PASTE, WM_CONTEXTMENU
				If Not _bIgnorarCopia Then
					MyBase.WndProc(m)
				Else
					Try
						Me.Focus()
					Catch
					End Try
				End If
			Case Else
				MyBase.WndProc(m)
		End Select
	End Sub

End Class

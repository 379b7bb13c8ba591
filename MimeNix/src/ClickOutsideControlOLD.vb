Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

''' <summary>
''' The event can be captured to get the mouse button clicked outside the control.
''' </summary>
Public Class ClickOutsideControlOLD

#Region "Low Level Mouse Interop stuff"
	''' <summary>
	''' The POINT structure for GetCursorPos WinAPI.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
	Private Class POINT
		Public x As Int32
		Public y As Int32
	End Class

	''' <summary>
	''' The MSLLHOOKSTRUCT structure for the callback function in WH_MOUSE_LL Hook.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
	Private Class MouseHookStruct
		Public pt As POINT
		Public hwnd As Int32
		Public wHitTestCode As Int32
		Public dwExtraInfo As Int32
	End Class

	''' <summary>
	''' The MSLLHOOKSTRUCT structure for the callback function in WH_MOUSE_LL Hook.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
	Private Class MouseLLHookStruct
		Public pt As POINT
		Public mouseData As Int32
		Public flags As Int32
		Public time As Int32
		Public dwExtraInfo As Int32
	End Class

	''' <summary>
	''' Installs an application-defined hook procedure into a hook chain.
	''' You would install a hook procedure to monitor the system for certain types of events. 
	''' </summary>
	''' <param name="idHook">[in] Specifies the type of hook procedure to be installed.</param>
	'''<param name="lpfn">[in] Pointer to the hook procedure.</param>
	''' <param name="hInstance">[in] Handle to the DLL containing the hook procedure 
	''' pointed to by the lpfn parameter. The hMod parameter must be set to NULL 
	''' if the dwThreadId parameter specifies a thread created by the current process 
	''' and if the hook procedure is within the code associated with the current process.</param>
	''' <param name="wParam">[in] Specifies whether the hook procedure is to be fires during the Windows NT/2000/XP Service Pack 3 </param>
	''' <returns>If the function succeeds, the return value is the handle to the hook procedure. 
	''' If the function fails, the return value is NULL. To get extended error 
	''' information, call GetLastError.</returns>
	<DllImport("User32.dll", CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall, SetLastError:=True)> _
	Public Shared Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProc, ByVal hInstance As IntPtr, ByVal wParam As Integer) As Integer
	End Function

	''' <summary>
	''' Passes the hook information to the next hook procedure in the current hook chain.
	''' </summary>
	''' <param name="idHook">This parameter is ignored.</param>
	''' <param name="nCode">[in] Specifies the hook code passed to the current hook procedure.</param>
	''' <param name="wParam">[in] Specifies the wParam value passed to the current hook procedure</param>
	''' <param name="lParam">[in] Specifies the lParam value passed to the current hook procedure</param>
	''' <returns>This value is returned by the next hook procedure in the chain.</returns>
	<DllImport("User32.dll", CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall, SetLastError:=True)> _
	Public Shared Function CallNextHookEx(ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
	End Function

	''' <summary>
	''' Removes a hook procedure installed in a hook chain by the SetWindowsHookEx function. 
	''' </summary>
	''' <param name="idHook">[in] Handle to the hook to be removed.</param>
	''' <returns>If the function succeeds, the return value is true. 
	''' If the function fails, the return value is false. 
	''' To get extended error information, call GetLastError.</returns>
	<DllImport("User32.dll", CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall)> _
	Public Shared Function UnhookWindowsHookEx(ByVal idHook As Integer) As Boolean
	End Function

#End Region

	''' <summary>
	''' The HookProc function is an application-defined or library-defined callback function 
	'''   used with the SetWindowsHookEx.-function. The system calls this function every time 
	'''   a new mouse message is about to be posted into a thread message queue.
	'''   The function could then process the mouse message using this function.
	''' </summary>
	''' <param name="nCode">[in] Specifies whether the hook procedure must process the message</param>
	''' <param name="wParam">[in] Specifies whether the message was sent by the current process. 
	'''   Value is nonzero if the message was sent by the current process, and is NULL otherwise.</param>
	''' <param name="lParam">[in] Pointer to a CWPSTRUCT structure that contains details about the message</param>
	''' <returns>If nCode is less than zero, the hook procedure must return the value returned by CallNextHookEx.
	'''   If nCode is greater than or equal to zero, and the hook procedure did not process the message,
	'''   it is highly recommended that you call CallNextHookEx and return the value it returns;</returns>
	Public Delegate Function HookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer

	''' <summary>
	''' Raised from inside the hook callback, on the thread that called StartListen, only for
	''' left, right and middle button presses; slow handlers delay mouse input across the
	''' desktop.
	''' </summary>
	Public Event OnMouseClickOutsideControl(ByVal button As MouseButtons)

	''' <summary>
	''' Hook handle; 0 means not listening, and StartListen and StopListen both test it.
	''' </summary>
	Private hMouseHook As Integer
	''' <summary>
	''' Kept in a field so the delegate stays reachable while installed; native code holds only
	''' a function pointer, which the garbage collector does not track.
	''' </summary>
	Private MouseHookProcedure As HookProc
	Private _ctrlTarget As Control
	Private _excludeArea As Rectangle

	Public Sub New(ByVal ctrlTarget As Control)
		_ctrlTarget = ctrlTarget
	End Sub

	''' <summary>
	''' Low-level mouse hook: with thread id 0 it sees mouse input for the whole desktop.
	''' </summary>
	Private Const WH_MOUSE_LL As Int32 = 14
	''' <summary>
	''' Only these three button-down messages raise the event; moves, releases and wheel
	''' messages pass through unreported.
	''' </summary>
	Private Const WM_LBUTTONDOWN As Int32 = &H201
	Private Const WM_RBUTTONDOWN As Int32 = &H204
	Private Const WM_MBUTTONDOWN As Int32 = &H207

	''' <summary>
	''' Set to the exclude area where an click in this area will not
	''' be detected. You can use this parameter to avoid listing on 
	''' click on the activator control.
	''' </summary>
	Public Property ExcludeArea() As Rectangle
		Get
			Return _excludeArea
		End Get
		Set(ByVal Value As Rectangle)
			_excludeArea = Value
		End Set
	End Property

	''' <summary>
	''' Does nothing while a hook is already installed. Exceptions are swallowed, so a failed
	''' install leaves hMouseHook at 0 with no error. The callback arrives through this thread's
	''' message loop, so call it from a thread that pumps messages.
	''' </summary>
	Public Sub StartListen()
		Try
			' Delegate standard .NET
			If hMouseHook = 0 Then
				MouseHookProcedure = New HookProc(AddressOf MouseHookProc)

				'Start Global Hook
				hMouseHook = SetWindowsHookEx(WH_MOUSE_LL, MouseHookProcedure, Marshal.GetHINSTANCE(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0)), 0)

				'If SetWindowsHookEx fails.
				If hMouseHook = 0 Then
					StopListen()

				End If
			End If
		Catch e As Exception
		End Try

	End Sub

	''' <summary>
	''' Can be called repeatedly; it unhooks only when a hook is installed.
	''' </summary>
	Public Sub StopListen()
		Try
				If hMouseHook <> 0 Then
					' Remove the mouse hook
					UnhookWindowsHookEx(hMouseHook)
					hMouseHook = 0 ' null values
				End If
		Catch e As Exception
		End Try

	End Sub

	''' <summary>
	''' Runs for every mouse event on the desktop while listening, so the work here must stay
	''' short.
	''' </summary>
	Private Function MouseHookProc(ByVal iCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
		Dim result As Integer
		Dim lParamStruct As MouseLLHookStruct = Nothing
		Dim btn As MouseButtons = MouseButtons.None
		Dim pt As New System.Drawing.Point(0, 0)
		Dim bEncontrado As Boolean = False
		Dim bExcluido As Boolean = False

		'Marshall the data from callback.
		Try
			' A negative code means the event must be passed on untouched.
			If (iCode >= 0) Then
				' Only pt is read; it is the cursor position in screen coordinates.
				lParamStruct = DirectCast(Marshal.PtrToStructure(lParam, GetType(MouseLLHookStruct)), MouseLLHookStruct)
				bEncontrado = False

				'Has the Mouse been clicked inside allowable area of our control?
				If _excludeArea.X >= 0 Or _excludeArea.Y >= 0 Then
					' The outer test holds for the default ExcludeArea (0,0,0,0), but a zero
					' height leaves an empty y range, so nothing matches; only negative X and
					' Y together skip it. A click strictly inside the band is excluded and
					' never raises the event. Example: origin (100,200), Width 300, ExcludeArea (10,20,50,30)
					' gives x between 110 and 400, y between 220 and 250.
					If lParamStruct.pt.x > _ctrlTarget.PointToScreen(pt).X + _excludeArea.X And lParamStruct.pt.x < _ctrlTarget.PointToScreen(pt).X + _ctrlTarget.Width And lParamStruct.pt.y > _ctrlTarget.PointToScreen(pt).Y + _excludeArea.Y And lParamStruct.pt.y < (_ctrlTarget.PointToScreen(pt).Y + _excludeArea.Y + _excludeArea.Height) Then
						bExcluido = True
					End If
				End If

				' Bounds come from the target's current Width and Height on each event, so
				' resizing and moving are tracked. Edges count as inside: origin (100,200),
				' Width 300 gives x=400 inside and x=401 outside.
				If lParamStruct.pt.x < _ctrlTarget.PointToScreen(pt).X Or lParamStruct.pt.x > _ctrlTarget.PointToScreen(pt).X + _ctrlTarget.Width Or lParamStruct.pt.y < _ctrlTarget.PointToScreen(pt).Y Or lParamStruct.pt.y > _ctrlTarget.PointToScreen(pt).Y + _ctrlTarget.Height Then
					bEncontrado = True
				End If

				If bEncontrado And Not bExcluido Then
					Select Case wParam.ToInt32()
						Case WM_LBUTTONDOWN
							' Button was the left mouse button.
							btn = MouseButtons.Left
						Case WM_RBUTTONDOWN
							' Button was the right mouse button.
							btn = MouseButtons.Right
						Case WM_MBUTTONDOWN
							' Button was the middle mouse button.
							btn = MouseButtons.Middle
						Case Else
					End Select

					' btn stays None for any other message, so nothing is raised.
					If btn <> MouseButtons.None Then
						RaiseEvent OnMouseClickOutsideControl(btn)
					End If

				End If
			End If

			' result value (If the hook was successfully handled)
			result = CallNextHookEx(hMouseHook, iCode, wParam, lParam)
		Catch e As Exception
			result = CallNextHookEx(hMouseHook, iCode, wParam, lParam)
		End Try

		' If an exception was swallowed above, the event is still passed to the next hook.
		Return result
	End Function

End Class

Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

''' <summary>
''' The event can be captured to get the mouse button clicked outside the control.
''' </summary>
Public Class ClickOutsideControl
	Implements IMessageFilter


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
	''' left, right and middle button presses. Handlers run before the system finishes with the
	''' click, so slow handlers delay mouse input across the desktop.
	''' </summary>
	Public Event OnMouseClickOutsideControl(ByVal button As MouseButtons)

	''' <summary>
	''' Hook handle; 0 means not listening, and both StartListen and StopListen rely on that.
	''' </summary>
	Private hMouseHook As Integer = 0
	''' <summary>
	''' Kept in a field so the delegate stays reachable while the hook is installed; native code
	''' holds only a function pointer to it, which the garbage collector does not track.
	''' </summary>
	Private MouseHookProcedure As HookProc
	Private _ctrlTarget As Control = Nothing
	''' <summary>
	''' Size of the watched area measured from the target's client origin in screen coordinates;
	''' it need not match the control's own size.
	''' </summary>
	Private _tamano As Size = New Size()
	Private _excludeArea As Rectangle = New Rectangle()

	''' <summary>
	''' Low-level mouse hook: with thread id 0 it sees mouse input for the whole desktop, not
	''' just this application.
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
	''' No hook is installed until StartListen is called; ExcludeArea starts empty, which turns
	''' the exclusion test off.
	''' </summary>
	Public Sub New(ByVal ctrlTarget As Control)
		_ctrlTarget = ctrlTarget
		_excludeArea=Rectangle.Empty
	End Sub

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
	''' Calling again while listening only updates the watched size. Exceptions are swallowed,
	''' so a failed install is silent: hMouseHook stays 0 and a message filter listens. Low-level hook
	''' callbacks arrive through the installing thread's message loop, so call this from a
	''' thread that pumps messages.
	''' </summary>
	Public Sub StartListen(ByVal tamano As Size)
		Try
			_tamano = tamano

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
		' Without the hook, the message filter listens; removed first so a second call adds it once.
		If hMouseHook = 0 Then
			Application.RemoveMessageFilter(Me)
			Application.AddMessageFilter(Me)
		End If

	End Sub

	''' <summary>
	''' Can be called any number of times; it unhooks only when a hook is installed.
	''' </summary>
	Public Sub StopListen()
		Application.RemoveMessageFilter(Me)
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
	''' Called for every mouse event on the desktop while listening, so the work here must stay
	''' short.
	''' </summary>
	Private Function MouseHookProc(ByVal iCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
		Dim result As Integer
		Dim lParamStruct As MouseLLHookStruct = Nothing

		'Marshall the data from callback.
		Try
			' A negative code means the event must be passed on untouched.
			If (iCode >= 0) Then
				' Only pt is read; it is the cursor position in screen coordinates.
				lParamStruct = DirectCast(Marshal.PtrToStructure(lParam, GetType(MouseLLHookStruct)), MouseLLHookStruct)
				AvisarSiFuera(New System.Drawing.Point(lParamStruct.pt.x, lParamStruct.pt.y), wParam.ToInt32())
			End If

			' result value (If the hook was successfully handled)
			result = CallNextHookEx(hMouseHook, iCode, wParam, lParam)
		Catch e As Exception
			result = CallNextHookEx(hMouseHook, iCode, wParam, lParam)
		End Try

		' If an exception was swallowed above, the event is still passed to the next hook.
		Return result
	End Function

	''' <summary>
	''' Raises the event for a button press at ptPantalla (screen coordinates) outside the watched
	''' area, or inside the ExcludeArea band.
	''' </summary>
	Private Sub AvisarSiFuera(ByVal ptPantalla As System.Drawing.Point, ByVal iMensaje As Integer)
		Dim btn As MouseButtons = MouseButtons.None
		Dim pt As New System.Drawing.Point(0, 0)
		Dim bEncontrado As Boolean = False

		'Has the Mouse been clicked inside allowable area of our control?
		If _excludeArea <> Rectangle.Empty Then
			' A click strictly inside this band also sets bEncontrado and raises the
			' event. The band runs from ExcludeArea.X to the watched width
			' horizontally and from ExcludeArea.Y to Y+Height vertically. Example:
			' target origin at screen (100,200), size 300x150, ExcludeArea
			' (10,20,50,30) gives x between 110 and 400, y between 220 and 250, edges
			' not included.
			If ptPantalla.X > _ctrlTarget.PointToScreen(pt).X + _excludeArea.X And ptPantalla.X < _ctrlTarget.PointToScreen(pt).X + _tamano.Width And ptPantalla.Y > _ctrlTarget.PointToScreen(pt).Y + _excludeArea.Y And ptPantalla.Y < (_ctrlTarget.PointToScreen(pt).Y + _excludeArea.Y + _excludeArea.Height) Then
				bEncontrado = True
			End If
		End If

		' PointToScreen of (0,0) is recomputed on each event, so moving the target is
		' tracked. Edges count as inside: with origin (100,200) and size 300x150,
		' x=400 is inside and x=401 is outside.
		If ptPantalla.X < _ctrlTarget.PointToScreen(pt).X Or ptPantalla.X > _ctrlTarget.PointToScreen(pt).X + _tamano.Width Or ptPantalla.Y < _ctrlTarget.PointToScreen(pt).Y Or ptPantalla.Y > _ctrlTarget.PointToScreen(pt).Y + _tamano.Height Then
			bEncontrado = True
		End If

		If bEncontrado Then
			Select Case iMensaje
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
	End Sub

	''' <summary>
	''' Where the hook can't be installed (under Mono there is no User32), the application's own
	''' button presses are watched here instead, before any window or open drop-down gets them.
	''' The message goes on as usual.
	''' </summary>
	Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
		AvisarSiFuera(Control.MousePosition, m.Msg)
		Return False
	End Function

End Class

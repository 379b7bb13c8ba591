Option Strict On
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing

' -----------------------------------------------------------------------
' ClickOutsideControlOLD
' ---
' ESTA CLASE YA NO SE USA MAS !!
' -----------------------------------------------------------------------
Public Class ClickOutsideControlOLD
  '
  Public Event OnMouseClickOutsideControl(ByVal button As System.Windows.Forms.MouseButtons)
  '
  ' para manejar el hook del mouse
  Private hMouseHook As Integer
  ''' <summary>
  ''' Kept in a field of each instance so the delegate stays reachable while the native hook holds a pointer
  ''' to it. If the delegate were collected, the callback would fail.
  ''' </summary>
  Private MouseHookProcedure As HookProc
  '
  ' para manejar los miembros
  Private _ctrlTarget As System.Windows.Forms.Control
  Private _excludeArea As System.Drawing.Rectangle

  <StructLayout(LayoutKind.Sequential)> _
  Private Class POINT
    Public x As Integer
    Public y As Integer
  End Class

  <StructLayout(LayoutKind.Sequential)> _
  Private Class MouseHookStruct
    Public pt As POINT
    Public hwnd As Integer
    Public wHitTestCode As Integer
    Public dwExtraInfo As Integer
  End Class

  ''' <summary>
  ''' Field order must match the native low-level mouse structure, because PtrToStructure copies
  ''' fields in declaration order.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential)> _
  Private Class MouseLLHookStruct
    Public pt As POINT
    Public mouseData As Integer
    Public flags As Integer
    Public time As Integer
    Public dwExtraInfo As Integer
  End Class

  Public Delegate Function HookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer

  ''' <summary>
  ''' These are the Win32 low-level mouse hook ID and the button-down messages compared against
  ''' wParam.
  ''' </summary>
  Const WH_MOUSE_LL As Integer = 14
  Const WM_LBUTTONDOWN As Integer = 513
  Const WM_RBUTTONDOWN As Integer = 516
  Const WM_MBUTTONDOWN As Integer = 519

  <DllImport("User32.dll", CharSet:=CharSet.Auto, _
    CallingConvention:=CallingConvention.StdCall, _
    SetLastError:=True)> _
  Public Shared Function SetWindowsHookEx( _
     ByVal idHook As Integer, _
     ByVal lpfn As HookProc, _
     ByVal hInstance As IntPtr, _
     ByVal wParam As Integer) As Integer
  End Function


  <DllImport("User32.dll", CharSet:=CharSet.Auto, _
    CallingConvention:=CallingConvention.StdCall, _
    SetLastError:=True)> _
  Public Shared Function CallNextHookEx( _
     ByVal idHook As Integer, _
     ByVal nCode As Integer, _
     ByVal wParam As IntPtr, _
     ByVal lParam As IntPtr) As Integer
  End Function


  <DllImport("User32.dll", CharSet:=CharSet.Auto, _
    CallingConvention:=CallingConvention.StdCall)> _
  Public Shared Function UnhookWindowsHookEx( _
     ByVal idHook As Integer) As Boolean
  End Function


  Public Property ExcludeArea() As System.Drawing.Rectangle
    Get
      Return _excludeArea
    End Get
    Set(ByVal value As System.Drawing.Rectangle)
      _excludeArea = value
    End Set
  End Property

  Public Sub StartListen()
    Try
      ' hMouseHook is zero while no hook is installed, so a second call while already listening
      ' does nothing.
      If Not (hMouseHook = Nothing) Then
        ' ya tenemos un hook de Mouse
        Exit Sub
      End If
      ' Do not call MessageBox(), Message.Show(), Console.WriteLine(), etc. 
      ' during WH_MOUSE_LL as your program will appear to hang 
      ' System Level Hook: This means any application (thread or process) can be monitored
      ' NOTE: System Level Hooks require declarations that are global with the module
      MouseHookProcedure = New HookProc(AddressOf MouseHookProc)
      hMouseHook = SetWindowsHookEx(WH_MOUSE_LL, _
          MouseHookProcedure, _
          Marshal.GetHINSTANCE( _
              System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0)), 0)

      ' SetWindowsHookEx returns zero on failure, and the handle then stays zero.
      If hMouseHook = Nothing Then
        StopListen()
      End If
    Catch ex As Exception
      ' any expection we exit and eliminate this class
    End Try
  End Sub

  Public Sub StopListen()
    Try
      ' Resetting the handle to zero lets StartListen install a new hook later.
      If Not (hMouseHook = Nothing) Then
        UnhookWindowsHookEx(hMouseHook)
        hMouseHook = Nothing
      End If
    Catch ex As Exception
      ' any expection we exit and eliminate this class
    End Try
  End Sub

  Private Function MouseHookProc(ByVal iCode As Integer, _
    ByVal wParam As System.IntPtr, _
      ByVal lParam As System.IntPtr) As Integer

    Dim iReturnvalue As Integer
    Dim eButtonPressed As MouseButtons = MouseButtons.None
    Dim mhs As MouseLLHookStruct
    Dim ctlsPointUpperLeftCorner As System.Drawing.Point = New System.Drawing.Point(0, 0)
    Dim bClickOutOfBounds As Boolean = False

    Try
      ' A negative code is passed on without any processing, as the hook contract requires.
      If iCode >= 0 Then

        '' Marshall the data from the message to struct
        mhs = CType(Marshal.PtrToStructure(lParam, GetType(MouseLLHookStruct)), MouseLLHookStruct)

        bClickOutOfBounds = False

        '' Check for are under the exclude area
        If _excludeArea.X >= 0 Or _excludeArea.Y >= 0 Then
          If (mhs.pt.x > Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).X + _excludeArea.X) And (mhs.pt.x < Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).X + _excludeArea.X + _excludeArea.Width) And _
             (mhs.pt.y > Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).Y + _excludeArea.Y) And (mhs.pt.y < Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).Y + _excludeArea.Y + _excludeArea.Height) Then
            '' Enter in Exception area
            bClickOutOfBounds = True
          End If
        End If

        ' The bounds use strict comparisons, so a click exactly on an edge counts as inside.
        If (mhs.pt.x < Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).X) Or _
           (mhs.pt.x > Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).X + Me._ctrlTarget.Width) Or _
           (mhs.pt.y < Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).Y) Or _
           (mhs.pt.y > Me._ctrlTarget.PointToScreen(ctlsPointUpperLeftCorner).Y + Me._ctrlTarget.Height) Then

          bClickOutOfBounds = True
        End If

        If bClickOutOfBounds Then
          ' determinamos que boton del mouse se presiono
          Select Case wParam.ToInt32()
            Case WM_LBUTTONDOWN
              eButtonPressed = MouseButtons.Left
            Case WM_RBUTTONDOWN
              eButtonPressed = MouseButtons.Right
            Case WM_MBUTTONDOWN
              eButtonPressed = MouseButtons.Middle
          End Select

          If Not (eButtonPressed = MouseButtons.None) Then
            RaiseEvent OnMouseClickOutsideControl(eButtonPressed)
          End If
        End If
      End If
    Catch ex As Exception
      ' por el momento no efectuamos nada
    End Try
    ' Passes the message on so that other hooks in the system still receive it.
    iReturnvalue = CallNextHookEx(hMouseHook, iCode, wParam, lParam)
    Return iReturnvalue
  End Function
End Class ' de ClickOutsideControlOLD

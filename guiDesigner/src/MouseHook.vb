Imports System.Runtime.InteropServices

''' <summary>
''' Global low-level mouse hook. While hooked, every mouse button press anywhere on the desktop
''' raises MouseDown; the press itself is passed on unchanged.
''' </summary>
Public Class MouseHook

    Public Event MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

    Private Const WH_MOUSE_LL As Integer = 14
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_RBUTTONDOWN As Integer = &H204
    Private Const WM_MBUTTONDOWN As Integer = &H207

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure MSLLHOOKSTRUCT
        Public X As Integer
        Public Y As Integer
        Public MouseData As Integer
        Public Flags As Integer
        Public Time As Integer
        Public ExtraInfo As IntPtr
    End Structure

    Private Delegate Function LowLevelMouseProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As LowLevelMouseProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function UnhookWindowsHookEx(ByVal hhk As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function CallNextHookEx(ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function GetModuleHandle(ByVal lpModuleName As String) As IntPtr
    End Function

    Private m_HookHandle As IntPtr = IntPtr.Zero
    ' Kept in a field so the delegate is not collected while Windows still calls it.
    Private m_HookProc As LowLevelMouseProc

    Public Sub HookMouse()
        If m_HookHandle <> IntPtr.Zero Then Exit Sub
        m_HookProc = New LowLevelMouseProc(AddressOf HookProc)
        m_HookHandle = SetWindowsHookEx(WH_MOUSE_LL, m_HookProc, GetModuleHandle(Process.GetCurrentProcess().MainModule.ModuleName), 0)
    End Sub

    Public Sub UnhookMouse()
        If m_HookHandle = IntPtr.Zero Then Exit Sub
        UnhookWindowsHookEx(m_HookHandle)
        m_HookHandle = IntPtr.Zero
    End Sub

    Private Function HookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        If nCode >= 0 Then
            Dim button As MouseButtons = MouseButtons.None
            Select Case wParam.ToInt32
                Case WM_LBUTTONDOWN
                    button = MouseButtons.Left
                Case WM_RBUTTONDOWN
                    button = MouseButtons.Right
                Case WM_MBUTTONDOWN
                    button = MouseButtons.Middle
            End Select
            If button <> MouseButtons.None Then
                Dim info As MSLLHOOKSTRUCT = CType(Marshal.PtrToStructure(lParam, GetType(MSLLHOOKSTRUCT)), MSLLHOOKSTRUCT)
                RaiseEvent MouseDown(Me, New MouseEventArgs(button, 1, info.X, info.Y, 0))
            End If
        End If
        Return CallNextHookEx(m_HookHandle, nCode, wParam, lParam)
    End Function

End Class

' A global low-level keyboard hook: KeyUp gives the virtual-key code of each key released in any window.
Public Class KeyboardHook

    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const WM_KEYUP As Integer = &H101
    Private Const WM_SYSKEYUP As Integer = &H105

    Private Delegate Function LowLevelKeyboardProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr

    <DllImport("user32.dll", EntryPoint:="SetWindowsHookEx")>
    Private Shared Function SetWindowsHookEx(idHook As Integer, lpfn As LowLevelKeyboardProc, hMod As IntPtr, dwThreadId As Integer) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="CallNextHookEx")>
    Private Shared Function CallNextHookEx(hhk As IntPtr, nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="UnhookWindowsHookEx")>
    Private Shared Function UnhookWindowsHookEx(hhk As IntPtr) As Boolean
    End Function

    Public Event KeyUp(Keycode As Keys)

    ' Kept in a field so that the delegate handed to user32 is not collected while the hook lives.
    Private ReadOnly HookProcedure As LowLevelKeyboardProc = AddressOf HookProc
    ' VB's default form instances are per thread, so KeyUp is raised on the thread that made the hook.
    Private ReadOnly Context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
    Private ReadOnly HookHandle As IntPtr

    Public Sub New()
        HookHandle = SetWindowsHookEx(WH_KEYBOARD_LL, HookProcedure, Marshal.GetHINSTANCE(GetType(KeyboardHook).Module), 0)
    End Sub

    ' Low-level hooks must return quickly: the event is only posted from here.
    Private Function HookProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
        If nCode >= 0 AndAlso (wParam.ToInt32() = WM_KEYUP OrElse wParam.ToInt32() = WM_SYSKEYUP) Then
            ' vkCode is the first field of the KBDLLHOOKSTRUCT that lParam points to.
            Dim Keycode As Keys = Marshal.ReadInt32(lParam)
            Context.Post(Sub(State) RaiseEvent KeyUp(Keycode), Nothing)
        End If
        Return CallNextHookEx(HookHandle, nCode, wParam, lParam)
    End Function

    Protected Overrides Sub Finalize()
        UnhookWindowsHookEx(HookHandle)
        MyBase.Finalize()
    End Sub

End Class

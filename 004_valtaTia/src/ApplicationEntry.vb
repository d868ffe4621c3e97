Option Explicit On

Imports System.Runtime.InteropServices



Module ApplicationEntry


#Region "Win32 API"

    <DllImport("User32.dll")> _
    Private Function ShowWindowAsync(ByVal hWnd As IntPtr, ByVal cmdShow As Integer) As Boolean
    End Function
    <DllImport("User32.dll")> _
    Private Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' A value of 1 shows the window in its normal size and position, restoring it if it is
    ''' minimized.
    ''' </summary>
    Private Const WS_SHOWNORMAL As Integer = 1
#End Region

End Module 'ApplicationEntry

Option Strict Off
Imports System.Runtime.InteropServices

Module ApplicationEntry

    Private Declare Function ShowWindowAsync Lib "User32.dll" ( _
        ByVal hWnd As IntPtr, _
        ByVal cmdShow As Integer) As Boolean

    ''' <summary>
    ''' Passed as cmdShow; 1 shows the window at its normal size and position.
    ''' </summary>
    Private Const WS_SHOWNORMAL As Integer = 1

    Private Declare Function SetForegroundWindow Lib "User32.dll" ( _
       ByVal hWnd As IntPtr) As Boolean

End Module

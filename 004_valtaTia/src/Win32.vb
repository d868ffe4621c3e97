' Gathers user32 messaging calls and the constants they need as shared members, so callers such as
' WMMessager need no instance.
Imports System.Runtime.InteropServices


Public Class Win32

    Public Const WM_COPYDATA As Int32 = &H4A
    Public Const WM_QUEUE_NOTIFY As Int32 = &H401

    Public Shared ReadOnly Property HWND_BROADCAST() As IntPtr
        Get
            ' Used as the target, this handle makes a message go to every top-level window.
            Return New IntPtr(&HFFFF)
        End Get
    End Property

    ''' <summary>
    ''' WM_COPYDATA needs the structure passed by reference, which is how data reaches another
    ''' process.
    ''' </summary>
    <DllImport("user32")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByRef lParam As COPYDATASTRUCT) As Int32
    End Function

    <DllImport("user32")> _
    Public Shared Function PostMessage(ByVal hwnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    End Function

    <DllImport("user32")> _
    Public Shared Function RegisterWindowMessage(ByVal lpString As String) As Int32
    End Function

End Class

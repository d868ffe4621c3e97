' Declares the user32 calls and message constants the messaging code uses. SendMessage takes a
' COPYDATASTRUCT by reference, so its address is passed as lParam.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class Win32
    Public Const WM_COPYDATA As Integer = &H4A
    ''' <summary>
    ''' This equals WM_USER + 1, a private message id in the range Windows leaves to applications.
    ''' </summary>
    Public Const WM_QUEUE_NOTIFY As Integer = &H401

    Public Shared ReadOnly Property HWND_BROADCAST() As IntPtr
        Get
            Return CType(65535, IntPtr)
        End Get
    End Property

    <DllImport("user32")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, _
                    ByRef lParam As COPYDATASTRUCT) As Integer
    End Function

    <DllImport("user32")> _
    Public Shared Function PostMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal _
                    wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    <DllImport("user32")> _
    Public Shared Function RegisterWindowMessage(ByVal lpString As String) As Integer
    End Function

End Class

''' <summary>
''' The WM_COPYDATA payload: lpData is the text, cbData its byte length with the terminator.
''' </summary>
<StructLayout(LayoutKind.Sequential)> _
Public Structure COPYDATASTRUCT
    Public dwData As IntPtr
    Public cbData As Integer
    ''' <summary>
    ''' Marshalled as a pointer to a null-terminated ANSI string.
    ''' </summary>
    <MarshalAs(UnmanagedType.LPStr)> Public lpData As String
End Structure

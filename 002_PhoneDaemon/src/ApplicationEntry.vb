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

    ''' <summary>
    ''' One copy runs at a time: a second start brings the earlier copy forward and ends.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Dim current As Process = Process.GetCurrentProcess
        For Each p As Process In Process.GetProcessesByName(current.ProcessName)
            If p.Id <> current.Id Then
                Try
                    ShowWindowAsync(p.MainWindowHandle, WS_SHOWNORMAL)
                    SetForegroundWindow(p.MainWindowHandle)
                Catch ex As EntryPointNotFoundException
                    ' User32 is Windows only: the earlier copy is not brought forward.
                End Try
                Return
            End If
        Next

        Application.Run(New MainForm)
    End Sub

End Module

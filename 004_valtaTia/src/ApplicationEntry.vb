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

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New MainForm)
    End Sub

End Module 'ApplicationEntry

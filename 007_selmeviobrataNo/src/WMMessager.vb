' Lets windows in cooperating processes find each other and exchange text. Each instance registers
' a named window message and broadcasts it with its own handle. Peers that hear it reply, and both
' sides keep the other's handle in attachWindows. Text is then sent to every known peer with
' WM_COPYDATA, and on receipt it is raised as OnMessage. ProcessMsg only sees traffic that the
' owner form passes to it, and Release broadcasts the leave notice.
Imports System.Windows.Forms
Imports System.Text

Public Class WMMessager

    Public Event OnMessage As WindowsMessageHandler
    Private Const DefaultAttachMessageString As String = "DefaultAttachMessageString"
    Private attachMessage As Integer
    Private attachWindows As New ArrayList

    Private OwnerForm As Form
    Public Class WindowsMessageEventArgs
        Inherits EventArgs
        Private m_winHandle As Integer
        Private m_data As String
        Public Sub New(ByVal winHandle As Integer, ByVal data As String)
            m_winHandle = winHandle
            m_data = data
        End Sub
        Public ReadOnly Property WinHandle() As Integer
            Get
                Return m_winHandle
            End Get
        End Property
        Public ReadOnly Property Data() As String
            Get
                Return m_data
            End Get
        End Property
    End Class

    Public Delegate Sub WindowsMessageHandler(ByVal sender As Object, ByVal e As WindowsMessageEventArgs)


    Public Sub New(ByVal frm As Form, ByVal msgKey As String)

        If String.IsNullOrEmpty(msgKey) Then
            msgKey = DefaultAttachMessageString
        End If
        Me.OwnerForm = frm
        ' Windows gives the same message id to every process that registers the same key, so only
        ' instances built with one key see each other.
        attachMessage = Win32.RegisterWindowMessage(msgKey)
        ' An lParam of 1 marks an announcement that asks every listener to answer.
        Win32.PostMessage(Win32.HWND_BROADCAST, attachMessage, Me.OwnerForm.Handle.ToInt32(), 1)
    End Sub

    Public Sub SendMessage(ByVal message As String)
        For index As Integer = attachWindows.Count - 1 To 0 Step -1
            SendMessage(attachWindows(index), message)
        Next
    End Sub

    ''' <summary>
    ''' Send a data to the Target Windows
    ''' (Message = Win32.WM_COPYDATA, WParam = OwnerForm Handle).
    ''' </summary>
    ''' <param name="tarWin"></param>
    ''' <param name="message"></param>
    Private Sub SendMessage(ByVal tarWin As Integer, ByVal message As String)
        Dim info As Byte() = Encoding.UTF8.GetBytes(message)
        Dim neatLength As Integer = info.Length
        Dim copyData As COPYDATASTRUCT
        copyData = New COPYDATASTRUCT
        copyData.dwData = New IntPtr(1)
        copyData.lpData = message
        copyData.cbData = neatLength + 1

        Threading.Thread.Sleep(100)

        Try
            Win32.SendMessage(tarWin, Win32.WM_COPYDATA, Me.OwnerForm.Handle.ToInt32(), copyData)
        Catch ex As Exception
            Throw New Exception("windows send message error", ex)
        End Try

    End Sub

    Public Sub ProcessMsg(ByRef m As Message)

        ' The handle check ignores this window's own broadcasts when they come back. An lParam of
        ' 1 is an announcement, 0 is a reply and -1 is a departure. Only announcements get
        ' answered, so a reply never triggers another reply.
        If m.Msg = Me.attachMessage AndAlso m.WParam.ToInt32() <> 0 AndAlso m.WParam.ToInt32() <> Me.OwnerForm.Handle.ToInt32() Then
            If m.LParam.ToInt32() = 1 Then
                Win32.PostMessage(m.WParam, Me.attachMessage, Me.OwnerForm.Handle.ToInt32(), 0)
            End If

            SyncLock attachWindows
                If m.LParam.ToInt32() = -1 Then
                    attachWindows.Remove(m.WParam.ToInt32())
                Else
                    attachWindows.Add(m.WParam.ToInt32())
                End If
            End SyncLock

        End If

        Select Case m.Msg
            Case Win32.WM_COPYDATA

                ' The structure is read from the LParam pointer. wParam carries the sender's
                ' handle, which the event exposes as WinHandle.
                Dim copyData As COPYDATASTRUCT = DirectCast(m.GetLParam(GetType(COPYDATASTRUCT)), COPYDATASTRUCT)
                Me.MessageNotify(m.WParam.ToInt32(), copyData.lpData)
        End Select

    End Sub

    Private Sub MessageNotify(ByVal target As Integer, ByVal message As String)
        RaiseEvent OnMessage(Me.OwnerForm.Handle.ToInt32, New WindowsMessageEventArgs(target, message))
        Win32.PostMessage(Me.OwnerForm.Handle, Win32.WM_QUEUE_NOTIFY, 0, 0)
    End Sub

    Protected Sub Release()
        Win32.PostMessage(Win32.HWND_BROADCAST, attachMessage, Me.OwnerForm.Handle.ToInt32(), -1)
    End Sub

End Class

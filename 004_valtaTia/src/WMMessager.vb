' Registers a window message under a key and announces the owner form by broadcasting that message
' to top-level windows, with the form's handle as data. WindowsMessageEventArgs pairs a window
' handle with a string for handlers of OnMessage.
Imports System.Windows.Forms

Partial Public Class WMMessager

    Private Const DefaultAttachMessageString As String = "DefaultAttachMessageString"
    Private attachMessage As Int32
    Private attachWindows As New ArrayList
    Public Event OnMessage As WindowsMessageHandler

    Private OwnerForm As Form

#Region "constructor"
    Public Sub New(ByVal frm As Form, ByVal msgKey As String)
        ' A missing or empty key falls back to one shared default, so every instance created
        ' without a key registers the same message.
        If msgKey Is Nothing OrElse msgKey = "" Then
            msgKey = DefaultAttachMessageString
        End If

        Me.OwnerForm = frm

        ' The same string yields the same message number in every process, so cooperating programs
        ' agree on it.
        attachMessage = Win32.RegisterWindowMessage(msgKey)
        ' Posted rather than sent, so the broadcast never waits on receivers; wParam carries the
        ' owner form's handle.
        Win32.PostMessage(Win32.HWND_BROADCAST, attachMessage, Me.OwnerForm.Handle.ToInt32, 1)
    End Sub
#End Region


    Public Class WindowsMessageEventArgs
        Inherits EventArgs
        Public Sub New(ByVal winHandle As Integer, ByVal data As String)
            m_winHandle = winHandle
            m_data = data
        End Sub

        Private m_winHandle As Integer

        Public ReadOnly Property WinHandle() As Integer
            Get
                Return m_winHandle
            End Get
        End Property

        Private m_data As String
        Public ReadOnly Property Data() As String
            Get
                Return m_data
            End Get
        End Property
    End Class

End Class

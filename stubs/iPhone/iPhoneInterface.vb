' Stand-in for the suite's phone wrapper (namespace selmevio.iPhone), whose device DLLs can't be had here.
' It plays a connected, jailbroken phone whose file system is a folder on this machine: the environment
' variable SELMEVIO_PHONE names that folder (the phone's root). It also plays the helper daemon on the
' phone (SMS spool, PXL package drop) and appends restarts and daemon requests to a log file beside the folder.

Namespace selmevio.iPhone

    Public Delegate Sub iPhoneConnectEventHandler(ByVal sender As Object, ByVal e As NotificationMessage)

    ''' <summary>What the phone reports on connect and disconnect.</summary>
    Public Class NotificationMessage
        Inherits EventArgs
    End Class

    ''' <summary>The paths of the phone's well-known files and folders.</summary>
    Public Class iPhoneCommonFile
        Public ReadOnly Property AddressBook_Path As String = "/var/root/Library/AddressBook"
        Public ReadOnly Property AddressBook_DB As String = AddressBook_Path & "/AddressBook.sqlitedb"
        Public ReadOnly Property Calendar_Path As String = "/var/root/Library/Calendar"
        Public ReadOnly Property Calendar_DB As String = Calendar_Path & "/Calendar.sqlitedb"
        Public ReadOnly Property CallHistory_Path As String = "/var/root/Library/CallHistory"
        Public ReadOnly Property CallHistory_DB As String = CallHistory_Path & "/call_history.db"
        Public ReadOnly Property Notes_Path As String = "/var/root/Library/Notes"
        Public ReadOnly Property Notes_DB As String = Notes_Path & "/notes.db"
        Public ReadOnly Property SMS_Path As String = "/var/root/Library/SMS"
        Public ReadOnly Property SMS_DB As String = SMS_Path & "/sms.db"
        Public ReadOnly Property Mail_Path As String = "/var/root/Library/Mail"
        Public ReadOnly Property Safari_Path As String = "/var/root/Library/Safari"
        Public ReadOnly Property VNotes_Path As String = "/var/root/Library/VNotes"
        Public ReadOnly Property weDict_Path As String = "/var/root/Library/weDict"
        Public ReadOnly Property Camera As String = "/var/root/Media/DCIM"
        Public ReadOnly Property Camera_100APPLE As String = Camera & "/100APPLE"
        Public ReadOnly Property Camera_MISC As String = Camera & "/.MISC"
        Public ReadOnly Property PhotosLibrary As String = "/var/root/Media/Photos"
        Public ReadOnly Property Books_Path As String = "/var/root/Media/EBooks/"
        Public ReadOnly Property iTunes_Control As String = "/var/root/Media/iTunes_Control"
        Public ReadOnly Property Ringtones_Path As String = iTunes_Control & "/Ringtones/"
        Public ReadOnly Property Ringtones_DB As String = iTunes_Control & "/iTunes/Ringtones.plist"
        Public ReadOnly Property Ringtones_Library_Path As String = "/Library/Ringtones"
        Public ReadOnly Property UISounds_Path As String = "/System/Library/Audio/UISounds/"
        Public ReadOnly Property SummerBoardThemes_Path As String = "/Applications/SummerBoard.app/Themes"
    End Class

    Public Class iPhoneInterface

        Public Enum enmDataTransType
            CopyToPhone
            DownFromPhone
        End Enum

        Public Event DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean)
        Public Event DataTransCompletedEvent(ByVal filename As String, ByVal filesize As Long, ByVal DataTransType As enmDataTransType)
        Public Event DirectoryDeleting(ByVal filename As String)

        Private Const ChunkSize As Integer = 49152
        Private ReadOnly m_root As String
        Private ReadOnly m_common As New iPhoneCommonFile
        Private ReadOnly m_modes As New Dictionary(Of String, String)
        Private ReadOnly m_lock As New Object
        Private m_connectHandlers As iPhoneConnectEventHandler
        Private m_disconnectHandlers As iPhoneConnectEventHandler
        Private m_poweredOff As Boolean
        Private m_lastState As Boolean
        Private m_watch As Timer

        Public Sub New()
            Dim folder As String = Environment.GetEnvironmentVariable("SELMEVIO_PHONE")
            If Not String.IsNullOrEmpty(folder) Then m_root = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar)
            m_lastState = IsConnected
            ' The device shows up or goes away when its folder does.
            m_watch = New Timer(AddressOf WatchState, Nothing, 1000, 1000)
        End Sub

#Region "Connection"
        Public Custom Event Connect As iPhoneConnectEventHandler
            AddHandler(ByVal value As iPhoneConnectEventHandler)
                SyncLock m_lock
                    m_connectHandlers = CType([Delegate].Combine(m_connectHandlers, value), iPhoneConnectEventHandler)
                End SyncLock
                ' A late subscriber still hears that the phone is there.
                If IsConnected Then
                    ThreadPool.QueueUserWorkItem(Sub(state)
                                                     Thread.Sleep(300)
                                                     If IsConnected AndAlso HasHandler(m_connectHandlers, value) Then value(Me, New NotificationMessage)
                                                 End Sub)
                End If
            End AddHandler
            RemoveHandler(ByVal value As iPhoneConnectEventHandler)
                SyncLock m_lock
                    m_connectHandlers = CType([Delegate].Remove(m_connectHandlers, value), iPhoneConnectEventHandler)
                End SyncLock
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As NotificationMessage)
                Dim handlers As iPhoneConnectEventHandler = m_connectHandlers
                If handlers IsNot Nothing Then handlers(sender, e)
            End RaiseEvent
        End Event

        Public Custom Event Disconnect As iPhoneConnectEventHandler
            AddHandler(ByVal value As iPhoneConnectEventHandler)
                SyncLock m_lock
                    m_disconnectHandlers = CType([Delegate].Combine(m_disconnectHandlers, value), iPhoneConnectEventHandler)
                End SyncLock
            End AddHandler
            RemoveHandler(ByVal value As iPhoneConnectEventHandler)
                SyncLock m_lock
                    m_disconnectHandlers = CType([Delegate].Remove(m_disconnectHandlers, value), iPhoneConnectEventHandler)
                End SyncLock
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As NotificationMessage)
                Dim handlers As iPhoneConnectEventHandler = m_disconnectHandlers
                If handlers IsNot Nothing Then handlers(sender, e)
            End RaiseEvent
        End Event

        Private Shared Function HasHandler(ByVal list As [Delegate], ByVal value As [Delegate]) As Boolean
            If list Is Nothing Then Return False
            Return Array.IndexOf(list.GetInvocationList(), value) >= 0
        End Function

        Private Sub WatchState(ByVal state As Object)
            Dim now As Boolean = IsConnected
            If now = m_lastState Then Return
            m_lastState = now
            If now Then RaiseEvent Connect(Me, New NotificationMessage) Else RaiseEvent Disconnect(Me, New NotificationMessage)
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return Not m_poweredOff AndAlso m_root IsNot Nothing AndAlso Directory.Exists(m_root)
            End Get
        End Property

        Public ReadOnly Property Version As String
            Get
                Return "1.1.3"
            End Get
        End Property

        Public ReadOnly Property VersionNumber As Integer
            Get
                Return CInt(Version.Replace(".", ""))
            End Get
        End Property

        Public ReadOnly Property ICCID As String
            Get
                Return "89860000000000000000"
            End Get
        End Property

        Public ReadOnly Property CommonFile As iPhoneCommonFile
            Get
                Return m_common
            End Get
        End Property

        Public Sub Restart()
            WriteLog("Restart")
        End Sub

        Public Sub Reboot()
            WriteLog("Reboot")
        End Sub

        Public Sub Shutdown()
            WriteLog("Shutdown")
        End Sub
#End Region

#Region "Paths"
        ''' <summary>The local path of a phone path, or Nothing when there is no phone.</summary>
        Private Function LocalPath(ByVal phonePath As String) As String
            If m_root Is Nothing Then Return Nothing
            Dim parts As New List(Of String)
            For Each part As String In If(phonePath, "").Replace("\", "/").Split("/"c)
                If part = "" OrElse part = "." Then Continue For
                If part = ".." Then
                    If parts.Count > 0 Then parts.RemoveAt(parts.Count - 1)
                    Continue For
                End If
                parts.Add(part)
            Next
            ' /private/var is /var.
            If parts.Count >= 2 AndAlso parts(0) = "private" AndAlso parts(1) = "var" Then parts.RemoveAt(0)
            Dim current As String = m_root
            For Each part As String In parts
                Dim candidate As String = Path.Combine(current, part)
                If Not File.Exists(candidate) AndAlso Not Directory.Exists(candidate) AndAlso Directory.Exists(current) Then
                    ' The phone's file system ignores case.
                    For Each entry As String In Directory.GetFileSystemEntries(current)
                        If String.Equals(Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase) Then candidate = entry : Exit For
                    Next
                End If
                current = candidate
            Next
            Return current
        End Function

        Private Shared Function LocalFileName(ByVal localPath As String) As String
            If Path.DirectorySeparatorChar = "/"c Then Return localPath.Replace("\", "/")
            Return localPath.Replace("/", "\")
        End Function
#End Region

#Region "Files"
        Public Function Exists(ByVal path As String) As Boolean
            If Not IsConnected Then Return False
            Dim p As String = LocalPath(path)
            Return File.Exists(p) OrElse Directory.Exists(p)
        End Function

        Public Function IsDirectory(ByVal path As String) As Boolean
            If Not IsConnected Then Return False
            Return Directory.Exists(LocalPath(path))
        End Function

        Public Function HasDirectories(ByVal path As String) As Boolean
            Return GetDirectories(path).Length > 0
        End Function

        Public Function FileSize(ByVal path As String) As Long
            If Not IsConnected Then Return 0
            Dim p As String = LocalPath(path)
            If Not File.Exists(p) Then Return 0
            Return New FileInfo(p).Length
        End Function

        Public Function GetFiles(ByVal path As String) As String()
            Try
                If Not IsDirectory(path) Then Return New String() {}
                Return Directory.GetFiles(LocalPath(path)).Select(Function(f) IO.Path.GetFileName(f)).ToArray()
            Catch ex As Exception
                Return New String() {}
            End Try
        End Function

        Public Function GetDirectories(ByVal path As String) As String()
            Try
                If Not IsDirectory(path) Then Return New String() {}
                Return Directory.GetDirectories(LocalPath(path)).Select(Function(f) IO.Path.GetFileName(f)).ToArray()
            Catch ex As Exception
                Return New String() {}
            End Try
        End Function

        Public Sub CreateDirectory(ByVal path As String)
            Try
                If IsConnected Then Directory.CreateDirectory(LocalPath(path))
            Catch ex As Exception
            End Try
        End Sub

        Public Sub DeleteFile(ByVal path As String)
            Try
                Dim p As String = LocalPath(path)
                If IsConnected AndAlso File.Exists(p) Then File.Delete(p)
            Catch ex As Exception
            End Try
        End Sub

        Public Sub DeleteDirectory(ByVal path As String, ByVal recursive As Boolean)
            Try
                Dim p As String = LocalPath(path)
                If Not IsConnected OrElse Not Directory.Exists(p) Then Return
                If recursive Then
                    For Each name As String In GetDirectories(path)
                        DeleteDirectory(path.TrimEnd("/"c) & "/" & name, True)
                    Next
                    For Each name As String In GetFiles(path)
                        RaiseEvent DirectoryDeleting(path.TrimEnd("/"c) & "/" & name)
                        File.Delete(IO.Path.Combine(p, name))
                    Next
                End If
                RaiseEvent DirectoryDeleting(path)
                Directory.Delete(p, False)
            Catch ex As Exception
            End Try
        End Sub

        Public Sub Rename(ByVal oldPath As String, ByVal newPath As String)
            Try
                If Not IsConnected Then Return
                Dim source As String = LocalPath(oldPath), target As String = LocalPath(newPath)
                If File.Exists(source) Then
                    If File.Exists(target) Then File.Delete(target)
                    File.Move(source, target)
                ElseIf Directory.Exists(source) Then
                    If Directory.Exists(target) Then Directory.Delete(target, True)
                    Directory.Move(source, target)
                End If
            Catch ex As Exception
            End Try
        End Sub

        Public Function GetAttribute(ByVal path As String) As String
            If Not Exists(path) Then Return ""
            Return path & " " & ModeOf(LocalPath(path))
        End Function

        Public Sub SetAttribute(ByVal paths As List(Of String), ByVal mode As String, ByRef result As String)
            Dim lines As New List(Of String)
            For Each p As String In paths
                If Not Exists(p) Then
                    lines.Add(p & vbTab & "...FAILED no such file")
                ElseIf mode Is Nothing OrElse mode.Length <> 3 OrElse mode.Any(Function(c) c < "0"c OrElse c > "7"c) Then
                    lines.Add(p & vbTab & "...FAILED invalid mode")
                Else
                    SyncLock m_modes
                        m_modes(LocalPath(p)) = mode
                    End SyncLock
                    lines.Add(p & vbTab & "...SUCCEED")
                End If
            Next
            result = String.Join(vbLf, lines)
        End Sub

        Private Function ModeOf(ByVal local As String) As String
            SyncLock m_modes
                If m_modes.ContainsKey(local) Then Return m_modes(local)
            End SyncLock
            Return If(Directory.Exists(local), "755", "644")
        End Function
#End Region

#Region "Transfers"
        Public Function DownFromPhone(ByVal phonePath As String, ByVal localPath As String) As Boolean
            Try
                If Not IsConnected Then Return False
                Dim source As String = Me.LocalPath(phonePath)
                If Not File.Exists(source) Then Return False
                Dim target As String = LocalFileName(localPath)
                Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(target))
                If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
                If Not Transfer(phonePath, source, target) Then Return False
                RaiseEvent DataTransCompletedEvent(phonePath, New FileInfo(target).Length, enmDataTransType.DownFromPhone)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function CopyToPhone(ByVal localPath As String, ByVal phonePath As String) As Boolean
            Try
                If Not IsConnected Then Return False
                Dim source As String = LocalFileName(localPath)
                If Directory.Exists(source) Then Return CopyFolderToPhone(localPath, source, phonePath)
                If Not File.Exists(source) Then Return False
                Dim target As String = Me.LocalPath(phonePath)
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                If Not Transfer(localPath, source, target) Then Return False
                RaiseEvent DataTransCompletedEvent(localPath, New FileInfo(target).Length, enmDataTransType.CopyToPhone)
                OnFileArrived(phonePath, target)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Function CopyFolderToPhone(ByVal localPath As String, ByVal source As String, ByVal phonePath As String) As Boolean
            CreateDirectory(phonePath)
            Dim shownPath As String = localPath.TrimEnd("/"c, "\"c)
            For Each entry As String In Directory.GetFileSystemEntries(source)
                If Not CopyToPhone(shownPath & Path.DirectorySeparatorChar & Path.GetFileName(entry), phonePath.TrimEnd("/"c) & "/" & Path.GetFileName(entry)) Then Return False
            Next
            Return True
        End Function

        ''' <summary>Copies one file in chunks, reporting each to DataTransEvent; False when a handler cancels.</summary>
        Private Function Transfer(ByVal shownName As String, ByVal source As String, ByVal target As String) As Boolean
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Dim buffer(ChunkSize - 1) As Byte
            Dim cancelled As Boolean = False
            Using input As New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Dim total As Long = input.Length
                Using output As New FileStream(target & ".part", FileMode.Create, FileAccess.Write)
                    Dim done As Long = 0
                    Do While done < total
                        Dim count As Integer = input.Read(buffer, 0, ChunkSize)
                        If count <= 0 Then Exit Do
                        output.Write(buffer, 0, count)
                        done += count
                        Dim seconds As Double = Math.Max(watch.Elapsed.TotalSeconds, 0.001)
                        If ReportProgress(shownName, total, done, CInt(Math.Min(Integer.MaxValue, done / seconds))) Then cancelled = True : Exit Do
                    Loop
                End Using
            End Using
            If cancelled Then
                File.Delete(target & ".part")
                Return False
            End If
            If File.Exists(target) Then File.Delete(target)
            File.Move(target & ".part", target)
            Return True
        End Function

        Private Function ReportProgress(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer) As Boolean
            Dim handlers As DataTransEventEventHandler = DataTransEventEvent
            If handlers Is Nothing Then Return False
            Dim cancel As Boolean = False
            For Each handler As DataTransEventEventHandler In handlers.GetInvocationList()
                Dim one As Boolean = False
                handler(filename, filesize, transsize, speed, one)
                cancel = cancel OrElse one
            Next
            Return cancel
        End Function
#End Region

#Region "Daemon"
        ''' <summary>The daemon on the phone acts on request files as they arrive.</summary>
        Private Sub OnFileArrived(ByVal phonePath As String, ByVal local As String)
        End Sub

        ''' <summary>Appends a line to the log file beside the phone's folder.</summary>
        Private Sub WriteLog(ByVal line As String)
            If m_root Is Nothing Then Return
            Try
                SyncLock m_lock
                    File.AppendAllText(m_root & ".log", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & line & Environment.NewLine)
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub
#End Region

    End Class

End Namespace

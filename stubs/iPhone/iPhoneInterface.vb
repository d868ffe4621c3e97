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
        Private ReadOnly m_lock As New Object
        Private m_connectHandlers As iPhoneConnectEventHandler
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
                ' A late subscriber still hears that the phone is there (once it has been announced).
                If IsConnected AndAlso m_lastState Then
                    ThreadPool.QueueUserWorkItem(Sub(state)
                                                     Thread.Sleep(500)
                                                     Try
                                                         If IsConnected AndAlso m_lastState AndAlso HasHandler(m_connectHandlers, value) Then value(Me, New NotificationMessage)
                                                     Catch ex As Exception
                                                     End Try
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

        Public Event Disconnect As iPhoneConnectEventHandler

        Private Shared Function HasHandler(ByVal list As [Delegate], ByVal value As [Delegate]) As Boolean
            If list Is Nothing Then Return False
            Return Array.IndexOf(list.GetInvocationList(), value) >= 0
        End Function

        Private Sub WatchState(ByVal state As Object)
            Try
                UpdateState()
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Raises Connect or Disconnect when the phone has come or gone since the last look.</summary>
        Private Sub UpdateState()
            Dim now As Boolean = IsConnected
            SyncLock m_lock
                If now = m_lastState Then Return
                m_lastState = now
            End SyncLock
            If now Then RaiseEvent Connect(Me, New NotificationMessage) Else RaiseEvent Disconnect(Me, New NotificationMessage)
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return Not m_poweredOff AndAlso m_root IsNot Nothing AndAlso Directory.Exists(m_root)
            End Get
        End Property

        Public ReadOnly Property Version As String
            Get
                ' This stub always reports the fixed version 1.1.3, whatever the phone folder
                ' holds, while a real device reports the firmware it runs; VersionNumber is
                ' therefore always 113 here.
                Return "1.1.3"
            End Get
        End Property

        Public ReadOnly Property VersionNumber As Integer
            Get
                ' 1.1.3 gives 113 and 2.0 gives 200, so two-part versions compare right.
                Dim v As New System.Version(Version)
                Return v.Major * 100 + v.Minor * 10 + Math.Max(v.Build, 0)
            End Get
        End Property

        Public ReadOnly Property ICCID As String
            Get
                ' The ICCID is one fixed string in this stub, the same for every phone folder,
                ' while a real phone reports the identifier of the SIM card it holds.
                Return "89860000000000000000"
            End Get
        End Property

        Public ReadOnly Property CommonFile As iPhoneCommonFile
            Get
                Return m_common
            End Get
        End Property

        ''' <summary>The phone reloads its data; it stays connected.</summary>
        Public Sub Restart()
            WriteLog("Restart")
        End Sub

        ''' <summary>The phone goes away and comes back a moment later.</summary>
        Public Sub Reboot()
            WriteLog("Reboot")
            m_poweredOff = True
            UpdateState()
            ThreadPool.QueueUserWorkItem(Sub(state)
                                             Thread.Sleep(2000)
                                             m_poweredOff = False
                                             WatchState(Nothing)
                                         End Sub)
        End Sub

        ''' <summary>The phone goes away and stays away.</summary>
        Public Sub Shutdown()
            WriteLog("Shutdown")
            m_poweredOff = True
            UpdateState()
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
                Dim p As String = LocalPath(path)
                If Not IsConnected OrElse Not Directory.Exists(p) Then Return New String() {}
                Return Directory.GetFiles(p).Select(Function(f) IO.Path.GetFileName(f)).ToArray()
            Catch ex As Exception
                Return New String() {}
            End Try
        End Function

        Public Function GetDirectories(ByVal path As String) As String()
            Try
                Dim p As String = LocalPath(path)
                If Not IsConnected OrElse Not Directory.Exists(p) Then Return New String() {}
                Return Directory.GetDirectories(p).Select(Function(f) IO.Path.GetFileName(f)).ToArray()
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
                    Mono.Unix.UnixFileSystemInfo.GetFileSystemEntry(LocalPath(p)).FileAccessPermissions = CType(Convert.ToInt32(mode, 8), Mono.Unix.FileAccessPermissions)
                    lines.Add(p & vbTab & "...SUCCEED")
                End If
            Next
            result = String.Join(vbLf, lines)
        End Sub

        ' The mode is the permission bits of the file or folder in the phone folder.
        Private Function ModeOf(ByVal local As String) As String
            Return Convert.ToString(CInt(Mono.Unix.UnixFileSystemInfo.GetFileSystemEntry(local).FileAccessPermissions), 8).PadLeft(3, "0"c)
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
        Private Const DaemonSmsFolder As String = "var/root/Media/ndDaemon/sms"
        Private Const PxlFolder As String = "var/root/Media/PXL"

        ''' <summary>The daemon on the phone acts on request files as they arrive.</summary>
        Private Sub OnFileArrived(ByVal phonePath As String, ByVal local As String)
            Dim relative As String = local.Substring(m_root.Length).Replace("\", "/").Trim("/"c)
            Dim folder As String = relative.Substring(0, Math.Max(0, relative.LastIndexOf("/"c)))
            Dim name As String = Path.GetFileName(local)
            If String.Equals(folder, DaemonSmsFolder, StringComparison.OrdinalIgnoreCase) AndAlso Regex.IsMatch(name, "^send\.[0-9a-fA-F]{32}$") Then
                SendSms(local)
            ElseIf String.Equals(relative, PxlFolder & "/Dropoff/PxlPickup", StringComparison.OrdinalIgnoreCase) Then
                PickupPxl(local)
            End If
        End Sub

        ''' <summary>Sends the message of a request file: records it in sms.db and writes one report per recipient.</summary>
        Private Sub SendSms(ByVal request As String)
            Dim text As String = File.ReadAllText(request, Encoding.UTF8)
            File.Delete(request)
            Dim recipients As Match = Regex.Match(text, "<to>(.*?)</to>\r?\n")
            If Not recipients.Success Then
                WriteLog("SMS " & Path.GetFileName(request) & ": no recipients")
                Return
            End If
            ' The recipients line, an empty line, then the body.
            Dim body As String = Regex.Replace(text.Substring(recipients.Index + recipients.Length), "^\r?\n|\r?\n$", "")
            Dim reports As New List(Of String)
            For Each number As String In recipients.Groups(1).Value.Split(","c)
                number = number.Trim()
                Dim sent As Boolean = number <> "" AndAlso RecordSms(number, body)
                reports.Add(request & "." & number & If(sent, ".S", ".F"))
                WriteLog("SMS " & Path.GetFileName(request) & " to '" & number & "': " & If(sent, "sent", "failed"))
            Next
            WriteReports(reports)
        End Sub

        Private Function RecordSms(ByVal number As String, ByVal body As String) As Boolean
            Try
                Dim database As String = LocalPath(m_common.SMS_DB)
                If Not File.Exists(database) Then Return False
                Using connection As New SqliteConnection("Data Source=" & database & ";Version=3")
                    connection.Open()
                    Using command As New SqliteCommand("INSERT INTO message(address, date, text, flags) VALUES (@address, @date, @text, 3)", connection)
                        command.Parameters.AddWithValue("@address", number)
                        command.Parameters.AddWithValue("@date", CLng((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds))
                        command.Parameters.AddWithValue("@text", body)
                        Return command.ExecuteNonQuery() = 1
                    End Using
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Writes the reports; one whose name is still waiting to be taken follows once the suite has deleted it.</summary>
        Private Sub WriteReports(ByVal reports As List(Of String))
            Dim later As New List(Of String)
            For Each report As String In reports
                If File.Exists(report) OrElse later.Contains(report) Then later.Add(report) Else File.WriteAllText(report, "")
            Next
            If later.Count = 0 Then Return
            ThreadPool.QueueUserWorkItem(Sub(state)
                                             Dim deadline As DateTime = DateTime.Now.AddMinutes(2)
                                             Do While later.Count > 0 AndAlso DateTime.Now < deadline
                                                 Thread.Sleep(100)
                                                 Try
                                                     If Not File.Exists(later(0)) Then
                                                         File.WriteAllText(later(0), "")
                                                         later.RemoveAt(0)
                                                     End If
                                                 Catch ex As Exception
                                                 End Try
                                             Loop
                                         End Sub)
        End Sub

        ''' <summary>Handles a PxlPickup request: an install when ndapp.pxl lies beside it, else an uninstall.</summary>
        Private Sub PickupPxl(ByVal pickup As String)
            Dim package As String = Path.Combine(Path.GetDirectoryName(pickup), "ndapp.pxl")
            Dim database As String = LocalPath(PxlFolder & "/DB")
            Try
                Directory.CreateDirectory(database)
                If File.Exists(package) Then
                    Dim info As String = PackageInfo(package)
                    Dim bundle As String = If(info Is Nothing, "", PlistValue(info, "CFBundleIdentifier"))
                    If bundle = "" OrElse bundle.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
                        WriteLog("PXL install failed: the package names no CFBundleIdentifier")
                    Else
                        File.WriteAllText(Path.Combine(database, bundle & ".plist"), info, Encoding.UTF8)
                        SaveIcon(package, Path.Combine(database, bundle & ".png"))
                        WriteLog("PXL install " & bundle)
                    End If
                Else
                    Dim removed As Boolean = False
                    For Each value As Match In Regex.Matches(File.ReadAllText(pickup), "<string>\s*(.*?)\s*</string>", RegexOptions.Singleline)
                        Dim bundle As String = value.Groups(1).Value
                        If bundle = "" OrElse bundle.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Continue For
                        If File.Exists(Path.Combine(database, bundle & ".plist")) Then
                            File.Delete(Path.Combine(database, bundle & ".plist"))
                            If File.Exists(Path.Combine(database, bundle & ".png")) Then File.Delete(Path.Combine(database, bundle & ".png"))
                            WriteLog("PXL uninstall " & bundle)
                            removed = True
                        End If
                    Next
                    If Not removed Then WriteLog("PXL uninstall: the request names no installed package")
                End If
            Catch ex As Exception
                WriteLog("PXL request failed: " & ex.Message)
            End Try
            Try
                If File.Exists(package) Then File.Delete(package)
                File.Delete(pickup)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>The package's description: the plist naming CFBundleIdentifier inside the package (a zip), or the package itself when it is such a plist.</summary>
        Private Shared Function PackageInfo(ByVal package As String) As String
            Try
                Using archive As ZipArchive = ZipFile.OpenRead(package)
                    For Each entry As ZipArchiveEntry In archive.Entries.OrderBy(Function(e) e.FullName.Count(Function(c) c = "/"c))
                        If Not entry.Name.EndsWith(".plist", StringComparison.OrdinalIgnoreCase) Then Continue For
                        Using reader As New StreamReader(entry.Open(), Encoding.UTF8)
                            Dim text As String = reader.ReadToEnd()
                            If PlistValue(text, "CFBundleIdentifier") <> "" Then Return text
                        End Using
                    Next
                End Using
                Return Nothing
            Catch ex As InvalidDataException
                Return File.ReadAllText(package)
            End Try
        End Function

        ''' <summary>Keeps the package's icon.png (the shallowest in the zip) as icon; a package without one leaves none.</summary>
        Private Shared Sub SaveIcon(ByVal package As String, ByVal icon As String)
            File.Delete(icon)
            Try
                Using archive As ZipArchive = ZipFile.OpenRead(package)
                    Dim entry As ZipArchiveEntry = archive.Entries.OrderBy(Function(e) e.FullName.Count(Function(c) c = "/"c)).FirstOrDefault(Function(e) String.Equals(e.Name, "icon.png", StringComparison.OrdinalIgnoreCase))
                    If entry IsNot Nothing Then entry.ExtractToFile(icon)
                End Using
            Catch ex As InvalidDataException
            End Try
        End Sub

        ''' <summary>The string that follows a key in a plist, or "".</summary>
        Private Shared Function PlistValue(ByVal plist As String, ByVal key As String) As String
            Dim found As Match = Regex.Match(plist, "<key>\s*" & Regex.Escape(key) & "\s*</key>\s*<string>\s*(.*?)\s*</string>", RegexOptions.Singleline)
            Return If(found.Success, found.Groups(1).Value, "")
        End Function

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

''' <summary>
''' Drives AutoUpgrade's MainForm against the update server stand-in (stubs/UpdateServer), served
''' here by an HttpListener on 127.0.0.1 that Update.ini points at.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' Folder the form under test reads Update.ini from and writes History.txt and Codes into;
    ''' Serve also looks up the files it sends under its UpdateServer subfolder.
    ''' </summary>
    Private ReadOnly mApp As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly mServer As New HttpListener
    ''' <summary>Reset, the server sends half of each file and waits.</summary>
    Private ReadOnly mGo As New Threading.ManualResetEvent(True)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own listener, a fresh
    ''' Update.ini and no History.txt or Codes left over from an earlier test.
    ''' </summary>
    Public Sub New()
        ' Binding to port 0 lets the system choose a free port; the port is read back and the
        ' probe is stopped so that HttpListener can take that port.
        Dim oPort As New Sockets.TcpListener(IPAddress.Loopback, 0)
        oPort.Start()
        Dim sUrl As String = "http://127.0.0.1:" & CType(oPort.LocalEndpoint, IPEndPoint).Port & "/"
        oPort.Stop()
        mServer.Prefixes.Add(sUrl)
        mServer.Start()
        ' A background thread does not keep the test process alive if Dispose never closes the
        ' listener.
        Dim oThread As New Threading.Thread(AddressOf Serve)
        oThread.IsBackground = True
        oThread.Start()
        ' The local program is 1.0.0 and the local codes are 1.1.0, so a server offering 1.1.0 has
        ' a newer program but no newer codes.
        File.WriteAllText(Path.Combine(mApp, "Update.ini"), "[Main]" & vbCrLf & "Url=" & sUrl & vbCrLf & "Version=1.0.0" & vbCrLf & "CodesVersion=1.1.0" & vbCrLf & "ShowWhatIsNew=False" & vbCrLf)
        For Each sPath As String In {"History.txt", "Codes"}
            ' Both checks run for each name because History.txt is a file and Codes is a folder.
            If File.Exists(Path.Combine(mApp, sPath)) Then File.Delete(Path.Combine(mApp, sPath))
            If Directory.Exists(Path.Combine(mApp, sPath)) Then Directory.Delete(Path.Combine(mApp, sPath), True)
        Next
    End Sub

    ''' <summary>
    ''' Answers one request at a time until GetContext throws, which happens once Dispose closes the
    ''' listener.
    ''' </summary>
    Private Sub Serve()
        Do
            Dim oContext As HttpListenerContext
            Try
                oContext = mServer.GetContext()
            Catch ex As Exception
                Return
            End Try
            Try
                ' The URL path is unescaped so that names with encoded characters, such as %20 for
                ' a space, map to their files.
                Dim sFile As String = Path.Combine(mApp, "UpdateServer", Uri.UnescapeDataString(oContext.Request.Url.AbsolutePath.TrimStart("/"c)))
                If File.Exists(sFile) Then
                    Dim bytes As Byte() = File.ReadAllBytes(sFile)
                    ' The full length is announced before only half is written, so the client
                    ' reads a partial body and keeps waiting for the rest while mGo is reset.
                    oContext.Response.ContentLength64 = bytes.Length
                    ' For an 11-byte file the first write sends 5 bytes (11 \ 2) and the second
                    ' sends the remaining 6 from offset 5.
                    oContext.Response.OutputStream.Write(bytes, 0, bytes.Length \ 2)
                    oContext.Response.OutputStream.Flush()
                    ' The 5-second timeout ends the wait even if no test sets mGo again.
                    mGo.WaitOne(5000)
                    oContext.Response.OutputStream.Write(bytes, bytes.Length \ 2, bytes.Length - bytes.Length \ 2)
                Else
                    oContext.Response.StatusCode = 404
                End If
                ' The empty Catch below lets the loop go on when a client drops the connection
                ' mid-response, as a cancelled download does.
                oContext.Response.Close()
            Catch ex As Exception
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Setting the gate first releases a response held in WaitOne. Closing the listener then makes
    ''' GetContext throw, which ends Serve.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mGo.Set()
        mServer.Close()
    End Sub

    ''' <summary>
    ''' Controls are read as non-public instance properties by name. Returning Object leaves members
    ''' such as Visible and Text to late binding.
    ''' </summary>
    Private Shared Function Ctl(ByVal oForm As valtaTia.MainForm, ByVal sName As String) As Object
        Return GetType(valtaTia.MainForm).GetProperty(sName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(oForm, Nothing)
    End Function

    ''' <summary>
    ''' Rereads Update.ini on each call, so assertions see what the form wrote.
    ''' </summary>
    Private Function Ini() As String
        Return File.ReadAllText(Path.Combine(mApp, "Update.ini"))
    End Function

    <Fact>
    Public Sub U1_Start_OffersTheNewerVersionFromTheServer()
        Using oForm As New valtaTia.MainForm
            oForm.Show()
            Assert.True(Ctl(oForm, "pnl_Update").Visible)
            Assert.Contains("1.1.0", Ctl(oForm, "lbl_LocalUpdate").Text)
            ' The local codes are already at 1.1.0, so there is no codes update to offer.
            Assert.False(Ctl(oForm, "btn_CodesUpdateNow").Enabled)
            Assert.True(File.Exists(Path.Combine(Path.GetTempPath(), "iPhone PC Suite", "pcsuite.ini")))
        End Using
    End Sub

    <Fact>
    Public Sub U1_Start_UpToDate_SaysSoAndCloses()
        ' Raising the local Version to the server's 1.1.0 leaves nothing to update.
        File.WriteAllText(Path.Combine(mApp, "Update.ini"), Ini.Replace("Version=1.0.0", "Version=1.1.0"))
        Dim sCaption As String = Nothing
        ' The timer ticks inside the message box's modal loop. It records the caption of the first
        ' open form that is not MainForm and closes it, which lets Show return.
        Using oTimer As New Timer With {.Interval = 100}
            AddHandler oTimer.Tick, Sub()
                                        For Each oOpen As Form In Application.OpenForms
                                            If Not TypeOf oOpen Is valtaTia.MainForm Then sCaption = oOpen.Text : oOpen.Close() : Exit For
                                        Next
                                    End Sub
            oTimer.Start()
            Using oForm As New valtaTia.MainForm
                oForm.Show()
                Application.DoEvents()
                Assert.Equal(oForm.Text, sCaption)
                ' The form may have closed, which disposes it, or only hidden itself. Either
                ' counts as closed.
                Assert.True(oForm.IsDisposed OrElse Not oForm.Visible)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub U2_UpdateNow_UnzipsSetsWhatIsNewAndCloses()
        Using oForm As New valtaTia.MainForm
            oForm.Show()
            ' The click returns only after the whole download and unzip, because mGo starts set
            ' and the server never pauses.
            Ctl(oForm, "btn_UpdateNow").PerformClick()
            Assert.True(oForm.IsDisposed)
            Assert.Equal(100, Ctl(oForm, "pgbSingle").Value)
        End Using
        Assert.Contains("Version 1.1.0", File.ReadAllText(Path.Combine(mApp, "History.txt")))
        Assert.Contains("Version=1.1.0", Ini)
        Assert.Contains("ShowWhatIsNew=True", Ini)
    End Sub

    <Fact>
    Public Sub U3_UpdateCodesNow_UnzipsTheCodes()
        ' Lowering the local codes below the server's makes the codes button usable. After the
        ' update only CodesVersion changes, and Version stays at 1.0.0.
        File.WriteAllText(Path.Combine(mApp, "Update.ini"), Ini.Replace("CodesVersion=1.1.0", "CodesVersion=1.0.0"))
        Using oForm As New valtaTia.MainForm
            oForm.Show()
            Ctl(oForm, "btn_CodesUpdateNow").PerformClick()
        End Using
        Assert.True(File.Exists(Path.Combine(mApp, "Codes", "Codes.txt")))
        Assert.Contains("CodesVersion=1.1.0", Ini)
        Assert.Contains("Version=1.0.0", Ini)
    End Sub

    <Fact>
    Public Sub U4_UpdateLater_GoesToTheTrayAndDoubleClickRestores()
        Using oForm As New valtaTia.MainForm
            oForm.Show()
            Ctl(oForm, "btn_UpdateLater").PerformClick()
            ' Xvfb has no window manager to answer the minimize: play its part in Mono's X11 window
            ' and raise the Resize that follows.
            Dim oWindow As Object = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {oForm.Handle})
            ' The cached state makes WindowState read as Minimized. The Resize raised next is
            ' where the form hides itself and shows the tray icon.
            oWindow.GetType().GetField("cached_window_state", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(oWindow, FormWindowState.Minimized)
            GetType(Form).GetMethod("OnResize", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oForm, {EventArgs.Empty})
            Assert.False(oForm.Visible)
            Dim oIcon As NotifyIcon = Ctl(oForm, "NotifyIcon1")
            Assert.True(oIcon.Visible)
            oWindow.GetType().GetField("cached_window_state", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(oWindow, -1)
            ' Raising DoubleClick on the icon directly plays the user's double-click on the tray.
            GetType(NotifyIcon).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oIcon, {EventArgs.Empty})
            Assert.True(oForm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub U5_CancelOrClose_StopsTheDownload()
        ' The first pass cancels with the button and the second closes the form; each pass is held
        ' mid-download the same way.
        For Each blnClose As Boolean In {False, True}
            Using oForm As New valtaTia.MainForm
                oForm.Show()
                ' Resetting the gate makes the server stop halfway through the file, so the cancel
                ' lands while the download is still open.
                mGo.Reset()
                ' The handler acts only once some progress has been shown, that is after the first
                ' half has arrived.
                AddHandler CType(Ctl(oForm, "lblSingleProgress"), Label).TextChanged,
                    Sub() If CType(Ctl(oForm, "pgbSingle"), ProgressBar).Value > 0 Then If blnClose Then oForm.Close() Else Ctl(oForm, "btn_Cancel").PerformClick()
                Ctl(oForm, "btn_UpdateNow").PerformClick()
                ' Releases the held response so the server thread is free for the next pass.
                mGo.Set()
                ' Closing disposes the form, while Cancel keeps it open and brings back the update
                ' panel.
                Assert.Equal(blnClose, oForm.IsDisposed)
                If Not blnClose Then Assert.True(Ctl(oForm, "pnl_Update").Visible)
            End Using
            ' A stopped download leaves no History.txt and does not change the local Version.
            Assert.False(File.Exists(Path.Combine(mApp, "History.txt")))
            Assert.Contains("Version=1.0.0", Ini)
        Next
    End Sub

End Class

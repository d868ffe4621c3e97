Imports selmevio.brataNo

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The suite's start (S0), what's new (S1) and the helper daemon check (S2), on a copy of the
''' sample phone that SELMEVIO_PHONE names before MyPCSuite is first touched.
''' </summary>
Public Class StartTests

    Private Shared ReadOnly mPhone As String = SharedPhone()
    Private ReadOnly mApp As String = gstrAppFolder.Replace("\", "/")
    Private Const Daemon As String = "/var/root/Media/ndDaemon/"

    Private Shared Function SharedPhone() As String
        Dim sPhone As String = CopyPhone(TempName("suite-phone-"))
        SharePhone()
        Return sPhone
    End Function

    ''' <summary>
    ''' The shared phone is made here, on this copy, whatever other tests name later; in a method of
    ''' its own, so MyPCSuite isn't set up before the variable is.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Shared Sub SharePhone()
        Assert.True(MyPCSuite.MyPhone.IsConnected)
    End Sub

    ''' <summary>Runs the call; each window it opens is handed to onForm, which closes it (looked for every 200 ms).</summary>
    Private Shared Function Opened(ByVal run As Action, ByVal onForm As Action(Of Form)) As List(Of Form)
        Return Answering(run, onForm, 200)
    End Function

    Private Function ReadInfo() As String
        Return File.ReadAllText(mPhone & Daemon & "Info.plist")
    End Function

    <Fact>
    Public Sub S0_Start_OpensTheNamedScreenOnTheSharedPhone()
        File.WriteAllText(mApp & "Update.ini", "[Main]" & vbCrLf & "ShowWhatIsNew=False" & vbCrLf)
        Dim forms = Opened(Sub() Program.Main(New String() {"ShutdownForm"}), Sub(f) f.Close())

        Assert.Equal(New String() {"ShutdownForm"}, forms.Select(Function(f) f.GetType.Name).ToArray)
        ' No name: the file manager (behind its wait for the phone's Connect).
        forms = Opened(Sub() Program.Main(New String() {}), Sub(f) If Not TypeOf f Is WaitForm Then f.Close())
        Assert.Equal("FileManage", forms.Last.GetType.Name)
        Assert.True(Directory.Exists(gstrTempFolder.Replace("\", "/")))
        Assert.True(MyPCSuite.MyPhone.IsConnected)

        ' Disconnected, the screen closes itself while it opens: the start ends with it, or the watchdog ends it.
        Dim bHung As Boolean = False
        Dim watchdog As New Timer With {.Interval = 10000}
        AddHandler watchdog.Tick, Sub()
                                      bHung = True
                                      Application.ExitThread()
                                  End Sub
        Directory.Move(mPhone, mPhone & "-off")
        Try
            watchdog.Start()
            Opened(Sub() Program.Main(New String() {"SMSForm"}), AddressOf Yes)
        Finally
            watchdog.Dispose()
            Directory.Move(mPhone & "-off", mPhone)
        End Try
        Assert.False(bHung)
    End Sub

    <Fact>
    Public Sub S1_WhatIsNew_ShowsHistoryOnceAfterAnUpdate()
        File.WriteAllText(mApp & "Update.ini", "[Main]" & vbCrLf & "ShowWhatIsNew=True" & vbCrLf)
        Dim sText As String = ""
        Dim first = Opened(Sub() CheckWhatIsNew(MyPCSuite.MyResource), Sub(f)
                                                                          sText = Ctl(f, "txt_Info").Text
                                                                          f.Close()
                                                                      End Sub)
        Dim second = Opened(Sub() CheckWhatIsNew(MyPCSuite.MyResource), Sub(f) f.Close())

        Assert.Single(first)
        Assert.Equal(File.ReadAllText(mApp & "History.txt").TrimEnd.Replace("\r\n", vbCrLf), sText)
        Assert.Empty(second)
        Assert.Contains("ShowWhatIsNew=False", File.ReadAllText(mApp & "Update.ini"))
    End Sub

    <Fact>
    Public Sub S2_TQServer_InstallsWhenMissingAndUpgradesKeepingTheGuid()
        Dim phone = MyPCSuite.MyPhone
        Dim sSample As String = ReadInfo()
        Directory.Delete(mPhone & Daemon, True)
        Dim install = Opened(Sub() Assert.True(CheckTQServer(phone, MyPCSuite.MyResource)), Sub(f) Ctl(f, "btnOK").PerformClick())
        Assert.IsType(Of TQServerInstallForm)(install.Single)
        Assert.Equal("0.0.6", SearchXmlByKey(ReadInfo, "Version"))
        Assert.Equal(32, SearchXmlByKey(ReadInfo, "GUID").Length)

        File.WriteAllText(mPhone & Daemon & "Info.plist", ReadInfo.Replace("0.0.6", "0.0.5").Replace(SearchXmlByKey(ReadInfo, "GUID"), "ABC"))
        Dim update = Opened(Sub() Assert.True(CheckTQServer(phone, MyPCSuite.MyResource)), Sub(f) Ctl(f, "btnOK").PerformClick())
        Assert.IsType(Of TQServerUpdateForm)(update.Single)
        Assert.Equal("0.0.6", SearchXmlByKey(ReadInfo, "Version"))
        Assert.Equal("ABC", SearchXmlByKey(ReadInfo, "GUID"))

        ' Up to date: nothing opens. Cancel leaves the phone as it was and reports False.
        Assert.Empty(Opened(Sub() Assert.True(CheckTQServer(phone, MyPCSuite.MyResource)), Sub(f) f.Close()))
        Directory.Delete(mPhone & Daemon, True)
        Opened(Sub() Assert.False(CheckTQServer(phone, MyPCSuite.MyResource)), Sub(f) Ctl(f, "btnExit").PerformClick())
        Assert.False(Directory.Exists(mPhone & Daemon))
        Directory.CreateDirectory(mPhone & Daemon)
        File.WriteAllText(mPhone & Daemon & "Info.plist", sSample)

        ' Without /Applications the phone isn't jailbroken: a message, False, no daemon form.
        Directory.Move(mPhone & "/Applications", mPhone & "/Applications.off")
        Dim jail = Opened(Sub() Assert.False(CheckTQServer(phone, MyPCSuite.MyResource)), Sub(f) f.Close())
        Directory.Move(mPhone & "/Applications.off", mPhone & "/Applications")
        Assert.DoesNotContain(jail, Function(f) TypeOf f Is TQServerInstallForm)
        Assert.Single(jail)
    End Sub

End Class

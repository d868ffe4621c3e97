Imports PhoneDaemon

''' <summary>
''' The tray jobs through MainForm. The suite and the updater are tiny scripts in the app folder that log their start.
''' </summary>
Public Class DaemonTests

    Private Shared ReadOnly AppFolder As String = Path.GetDirectoryName(GetType(MainForm).Assembly.Location)
    Private Shared ReadOnly StartLog As String = Path.Combine(Path.GetTempPath(), "PhoneDaemonTests-" & Guid.NewGuid.ToString("N") & ".log")
    Private Shared ReadOnly PhoneFolder As String = Path.Combine(Path.GetTempPath(), "PhoneDaemonTests.phone")

    Shared Sub New()
        ' The shared phone is created on first use: it must find no phone until the connect test copies one in.
        If Directory.Exists(PhoneFolder) Then Directory.Delete(PhoneFolder, True)
        Environment.SetEnvironmentVariable("SELMEVIO_PHONE", PhoneFolder)
        For Each name As String In {"iPhone PC Suite.exe", "AutoUpgrade.exe"}
            Dim script As String = Path.Combine(AppFolder, name)
            File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$0"" >> '" & StartLog & "'" & vbLf)
            Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Next
    End Sub

    ''' <summary>Waits until a script has logged its start, and returns how many starts it logged.</summary>
    Private Shared Function Started(ByVal name As String, Optional ByVal atLeast As Integer = 1) As Integer
        Dim count As Integer
        For i As Integer = 1 To 50
            count = If(File.Exists(StartLog), File.ReadAllLines(StartLog).Count(Function(l) l.EndsWith(name)), 0)
            If count >= atLeast Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return count
    End Function

    <Fact>
    Public Sub T1_StartStaysInTrayWithLanguageTexts()
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppFolder, "PhoneDaemon.exe") & """")
        info.UseShellExecute = False
        info.EnvironmentVariables("SELMEVIO_PHONE") = ""
        Using daemon As Process = Process.Start(info)
            Dim exited As Boolean = daemon.WaitForExit(4000)
            If Not exited Then daemon.Kill()
            Assert.False(exited)
        End Using

        ' Under the test host the start-up folder is the host's: the language pack is loaded from the app folder.
        LangResource.iResource.LoadLanguagePackAuto(Path.Combine(AppFolder, "LangPack"), "en-US")
        Using f As New MainForm
            Assert.Equal("iPhone Helper", f.NotifyIcon1.Text)
            Assert.Equal("Run at startup", f.mnu_AutoRun.Text)
        End Using
    End Sub

    <Fact>
    Public Sub T2_MenuStartsSuiteAndUpdaterAndSwitchesRunValue()
        Dim suites As Integer = Started("iPhone PC Suite.exe", 0)
        Dim upgrades As Integer = Started("AutoUpgrade.exe", 0)
        Using f As New MainForm
            f.mnu_iPhonePCSuite.PerformClick()
            f.mnu_CheckUpdate.PerformClick()
            Assert.Equal(suites + 1, Started("iPhone PC Suite.exe", suites + 1))
            Assert.Equal(upgrades + 1, Started("AutoUpgrade.exe", upgrades + 1))

            Dim run As String = "Software\Microsoft\Windows\CurrentVersion\Run"
            f.mnu_AutoRun.PerformClick()
            Assert.Equal("""" & Application.ExecutablePath & """", Registry.CurrentUser.OpenSubKey(run).GetValue("PhoneDaemon"))
            f.mnu_AutoRun.PerformClick()
            Assert.Null(Registry.CurrentUser.OpenSubKey(run).GetValue("PhoneDaemon"))

            f.Show()
            f.mnu_Exit.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub T3_PhoneConnectStartsSuite()
        Dim suites As Integer = Started("iPhone PC Suite.exe", 0)
        Using f As New MainForm
            f.Show()
            Application.DoEvents()
            Dim sample As String = Path.GetFullPath(Path.Combine(AppFolder, "..", "..", "..", "..", "..", "stubs", "iPhone", "phone"))
            Process.Start("cp", "-r """ & sample & """ """ & PhoneFolder & """").WaitForExit()
            Assert.Equal(suites + 1, Started("iPhone PC Suite.exe", suites + 1))
        End Using
    End Sub

End Class

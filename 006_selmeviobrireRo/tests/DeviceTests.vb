' Each test opens one screen, mostly over a fresh copy of the sample phone, and drives it through
' its private handlers. It checks the phone folder, the program's Restore folder and the log
' written beside the phone folder. D3 and D6 write their own Update.ini: D3 starts a local Python
' site and names its URL there. D6 swaps the WebBrowser's internal engine for a remoting proxy
' that only records the address it is sent to, since Mono has no page engine to load it.
Imports System.Drawing
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text.RegularExpressions
Imports selmevio.brataNo
Imports selmevio.iPhone

''' <summary>
''' Backup (D1), restore (D2), packages (D3), themes (D4), shutdown (D5) and feedback (D6) through
''' the screens' own handlers, each on its own copy of the sample phone; message boxes get Yes.
''' The two sites are the stand-in in stubs/PackageSite, which Update.ini points at.
''' </summary>
Public Class DeviceTests

    ''' <summary>
    ''' Forward slashes, because the tests join paths with "/".
    ''' </summary>
    Private ReadOnly mApp As String = gstrAppFolder.Replace("\", "/")

    ''' <summary>
    ''' Runs the shared set-up in StartTests once, before any test here.
    ''' </summary>
    Shared Sub New()
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(StartTests).TypeHandle)
    End Sub

    ''' <summary>Starts the site stand-in and names it in Update.ini under both keys.</summary>
    Private Function StartSite() As Process
        ' The site prints its URL as its first line. Reading that line waits until it is
        ' listening, which needs the redirected output, and the caller kills the process.
        Dim p As Process = Process.Start(New ProcessStartInfo("python3", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PackageSite", "site.py") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim sUrl As String = p.StandardOutput.ReadLine
        ' Overwrites the whole Update.ini, so both sites point at the same local server.
        File.WriteAllText(mApp & "Update.ini", "[Main]" & vbCrLf & "ShowWhatIsNew=False" & vbCrLf & "SoftSite=" & sUrl & vbCrLf & "FeedbackSite=" & sUrl & vbCrLf)
        Return p
    End Function

    <Fact>
    Public Sub D1_Backup_SavesTheChosenItemsWithConfig_AndCancelRemovesThePartialBackup()
        Dim phone = NewPhone()
        Dim f As Form = Shown(New BackupForm(phone, MyPCSuite.MyResource))
        For Each li As ListViewItem In Ctl(f, "lvwDefault").Items
            ' Only the Note and Photo items are checked, matched by their Tag.
            li.Checked = li.Tag = "Note" OrElse li.Tag = "Photo"
        Next
        Dim sName As String = "bk-" & Guid.NewGuid.ToString("N")
        ' The name typed between Start and OK becomes the backup's folder under Restore.
        Run(f, "btnStart_Click")
        Ctl(f, "txt_Title").Text = sName
        Answering(Sub() Run(f, "btnOK_Click"))

        Dim sBackup As String = mApp & "Restore/" & sName & "/"
        Assert.Equal(File.ReadAllBytes(PhoneFolder & "/var/root/Library/Notes/notes.db"), File.ReadAllBytes(sBackup & "Notes/notes.db"))
        Assert.True(File.Exists(sBackup & "DCIM/100APPLE/IMG_0002.THM"))
        Dim ini As New IniClass
        Assert.Equal("Notes", ini.GetIniSectionKey("Note", "backup", sBackup & "Config.ini"))
        Assert.Equal("DCIM", ini.GetIniSectionKey("Photo", "backup", sBackup & "Config.ini"))
        ' Items left unchecked, such as SMS, get no backup key in Config.ini.
        Assert.Equal("", ini.GetIniSectionKey("SMS", "backup", sBackup & "Config.ini"))

        ' Abort during the first file: the partial folder goes.
        Dim cancel As iPhoneInterface.DataTransEventEventHandler = Sub(n, s, t, sp, ByRef c) Run(f, "btnCancelCommand_Click")
        AddHandler phone.DataTransEvent, cancel
        Run(f, "btnStart_Click")
        Ctl(f, "txt_Title").Text = sName & "-2"
        Answering(Sub() Run(f, "btnOK_Click"))
        ' Removed so that later transfers on this phone are not cancelled.
        RemoveHandler phone.DataTransEvent, cancel
        Assert.False(Directory.Exists(mApp & "Restore/" & sName & "-2"))
        f.Close()
    End Sub

    <Fact>
    Public Sub D2_Restore_PutsTheCheckedItemsBackAndRestarts_ThenDeletesTheBackup()
        Dim phone = NewPhone()
        Dim sName As String = "rs-" & Guid.NewGuid.ToString("N")
        Dim sBackup As String = mApp & "Restore/" & sName & "/"
        Dim sNotes As String = PhoneFolder & "/var/root/Library/Notes/notes.db"
        Directory.CreateDirectory(sBackup & "Notes")
        Directory.CreateDirectory(sBackup & "Memo")
        File.Copy(sNotes, sBackup & "Notes/notes.db")
        File.WriteAllText(sBackup & "Memo/a.txt", "memo")
        ' The backup is built by hand. Notes is a standard item, and Memo is a custom folder
        ' restored to /var/root/Memo.
        File.WriteAllText(sBackup & "Config.ini", "[Note]" & vbCrLf & "backup=Notes" & vbCrLf & "[Custom]" & vbCrLf & "Memo=/var/root/Memo" & vbCrLf)
        ' Changing the phone's notes makes the restore visible in the byte comparison.
        File.WriteAllText(sNotes, "changed")

        Dim f As Form = Shown(New RestoreForm(phone, MyPCSuite.MyResource))
        Dim lvwList As ListView = Ctl(f, "lvwList")
        lvwList.SelectedItems.Clear()
        lvwList.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = sName).Selected = True
        ' Only Note is checked in the default list, as Config.ini names only that standard item.
        Assert.Equal(1, CType(Ctl(f, "lvwDefault"), ListView).CheckedItems.Count)
        Assert.Equal(New String() {"/var/root/Memo"}, Texts(Ctl(f, "lvwCustom")))
        Answering(Sub() Run(f, "btnStart_Click"))

        Assert.Equal(File.ReadAllBytes(sBackup & "Notes/notes.db"), File.ReadAllBytes(sNotes))
        Assert.Equal("memo", File.ReadAllText(PhoneFolder & "/var/root/Memo/a.txt"))
        ' The restore ends with a restart recorded in the phone's log.
        Assert.Contains("Restart", File.ReadAllText(PhoneFolder & ".log"))

        ' Deleting removes both the backup folder and its row in the list.
        Answering(Sub() Run(f, "mnuDel_Click"))
        Assert.False(Directory.Exists(sBackup))
        Assert.DoesNotContain(sName, Texts(lvwList))
        f.Close()
    End Sub

    <Fact>
    Public Sub D3_Apps_ListInstallUninstall_AndInstallFromThePackageSite()
        Dim phone = NewPhone()
        Dim site As Process = StartSite()
        Try
            Dim f As Form = Shown(New AppFormEx(phone, MyPCSuite.MyResource))
            Dim lvwList As ListView = Ctl(f, "lvwList")
            Assert.Equal(New String() {"Hello 1.0"}, Texts(lvwList, 0, 1))
            ' The selected package's icon, from PXL/DB/<bundle id>.png.
            Dim picIcon As PictureBox = Ctl(f, "picIcon")
            ' Each package icon has a different first pixel, which shows which PNG the picture box
            ' loaded.
            Assert.Equal(Color.FromArgb(30, 120, 220).ToArgb, CType(picIcon.Image, Bitmap).GetPixel(0, 0).ToArgb)

            ' What the page offers for what the form posts; following its links installs from the site.
            Dim sPost As String = f.GetType.GetField("postUrl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
            Dim sPage As String
            Using wc As New WebClient
                wc.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                sPage = wc.UploadString(sPost, Run(f, "GetPhoneData") & "&" & Run(f, "GetSoftInfo"))
            End Using
            ' The download first: after an update the form skips the next navigation (the page's reload).
            For Each m As Match In Regex.Matches(sPage, "href=""([^""]*)""").Cast(Of Match).Reverse
                ' Each link is HTML-decoded, so &amp; becomes &, and resolved against the post URL
                ' before being passed to the navigation handler.
                Dim e As New WebBrowserNavigatingEventArgs(New Uri(New Uri(sPost), Net.WebUtility.HtmlDecode(m.Groups(1).Value)), "")
                Answering(Sub() Run(f, "wbWebSite_Navigating", Nothing, e))
                ' The form cancels each navigation and installs from the link itself.
                Assert.True(e.Cancel)
            Next
            ' After the links, Hello is updated to 1.1 and Notes is installed; sorting keeps the
            ' check independent of list order.
            Assert.Equal(New String() {"Hello 1.1", "Notes 1.0"}, Texts(lvwList, 0, 1).OrderBy(Function(s) s).ToArray)
            ' The update first removes the old package by its bundle identifier.
            Assert.Contains("PXL uninstall com.example.hello", File.ReadAllText(PhoneFolder & ".log"))

            ' Uninstall the selected one through the drop folder.
            lvwList.SelectedItems.Clear()
            lvwList.Items.Cast(Of ListViewItem).First(Function(i) i.Tag = "com.example.notes").Selected = True
            Assert.Equal(Color.FromArgb(240, 190, 40).ToArgb, CType(picIcon.Image, Bitmap).GetPixel(0, 0).ToArgb)
            Answering(Sub() Run(f, "btn_delete_Click"))
            Assert.Equal(New String() {"Hello 1.1"}, Texts(lvwList, 0, 1))
            ' Uninstalling removes the package's plist and icon from PXL/DB.
            Assert.False(File.Exists(PhoneFolder & "/var/root/Media/PXL/DB/com.example.notes.plist"))
            Assert.False(File.Exists(PhoneFolder & "/var/root/Media/PXL/DB/com.example.notes.png"))
            f.Close()
        Finally
            ' Kills the site even when an assertion fails.
            site.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub D4_Theme_PreviewsTheChosenFolderAndReturnsIt()
        Dim sTheme As String = TempName("theme-")
        ' The two images get distinct sizes, so each preview can be matched to its file.
        Directory.CreateDirectory(sTheme)
        Using bmp As New Bitmap(32, 48)
            bmp.Save(Path.Combine(sTheme, "Wallpaper.png"), Imaging.ImageFormat.Png)
        End Using
        Using bmp As New Bitmap(40, 10)
            bmp.Save(Path.Combine(sTheme, "Dock.png"), Imaging.ImageFormat.Png)
        End Using
        Dim f As Form = Shown(New AddSMBThemeForm(MyPCSuite.MyPhone, MyPCSuite.MyResource))
        Dim tvw As TreeView = Ctl(f, "tvwPC")
        Dim node As TreeNode = tvw.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "/")
        ' Each level is expanded before its children are searched, following the parts of the
        ' theme folder's path from "/".
        For Each sPart As String In sTheme.Trim("/"c).Split("/"c)
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = sPart)
        Next
        ' Selecting the node is what loads both previews.
        tvw.SelectedNode = node
        Assert.Equal(New Size(32, 48), CType(Ctl(f, "pnl_Wallpaper"), Control).BackgroundImage.Size)
        Assert.Equal(New Size(40, 10), CType(Ctl(f, "pic_Dock"), PictureBox).Image.Size)
        Run(f, "btn_OK_Click")
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal(sTheme, CType(f, AddSMBThemeForm).SelectedPath)
    End Sub

    <Fact>
    Public Sub D5_Shutdown_ButtonsFollowThePhone_RebootAndTwoStepShutdown()
        Dim phone = NewPhone()
        Dim f As Form = Shown(New ShutdownForm(phone, MyPCSuite.MyResource))
        Dim btn As Control = Ctl(f, "btn_reboot")
        ' Pumps messages for up to 10 seconds so the form's checks of the phone can update the
        ' button, then asserts its final state.
        Dim WaitFor = Sub(state As Boolean)
                          Dim t As DateTime = Now.AddSeconds(10)
                          Do While btn.Enabled <> state AndAlso Now < t
                              Application.DoEvents()
                              Threading.Thread.Sleep(50)
                          Loop
                          Assert.Equal(state, btn.Enabled)
                      End Sub
        ' With the folder moved away the phone is seen as gone and the button is disabled; moving
        ' it back enables it again.
        Directory.Move(PhoneFolder, PhoneFolder & "-off")
        WaitFor(False)
        Directory.Move(PhoneFolder & "-off", PhoneFolder)
        WaitFor(True)
        Run(f, "btn_reboot_Click")
        Assert.False(f.Visible)
        Assert.Contains("Reboot", File.ReadAllText(PhoneFolder & ".log"))

        f = Shown(New ShutdownForm(phone, MyPCSuite.MyResource))
        ' Shutdown takes two steps. The first only shows a confirmation panel and logs nothing,
        ' and the confirm logs Shutdown and disconnects the phone.
        Run(f, "btn_shutdown_Click")
        Assert.True(CType(Ctl(f, "pnl_Shutdown"), Control).Visible)
        Assert.DoesNotContain("Shutdown", File.ReadAllText(PhoneFolder & ".log"))
        Run(f, "btn_shutdown_Confirm_Click")
        Assert.Contains("Shutdown", File.ReadAllText(PhoneFolder & ".log"))
        Assert.False(phone.IsConnected)
    End Sub

    <Fact>
    Public Sub D6_Feedback_OpensWithItsTexts_OnTheSiteTheSettingsName()
        ' The page itself shows in a WebBrowser (Windows only); its address comes from Update.ini.
        File.WriteAllText(mApp & "Update.ini", "[Main]" & vbCrLf & "ShowWhatIsNew=False" & vbCrLf & "FeedbackSite=http://localhost:1/" & vbCrLf)
        Dim f As Form = Shown(New BugCollectForm(MyPCSuite.MyPhone, MyPCSuite.MyResource))
        ' Mono's WebBrowser forgets the address it has no engine for: the screen's start runs again on one that keeps it.
        Dim wb As WebBrowser = Ctl(f, "wbWebSite")
        ' webHost is the browser's internal engine. It is swapped for the proxy only while
        ' InitControls runs and then put back, so the browser later works with its own object.
        Dim host As FieldInfo = GetType(WebBrowserBase).GetField("webHost", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim engine As New PageEngine, nullEngine As Object = host.GetValue(wb)
        host.SetValue(wb, engine.GetTransparentProxy)
        Run(f, "InitControls")
        host.SetValue(wb, nullEngine)
        ' The address is FeedbackSite followed by iphone/soft/guestbook.php.
        Assert.Equal("http://localhost:1/iphone/soft/guestbook.php", engine.Address)
        Assert.Equal(MyPCSuite.MyResource.GetString("BugCollect.Text"), f.Text)
        Run(f, "btn_exit_Click")
        Assert.False(f.Visible)
    End Sub

    ''' <summary>A page engine for Mono's WebBrowser, as any interface it is asked for; it keeps the address it is sent to.</summary>
    Private Class PageEngine
        Inherits RealProxy
        Implements IRemotingTypeInfo

        ''' <summary>
        ''' Holds the first argument of the last Go call.
        ''' </summary>
        Public Address As String

        Public Sub New()
            ' The proxy is built for MarshalByRefObject, and CanCastTo returning True lets it be
            ' cast to whatever interface the browser asks for.
            MyBase.New(GetType(MarshalByRefObject))
        End Sub

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            Dim c As IMethodCallMessage = msg
            If c.MethodName = "Go" Then Address = c.Args(0)
            ' get_Navigation returns the proxy itself, so calls made through the navigation object
            ' land here too; every other call returns Nothing.
            Return New ReturnMessage(If(c.MethodName = "get_Navigation", GetTransparentProxy(), Nothing), Nothing, 0, c.LogicalCallContext, c)
        End Function

        Public Function CanCastTo(ByVal t As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function

        ''' <summary>
        ''' Required by IRemotingTypeInfo; no code here reads or sets it.
        ''' </summary>
        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
    End Class

End Class

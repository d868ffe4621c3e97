' Each test here drives a real screen from outside, on a copy of the sample phone, and then checks
' the files that copy holds. Most tests build a form on a fresh NewPhone copy, show it with Shown,
' and move through its wizard steps by calling its private handlers with Run. They set its
' controls through Ctl, and Answering with Pick answers any file dialog or message box that opens.
' Afterwards they read PhoneFolder directly. The first photo test instead goes through
' Program.Main, so it works on the suite's shared phone and checks it through GetFiles.
Imports System.Drawing
Imports selmevio.brataNo
Imports selmevio.iPhone

''' <summary>
''' Photos (P1, P2), ringtones (R1), system sounds (R2) and e-books (E1) through the screens' own
''' handlers, on copies of the sample phone. Dialogs are answered as they open.
''' </summary>
Public Class MediaTests

    ''' <summary>
    ''' Each test gets its own folder here, because xUnit builds a new instance of the class for
    ''' every test and the constructor creates this path.
    ''' </summary>
    Private ReadOnly mTemp As String = TempName("media-")
    ''' <summary>
    ''' The camera folder is given relative to the phone root. It is appended to PhoneFolder for
    ''' local file checks, and passed on its own to phone.GetFiles.
    ''' </summary>
    Private Const Camera As String = "/var/root/Media/DCIM/100APPLE"

    Shared Sub New()
        ' MyPCSuite's shared phone is the copy StartTests names, whichever class runs first.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(StartTests).TypeHandle)
    End Sub

    Public Sub New()
        Directory.CreateDirectory(mTemp)
    End Sub

    ''' <summary>The shared language resource; the test host is not the program, so its pack is named.</summary>
    Private Shared Function Res() As Resource
        ' The pack is loaded on every call, so whichever test runs first, the resource has its
        ' strings before a form reads them.
        MyPCSuite.MyResource.LoadLanguagePackAuto(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LangPack"), "")
        Return MyPCSuite.MyResource
    End Function

    <Fact>
    Public Sub P1_PhotoDown_FromTheStart_DownloadsTheChosenPhotoAndDeletesItOnThePhone()
        ' The result is dropped; the call only makes sure the language pack is loaded before
        ' Program.Main builds any form.
        Res()
        ' Program.Main works on the suite's shared phone, not on a NewPhone copy, so the checks
        ' below ask this phone for its files instead of reading PhoneFolder.
        Dim phone As iPhoneInterface = MyPCSuite.MyPhone
        Dim sSaved As String = mTemp & "/saved"
        ' With ShowWhatIsNew off, the start opens no what's-new window, which would otherwise show
        ' up in opened and break the order checked below.
        File.WriteAllText(gstrAppFolder.Replace("\", "/") & "Update.ini", "[Main]" & vbCrLf & "ShowWhatIsNew=False" & vbCrLf)
        Dim opened As New List(Of String)
        Answering(Sub() Program.Main(New String() {"PhotoChooseForm"}),
                  Sub(f)
                      opened.Add(f.GetType.Name)
                      ' Clicking download opens PhotoDownForm, and the timer hands that form to
                      ' this same callback on a later tick.
                      If TypeOf f Is PhotoChooseForm Then
                          Run(f, "btn_down_Click")
                      ElseIf TypeOf f Is PhotoDownForm Then
                          Run(f, "btnNext_Click")
                          Dim pics = CType(Ctl(f, "FlowLayoutPanel1"), Control).Controls.OfType(Of sdPicture).ToList
                          Assert.Equal(2, pics.Count)
                          ' Select-none followed by reselect leaves every picture checked again.
                          ' Unchecking the second one then leaves exactly one photo to download
                          ' and delete.
                          Run(f, "btnSelectNone_Click")
                          Run(f, "btnReSelect_Click")
                          pics(1).Checked = False
                          Run(f, "btnNext_Click")
                          Ctl(f, "txtPicSavePath").Text = sSaved
                          ' The delete box makes the download remove the chosen photo from the
                          ' phone once it is saved.
                          Ctl(f, "chkDelPic").Checked = True
                          Run(f, "btnNext_Click")
                          ' A progress value of 1 means the single chosen photo went through.
                          Assert.Equal(1, CType(Ctl(f, "pgbTotal"), ProgressBar).Value)
                          ' The close is queued with BeginInvoke, so it runs after this handler
                          ' returns instead of inside the timer's loop over the open forms.
                          f.BeginInvoke(New Action(AddressOf f.Close))
                      Else
                          ' Any other window, such as the closing message box listed below, goes
                          ' to Pick(""), which answers message boxes with Yes.
                          Pick("")(f)
                      End If
                  End Sub)

        Assert.Equal(New String() {"PhotoChooseForm", "PhotoDownForm", "MessageBoxForm"}, opened.ToArray)
        Dim sKept As String() = phone.GetFiles(Camera)
        Assert.Equal(2, sKept.Length)
        ' Which name went depends on the picture order on screen, so it is worked out from what
        ' stayed. For example, if IMG_0001.JPG is still there, the one saved and deleted is
        ' IMG_0002.
        Dim sGone As String = If(sKept.Contains("IMG_0001.JPG"), "IMG_0002", "IMG_0001")
        Assert.Equal(New String() {sGone & ".JPG"}, Directory.GetFiles(sSaved).Select(AddressOf Path.GetFileName).ToArray)
        Assert.DoesNotContain(sGone & ".THM", sKept)
    End Sub

    <Fact>
    Public Sub P1_PhotoDown_DeleteOnly_RemovesThePosterImageWithTheLastPhoto()
        ' NewPhone runs while the arguments are evaluated, so PhoneFolder already names this
        ' form's copy when the poster image is written below.
        Dim f As Form = Shown(New PhotoDownForm(NewPhone, Res))
        Directory.CreateDirectory(PhoneFolder & "/var/root/Media/DCIM/.MISC")
        File.WriteAllText(PhoneFolder & "/var/root/Media/DCIM/.MISC/PosterImage.jpg", "x")
        Run(f, "btnNext_Click")
        Run(f, "btnNext_Click")
        ' With delete-only set, nothing is downloaded. The save path given next is a folder that
        ' doesn't exist, and it must stay that way.
        Ctl(f, "chkOnlyDelete").Checked = True
        Ctl(f, "txtPicSavePath").Text = mTemp & "/none"
        Run(f, "btnNext_Click")

        ' No picture was unchecked, so every photo goes, and the poster image goes with the last
        ' one.
        Assert.Empty(Directory.GetFiles(PhoneFolder & Camera))
        Assert.False(File.Exists(PhoneFolder & "/var/root/Media/DCIM/.MISC/PosterImage.jpg"))
        Assert.False(Directory.Exists(mTemp & "/none"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub P2_PhotoUp_UploadsAFolderWithSubfoldersAsNextImagesWithThumbsAndPoster()
        Directory.CreateDirectory(mTemp & "/pics/sub")
        ' One bitmap is saved twice, so both uploads must match a.jpg byte for byte. The subfolder
        ' copy is only found because chkSubFolder is set.
        Using bmp As New Bitmap(120, 80)
            bmp.Save(mTemp & "/pics/a.jpg", Imaging.ImageFormat.Jpeg)
            bmp.Save(mTemp & "/pics/sub/b.jpg", Imaging.ImageFormat.Jpeg)
        End Using
        Dim f As Form = Shown(New PhotoUpForm(NewPhone, Res))
        Run(f, "btnNext_Click")
        Ctl(f, "txtPicReadPath").Text = mTemp & "/pics"
        Ctl(f, "chkSubFolder").Checked = True
        Run(f, "btnNext_Click")
        Run(f, "btnNext_Click")

        ' The sample phone already holds IMG_0001 and IMG_0002, so the two uploads take the next
        ' numbers, 0003 and 0004.
        For Each sName As String In {"IMG_0003", "IMG_0004"}
            Assert.True(File.Exists(PhoneFolder & Camera & "/" & sName & ".THM"))
            Assert.Equal(File.ReadAllBytes(mTemp & "/pics/a.jpg"), File.ReadAllBytes(PhoneFolder & Camera & "/" & sName & ".JPG"))
        Next
        Using poster As Image = Image.FromFile(PhoneFolder & "/var/root/Media/DCIM/.MISC/PosterImage.jpg")
            Assert.Equal(New Size(55, 55), poster.Size)
        End Using
        f.Dispose()
    End Sub

    <Fact>
    Public Sub R1_Ringtones_AddsAnMp3AsM4rThroughTheCodesAndRewritesThePlist()
        ' The converters live in <app>\Codes, beside the suite.
        Dim sRoot As String = AppDomain.CurrentDomain.BaseDirectory
        ' This walks up from the test binaries to the folder holding the solution file. TrimEnd
        ' makes GetDirectoryName drop a whole folder each time, not just a trailing slash.
        Do Until File.Exists(Path.Combine(sRoot, "iPhonePCSuite.slnx"))
            sRoot = Path.GetDirectoryName(sRoot.TrimEnd("/"c))
        Loop
        My.Computer.FileSystem.CopyDirectory(Path.Combine(sRoot, "app", "Codes"), gstrAppFolder.Replace("\", "/") & "Codes", True)
        ' A one-second sine tone is written as an MP3. WaitForExit makes sure the file exists
        ' before the add picks it.
        Process.Start("ffmpeg", "-loglevel error -y -f lavfi -i sine=duration=1 " & mTemp & "/tone.mp3").WaitForExit()

        Dim f As Form = Shown(New RingtonesForm(NewPhone, Res))
        Dim lvw As ListView = Ctl(f, "lvwList")
        ' The sample phone has one ringtone, so the added one becomes 0002.m4r.
        Assert.Equal("Chime", lvw.Items(0).Text)
        Answering(Sub() Run(f, "btn_add_Click"), Pick(mTemp & "/tone.mp3"))

        Assert.Equal(2, lvw.Items.Count)
        Dim bytes As Byte() = File.ReadAllBytes(PhoneFolder & "/var/root/Media/iTunes_Control/Ringtones/0002.m4r")
        ' Bytes 4 to 7 of an MP4 file hold its first box type, ftyp, so the tone was converted and
        ' not just copied under a new extension.
        Assert.Equal("ftyp", System.Text.Encoding.ASCII.GetString(bytes, 4, 4))
        Dim sPlist As String = File.ReadAllText(PhoneFolder & "/var/root/Media/iTunes_Control/iTunes/Ringtones.plist")
        ' The new entry is keyed by its file name and carries a 32-digit uppercase hex GUID and
        ' the source file's name without its extension.
        Assert.Matches("<key>0002.m4r</key>\s*<dict>\s*<key>GUID</key>\s*<string>[0-9A-F]{32}</string>\s*<key>Name</key>\s*<string>tone</string>", sPlist)
        Assert.Contains("<string>Chime</string>", sPlist)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub R1_Ringtones_RenameAndDeleteRewriteThePlist()
        Dim f As Form = Shown(New RingtonesForm(NewPhone, Res))
        Dim lvw As ListView = Ctl(f, "lvwList")
        Dim sPlist As String = PhoneFolder & "/var/root/Media/iTunes_Control/iTunes/Ringtones.plist"
        lvw.Items(0).Selected = True
        ' Both arguments are given, so Run passes this LabelEditEventArgs on instead of (Nothing,
        ' EventArgs.Empty), and item 0 is renamed.
        Run(f, "lvwList_AfterLabelEdit", Nothing, New LabelEditEventArgs(0, "Bell"))
        Assert.Contains("<string>Bell</string>", File.ReadAllText(sPlist))
        ' The rename keeps the entry's existing GUID string.
        Assert.Contains("<string>6B518DFFD89D4693B50D19ACC806FAF4</string>", File.ReadAllText(sPlist))

        ' Pick("") answers the delete confirmation with Yes.
        Answering(Sub() Run(f, "btn_delete_Click"), Pick(""))
        Assert.Empty(lvw.Items)
        Assert.DoesNotContain("0001.m4r", File.ReadAllText(sPlist))
        Assert.False(File.Exists(PhoneFolder & "/var/root/Media/iTunes_Control/Ringtones/0001.m4r"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub R2_UISounds_ReplacesTheChosenSystemSoundOnThePhone()
        File.WriteAllText(mTemp & "/click.caf", "new sound")
        Dim f As Form = Shown(New UISoundsForm(NewPhone, Res))
        Dim lvw As ListView = Ctl(f, "lvwList")
        ' Items is looked up by the item's key, the sound's file name.
        lvw.Items("lock.caf").Selected = True
        ' Clicking the selected sound opens a file dialog, where Pick types the replacement path.
        ' OK then writes it to the phone after its confirmation.
        Answering(Sub() Run(f, "lvwList_Click"), Pick(mTemp & "/click.caf"))
        Answering(Sub() Run(f, "btnOK_Click"), Pick(""))

        Assert.Equal("new sound", File.ReadAllText(PhoneFolder & "/System/Library/Audio/UISounds/lock.caf"))
        Assert.False(CType(Ctl(f, "pnlSounds"), Control).Visible)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub E1_EBook_ConvertsTxtAndUmdIntoSplitPagesAndUploadsThemToTheCategory()
        File.WriteAllText(mTemp & "/Story.txt", "It was a cold day." & vbCrLf & "The clocks struck." & vbCrLf)
        ' A text UMD book: "Chapter One" / "The tortoise walked slowly." in one zlib block.
        File.WriteAllBytes(mTemp & "/Race.umd", Convert.FromBase64String(
            "iZua3iODAAAJATAAACQBMAAADQAAAAAAAAAkATEAAE8AAAB42nNmyGBIZChgKGFIZShiUGDwZ8gDsjQVQoDiqUB+CU" &
            "M+UBxEZjIUg0XKgepzGLKB7BQgrxjIzgeK5TBUMugxAABCVg6dIwwAAAkAAAAA"))
        Dim f As Form = Shown(New EBookForm(NewPhone, Res))
        Run(f, "btnNext_Click")
        Answering(Sub() Run(f, "btn_add_Click"), Pick(mTemp & "/Story.txt"))
        Answering(Sub() Run(f, "btn_add_Click"), Pick(mTemp & "/Race.umd"))
        Dim lvw As ListView = Ctl(f, "lvwFiles")
        ' The second item is selected and moved up, so the UMD book comes first and its text must
        ' come before the TXT text in the pages.
        lvw.Items(1).Selected = True
        Run(f, "btn_moveup_Click")
        Assert.Equal("Race.umd", lvw.Items(0).Text)
        Run(f, "btnNext_Click")
        Ctl(f, "chkSplit").Checked = True
        ' Split is on with a small number, so even these short texts spread over more than two
        ' pages.
        Ctl(f, "txtSplitLine").Text = "20"
        Run(f, "btnNext_Click")
        ' The title is taken from the first file in the list, without its extension.
        Assert.Equal("Race", Ctl(f, "txt_booktitle").Text)
        Ctl(f, "cbo_Type").SelectedIndex = 1
        Run(f, "btnNext_Click")

        ' The book goes into a folder named after the chosen category, with the title as a
        ' subfolder.
        Dim sBook As String = PhoneFolder & "/var/root/Media/EBooks/" & Ctl(f, "cbo_Type").Text & "/Race/"
        ' The names are sorted so the first page, NO.001.htm, comes first and the joined text
        ' follows page order.
        Dim sPages As String() = Directory.GetFiles(sBook).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s).ToArray
        Assert.True(sPages.Length > 2)
        Assert.Equal("NO.001.htm", sPages(0))
        Dim sText As String = String.Join("", sPages.Select(Function(s) File.ReadAllText(sBook & s)))
        ' Both checks pass only if tortoise is found (IndexOf is not -1) and comes before the TXT
        ' text. That shows the moved-up order was kept.
        Assert.InRange(sText.IndexOf("tortoise"), 0, sText.IndexOf("clocks struck"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub E1_EBook_ReflowJoinsWrappedLinesAndIndentsParagraphs()
        ' There are two paragraphs, each wrapped over two lines, to check how reflow joins and
        ' indents them.
        File.WriteAllText(mTemp & "/Wrap.txt", "A line that" & vbCrLf & "wraps here." & vbCrLf & "Next one" & vbCrLf & "too." & vbCrLf)
        Dim f As Form = Shown(New EBookForm(NewPhone, Res))
        Run(f, "btnNext_Click")
        Answering(Sub() Run(f, "btn_add_Click"), Pick(mTemp & "/Wrap.txt"))
        Run(f, "btnNext_Click")
        Ctl(f, "chkSplit").Checked = False
        Ctl(f, "chkAutoReset").Checked = True
        Ctl(f, "chkTabs").Checked = True
        Run(f, "btnNext_Click")
        ' With the title cleared the wizard stays on this step and the save folder keeps its files.
        File.WriteAllText(mTemp & "/keep.txt", "")
        Ctl(f, "txtSavePath").Text = mTemp
        ' With an empty title, Next stays on this step and keep.txt must still be in the save
        ' folder afterwards.
        Ctl(f, "txt_booktitle").Text = ""
        Run(f, "btnNext_Click")
        Assert.True(File.Exists(mTemp & "/keep.txt"))
        Ctl(f, "txt_booktitle").Text = "Wrap"
        Run(f, "btnNext_Click")

        Dim sPage As String = File.ReadAllText(PhoneFolder & "/var/root/Media/EBooks/Wrap/NO.001.htm")
        ' Wrapped lines are joined with no space between them. Paragraphs are split by two line
        ' breaks, and the next one is indented with two ideographic spaces (U+3000).
        Assert.Contains("A line thatwraps here.<br /><br />" & ChrW(&H3000) & ChrW(&H3000) & "Next onetoo.", sPage)
        f.Dispose()
    End Sub

End Class

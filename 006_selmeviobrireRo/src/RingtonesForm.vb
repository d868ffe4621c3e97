' Manages the ringtone list on a connected device. LoadList downloads the ringtone database into
' mstrRingTempDB, scans it as text and fills lvwList with one item per ringtone: Tag holds the
' device file name, ToolTipText the GUID and Text the display name. Add, delete and rename all
' change lvwList first; CreateRingtones then rebuilds mstrRingTempDB from the whole list and the
' handler copies it back over Ringtones_DB, so the list view is what gets written to the device.
' Adding can first convert audio with external encoder processes in gstrTempFolder, and MyiPhone's
' DataTransEvent drives pgbSingle and lblSingleProgress while files move.
Imports System.Xml
Imports selmevio.brataNo
Imports selmevio.brataNo.Common

Public Class RingtonesForm
    Inherits GuiBaseForm
    ''' <summary>
    ''' Expected hash strings for the file at mstrMeCCA. btn_Check_Click passes the first to
    ''' CompareHash when MyiPhone.Version is "1.1.1" and the second for any other version.
    ''' </summary>
    Private mstrMeCCA_111 As String = "6w7Wl4NLu9aVnBfPo05O8w=="
    Private mstrMeCCA_112 As String = "Wy1hrIi7iU8R88MLtaW/Cw=="
    Private mstrMeCCA As String = "/System/Library/Frameworks/MeCCA.framework/MeCCA"
    ''' <summary>
    ''' Single local working copy of the database. LoadList overwrites it with the device copy, and
    ''' CreateRingtones regenerates it before each upload, so the two share this one file.
    ''' </summary>
    Private mstrRingTempDB As String = gstrTempFolder & "Ringtones.plist"

    ''' <summary>
    ''' Declared WithEvents so MyiPhone_DataTransEvent receives transfer progress for every download
    ''' and copy started from this form.
    ''' </summary>
    Private WithEvents MyiPhone As selmevio.iPhone.iPhoneInterface
    Private iResource As Resource
    Public Sub New(ByVal MyiPhone As selmevio.iPhone.iPhoneInterface, ByVal iResource As Resource)
        Me.InitializeComponent()
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        CheckFolder()
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.btn_ren.LabelText = Me.iResource.GetString("Ringtone.Button.Rename")
        Me.btn_delete.LabelText = Me.iResource.GetString("Ringtone.Button.DeleteRing")
        Me.btn_add.LabelText = Me.iResource.GetString("Ringtone.Button.AddRing")
        Me.btn_down.LabelText = Me.iResource.GetString("Ringtone.Button.DownRing")
        Me.btn_Check.LabelText = Me.iResource.GetString("Ringtone.Button.CheckMeCCA")
    End Sub

    Protected Overrides Sub InitControls()
        With Me.lvwList
            .Columns.Clear()
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = True
            ' Tooltips stay hidden because ToolTipText only carries each ringtone's GUID from
            ' LoadList through to CreateRingtones.
            .ShowItemToolTips = False
            .SmallImageList = Me.ImageList1
            .Columns.Add(Me.iResource.GetString("Ringtone.ListColumns.RingDetail"), 200)
        End With

        With Me.pnlProgress
            ' Centers the panel in the client area. For example, a 600-wide client and a 200-wide
            ' panel give x = (600 - 200) / 2 = 200.
            .Location = New Point((Me.ClientRectangle.Width - .Width) / 2, (Me.ClientRectangle.Height - .Height) / 2)
            .Visible = False
            .BringToFront()
        End With

        ' The check is offered only when VersionNumber is above 102. btn_add_Click uses the same
        ' threshold to convert mp3 input and to force the .m4r extension.
        Me.btn_Check.Enabled = (Not (Me.MyiPhone.VersionNumber <= 102))

        Me.Text = Me.iResource.GetString("Ringtone.Text")
        ' LoadList runs last so the column and image list are already set on lvwList when items
        ' are added.
        Me.LoadList()
    End Sub

    ''' <summary>
    ''' Only these six controls are toggled. btn_down and btn_Check keep their state.
    ''' </summary>
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        Me.btn_close.Enabled = Enabled
        Me.btn_minimize.Enabled = Enabled
        Me.btn_add.Enabled = Enabled
        Me.btn_ren.Enabled = Enabled
        Me.btn_delete.Enabled = Enabled
        Me.lvwList.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' 读取数据库
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadList()
        Me.lvwList.Items.Clear()
        ' Without a database on the device, the list stays empty and nothing is downloaded.
        If Not Me.MyiPhone.Exists(Me.MyiPhone.CommonFile.Ringtones_DB) Then
            Return
        End If

        If Not Me.MyiPhone.DownFromPhone(Me.MyiPhone.CommonFile.Ringtones_DB, Me.mstrRingTempDB) Then Return

        Dim xml As String = ""

        ' The plist is read line by line, not as XML, and each value is assumed to be on the line
        ' after its key. A GUID value is followed by Chr(0), a Name value by Chr(1), and any other
        ' key (the ringtone file name) by Chr(0). The Ringtones key adds nothing. One ringtone
        ' therefore becomes: file name, Chr(0), GUID, Chr(0), name, Chr(1).
        Using xmlReader As New IO.StreamReader(Me.mstrRingTempDB)
            Dim line As String = xmlReader.ReadLine
            While Not (line Is Nothing)
                line = line.Replace(vbCrLf, "").Trim
                If line.StartsWith("<key>") Then
                    Select Case line
                        Case "<key>Ringtones</key>"

                        Case "<key>GUID</key>"
                            line = xmlReader.ReadLine
                            line = line.Replace(vbCrLf, "").Trim
                            xml &= line.Replace("<string>", "").Replace("</string>", "") & Chr(0)
                        Case "<key>Name</key>"
                            line = xmlReader.ReadLine
                            line = line.Replace(vbCrLf, "").Trim
                            xml &= line.Replace("<string>", "").Replace("</string>", "") & Chr(1)

                        Case Else
                            xml &= line.Replace("<key>", "").Replace("</key>", "") & Chr(0)
                    End Select
                End If
                line = xmlReader.ReadLine
            End While
        End Using

        ' Splitting on Chr(1) gives one chunk per ringtone, and splitting a chunk on Chr(0) gives
        ' three parts. For example, "0001.m4r", GUID, "Bell" becomes an item with Text "Bell", Tag
        ' "0001.m4r" and the GUID as ToolTipText. The empty chunk after the final Chr(1), and any
        ' entry with more or fewer keys, does not have three parts and is skipped.
        Dim arrInfo() As String = xml.Split(Chr(1))

        Dim arrData() As String
        For Each str As String In arrInfo
            arrData = str.Split(Chr(0))
            If arrData.Length = 3 Then
                With Me.lvwList.Items.Add(arrData(2), 0)
                    .Tag = arrData(0)
                    .ToolTipText = arrData(1)
                End With
            End If
        Next
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' 将文件名中Windows不允许的字符替换为空格
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckFileName(ByVal filename As String) As String
        Dim str As String = filename
        str = str.Replace("\", " ")
        str = str.Replace("/", " ")
        str = str.Replace(":", " ")
        str = str.Replace("*", " ")
        str = str.Replace("?", " ")
        str = str.Replace(Chr(34), " ")
        str = str.Replace("<", " ")
        str = str.Replace(">", " ")
        str = str.Replace("|", " ")
        str = str.Replace(Chr(92), " ")
        Return str
    End Function
    ''' <summary>
    ''' 增加铃声
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim fdlg As New OpenFileDialog
        With fdlg
            ' The first filter lists the audio types handled below. "All files" still allows any
            ' other file, which is then copied unconverted.
            .Filter = Me.iResource.GetString("Ringtone.FilesFilter") & "(*.mp3;*.wav;*.m4r;*.m4a)|*.mp3;*.wav;*.m4r;*.m4a|" & Me.iResource.GetString("Files.AllFile") & "(*.*)|*.*"
            .CheckFileExists = True
            .Multiselect = False

            If .ShowDialog = DialogResult.OK Then
                Dim MyWaitForm As New selmevio.brataNo.WaitForm
                MyWaitForm.ShowAndSetText(Me.iResource.GetString("Wait.Connect"))
                Me.ControlsEnabled(False)
                Application.DoEvents()
                Try
                    Dim FileName As String = .FileName
                    ' Numbering starts after the current item count. The Begin loop below skips
                    ' any number already used on the device.
                    Dim CurID As Integer = Me.lvwList.Items.Count
                    Dim Extension As String = ""

                    ' ext keeps the dot and is lowercased, and CustomName drops the directory and
                    ' the extension. For "C:\Music\Bell.MP3" this gives ".mp3" and "Bell".
                    Dim ext As String = Mid(FileName, InStrRev(FileName, ".")).ToLower
                    Dim CustomName As String = Mid(FileName, InStrRev(FileName, IO.Path.DirectorySeparatorChar) + 1)
                    CustomName = Microsoft.VisualBasic.Left(CustomName, CustomName.Length - ext.Length)

                    Dim besweet, faac As String
                    besweet = gstrAppFolder & "Codes\besweet.exe"
                    faac = gstrAppFolder & "Codes\faac.exe"

                    ' Both encoders are needed for wav input, and for mp3 input only above 102. If
                    ' either is missing, a message is shown and the jump to EndDeal re-enables the
                    ' controls and closes the wait form.
                    If (Me.MyiPhone.VersionNumber > 102 AndAlso ext = ".mp3") OrElse ext = ".wav" Then
                        If Not My.Computer.FileSystem.FileExists(besweet) OrElse Not My.Computer.FileSystem.FileExists(faac) Then
                            MessageBox.Show(Me.iResource.GetString("Ringtone.Message.Alert"), Me.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GoTo EndDeal
                        End If
                    End If


                    ' The mp3 is decoded to a wav in gstrTempFolder named after CustomName. The
                    ' wav branch below then encodes that wav, so mp3 input goes through both
                    ' steps.
                    If Me.MyiPhone.VersionNumber > 102 AndAlso ext = ".mp3" Then
                        Dim wavName As String = gstrTempFolder & CustomName & ".wav"
                        MyWaitForm.SetStatusText(Me.iResource.GetString("Ringtone.WaitFormInfo1"))
                        With New Process
                            .StartInfo.FileName = besweet
                            .StartInfo.Arguments = "-core( -input """ & FileName & """ -output """ & wavName & """ -2ch ) -ota( -hybridgain )"
                            .StartInfo.WindowStyle = ProcessWindowStyle.Hidden

                            .Start()
                            Dim round As String = ""

                            ' Polls every 100 ms while the decoder runs, pumping messages so the
                            ' wait form repaints. The spinner cycles from "" to "|", "/", "-", "\"
                            ' and back to "|".
                            Do Until .HasExited
                                Select Case round
                                    Case "-"
                                        round = "\"
                                    Case "|"
                                        round = "/"
                                    Case "/"
                                        round = "-"
                                    Case Else
                                        round = "|"
                                End Select
                                MyWaitForm.SetStatusText(Me.iResource.GetString("Ringtone.WaitFormInfo1") & round)
                                System.Threading.Thread.Sleep(100)
                                Application.DoEvents()
                            Loop
                        End With
                        FileName = wavName
                        ext = ".wav"
                    End If

                    ' Encodes the wav to an .m4r in gstrTempFolder with standard output
                    ' redirected. Output before the first line containing "ETA" is ignored. Each
                    ' later line is cut at the first "|", then after the first "(", and ")" is
                    ' removed. For example, "42/100 (42%) | ..." shows as "42%".
                    If ext = ".wav" Then
                        Dim m4a As String = gstrTempFolder & CustomName & ".m4r"
                        Dim p As Process = New Process
                        MyWaitForm.SetStatusText(Me.iResource.GetString("Ringtone.WaitFormInfo2"))
                        With New Process
                            .StartInfo.FileName = faac
                            .StartInfo.Arguments = "-w -o """ & m4a & """ """ & FileName & """"
                            .StartInfo.UseShellExecute = False
                            .StartInfo.CreateNoWindow = True
                            .StartInfo.RedirectStandardOutput = True
                            .Start()

                            Dim line As String = ""
                            Dim sText As String
                            Dim sInfo As String
                            Dim arrInfo() As String
                            Dim Finded As Boolean = False

                            Do Until .HasExited
                                sText = .StandardOutput.ReadLine
                                If Not sText Is Nothing Then
                                    If Finded Then
                                        sInfo = sText
                                        arrInfo = sInfo.Split("|"c)
                                        sInfo = arrInfo(0).Trim
                                        sInfo = Mid(sInfo, InStr(sInfo, "(") + 1).Replace(")", "").Trim
                                        MyWaitForm.SetStatusText(Me.iResource.GetString("Ringtone.WaitFormInfo2") & sInfo)
                                        Application.DoEvents()
                                    End If

                                    If sText.IndexOf("ETA") > -1 Then Finded = True
                                End If

                            Loop
                        End With
                        FileName = m4a
                        ext = ".m4r"
                    End If


                    ' Above 102, the device name always ends in .m4r, even for m4a or other input
                    ' copied as is. At 102 or below, only converted wav input gets .m4r, and mp3
                    ' keeps its extension.
                    If Me.MyiPhone.VersionNumber > 102 Then
                        ext = ".m4r"
                    End If

                    MyWaitForm.SetStatusText(Me.iResource.GetString("Ringtone.WaitFormInfo3"))
' Tries four-digit names until one is free. With 3 items and 0004.m4r already on the device,
' 0004.m4r is tried first and 0005.m4r is used.
Begin:
                    CurID += 1
                    Extension = Format(CurID, "0000") & ext

                    If Me.MyiPhone.Exists(Me.MyiPhone.CommonFile.Ringtones_Path & Extension) Then GoTo Begin

                    If Not Me.MyiPhone.Exists(Me.MyiPhone.CommonFile.Ringtones_Path) Then Me.MyiPhone.CreateDirectory(Me.MyiPhone.CommonFile.Ringtones_Path)
                    ' The item is added only after a successful copy. Its empty ToolTipText makes
                    ' CreateRingtones write a new GUID, and the rebuilt database is then uploaded.
                    If Me.MyiPhone.CopyToPhone(FileName, Me.MyiPhone.CommonFile.Ringtones_Path & Extension) Then
                        With Me.lvwList.Items.Add(CustomName, 0)
                            .Tag = Extension
                            Me.CreateRingtones()
                            Me.MyiPhone.CopyToPhone(Me.mstrRingTempDB, Me.MyiPhone.CommonFile.Ringtones_DB)
                        End With
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
' Reached on success, after the catch, or from the missing-encoder jump, so the controls are
' always restored and the wait form is closed.
EndDeal:
                Me.ControlsEnabled(True)
                MyWaitForm.Close()
            End If
        End With
    End Sub

    Private Sub btn_ren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ren.Click
        If Me.lvwList.SelectedItems.Count > 0 Then
            ' Committing the edit raises lvwList_AfterLabelEdit, which saves the new name to the
            ' device.
            Me.lvwList.SelectedItems(0).BeginEdit()
        End If
    End Sub

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        ' The confirmation defaults to No (Button2), so pressing Enter does not delete.
        If Me.lvwList.SelectedItems.Count > 0 AndAlso _
            MessageBox.Show(Me.iResource.GetString("Ringtone.Message.IsDeleteRing"), Me.iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' Each selected item is handled on its own: the device file is deleted if present, the
            ' item is removed, and the database is rebuilt and uploaded. A failure shows its
            ' message and the loop moves on to the next item.
            For Each itm As ListViewItem In Me.lvwList.SelectedItems
                Try
                    If Me.MyiPhone.Exists(Me.MyiPhone.CommonFile.Ringtones_Path & itm.Tag) Then Me.MyiPhone.DeleteFile(Me.MyiPhone.CommonFile.Ringtones_Path & itm.Tag)
                    itm.Remove()
                    Me.CreateRingtones()
                    Me.MyiPhone.CopyToPhone(Me.mstrRingTempDB, Me.MyiPhone.CommonFile.Ringtones_DB)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' With one selection, a save dialog is prefilled with the ringtone's name. With several, each
    ''' file goes into a chosen folder under CheckFileName(Text plus extension).
    ''' </summary>
    Private Sub btn_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_down.Click
        If Me.lvwList.SelectedItems.Count = 0 Then Return
        If Me.lvwList.SelectedItems.Count > 1 Then
            Dim fdlg As New FolderBrowserDialog
            With fdlg
                .Description = Me.iResource.GetString("Ringtone.SelectFileSavePath")
                If .ShowDialog() = DialogResult.OK Then
                    Me.ControlsEnabled(False)
                    Me.pnlProgress.Visible = True
                    Dim cur As Integer = 0
                    For Each itm As ListViewItem In Me.lvwList.SelectedItems
                        ' The extension comes from the Tag after its last dot. For example, Tag
                        ' "0002.m4r" with Text "Bell" is saved as "Bell.m4r".
                        Dim ext As String = Mid(itm.Tag, InStrRev(itm.Tag, "."))
                        Dim sfile As String = .SelectedPath
                        ' A backslash is added only when the chosen path does not already end with
                        ' one, such as a drive root.
                        sfile &= IIf(sfile.EndsWith("\"), "", "\") & Me.CheckFileName(itm.Text & ext)
                        cur += 1
                        ' Shows a position such as "2 / 5". DataTransEvent replaces this text
                        ' during the transfer that follows.
                        Me.lblSingleProgress.Text = cur & " / " & Me.lvwList.SelectedItems.Count
                        Me.MyiPhone.DownFromPhone(Me.MyiPhone.CommonFile.Ringtones_Path & itm.Tag, sfile)
                    Next
                End If
            End With
        Else
            Dim itm As ListViewItem = Me.lvwList.SelectedItems(0)
            Dim ext As String = Mid(itm.Tag, InStrRev(itm.Tag, "."))
            Dim sdlg As New SaveFileDialog
            With sdlg
                .Filter = Me.iResource.GetString("Files.AllFile") & "(*.*)|*.*"
                .FileName = Me.CheckFileName(itm.Text & ext)

                If .ShowDialog = DialogResult.OK Then
                    Me.ControlsEnabled(False)
                    Me.pnlProgress.Visible = True
                    Me.MyiPhone.DownFromPhone(Me.MyiPhone.CommonFile.Ringtones_Path & itm.Tag, .FileName)
                End If
            End With
        End If

        ' Runs whether or not a dialog was confirmed, so the panel and controls are reset on every
        ' path.
        Me.pnlProgress.Visible = False
        Me.ControlsEnabled(True)
    End Sub

    Private Sub btn_Check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Check.Click
        Me.pnlProgress.Visible = True
        Me.lblSingleProgress.Text = Me.iResource.GetString("Ringtone.MeCCA.Check")
        ' The file is downloaded to gstrTempFolder and hashed there, and the expected value is
        ' chosen by the exact version string.
        If Me.MyiPhone.DownFromPhone(Me.mstrMeCCA, gstrTempFolder & "MeCCA") Then
            Dim mstrCheckHash As String = IIf(Me.MyiPhone.Version = "1.1.1", Me.mstrMeCCA_111, Me.mstrMeCCA_112)
            If CompareHash(gstrTempFolder & "MeCCA", mstrCheckHash) Then
                MessageBox.Show(Me.iResource.GetString("Ringtone.MeCCA.Check.AlreadyFixed"), Me.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(Me.iResource.GetString("Ringtone.MeCCA.Check.NeverFixed"), Me.iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            Me.lblSingleProgress.Text = Me.iResource.GetString("Ringtone.MeCCA.Check.Fail")
        End If
        Me.pnlProgress.Visible = False
    End Sub

    ''' <summary>
    ''' Rewrites the whole database from lvwList in list order. The outer dict holds the Ringtones
    ''' key, followed by a dict keyed by each device file name, each holding GUID and Name.
    ''' ItemIndex and NewText replace one item's name, because a label edit fires before the item's
    ''' Text changes.
    ''' </summary>
    Private Sub CreateRingtones(Optional ByVal ItemIndex As Integer = -1, Optional ByVal NewText As String = "")
        Dim XMLw As New XmlTextWriter(Me.mstrRingTempDB, System.Text.Encoding.UTF8)
        With XMLw
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            .WriteDocType("plist", "-//Apple Computer//DTD PLIST 1.0//EN", "http://www.apple.com/DTDs/PropertyList-1.0.dtd", Nothing)
            .WriteStartElement("plist")
            .WriteAttributeString("version", "1.0")
            .WriteStartElement("dict")
            .WriteElementString("key", "Ringtones")
            .WriteStartElement("dict")
            For Each itm As ListViewItem In Me.lvwList.Items
                .WriteElementString("key", itm.Tag)
                .WriteStartElement("dict")
                .WriteElementString("key", "GUID")
                ' An existing GUID is kept. An empty one gets a new GUID written as 32 uppercase
                ' hex digits with no hyphens ("N" format).
                If Not itm.ToolTipText Is Nothing AndAlso itm.ToolTipText.Length > 0 Then
                    .WriteElementString("string", itm.ToolTipText)
                Else
                    .WriteElementString("string", Guid.NewGuid.ToString("N").ToUpper)
                End If

                .WriteElementString("key", "Name")
                If ItemIndex > -1 AndAlso itm.Index = ItemIndex Then
                    .WriteElementString("string", NewText)
                Else
                    .WriteElementString("string", itm.Text)
                End If
                .WriteEndElement()

            Next
            ' These three calls close the Ringtones dict, the outer dict and plist, in that order.
            ' The per-item dict is closed inside the loop.
            .WriteEndElement()
            .WriteEndElement()
            .WriteEndElement()
            .WriteEndDocument()
            .Close()
            '    <plist version="1.0">
            '    <dict>
            '        <key>Ringtones</key>
            '        <dict>
            '            <key>0001.m4r</key>
            '            <dict>
            '                <key>GUID</key>
            '                <string>6B518DFFD89D4693B50D19ACC806FAF4</string>
            '                <key>Name</key>
            '                <string>国内外铃声</string>
            '            </dict>
            '        </dict>
            '    </dict>
            '</plist>

        End With
    End Sub


    Private Sub lvwList_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvwList.AfterLabelEdit
        If Not e.Label Is Nothing AndAlso e.Label.Trim.Length > 0 Then
            ' The selected item is treated as the edited one. If the upload fails, CancelEdit
            ' keeps the old text, so the list matches the device. A Nothing or blank label writes
            ' nothing.
            Me.CreateRingtones(Me.lvwList.SelectedItems(0).Index, e.Label)
            If Not Me.MyiPhone.CopyToPhone(Me.mstrRingTempDB, Me.MyiPhone.CommonFile.Ringtones_DB) Then e.CancelEdit = True
        End If
    End Sub

    Private Sub lvwList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwList.DoubleClick
        If Me.lvwList.SelectedItems.Count > 0 Then
            Dim itm As ListViewItem = Me.lvwList.SelectedItems(0)
            ' The ringtone is downloaded into gstrTempFolder under its Tag and opened with the
            ' file's default application. A Tag that resolves outside that folder stops here.
            Dim sfile As String = gstrTempFolder & itm.Tag
            If Not Me.IsInsideFolder(sfile, gstrTempFolder) Then Return
            ' Download errors are ignored, and the file is opened even if the download failed.
            Try
                Me.pnlProgress.Visible = True
                Me.MyiPhone.DownFromPhone(Me.MyiPhone.CommonFile.Ringtones_Path & itm.Tag, sfile)
                Me.pnlProgress.Visible = False
            Catch ex As Exception

            End Try
            Process.Start(sfile)
        End If
    End Sub

    ''' <summary>
    ''' Compares fully resolved paths, ignoring case. The root always ends in a separator, so
    ''' "C:\Temp2\x" is not inside "C:\Temp". An empty folder means the current directory, and any
    ''' path that cannot be resolved returns False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal path As String, ByVal folder As String) As Boolean
        Try
            Dim root As String = IO.Path.GetFullPath(If(String.IsNullOrEmpty(folder), ".", folder))
            If Not root.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then root &= IO.Path.DirectorySeparatorChar
            Return IO.Path.GetFullPath(path).StartsWith(root, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub MyiPhone_DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean) Handles MyiPhone.DataTransEvent
        ' Takes the last segment of the device path and, if it matches a Tag ignoring case, shows
        ' that item's name instead. For example, ".../0003.m4r" shows as "Bell".
        Dim FriendSingleName As String = Mid(filename, InStrRev(filename, "/") + 1)
        For Each itm As ListViewItem In Me.lvwList.Items
            If itm.Tag.ToString.ToLower = FriendSingleName.ToLower Then
                FriendSingleName = itm.Text
                Exit For
            End If
        Next

        ' A change in file size is treated as a new file, so the maximum is reset and the bar
        ' restarts from zero.
        If Me.pgbSingle.Maximum <> filesize Then
            Me.pgbSingle.Maximum = filesize
            Me.pgbSingle.Value = 0
        End If

        ' transsize is clamped to filesize so Value never exceeds Maximum. Format's % multiplies
        ' by 100, so 512 of 2048 shows "25 % ".
        Me.pgbSingle.Value = IIf(transsize > filesize, filesize, transsize)
        Me.lblSingleProgress.Text = Me.iResource.GetString("Ringtone.SingleProgress") & FriendSingleName & " -> " & Format(Me.pgbSingle.Value / Me.pgbSingle.Maximum, "0 % ")
        ' Messages are pumped only when Value is a multiple of 24, which limits repaints during
        ' long transfers.
        If Me.pgbSingle.Value Mod 24 = 0 Then Application.DoEvents()
    End Sub


End Class

' Lists backups stored under a restore folder and copies the selected one back to the connected
' device through iPhoneInterface. LoadDefault fills lvwList with every subfolder that holds a
' Config.ini and selects the first one. That selection fires lvwList_ItemSelectionChanged, which
' reads the backup's sections into the checked lists lvwDefault and lvwCustom. btnStart_Click then
' copies the checked entries on the UI thread while MyiPhone_DataTransEvent updates progress,
' pumps messages and passes the shared cancel flags back to the copy. mblnAllowClose blocks
' closing the form until the copy loop ends.
Imports selmevio.brataNo
Imports selmevio.iPhone
Imports System.IO

Partial Public Class RestoreForm
    Inherits selmevio.brataNo.GuiBaseForm
    ''' <summary>
    ''' Checked together with mblnCancel after each item and in every progress event, and both are
    ''' cleared only after a restore reports being aborted.
    ''' </summary>
    Private mblnSkip As Boolean = False
    ''' <summary>
    ''' Set to True by btnCancelCommand_Click after the user confirms, and read by the copy loops
    ''' and by MyiPhone_DataTransEvent.
    ''' </summary>
    Private mblnCancel As Boolean = False
    ''' <summary>
    ''' RestoreForm_FormClosing cancels any close while this is False, and btnStart_Click keeps it
    ''' False for the whole copy.
    ''' </summary>
    Private mblnAllowClose As Boolean = True
    ''' <summary>
    ''' Root of all backups, ending in a backslash so that a folder name can be appended directly.
    ''' Each subfolder containing Config.ini counts as one restorable backup.
    ''' </summary>
    Private mstrRestorePath As String = gstrAppFolder & "Restore\"


    ''' <summary>
    ''' Declared WithEvents so that MyiPhone_DataTransEvent receives the progress callbacks raised
    ''' during CopyToPhone.
    ''' </summary>
    Private WithEvents MyiPhone As iPhoneInterface
    Private iResource As Resource

    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化代码。
        Me.MyiPhone = MyiPhone
        ' Both references must be stored before anything else runs, because every later handler
        ' reads strings from iResource and copies through MyiPhone.
        Me.iResource = iResource
        CheckFolder()

    End Sub

    ''' <summary>
    ''' Replaces the captions of labels, buttons and menu items with localized text looked up by
    ''' resource key.
    ''' </summary>
    Protected Overloads Overrides Sub SetInterface()
        MyBase.SetInterface()
        Label4.Text = iResource.GetString("Backup.Lable.Normal")
        Label1.Text = iResource.GetString("Backup.Lable.Self")
        btnCancelCommand.Text = iResource.GetString("Backup.Button.Abort")
        lblSingleProgress.Text = iResource.GetString("Backup.Lable.SingleProgress")

        btnReSelect.Text = iResource.GetString("Backup.Button.ReSelect")
        btnSelectNone.Text = iResource.GetString("Backup.Button.SelectNone")
        btnSelectAll.Text = iResource.GetString("Backup.Button.SelectAll")
        btnExit.LabelText = iResource.GetString("Backup.Button.Leave")

        mnuOpen.Text = iResource.GetString("Restore.OpenBackupDirectory")
        mnuDel.Text = iResource.GetString("Restore.Delete")
        btnStart.LabelText = iResource.GetString("Restore.Button.BegionRestore")
    End Sub

    ''' <summary>
    ''' Resets the columns of the three list views and centres the progress panel. It attaches the
    ''' context menu to the backup list and ends with LoadDefault, so the lists are filled only
    ''' after their columns exist.
    ''' </summary>
    Protected Overloads Overrides Sub InitControls()
        With lvwList
            .Columns.Clear()

            .View = View.Details

            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .LabelEdit = False
            ' A single column as wide as the control, so each backup name takes one full row.
            .Columns.Add(iResource.GetString("Restore.ListViewDefault.Column0"), .ClientRectangle.Width)
        End With

        With lvwDefault
            .Columns.Clear()
            ' List view with check boxes, so each standard item can be ticked for restore on its
            ' own.
            .View = View.List
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .CheckBoxes = True
            .Columns.Add(iResource.GetString("Restore.ListViewDefault.Column1"), 150)
        End With

        With lvwCustom
            .Columns.Clear()
            .View = View.Details '设置view方式
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .GridLines = True
            .CheckBoxes = True
            ' The column is 20 pixels narrower than the client area, which leaves room beside the
            ' text.
            .Columns.Add(iResource.GetString("Restore.ListViewDefault.Column2"), .ClientRectangle.Width - 20)

        End With

        With pnlProgress
            ' Centres the panel. For example, a 600x400 client area and a 300x100 panel give
            ' (600-300)/2 = 150 and (400-100)/2 = 150.
            .Location = New Point((Me.ClientRectangle.Width - .Width) / 2, (Me.ClientRectangle.Height - .Height) / 2)
            .Visible = False
            .BringToFront()
        End With

        lvwList.ContextMenuStrip = ContextMenuStrip1
        Me.Text = iResource.GetString("Restore.Text")
        LoadDefault()
    End Sub
    ''' <summary>
    ''' Locks or unlocks the lists, start, exit, close and minimize buttons during a restore. The
    ''' cancel button and the selection buttons are left out, so a cancel can still be clicked while
    ''' copying.
    ''' </summary>
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        btn_close.Enabled = Enabled
        btn_minimize.Enabled = Enabled
        lvwList.Enabled = Enabled
        lvwDefault.Enabled = Enabled
        lvwCustom.Enabled = Enabled
        btnStart.Enabled = Enabled
        btnExit.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Rebuilds the backup list from the folders on disk and clears the item lists, which are
    ''' refilled only when a backup becomes selected.
    ''' </summary>
    Private Sub LoadDefault()
        lvwList.Items.Clear()
        lvwDefault.Items.Clear()
        lvwCustom.Items.Clear()

        If My.Computer.FileSystem.DirectoryExists(mstrRestorePath) Then
            Dim folderPath As String
            For Each backupFolder As String In My.Computer.FileSystem.GetDirectories(mstrRestorePath)
                ' Adds a trailing backslash so that the split below always ends with an empty
                ' piece. For example, "...\Restore\Backup1" becomes "...\Restore\Backup1\", which
                ' splits to [..., "Backup1", ""], and index Length-2 gives "Backup1".
                folderPath = backupFolder & IIf(backupFolder.EndsWith("\"), "", "\")

                If My.Computer.FileSystem.FileExists(folderPath & "Config.ini") Then
                    Dim strs() As String = folderPath.Split(New Char() {"\"c, IO.Path.DirectorySeparatorChar})
                    Dim str As String = strs(strs.Length - 2)
                    lvwList.Items.Add(str)
                End If
            Next
        End If

        If lvwList.Items.Count > 0 Then
            ' Selecting the first backup raises lvwList_ItemSelectionChanged, which fills
            ' lvwDefault and lvwCustom from that backup's Config.ini.
            lvwList.Items(0).Selected = True
            btnStart.Enabled = True
        Else
            ' With no backup found, starting a restore is impossible until the list is reloaded.
            btnStart.Enabled = False
        End If

    End Sub
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then locks the UI. It copies every
    ''' checked standard item and then every checked custom item from the selected backup folder to
    ''' the device, and restarts the device only if all copies finish.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        If lvwList.SelectedItems.Count = 0 Then Exit Sub

        If MessageBox.Show(iResource.GetString("Restore.Message.IsRestore"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' Blocks closing the form until the copy finishes. The copy runs inside this handler, and
        ' DoEvents in the progress handler keeps processing window messages.
        mblnAllowClose = False

        pnlProgress.Visible = True
        ControlsEnabled(False)

        Dim blnSuccess As Boolean = False

        Dim strRestorePath As String = mstrRestorePath & lvwList.SelectedItems(0).Text & "\"

        Try

            ' Each Tag is the lowercased Config.ini section name set in
            ' lvwList_ItemSelectionChanged. It selects the backup subfolder and the device
            ' destination, and a tag that matches no case copies nothing.
            For Each lvwItem As ListViewItem In lvwDefault.CheckedItems
                Select Case lvwItem.Tag
                    Case "photo"
                        MyiPhone.CopyToPhone(strRestorePath & "DCIM", MyiPhone.CommonFile.Camera)
                    Case "photolibrary"
                        MyiPhone.CopyToPhone(strRestorePath & "Photos", MyiPhone.CommonFile.PhotosLibrary)
                    Case "ipod"
                        MyiPhone.CopyToPhone(strRestorePath & "iTunes_Control", MyiPhone.CommonFile.iTunes_Control)
                    Case "note"
                        MyiPhone.CopyToPhone(strRestorePath & "Notes", MyiPhone.CommonFile.Notes_Path)
                    Case "sms"
                        MyiPhone.CopyToPhone(strRestorePath & "SMS", MyiPhone.CommonFile.SMS_Path)
                    Case "callhistory"
                        MyiPhone.CopyToPhone(strRestorePath & "CallHistory", MyiPhone.CommonFile.CallHistory_Path)
                    Case "address"
                        MyiPhone.CopyToPhone(strRestorePath & "AddressBook", MyiPhone.CommonFile.AddressBook_Path)
                    Case "calendar"
                        MyiPhone.CopyToPhone(strRestorePath & "Calendar", MyiPhone.CommonFile.Calendar_Path)
                    Case "mail"
                        MyiPhone.CopyToPhone(strRestorePath & "Mail", MyiPhone.CommonFile.Mail_Path)
                    Case "book"
                        MyiPhone.CopyToPhone(strRestorePath & "EBooks", MyiPhone.CommonFile.Books_Path)
                    Case "uisounds"
                        MyiPhone.CopyToPhone(strRestorePath & "UISounds", MyiPhone.CommonFile.UISounds_Path)
                    Case "ringtones"
                        MyiPhone.CopyToPhone(strRestorePath & "Ringtones", MyiPhone.CommonFile.Ringtones_Library_Path)
                        ' The ringtones item restores three separate sources: the library folder,
                        ' the ringtone folder and the ringtone database file.
                        MyiPhone.CopyToPhone(strRestorePath & "iTunes_Control/Ringtones", MyiPhone.CommonFile.Ringtones_Path)
                        MyiPhone.CopyToPhone(strRestorePath & "iTunes_Control/iTunes/Ringtones.plist", MyiPhone.CommonFile.Ringtones_DB)
                    Case "themes"
                        MyiPhone.CopyToPhone(strRestorePath & "SummerBoard", MyiPhone.CommonFile.SummerBoardThemes_Path)
                    Case "wedict"
                        MyiPhone.CopyToPhone(strRestorePath & "weDict", MyiPhone.CommonFile.weDict_Path)
                    Case "pdf"
                        ' These cases give the device destination as a literal path instead of a
                        ' CommonFile member.
                        MyiPhone.CopyToPhone(strRestorePath & "PDF", "/private/var/root/Media/PDF")
                    Case "icosta"
                        MyiPhone.CopyToPhone(strRestorePath & "iCosta", "/Library/iCosta")
                    Case "abphoneformats.plist"
                        MyiPhone.CopyToPhone(strRestorePath & "ABPhoneFormats.plist", "/System/Library/Frameworks/AddressBookUI.framework/ABPhoneFormats.plist")
                    Case "appsupport"
                        MyiPhone.CopyToPhone(strRestorePath & "AppSupport", "/System/Library/Frameworks/AppSupport.framework/AppSupport")
                    Case "calldata"
                        MyiPhone.CopyToPhone(strRestorePath & "calldata.db", "/System/Library/Frameworks/AppSupport.framework/calldata.db")
                    Case "displayorder.plist"
                        MyiPhone.CopyToPhone(strRestorePath & "DisplayOrder.plist", "/System/Library/CoreServices/SpringBoard.app/DisplayOrder.plist")
                    Case "safari"
                        MyiPhone.CopyToPhone(strRestorePath & "Safari", MyiPhone.CommonFile.Safari_Path)
                End Select

                ' Exit Try leaves both loops and skips setting blnSuccess, so the aborted branch
                ' after the Try handles the rest.
                If mblnCancel Or mblnSkip Then
                    Exit Try
                End If
            Next

            ' For custom entries the Tag holds the Config.ini key, used as the name under the
            ' backup folder. The Text holds that key's value, used as the device destination.
            For Each lvwItem As ListViewItem In lvwCustom.CheckedItems
                Dim strOut As String = lvwItem.Text
                MyiPhone.CopyToPhone(strRestorePath & lvwItem.Tag, strOut)

                If mblnCancel Or mblnSkip Then
                    Exit Try
                End If
            Next

            ' Reached only when every checked item was copied without a cancel request or an
            ' exception.
            blnSuccess = True
        Catch ex As Exception
            blnSuccess = False
            ' Shows the error text with the localized failure message. No restart follows, because
            ' blnSuccess stays False.
            MessageBox.Show(iResource.GetString("Restore.Message.RestoreError") & vbCrLf & vbCrLf & ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

        ' Runs after both success and failure, since exceptions are caught above, so the UI is
        ' always unlocked again.
        ControlsEnabled(True)
        pnlProgress.Visible = False
        mblnAllowClose = True
        If mblnCancel Or mblnSkip Then
            MessageBox.Show(iResource.GetString("Restore.Message.AbortedRestore"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ' The flags are reset here so that the next restore does not stop at once.
            mblnCancel = False
            mblnSkip = False
        ElseIf blnSuccess Then
            ' The device is restarted before the success message is shown, and only after a full,
            ' uncancelled restore.
            MyiPhone.Restart()
            MessageBox.Show(iResource.GetString("Restore.Message.RestoreSuccess"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>
    ''' The select-all, select-none and invert buttons act on lvwDefault alone. Custom entries keep
    ''' their own check state.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        For Each item As ListViewItem In lvwDefault.Items
            item.Checked = True
        Next

    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        For Each item As ListViewItem In lvwDefault.Items
            item.Checked = False
        Next

    End Sub

    Private Sub btnReSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReSelect.Click
        For Each item As ListViewItem In lvwDefault.Items
            ' Inverts each item, so checked items become unchecked and the reverse.
            item.Checked = Not item.Checked
        Next

    End Sub

    ''' <summary>
    ''' Fills the item lists from the selected backup's Config.ini. Each known section becomes a
    ''' checked lvwDefault item, and each key in the "custom" section becomes a checked lvwCustom
    ''' item.
    ''' </summary>
    Private Sub lvwList_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwList.ItemSelectionChanged
        ' The event also fires when an item is deselected. With nothing selected, the handler
        ' returns and leaves both item lists as they were.
        If lvwList.SelectedItems.Count = 0 Then Exit Sub
        Dim gIniClass As New IniClass
        Dim str, strRestorePath, strIniFile As String
        strRestorePath = mstrRestorePath & lvwList.SelectedItems(0).Text & "\"
        strIniFile = strRestorePath & "Config.ini"

        lvwDefault.Items.Clear()
        lvwCustom.Items.Clear()

        Dim strBackupItems As String = gIniClass.GetIniAllSection(strIniFile)
        ' The section names come back in one string separated by null characters, so splitting on
        ' vbNullChar gives one name per entry, with empty entries possible.
        Dim backupItems() As String = strBackupItems.Split(New Char() {vbNullChar})
        For Each astr As String In backupItems
            Dim itmItems As ListViewItem = Nothing
            ' Lowercasing makes the section match case-insensitive. The lowercased name also
            ' becomes the Tag that btnStart_Click matches.
            astr = astr.ToLower
            Select Case astr
                Case "photo"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Photo"))
                Case "photolibrary"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.PhotoLibrary"))
                Case "ipod"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.iPod"))
                Case "note"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Note"))
                Case "sms"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.SMS"))
                Case "callhistory"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.CallHistory"))
                Case "address"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Address"))
                Case "calendar"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Calendar"))
                Case "mail"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Mail"))
                Case "book"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Book"))
                Case "uisounds"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.UISounds"))
                Case "ringtones"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Ringtones"))
                Case "themes"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Themes"))
                Case "wedict"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.weDict"))
                Case "pdf"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.PDF"))
                Case "icosta"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.iCosta"))
                Case "abphoneformats.plist"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.ABPhoneFormats"))
                Case "appsupport"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.AppSupport"))
                Case "calldata"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.calldata"))
                Case "displayorder.plist"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.DisplayOrder"))
                Case "safari"
                    itmItems = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Safari"))
                Case "custom"
                    ' For the "custom" section, every key is read and its value is shown as the
                    ' item text.
                    str = gIniClass.GetIniSectionAllKey(astr, strIniFile)
                    Dim customKeys() As String = str.Split(New Char() {vbNullChar})
                    For Each ikey As String In customKeys
                        ' Skips the empty strings that splitting on null characters can produce.
                        If Not ikey Is Nothing AndAlso ikey.Length > 0 Then
                            Dim itmItem As ListViewItem = lvwCustom.Items.Add(gIniClass.GetIniSectionKey(astr, ikey, strIniFile))
                            itmItem.Tag = ikey
                            itmItem.Checked = True
                        End If
                    Next
            End Select

            ' Unknown section names, empty entries and "custom" leave itmItems as Nothing, so they
            ' add no lvwDefault item.
            If Not itmItems Is Nothing Then
                itmItems.Checked = True
                itmItems.Tag = astr
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only sets the flag after confirmation. The copy stops at its next progress event, which sets
    ''' blnCancel, or after the current item in btnStart_Click.
    ''' </summary>
    Private Sub btnCancelCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelCommand.Click
        If MessageBox.Show(String.Format(iResource.GetString("Restore.Message.IsAbortRestore"), vbCrLf & vbCrLf), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then mblnCancel = True
    End Sub

    Private Sub lvwList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwList.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The open and delete menu items are enabled only when a backup is selected, because
            ' both read SelectedItems(0).
            mnuOpen.Enabled = lvwList.SelectedItems.Count > 0
            mnuDel.Enabled = lvwList.SelectedItems.Count > 0
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected backup folder in the system shell if it still exists on disk.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        Dim strRestorePath As String = mstrRestorePath & lvwList.SelectedItems(0).Text
        If My.Computer.FileSystem.DirectoryExists(strRestorePath) Then
            System.Diagnostics.Process.Start(strRestorePath.Replace("\", IO.Path.DirectorySeparatorChar))
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected backup folder and everything inside it. The list is
    ''' then reloaded whether or not the delete failed.
    ''' </summary>
    Private Sub mnuDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDel.Click
        Dim strRestorePath As String = mstrRestorePath & lvwList.SelectedItems(0).Text
        If My.Computer.FileSystem.DirectoryExists(strRestorePath) Then
            If MessageBox.Show(iResource.GetString("Restore.Message.IsDropBackup"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Try
                    System.IO.Directory.Delete(strRestorePath, True)
                Catch ex As Exception
                    MessageBox.Show(iResource.GetString("Restore.Message.DeleteBackupError") & vbCrLf & vbCrLf & ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try

                LoadDefault()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Progress callback from CopyToPhone. For example, filesize 2048, transsize 1024 and speed
    ''' 3072 give a bar value of 1024, "50 %" and "3.00 KB/s".
    ''' </summary>
    Private Sub MyiPhone_DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean) Handles MyiPhone.DataTransEvent
        Dim strFilename As String
        ' Keeps the part after the last backslash. A name without a backslash gives InStrRev 0, so
        ' the whole name is kept.
        strFilename = Mid(filename, InStrRev(filename, "\") + 1)

        ' A changed size marks a new file, so the bar's range is reset and it restarts from zero.
        If pgbSingle.Maximum <> filesize Then
            pgbSingle.Maximum = filesize
            pgbSingle.Value = 0
        End If
        ' Clamps the reported progress to the file size so that the value never exceeds Maximum.
        pgbSingle.Value = IIf(transsize > filesize, filesize, transsize)

        lblSingleProgress.Text = iResource.GetString("Restore.Message.Rostoring") & strFilename & " -> " & Format(pgbSingle.Value / pgbSingle.Maximum, "0 % ") & "(" & Format(speed / 1024, "0.00 KB/s") & ")"

        ' blnCancel is ByRef, so this assignment tells the running copy to stop once a cancel has
        ' been requested.
        blnCancel = mblnCancel Or mblnSkip

        ' Pumps window messages only when the value is a multiple of 24. This keeps the form
        ' responsive and lets the cancel button click be handled during the copy.
        If pgbSingle.Value Mod 24 = 0 Then Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Refuses any close request, including the close and exit buttons, while a restore is running.
    ''' </summary>
    Private Sub RestoreForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not mblnAllowClose Then
            e.Cancel = True
        End If
    End Sub
End Class

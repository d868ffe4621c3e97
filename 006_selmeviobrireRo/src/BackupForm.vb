' Copies chosen areas of a connected iPhone into a new named folder under the Restore subfolder of
' gstrAppFolder. The user ticks predefined categories in lvwDefault and adds any phone paths to
' lvwCustom through iPhoneBrowser. btnStart opens the save panel, and btnOK checks the folder
' name, creates the folder and calls Backup2Path. Backup2Path downloads each item with
' DownFolderFromPhone or DownFromPhone and records it in Config.ini. Cancellation runs through the
' shared flags mblnCancel and mblnSkip: the abort button sets them, the download loops and the
' transfer callback read them, and DoEvents calls let the abort click get through while the backup
' runs.
Option Explicit On

Imports System
Imports System.IO
Imports selmevio.iPhone
Imports selmevio.brataNo

Public Class BackupForm
    Inherits GuiBaseForm

    ''' <summary>
    ''' Read everywhere alongside mblnCancel, so either flag stops the backup and leads to the
    ''' backup folder being deleted. Progress and the end of Backup2Path reset it to False.
    ''' </summary>
    Private mblnSkip As Boolean = False
    ''' <summary>
    ''' Set by btnCancelCommand_Click. It is polled between files, folders and categories, and it is
    ''' passed to the transfer through the DataTransEvent ByRef argument.
    ''' </summary>
    Private mblnCancel As Boolean = False
    ''' <summary>
    ''' Cleared only while btnOK_Click runs Backup2Path. BackupForm_FormClosing refuses to close
    ''' while it is False.
    ''' </summary>
    Private mblnAllowClose As Boolean = True
    ''' <summary>
    ''' Ends with a backslash, so btnOK_Click can append the backup title directly, e.g. title
    ''' "trip" gives the folder "...Restore\trip".
    ''' </summary>
    Private mstrRestorePath As String = gstrAppFolder & "Restore\"

    ''' <summary>
    ''' Declared WithEvents so that MyiPhone_DataTransEvent receives per-file progress during
    ''' downloads.
    ''' </summary>
    Private WithEvents MyiPhone As iPhoneInterface
    Private iResource As Resource

    ''' <summary>
    ''' The phone interface and resource table are stored before CheckFolder runs. The rest of the
    ''' form reads both fields for captions and transfers.
    ''' </summary>
    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        MyBase.New()
        InitializeComponent()
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        Call CheckFolder()
    End Sub

    ''' <summary>
    ''' Fills every visible caption from resource keys, so all UI text comes from iResource rather
    ''' than the designer.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        btn_remove.Text = iResource.GetString("Backup.Button.Remove")
        btn_add.Text = iResource.GetString("Backup.Button.Add")
        Label4.Text = iResource.GetString("Backup.Lable.Normal")
        Label1.Text = iResource.GetString("Backup.Lable.Self")
        btnCancelCommand.Text = iResource.GetString("Backup.Button.Abort")
        lblSingleProgress.Text = iResource.GetString("Backup.Lable.SingleProgress")
        btnOK.Text = iResource.GetString("Backup.Button.Comfirm")
        btnCancel.Text = iResource.GetString("Backup.Button.Abort")
        Label2.Text = iResource.GetString("Backup.Label.DirectoryName")
        btnReSelect.Text = iResource.GetString("Backup.Button.ReSelect")
        btnSelectNone.Text = iResource.GetString("Backup.Button.SelectNone")
        btnSelectAll.Text = iResource.GetString("Backup.Button.SelectAll")
        btnStart.LabelText = iResource.GetString("Backup.Button.BegionBackup")
        btnExit.LabelText = iResource.GetString("Backup.Button.Leave")
    End Sub

    ''' <summary>
    ''' lvwDefault is a checkbox list of fixed categories, and lvwCustom is a one-column details
    ''' list of phone paths. The two overlay panels are centred on the client area and hidden.
    ''' LoadDefault runs last, so the category items exist as soon as the controls are set up.
    ''' </summary>
    Protected Overrides Sub InitControls()
        With lvwDefault
            .Columns.Clear()
            .View = View.List
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .CheckBoxes = True
            'add Column
            .Columns.Add(iResource.GetString("Backup.ListViewDefault.Column1"), 150)
        End With

        With lvwCustom
            .Columns.Clear()
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            'add Column
            .Columns.Add(iResource.GetString("Backup.ListViewDefault.Column2"), _
                         .ClientRectangle.Width - 20)
        End With

        With pnlSave
            ' The "/" division yields a Double that is rounded on conversion to Integer, e.g. a
            ' client width of 601 and a panel width of 300 give 150.5, which rounds to 150.
            .Location = New Point( _
                (Me.ClientRectangle.Width - .Width) / 2, _
                (Me.ClientRectangle.Height - .Height) / 2)
            .Visible = False
            .BringToFront()
        End With

        With pnlProgress
            .Location = New Point( _
                (Me.ClientRectangle.Width - .Width) / 2, _
                (Me.ClientRectangle.Height - .Height) / 2)
            .Visible = False
            .BringToFront()
        End With

        Me.Text = iResource.GetString("Backup.Text")

        Call LoadDefault()
    End Sub

    ''' <summary>
    ''' Locks or unlocks the window buttons, both lists and the start/exit buttons together. The
    ''' save-panel buttons and btnCancelCommand are left alone, so they stay usable while everything
    ''' else is locked.
    ''' </summary>
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        btn_close.Enabled = Enabled
        btn_minimize.Enabled = Enabled

        lvwDefault.Enabled = Enabled
        lvwCustom.Enabled = Enabled
        btn_add.Enabled = Enabled
        btn_remove.Enabled = Enabled

        btnStart.Enabled = Enabled
        btnExit.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Each item's Tag is the key that Backup2Path matches after ToLower. The two file items carry
    ''' ".plist" in their tag, and the Select Case includes that suffix to match them. Every item
    ''' starts checked.
    ''' </summary>
    Private Sub LoadDefault()
        Dim li As ListViewItem
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Photo"))
        li.Tag = "Photo"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.PhotoLibrary"))
        li.Tag = "PhotoLibrary"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.iPod"))
        li.Tag = "iPod"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Note"))
        li.Tag = "Note"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.SMS"))
        li.Tag = "SMS"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.CallHistory"))
        li.Tag = "CallHistory"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Address"))
        li.Tag = "Address"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Calendar"))
        li.Tag = "Calendar"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Mail"))
        li.Tag = "Mail"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Book"))
        li.Tag = "Book"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.UISounds"))
        li.Tag = "UISounds"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Ringtones"))
        li.Tag = "Ringtones"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Themes"))
        li.Tag = "Themes"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.weDict"))
        li.Tag = "weDict"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.PDF"))
        li.Tag = "PDF"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.iCosta"))
        li.Tag = "iCosta"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.DisplayOrder"))
        li.Tag = "DisplayOrder.plist"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.Safari"))
        li.Tag = "Safari"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.ABPhoneFormats"))
        li.Tag = "ABPhoneFormats.plist"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.AppSupport"))
        li.Tag = "AppSupport"
        li = lvwDefault.Items.Add(iResource.GetString("Backup.Item.calldata"))
        li.Tag = "calldata"

        For Each li In lvwDefault.Items
            li.Checked = True
        Next
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        ' The dialog is created with the same phone and resources, and its txt_Path text is read
        ' only after it returns OK.
        With New iPhoneBrowser(MyiPhone, iResource)
            If .ShowDialog = DialogResult.OK Then
                Dim spath As String = .txt_Path.Text
                ' FindItemWithText is asked for a whole-text match, so only a path already listed
                ' is not added again.
                If lvwCustom.FindItemWithText(spath, False, 0, False) Is Nothing Then
                    lvwCustom.Items.Add(spath)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Removes every selected custom path after a Yes answer. The question defaults to No
    ''' (Button2), so pressing Enter keeps the items.
    ''' </summary>
    Private Sub btn_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        Dim li As ListViewItem

        If lvwCustom.SelectedItems.Count > 0 Then
            If MessageBox.Show( _
            iResource.GetString("Backup.Message.IsRemoveBack"), _
            iResource.GetString("Message.Title.Info"), _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2 _
            ) = Windows.Forms.DialogResult.Yes Then
                For Each li In lvwCustom.SelectedItems
                    li.Remove()
                Next
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the name panel and locks the rest of the form. The suggested name is today's date in
    ''' yyyy-MM-dd form, which contains none of the forbidden characters.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        pnlSave.Visible = True
        ControlsEnabled(False)
        txt_Title.Text = Now.ToString("yyyy-MM-dd")
    End Sub

    ''' <summary>
    ''' Undoes btnStart_Click without creating anything on disk.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ControlsEnabled(True)
        pnlSave.Visible = False
    End Sub

    ''' <summary>
    ''' Validates the typed name, creates Restore\&lt;name&gt; and runs the backup into it. On any
    ''' validation failure the method returns with pnlSave still shown, so the user can correct the
    ''' name or press Cancel.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim spath As String
        Dim stitle As String = txt_Title.Text.Trim()
        ' The characters that are rejected in a folder name. The whole string is also shown to the
        ' user in the error message.
        Dim sForbidChar As String = "\/:*?""<>|\"

        If stitle.Length = 0 Then
            MessageBox.Show( _
            iResource.GetString("Backup.Message.BackupDirectory"), _
            iResource.GetString("Message.Title.Info"), _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Each forbidden character is checked in turn, and the first one found stops the method.
        For Each c As Char In sForbidChar.ToCharArray()
            If stitle.IndexOf(c) >= 0 Then
                MessageBox.Show( _
                iResource.GetString("Backup.Message.ForbidChar") & vbCrLf & vbCrLf _
                 & sForbidChar, _
                iResource.GetString("Message.Title.Info"), _
                MessageBoxButtons.OK, MessageBoxIcon.Information _
                 )
                Exit Sub
            End If
        Next

        spath = mstrRestorePath
        ' The Restore root is created on first use, before the name is appended.
        If My.Computer.FileSystem.DirectoryExists(spath) = False Then
            My.Computer.FileSystem.CreateDirectory(spath)
        End If
        spath &= stitle

        ' An existing folder with the same name is refused, so an earlier backup is never written
        ' into.
        If My.Computer.FileSystem.DirectoryExists(spath) Then
            MessageBox.Show( _
            iResource.GetString("Backup.Message.DirectoryExist"), _
            iResource.GetString("Message.Title.Info"), _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            My.Computer.FileSystem.CreateDirectory(spath)
            pnlSave.Visible = False
        End If

        ' Closing is blocked for the duration of the backup, because the DoEvents calls during
        ' transfers would otherwise let a close request through mid-loop.
        mblnAllowClose = False
        Call Backup2Path(spath)
        mblnAllowClose = True
    End Sub

    ''' <summary>
    ''' Recursively mirrors a phone folder into a local folder, creating the local folder first.
    ''' Files are handled before subfolders. The cancel flags are checked before each file and each
    ''' subfolder; this only leaves the current level, but every caller checks the same flags and
    ''' stops too.
    ''' </summary>
    Private Sub DownFolderFromPhone(ByVal objiPhone As iPhoneInterface, ByVal sPath As String, ByVal dPath As String)
        ' Ensures a trailing backslash so names can be appended, e.g. "C:\b\DCIM" becomes
        ' "C:\b\DCIM\".
        dPath &= (IIf(dPath.EndsWith("\"), "", "\"))
        If My.Computer.FileSystem.DirectoryExists(dPath) = False Then
            My.Computer.FileSystem.CreateDirectory(dPath)
        End If

        Dim sFiles() As String = objiPhone.GetFiles(sPath)
        ' The trailing "/" is added after the listing call, so file paths join correctly, e.g.
        ' "/var/x" plus "1.jpg" gives "/var/x/1.jpg".
        sPath &= (IIf(sPath.EndsWith("/"), "", "/"))

        For Each f As String In sFiles
            If mblnCancel Or mblnSkip Then
                Exit Sub
            End If

            ' Takes the text after the last "/"; when f has none, InStrRev returns 0 and the whole
            ' of f is kept, e.g. "1.jpg" stays "1.jpg".
            Dim tname As String = Mid(f, InStrRev(f, "/") + 1)
            MyiPhone.DownFromPhone(sPath + f, dPath + tname)
        Next

        For Each sdir As String In MyiPhone.GetDirectories(sPath)
            If mblnCancel Or mblnSkip Then
                Exit Sub
            End If
            ' Recurses with the subfolder name appended to both sides, so the local tree matches
            ' the phone tree.
            DownFolderFromPhone(objiPhone, sPath + sdir, dPath + sdir)
        Next
    End Sub

    ''' <summary>
    ''' Resets both cancel flags, shows or hides the progress panel, and locks the form to match.
    ''' DoEvents repaints before any long work begins.
    ''' </summary>
    Private Sub Progress(ByVal show As Boolean, ByVal MulitiFile As Boolean)
        mblnSkip = False
        mblnCancel = False
        pnlProgress.Visible = show
        ControlsEnabled(Not show)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Walks the checked categories and then the custom paths, downloading each into path and
    ''' writing an entry in path\Config.ini. It finishes by unlocking the form, then either deletes
    ''' the whole folder (cancelled) or reports success. An exception shows a failure message,
    ''' leaves bsuc False and keeps whatever was already copied.
    ''' </summary>
    Private Sub Backup2Path(ByVal path As String)
        pnlProgress.Visible = True
        ControlsEnabled(False)
        Dim bsuc As Boolean = False

        Try
            ' A trailing backslash lets every case append its local name directly, e.g.
            ' "Restore\trip" becomes "Restore\trip\".
            path &= (IIf(path.EndsWith("\"), "", "\"))
            Dim objInI As New IniClass()
            Dim s As String
            Dim sPConfig As String = path & "Config.ini"
            For Each li As ListViewItem In lvwDefault.CheckedItems
                Dim sPhonePath As String = ""
                ' Tag is an Object, so ToLower is late bound. Each case first checks that the
                ' phone path exists; a missing area is skipped and gets no Config.ini entry.
                Select Case li.Tag.ToLower()
                    Case "photo"
                        sPhonePath = MyiPhone.CommonFile.Camera
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "DCIM")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "DCIM", sPConfig)
                        End If
                    Case "photolibrary"
                        sPhonePath = MyiPhone.CommonFile.PhotosLibrary
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "Photos")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "Photos", sPConfig)
                        End If
                    Case "ipod"
                        sPhonePath = MyiPhone.CommonFile.iTunes_Control
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "iTunes_Control")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "iTunes_Control", sPConfig)
                        End If
                    Case "note"
                        sPhonePath = MyiPhone.CommonFile.Notes_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "Notes")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "Notes", sPConfig)
                        End If
                    Case "sms"
                        sPhonePath = MyiPhone.CommonFile.SMS_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "SMS")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "SMS", sPConfig)
                        End If
                    Case "callhistory"
                        sPhonePath = MyiPhone.CommonFile.CallHistory_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "CallHistory")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "CallHistory", sPConfig)
                        End If
                    Case "address"
                        sPhonePath = MyiPhone.CommonFile.AddressBook_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "AddressBook")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "AddressBook", sPConfig)
                        End If

                    Case "calendar"
                        sPhonePath = MyiPhone.CommonFile.Calendar_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "Calendar")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "Calendar", sPConfig)
                        End If
                    Case "mail"
                        sPhonePath = MyiPhone.CommonFile.Mail_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "Mail")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "Mail", sPConfig)
                        End If
                    Case "book"
                        sPhonePath = MyiPhone.CommonFile.Books_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "EBooks")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "EBooks", sPConfig)
                        End If
                    Case "uisounds"
                        sPhonePath = MyiPhone.CommonFile.UISounds_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "UISounds")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "UISounds", sPConfig)
                        End If
                    ' Ringtones come from two places. The library folder goes to "Ringtones". The
                    ' ringtone folder plus its database file go under "iTunes_Control".
                    ' iTunes_Control\iTunes is created by hand because DownFromPhone writes a
                    ' single file into it, while DownFolderFromPhone creates its own target
                    ' folder.
                    Case "ringtones"
                        sPhonePath = MyiPhone.CommonFile.Ringtones_Library_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, MyiPhone.CommonFile.Ringtones_Library_Path, path & "Ringtones")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "Ringtones", sPConfig)
                        End If
                        If MyiPhone.Exists(MyiPhone.CommonFile.Ringtones_Path) Then
                            If My.Computer.FileSystem.DirectoryExists(path & "iTunes_Control") = False Then
                                My.Computer.FileSystem.CreateDirectory(path & "iTunes_Control")
                            End If
                            If My.Computer.FileSystem.DirectoryExists(path & "iTunes_Control\iTunes") = False Then
                                My.Computer.FileSystem.CreateDirectory(path & "iTunes_Control\iTunes")
                            End If
                            DownFolderFromPhone(MyiPhone, MyiPhone.CommonFile.Ringtones_Path, path & "iTunes_Control\Ringtones")
                            MyiPhone.DownFromPhone(MyiPhone.CommonFile.Ringtones_DB, path & "iTunes_Control\iTunes\Ringtones.plist")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "Ringtones", sPConfig)
                        End If
                    Case "themes"
                        sPhonePath = MyiPhone.CommonFile.SummerBoardThemes_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "SummerBoard")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "SummerBoard", sPConfig)
                        End If
                    Case "wedict"
                        sPhonePath = MyiPhone.CommonFile.weDict_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "weDict")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "weDict", sPConfig)
                        End If
                    ' These areas use fixed phone paths rather than CommonFile properties.
                    Case "pdf"
                        sPhonePath = "/private/var/root/Media/PDF"
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "PDF")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "PDF", sPConfig)
                        End If
                    Case "icosta"
                        sPhonePath = "/Library/iCosta"
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "iCosta")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "iCosta", sPConfig)
                        End If
                    ' Single files rather than folders, so DownFromPhone is called directly with a
                    ' file name under path.
                    Case "abphoneformats.plist"
                        sPhonePath = "/System/Library/Frameworks/AddressBookUI.framework/ABPhoneFormats.plist"
                        If MyiPhone.Exists(sPhonePath) Then
                            MyiPhone.DownFromPhone(sPhonePath, path & "ABPhoneFormats.plist")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "ABPhoneFormats.plist", sPConfig)
                        End If
                    Case "appsupport"
                        sPhonePath = "/System/Library/Frameworks/AppSupport.framework/AppSupport"
                        If MyiPhone.Exists(sPhonePath) Then
                            MyiPhone.DownFromPhone(sPhonePath, path & "AppSupport")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "AppSupport", sPConfig)
                        End If
                    Case "calldata"
                        sPhonePath = "/System/Library/Frameworks/AppSupport.framework/calldata.db"
                        If MyiPhone.Exists(sPhonePath) Then
                            MyiPhone.DownFromPhone(sPhonePath, path & "calldata.db")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "calldata", sPConfig)
                        End If
                    Case "displayorder.plist"
                        sPhonePath = "/System/Library/CoreServices/SpringBoard.app/DisplayOrder.plist"
                        If MyiPhone.Exists(sPhonePath) Then
                            MyiPhone.DownFromPhone(sPhonePath, path & "DisplayOrder.plist")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "displayorder", sPConfig)
                        End If
                    Case "safari"
                        sPhonePath = MyiPhone.CommonFile.Safari_Path
                        If MyiPhone.Exists(sPhonePath) Then
                            DownFolderFromPhone(MyiPhone, sPhonePath, path & "Safari")
                            objInI.SetIniSectionKey(CType(li.Tag, String), "backup", "Safari", sPConfig)
                        End If
                End Select

                ' Checked after each category, so an abort takes effect before the next category
                ' starts. Exit Try skips the line that sets bsuc.
                If mblnCancel Or mblnSkip Then Exit Try
            Next

            ' Custom entries are copied as a folder or a file depending on what the phone reports.
            For Each li As ListViewItem In lvwCustom.Items
                s = li.Text
                ' A trailing "/" is stripped so the last segment is the name, e.g.
                ' "/var/mobile/Books/" gives dir "Books", saved as path & "Books".
                If s.EndsWith("/") Then s = Strings.Left(s, s.Length - 1)
                Dim dir As String = Mid(s, InStrRev(s, "/") + 1)
                If MyiPhone.Exists(s) Then
                    If MyiPhone.IsDirectory(s) Then
                        DownFolderFromPhone(MyiPhone, s, path & dir)
                    Else
                        MyiPhone.DownFromPhone(s, path & dir)
                    End If
                End If

                ' This entry is written whether or not s existed on the phone.
                objInI.SetIniSectionKey("Custom", dir, s, sPConfig)
                If mblnCancel = True Or mblnSkip = True Then Exit Try
            Next

            ' Reached only when neither an exception nor an abort occurred.
            bsuc = True

        Catch ex As Exception
            bsuc = False
            MessageBox.Show( _
                iResource.GetString("Backup.Message.BackupFailure") & vbCrLf & vbCrLf _
                 & ex.Message, _
                iResource.GetString("Message.Title.Info"), _
                MessageBoxButtons.OK, MessageBoxIcon.Information _
                 )
        End Try

        ' Runs in every outcome, so the form is never left locked after a backup attempt.
        ControlsEnabled(True)
        pnlProgress.Visible = False

        ' On abort the entire backup folder, Config.ini included, is removed, and both flags are
        ' reset so the next backup starts clean. A failed delete is only reported.
        If mblnCancel Or mblnSkip Then
            Try
                Directory.Delete(path, True)
            Catch ex As Exception
                MessageBox.Show( _
                iResource.GetString("Backup.Message.RemoveFileError") & vbCrLf & vbCrLf _
                 & ex.Message, _
                iResource.GetString("Message.Title.Info"), _
                MessageBoxButtons.OK, MessageBoxIcon.Information _
                 )
            End Try
            mblnCancel = False
            mblnSkip = False
        Else
            If bsuc Then
                MessageBox.Show( _
                iResource.GetString("Backup.Message.BackupSuccess"), _
                iResource.GetString("Message.Title.Info"), _
                MessageBoxButtons.OK, MessageBoxIcon.Information _
                )
            End If
        End If
    End Sub

    ''' <summary>
    ''' The select-all, select-none and invert buttons affect only the predefined categories; custom
    ''' paths are always included.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim li As ListViewItem
        For Each li In lvwDefault.Items
            li.Checked = True
        Next
    End Sub

    Private Sub btnSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNone.Click
        Dim li As ListViewItem
        For Each li In lvwDefault.Items
            li.Checked = False
        Next
    End Sub

    Private Sub btnReSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReSelect.Click
        Dim li As ListViewItem
        For Each li In lvwDefault.Items
            li.Checked = Not li.Checked
        Next
    End Sub

    ''' <summary>
    ''' Only raises the flag; the backup stops at the next check in the loops or at the next
    ''' transfer callback. The question defaults to No.
    ''' </summary>
    Private Sub btnCancelCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelCommand.Click
        If MessageBox.Show( _
            iResource.GetString("Backup.Message.IsAbortBackup"), _
            iResource.GetString("Message.Title.Info"), _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2 _
            ) = Windows.Forms.DialogResult.Yes Then
            mblnCancel = True
        End If
    End Sub

    ''' <summary>
    ''' Updates the single-file progress bar and label for each transfer callback, and hands the
    ''' cancel state back to the transfer through blnCancel.
    ''' </summary>
    Private Sub MyiPhone_DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean) Handles MyiPhone.DataTransEvent
        Dim s As String = Mid(filename, InStrRev(filename, "/") + 1)

        ' A changed size marks a new file, so the bar is rescaled and restarted from zero.
        If pgbSingle.Maximum <> filesize Then
            pgbSingle.Maximum = filesize
            pgbSingle.Value = 0
        End If
        ' Clamps to the file size, e.g. filesize 1000 and transsize 1200 show 1000.
        pgbSingle.Value = IIf(transsize > filesize, filesize, transsize)

        ' The "%" in the format multiplies by 100, e.g. 500/1000 shows "50 % ". Speed is divided
        ' by 1024, e.g. 2048 shows "2.00 KB/s".
        lblSingleProgress.Text = iResource.GetString("Backup.SingleProgress.Backuping") & _
            s & " -> " _
            & Format(pgbSingle.Value / pgbSingle.Maximum, "0 % ") & _
            "(" & Format(speed / 1024, "0.00 KB/s") & ")"

        blnCancel = (mblnCancel Or mblnSkip)

        ' DoEvents runs only when the bar value is a multiple of 24. These are the points where an
        ' abort click or repaint gets processed during a transfer.
        If (pgbSingle.Value Mod 24) = 0 Then
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Refuses any close request while Backup2Path is running, as marked by mblnAllowClose.
    ''' </summary>
    Private Sub BackupForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mblnAllowClose = False Then
            e.Cancel = True
        End If
    End Sub

End Class

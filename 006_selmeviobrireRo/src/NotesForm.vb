' Lets the user browse, edit, add, rename, delete and export the phone's notes through a local
' copy of its SQLite notes database. CreateConnection downloads that file into the temp folder,
' keeps a backup copy and opens it, and LoadList fills the list from the Note table. Selecting a
' note loads its HTML body from note_bodies as plain text. Edits are written back as HTML inside
' transactions on the single shared connection. Nothing reaches the phone until btn_update_Click
' closes the connection, copies the file back and reopens it. The flags mblnHasChanged and
' mblnHasAddOrDel track unsaved editor text and unpushed database changes, and the closing prompt
' relies on them.
Imports selmevio.brataNo

Public Class NotesForm
    Inherits selmevio.brataNo.GuiBaseForm
    ''' <summary>
    ''' Set by any TextChanged on the title or body box, so code that fills those boxes must reset
    ''' it afterwards or the note will look edited.
    ''' </summary>
    Private mblnHasChanged As Boolean = False
    ''' <summary>
    ''' True once the local database differs from the phone's copy. Only a successful push to the
    ''' phone clears it.
    ''' </summary>
    Private mblnHasAddOrDel As Boolean = False
    ''' <summary>
    ''' Set only while FormClosing runs the save, so btn_savemodify_Click skips its result message
    ''' box.
    ''' </summary>
    Private mblnOnClosing As Boolean = False
    ''' <summary>
    ''' Index of the list item whose body is loaded in the editor, or -1 when none is. Saving
    ''' targets this item, not the current selection, because the selection may already have moved
    ''' when a save is triggered.
    ''' </summary>
    Private mintListViewIndex As Integer = -1
    Private mstrNotesTempDB As String = PublicModule.gstrTempFolder & "notes.db"
    Private mstrNotesBackup As String = PublicModule.gstrBackupFolder & "notes.db"
    ''' <summary>
    ''' The one connection used by every query. It stays open from CreateConnection until the form
    ''' closes, except during the copy to the phone.
    ''' </summary>
    Private mcnnSQLite As Finisar.SQLite.SQLiteConnection = Nothing
    Private mobjWebBrowser As New WebBrowser
    Private MyiPhone As selmevio.iPhone.iPhoneInterface
    Private iResource As selmevio.brataNo.Resource

    Public Sub New(ByVal MyiPhone As selmevio.iPhone.iPhoneInterface, ByVal iResource As selmevio.brataNo.Resource)
        ' 此调用是 Windows 窗体设计器所必需的。  
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        CheckFolder()
    End Sub


#Region "GuiBaseForm override functions"
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles between maximized and normal. The button images are swapped so the button always
    ''' shows the state a click will switch to.
    ''' </summary>
    Private Sub btn_maximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_maximize.Click
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            With Me.btn_maximize
                .MouseLeaveImage = My.Resources.Resources.normal
                .MouseDownImage = My.Resources.Resources.normal_d
                .MouseHoverImage = My.Resources.Resources.normal_h
            End With
        Else
            Me.WindowState = FormWindowState.Normal
            With Me.btn_maximize
                .MouseLeaveImage = My.Resources.Resources.maximize
                .MouseDownImage = My.Resources.Resources.maximize_d
                .MouseHoverImage = My.Resources.Resources.maximize_h
            End With
        End If
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Applies localized captions to the toolbar buttons after the base form sets up its own
    ''' interface.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        Me.btn_export.LabelText = iResource.GetString("Common.Button.Export")
        Me.btn_delete.LabelText = iResource.GetString("Common.Button.Delete")
        Me.btn_update.LabelText = iResource.GetString("Common.Button.Update")
        Me.btn_add.LabelText = iResource.GetString("Notes.AddNode.Text")
        Me.btn_ren.LabelText = iResource.GetString("Notes.RenameTitle")
        Me.btn_savemodify.LabelText = iResource.GetString("Common.Button.SaveModify")
    End Sub
#End Region

    ''' <summary>
    ''' The wait form stays up while the database is downloaded and loaded. If that fails, the form
    ''' hides and closes itself instead of showing an empty list.
    ''' </summary>
    Protected Overrides Sub InitControls()
        Dim objWaitForm As New selmevio.brataNo.WaitForm

        objWaitForm.ShowAndSetText(iResource.GetString("Wait.Connect"))

        With Me.lvwList
            .Columns.Clear()
            .View = View.Details
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = True
            .SmallImageList = Me.ImageList1
            .HeaderStyle = ColumnHeaderStyle.Clickable
            ' A single title column sized to the list's current client width.
            .Columns.Add(iResource.GetString("Notes.List.Title"), .ClientRectangle.Width)
        End With

        Me.txt_Title.Text = ""
        Me.lbl_NoteTime.Text = ""
        Me.Text = iResource.GetString("Notes.Text")
        Me.btn_update.Text = iResource.GetString("Common.Button.Update")
        mobjWebBrowser.DocumentText = ""
        If CreateConnection() = False Then
            Me.Hide()
            Me.Close()
        End If

        objWaitForm.Close()
    End Sub

    '设置控件是否可用
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        Me.txtNotes.Enabled = Enabled
        Me.lvwList.Enabled = Enabled
        Me.btn_update.Enabled = Enabled
        Me.btn_add.Enabled = Enabled
        Me.btn_ren.Enabled = Enabled
        Me.btn_delete.Enabled = Enabled
        Me.btn_export.Enabled = Enabled
    End Sub

    '创建和打开数据库
    Private Function CreateConnection() As Boolean

        If MyiPhone.IsConnected Then
            Dim strSQLiteConn As String
            '下载数据库到本地
            If MyiPhone.DownFromPhone(MyiPhone.CommonFile.Notes_DB, mstrNotesTempDB) Then
                '备份数据库文件
                Try
                    ' Overwrites any earlier backup. A failed copy is ignored, so loading
                    ' continues without a backup.
                    My.Computer.FileSystem.CopyFile(mstrNotesTempDB, mstrNotesBackup, True)
                Catch ex As Exception

                End Try

                strSQLiteConn = "Data Source=" & mstrNotesTempDB & ";Version=3"
                mcnnSQLite = SQLiteClass.GetSQLiteConnection(strSQLiteConn)

                '加载列表
                Return LoadList()
            End If
        End If
        Return False
    End Function

    '加载列表
    Private Function LoadList() As Boolean
        Dim objDataTable As DataTable
        Dim strSQL As String
        Dim strError As String

        If mcnnSQLite IsNot Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            lvwList.Items.Clear()
            txt_Title.Text = ""
            lbl_NoteTime.Text = ""
            txtNotes.Text = ""
            txt_Title.ReadOnly = True
            txtNotes.ReadOnly = True
            ' Clearing the boxes above raised TextChanged, so the dirty flag is reset after them.
            mblnHasChanged = False

            strError = ""
            strSQL = "SELECT ROWID, title, summary FROM Note ORDER BY creation_date DESC"

            objDataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strError)
            If objDataTable IsNot Nothing Then
                Dim objRow As DataRow
                Dim objListItem As ListViewItem
                For Each objRow In objDataTable.Rows
                    objListItem = lvwList.Items.Add(CStr(objRow.Item("title")), 0)
                    objListItem.Tag = objRow.Item("ROWID")
                Next
            End If

            If lvwList.Items.Count > 0 Then
                ' Selecting the first item raises SelectedIndexChanged, which loads that note into
                ' the editor.
                lvwList.Items(0).Selected = True
            End If
            Return True
        End If

        Return False
    End Function

    '整理备忘
    Private Function FormatNotes(ByVal notes As String) As String
        ' The stored body is HTML; writing it into the browser document lets the browser turn it
        ' into plain text. A browser without a document (Mono's) leaves the text empty.
        If mobjWebBrowser.Document IsNot Nothing Then
            ' OpenNew(False) starts a fresh document each time, so an earlier note's HTML does not
            ' stay in front of the new one.
            mobjWebBrowser.Document.OpenNew(False)
            mobjWebBrowser.Document.Write(notes)
        End If
        If mobjWebBrowser.Document IsNot Nothing AndAlso mobjWebBrowser.Document.Body IsNot Nothing AndAlso mobjWebBrowser.Document.Body.OuterText IsNot Nothing Then
            ' Each doubled CRLF pair collapses once. "a" CRLF CRLF "b" becomes "a" CRLF "b", and
            ' three consecutive line breaks become two, because Replace does not rescan its own
            ' output.
            notes = mobjWebBrowser.Document.Body.OuterText.Replace(vbCrLf & vbCrLf, vbCrLf)
        Else
            notes = ""
        End If

        Return notes
    End Function

    '转换为数据库里用Html表示的字符串备忘内容
    Private Function Text2Html(ByVal text As String) As String
        Dim str As String = ""

        str = "<div>" & text.Replace(vbCrLf, "<br></div><div>") & "</div>"
        ' A blank line produces "<div><br></div>". Here that becomes a div holding a br with the
        ' webkit-block-placeholder class, so the body keeps the placeholder markup for empty
        ' lines.
        str = str.Replace("<div><br></div>", "<div><br class=""webkit-block-placeholder""></div>")
        Return str
    End Function

#Region "备忘列表事件"
    '重命名备忘标题
    Private Sub lvwList_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvwList.AfterLabelEdit
        ' A Nothing label means the edit was cancelled or left unchanged, so there is nothing to
        ' write.
        If e.Label Is Nothing Then
            Exit Sub
        End If

        If mcnnSQLite IsNot Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            Dim strError As String = ""
            Dim strSQL As String = "update note set title='" & SQLiteClass.ReplaceSQL(e.Label) & "' where ROWID=" & Me.lvwList.SelectedItems(0).Tag
            Dim objTrans As Finisar.SQLite.SQLiteTransaction
            objTrans = mcnnSQLite.BeginTransaction
            If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, objTrans, strError) > 0 Then
                ' The rename is committed only to the local file, so the database is now ahead of
                ' the phone.
                mblnHasAddOrDel = True
                objTrans.Commit()
                ' If the renamed note is the one in the editor, the title box is updated too. The
                ' dirty flag is saved and restored around it, so the programmatic TextChanged does
                ' not mark an already committed rename as unsaved.
                If e.Item = mintListViewIndex Then
                    Dim blnHasChanged As Boolean = mblnHasChanged
                    txt_Title.Text = e.Label
                    mblnHasChanged = blnHasChanged
                End If
            Else
                objTrans.Rollback()

            End If
        Else
            ' Without an open connection the rename cannot be stored, so the list reverts the
            ' label.
            e.CancelEdit = True
        End If
    End Sub

    '备忘列表 SelectedIndexChanged 事件
    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwList.SelectedIndexChanged
        ' Changing selection can raise this event more than once (deselect, then select), so the
        ' prompt appears on the first event. The save writes the note at mintListViewIndex, the
        ' one that was loaded, before that index is reset below.
        If mblnHasChanged = True Then
            If MessageBox.Show(iResource.GetString("Message.IsSaveToPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                btn_savemodify_Click(btn_savemodify, New System.EventArgs)
            End If

        End If
        mblnHasChanged = False
        mintListViewIndex = -1

        If Me.lvwList.SelectedItems.Count > 0 Then
            Dim objListItem As ListViewItem
            Dim objDataTable As DataTable
            Dim strSQL As String
            Dim strError As String = ""

            objListItem = lvwList.SelectedItems(0)

            ' Starts from note_bodies, so a note without a body row returns no rows. The editor
            ' then stays cleared and mintListViewIndex stays -1.
            strSQL = "select Note.creation_date, note.title, note_bodies.data from note_bodies left join note on note_bodies.note_id=note.ROWID where note_id=" & objListItem.Tag
            objDataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strError)

            If objDataTable IsNot Nothing AndAlso objDataTable.Rows.Count > 0 Then
                mintListViewIndex = objListItem.Index

                ' creation_date holds seconds after 2001-01-01 08:00. For example, 3600 displays
                ' as 2001/01/01, its weekday name, then 09:00.
                lbl_NoteTime.Text = DateAdd(DateInterval.Second, CDbl(objDataTable.Rows(0).Item("creation_date")), CDate("2001-01-01 08:00")).ToString("yyyy/MM/dd dddd HH:mm")

                txt_Title.Text = CStr(objDataTable.Rows(0).Item("title"))

                txtNotes.Text = FormatNotes(objDataTable.Rows(0).Item("data").ToString)
                txt_Title.ReadOnly = False
                txtNotes.ReadOnly = False
                ' Filling the title and body above raised TextChanged, so the flag is reset after
                ' them.
                mblnHasChanged = False
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' One handler for both boxes. Any change to the title or body marks the loaded note as
    ''' unsaved.
    ''' </summary>
    Private Sub txtNotes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged, txt_Title.TextChanged
        mblnHasChanged = True
    End Sub

#Region "button click 事件"
    '删除备忘
    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        If Me.lvwList.SelectedItems.Count > 0 Then

            If MessageBox.Show(iResource.GetString("Notes.Message.IsDeleteSelectedNote"), iResource.GetString("Message.Title.Info"), _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                Dim objItem As ListViewItem
                Dim strIDs As String = ""
                For Each objItem In lvwList.SelectedItems
                    ' Builds a comma list of ROWIDs from the selected items' Tags. Tags 3 and 7
                    ' give "3,7," here and "3," CRLF... trimmed to "3,7" below.
                    strIDs &= objItem.Tag & ","
                Next
                If strIDs.EndsWith(",") = True Then
                    strIDs = Strings.Left(strIDs, strIDs.Length - 1)
                End If

                Dim strError As String
                Dim strSQL As String

                strSQL = "delete from Note where ROWID in (" & strIDs & ")"
                Dim objTrans As Finisar.SQLite.SQLiteTransaction
                objTrans = mcnnSQLite.BeginTransaction
                If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, objTrans, strError) > 0 Then
                    mblnHasAddOrDel = True
                    ' The list is reloaded from the same connection before the commit, so it
                    ' already reflects the deletion.
                    LoadList()
                    objTrans.Commit()
                Else
                    objTrans.Rollback()
                End If
            End If
        End If
    End Sub

    '更改后保存
    Private Sub btn_savemodify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_savemodify.Click
        Dim objItem As ListViewItem = Nothing

        ' The bounds check covers the case where the stored index is -1 or the list has shrunk
        ' since the note was loaded.
        If mintListViewIndex > -1 AndAlso lvwList.Items.Count > mintListViewIndex Then
            objItem = lvwList.Items.Item(mintListViewIndex)
        End If

        If objItem IsNot Nothing Then
            Dim strError As String
            Dim strSQL As String

            strError = ""
            strSQL = "update note_bodies set data='" & SQLiteClass.ReplaceSQL(Text2Html(txtNotes.Text)) & "' where note_id=" & objItem.Tag


            Dim objTrans As Finisar.SQLite.SQLiteTransaction = mcnnSQLite.BeginTransaction
            If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, objTrans, strError) > 0 Then
                strSQL = "update note set title='" & SQLiteClass.ReplaceSQL(txt_Title.Text) & "' where ROWID=" & objItem.Tag
                If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, objTrans, strError) > 0 Then

                    strError = String.Format(iResource.GetString("Notes.BackupSaveSuccess.Info"), vbCrLf & vbCrLf)

                    mblnHasChanged = False
                    mblnHasAddOrDel = True
                    ' The list caption is updated in place, so the list need not be reloaded.
                    objItem.Text = txt_Title.Text
                    objTrans.Commit()
                Else
                    objTrans.Rollback()
                End If
            Else
                objTrans.Rollback()
                strError = String.Format(iResource.GetString("Notes.BackupSaveFailure.Info"), vbCrLf & vbCrLf & strError)
            End If

            ' The message shows success or failure text. While closing, it is suppressed so the
            ' push to the phone can follow without an extra dialog.
            If mblnOnClosing = False Then
                MessageBox.Show(strError, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub

    '导出备忘到文件
    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.Click
        If Me.lvwList.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        If Me.lvwList.SelectedItems.Count > 1 Then
            Dim brotherDialog As New FolderBrowserDialog
            With brotherDialog
                .Description = iResource.GetString("Files.ChooseFileSavePath")
                If .ShowDialog() = DialogResult.OK Then
                    Me.ControlsEnabled(False)
                    Dim objWaitForm As New selmevio.brataNo.WaitForm
                    objWaitForm.ShowAndSetText(iResource.GetString("Wait.Connect"))
                    Dim objItem As ListViewItem
                    Dim strFileName As String
                    Dim intIndex As Integer = 0
                    For Each objItem In Me.lvwList.SelectedItems
                        strFileName = .SelectedPath
                        ' Names each file Notes_, then today's date as yyyyMMdd, then _ and the
                        ' ROWID, with .txt. For ROWID 12 that is Notes_ plus the date plus _12.txt
                        ' in the chosen folder. An existing file with that name is overwritten.
                        strFileName &= IIf(strFileName.EndsWith("\") = True, "", "\") & "Notes_" & Now.ToString("yyyyMMdd") & "_" & objItem.Tag & ".txt"
                        intIndex = intIndex + 1
                        objWaitForm.SetStatusText(intIndex & " / " & Me.lvwList.SelectedItems.Count)
                        Using sw As New IO.StreamWriter(strFileName, False, System.Text.Encoding.UTF8)
                            Dim strSQL As String
                            Dim strError As String = ""
                            Dim objDataTable As DataTable
                            strError = ""
                            strSQL = "select data from note_bodies where note_id=" & objItem.Tag
                            objDataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strError)
                            If objDataTable IsNot Nothing AndAlso objDataTable.Rows.Count > 0 Then
                                sw.Write(FormatNotes(objDataTable.Rows(0).Item("data").ToString))
                            End If
                        End Using
                    Next
                    objWaitForm.Close()
                End If
            End With
        Else
            Dim objItem As ListViewItem = Me.lvwList.SelectedItems(0)
            Dim colsaveFileDialog As New SaveFileDialog
            With colsaveFileDialog
                .Filter = iResource.GetString("Files.AllFile") & "(*.*)|*.*"
                .FileName = "Notes_" & Now.ToString("yyyyMMdd") & "_" & objItem.Tag & ".txt"
                If .ShowDialog() = DialogResult.OK Then
                    Me.ControlsEnabled(False)
                    Using sw As New IO.StreamWriter(.FileName, False, System.Text.Encoding.UTF8)
                        sw.Write(Me.txtNotes.Text)
                    End Using
                End If
            End With
        End If

        ' Re-enables the controls on every path, including a cancelled dialog.
        Me.ControlsEnabled(True)
    End Sub

    '重命名备忘标题
    Private Sub btn_ren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ren.Click
        If Me.lvwList.SelectedItems.Count > 0 Then
            ' Starts in-place editing of the first selected title. The new text is stored by
            ' lvwList_AfterLabelEdit.
            Me.lvwList.SelectedItems.Item(0).BeginEdit()
        End If
    End Sub

    '更新到手机
    Private Sub btn_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update.Click
        ' Pushes the local database back to the phone, and only after the user confirms.
        If My.Computer.FileSystem.FileExists(mstrNotesTempDB) AndAlso MessageBox.Show(iResource.GetString("Notes.Message.SureSaveNotesToPhone"), _
                        iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim objWaitForm As New selmevio.brataNo.WaitForm
            objWaitForm.ShowAndSetText(iResource.GetString("Wait.Connect"))
            ' The connection is closed during the copy and reopened afterwards, so the same
            ' connection object stays usable for later queries.
            mcnnSQLite.Close()
            Dim blnResult As Boolean = Me.MyiPhone.CopyToPhone(mstrNotesTempDB, Me.MyiPhone.CommonFile.Notes_DB)
            mcnnSQLite.Open()
            objWaitForm.Close()
            If blnResult = True Then
                ' After a successful copy, the phone is restarted. Both flags are cleared, because
                ' the phone now matches the local file and closing will not prompt again.
                Me.MyiPhone.Restart()
                mblnHasAddOrDel = False
                mblnHasChanged = False
                MessageBox.Show(iResource.GetString("Notes.Message.SaveToPhone.Success"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(iResource.GetString("Notes.Message.SaveToPhone.Failure"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    '添加新的备忘
    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim AddNoteFormInstance As New AddNoteForm(iResource)
        If AddNoteFormInstance.ShowDialog = DialogResult.OK Then
            Dim strTitle As String = AddNoteFormInstance.Title
            Dim strMemo As String = AddNoteFormInstance.Memo
            Dim strError As String
            Dim strSQL As String
            Dim objTrans As Finisar.SQLite.SQLiteTransaction
            objTrans = mcnnSQLite.BeginTransaction()
            ' creation_date uses the same base as the display: a note created at 2001-01-01 09:00
            ' stores 3600.
            strSQL = "insert into [Note](creation_date,title) values(" & DateDiff(DateInterval.Second, CDate("2001-01-01 08:00"), Now) & ",'" & _
                    SQLiteClass.ReplaceSQL(strTitle) & "')"
            strError = ""
            If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, objTrans, strError) > 0 Then
                Dim intID As Integer = 0
                Dim objDataTable As DataTable
                strSQL = "select max(ROWID) from note"
                strError = ""
                objDataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strError)
                If objDataTable IsNot Nothing AndAlso objDataTable.Rows.Count > 0 Then
                    ' Stays 0 if the query returns no row, in which case the body row is inserted
                    ' with note id 0.
                    intID = objDataTable.Rows(0).Item(0)
                End If

                strSQL = "insert into note_bodies values(" & intID & ",'" & SQLiteClass.ReplaceSQL(Text2Html(strMemo)) & "')"
                strError = ""
                If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, objTrans, strError) > 0 Then
                    objTrans.Commit()
                    mblnHasAddOrDel = True
                    ' The reload puts the new note at the top, because the list is sorted by
                    ' creation date, newest first.
                    LoadList()
                Else
                    objTrans.Rollback()
                End If
            Else
                objTrans.Rollback()
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' With pending changes, Yes saves the loaded note and then pushes the file to the phone. No
    ''' closes without saving. Cancel keeps the form open and leaves the connection untouched.
    ''' </summary>
    Private Sub NotesForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '如果有修改,备忘或有修改的东西,假如可以的话保存到手机
        If mblnHasChanged = True OrElse mblnHasAddOrDel = True Then
            Select Case MessageBox.Show(iResource.GetString("Message.IsSaveToPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
                Case System.Windows.Forms.DialogResult.Yes
                    mblnOnClosing = True
                    btn_savemodify_Click(btn_savemodify, New System.EventArgs)
                    btn_update_Click(btn_update, New System.EventArgs)
                    mblnOnClosing = False
                Case System.Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' The connection is closed and disposed only when the form really closes.
        If mcnnSQLite IsNot Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            mcnnSQLite.Close()
            mcnnSQLite.Dispose()
        End If
    End Sub

End Class

' Shows an iPhone's text messages grouped by contact and lets the user delete, forward, send,
' export or write them back to the phone. CreateConnection copies the phone's SMS and address book
' databases into the temp folder and opens them with SQLite. LoadList then fills the list with one
' row per distinct number, and GetCallMan turns each number into a contact name. Selecting a row
' renders that thread as HTML in wbSMS, whose link ids route clicks back to HtmlBtn_Click. Deletes
' only change the local copy and set mblnHasChanged; btn_update_Click copies that file back to the
' phone, and closing, refreshing or sending first asks whether to do so.
Imports selmevio.iPhone
Imports Finisar.SQLite
Imports selmevio.brataNo

Public Class SMSForm

    ''' <summary>
    ''' Set by any successful delete and cleared by a successful upload or when the user declines to
    ''' save; it decides whether closing, refresh and send ask about saving first.
    ''' </summary>
    Private mblnHasChanged As Boolean = False
    Private mstrSmsTempDB As String = gstrTempFolder & "sms.db"
    ''' <summary>
    ''' A second copy of each freshly downloaded SMS database, overwritten on every connect.
    ''' </summary>
    Private mstrSmsBackup As String = gstrBackupFolder & "sms.db"
    Private mstrAddressTempDB As String = gstrTempFolder & "AddressBook.sqlitedb"
    Private mcnnSQLite As SQLiteConnection = Nothing
    Private mcnnAddress As SQLiteConnection = Nothing
    ''' <summary>
    ''' The conversation currently rendered in wbSMS, so a per-message delete can redraw the same
    ''' thread.
    ''' </summary>
    Private mobjShownItem As ListViewItem = Nothing

    '传入的iPhone
    Private MyiPhone As iPhoneInterface
    Private iResource As Resource


    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As selmevio.brataNo.Resource)
        InitializeComponent()

        '传入的iPhone
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        CheckFolder()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Swaps the button's three images so it shows the restore icons while maximized and the
    ''' maximize icons otherwise.
    ''' </summary>
    Private Sub btn_maximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_maximize.Click
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            With Me.btn_maximize
                .MouseLeaveImage = My.Resources.normal
                .MouseDownImage = My.Resources.normal_d
                .MouseHoverImage = My.Resources.normal_h
            End With
        Else
            Me.WindowState = FormWindowState.Normal
            With Me.btn_maximize
                .MouseLeaveImage = My.Resources.maximize
                .MouseDownImage = My.Resources.maximize_d
                .MouseHoverImage = My.Resources.maximize_h
            End With
        End If
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Sets the button captions from the resource strings after the base class runs its own setup.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        btn_export.LabelText = iResource.GetString("Common.Button.Export")
        btn_delete.LabelText = iResource.GetString("Common.Button.Delete")
        btn_update.LabelText = iResource.GetString("Common.Button.Update")
        btnSendSMS.LabelText = iResource.GetString("SMS.Button.SendSMS")
        btn_Refresh.LabelText = iResource.GetString("SMS.Button.ReflashSMS")
    End Sub


    ''' <summary>
    ''' Builds a one-column list sized to the control's width minus 20 pixels, then connects and
    ''' loads it while a wait form is shown.
    ''' </summary>
    Protected Overrides Sub InitControls()
        Dim WaitForm As New selmevio.brataNo.WaitForm
        WaitForm.ShowAndSetText(iResource.GetString("Wait.Connect"))

        With lvwList
            .Columns.Clear()
            .View = View.Details
            .GridLines = True

            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .SmallImageList = ImageList1
            .HeaderStyle = ColumnHeaderStyle.Clickable
            .Columns.Add(iResource.GetString("SMS.Columns.1"), .ClientRectangle.Width - 20)
        End With

        Me.Text = iResource.GetString("SMS.Text")
        btn_update.Text = iResource.GetString("Common.Button.Update")
        btn_delete.Text = iResource.GetString("Common.Button.Delete")
        btn_export.Text = iResource.GetString("Common.Button.Export")

        ' On versions above 113 the whole-conversation delete button is disabled; per-message
        ' delete links are decided separately in GetSMSByItem.
        If MyiPhone.VersionNumber > 113 Then
            btn_delete.Enabled = False
        End If
        ' If the phone can't be reached or the list can't load, the form closes itself before it
        ' is ever used.
        If Not CreateConnection() Then
            Me.Hide()
            Me.Close()
        End If

        WaitForm.Close()
    End Sub

    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        btn_close.Enabled = Enabled
        btn_minimize.Enabled = Enabled
        btn_update.Enabled = Enabled
        btn_delete.Enabled = Enabled
        btn_export.Enabled = Enabled
        lvwList.Enabled = Enabled
    End Sub


    ''' <summary>
    ''' Returns False without touching the connections unless the phone is connected and the SMS
    ''' database downloads; otherwise the result is whatever LoadList returns.
    ''' </summary>
    Private Function CreateConnection() As Boolean
        If MyiPhone.IsConnected AndAlso MyiPhone.DownFromPhone(MyiPhone.CommonFile.SMS_DB, mstrSmsTempDB) Then
            ' A failed backup copy is ignored, so it never stops the messages from loading.
            Try
                My.Computer.FileSystem.CopyFile(mstrSmsTempDB, mstrSmsBackup, True)
            Catch ex As Exception

            End Try

            Dim ConnectionString As String = "Data Source=" & mstrSmsTempDB & ";Version=3"
            mcnnSQLite = SQLiteClass.GetSQLiteConnection(ConnectionString)


            ' If the address book can't be downloaded, an older temp copy is opened instead; only
            ' if that also throws is the user warned, and names then fall back to raw numbers.
            If MyiPhone.DownFromPhone(MyiPhone.CommonFile.AddressBook_DB, mstrAddressTempDB) Then
                ConnectionString = "Data Source=" & mstrAddressTempDB & ";Version=3"
                mcnnAddress = SQLiteClass.GetSQLiteConnection(ConnectionString)
            Else
                Try
                    ConnectionString = "Data Source=" & mstrAddressTempDB & ";Version=3"
                    mcnnAddress = SQLiteClass.GetSQLiteConnection(ConnectionString)
                Catch ex As Exception
                    MessageBox.Show(iResource.GetString("AddrBookManage.Error.CannotGetPerson"), iResource.GetString("Callendar.Message.Error"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            If Not mcnnAddress Is Nothing AndAlso mcnnAddress.State = ConnectionState.Closed Then
                mcnnAddress.Open()
            End If

            Return LoadList()
        End If

        Return False
    End Function

    ''' <summary>
    ''' LoadList only works when the SMS connection is already open; otherwise it returns False and
    ''' leaves the list as it was.
    ''' </summary>
    Private Function LoadList() As Boolean
        If Not mcnnSQLite Is Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            With lvwList
                .Items.Clear()
            End With
            wbSMS.DocumentText = ""
            ' Without a browser engine (Mono) the WebBrowser has no Document; the list still loads.
            If wbSMS.Document IsNot Nothing Then wbSMS.Document.OpenNew(True)

            Dim strErrString As String = ""
            ' Newest messages come first, so each number's first occurrence sets its place in the
            ' list and the most recent conversation sits on top.
            Dim strSQL As String = "SELECT address FROM [message] order by date desc"

            Dim dltData As DataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strErrString)
            If Not dltData Is Nothing Then
                ' The keyed Collection removes duplicates: numbers that format the same share one
                ' list row, keyed and tagged by the formatted digits.
                Dim colTemp As New Collection
                For Each dr As DataRow In dltData.Rows
                    Dim strAddressTemp As String = FormatTelString(dr.Item("address") & "")

                    If Not colTemp.Contains(strAddressTemp) Then
                        colTemp.Add(strAddressTemp, strAddressTemp)
                    End If
                Next

                For Each strAddressTemp As String In colTemp
                    ' The visible text is the contact name if one matches, while Tag keeps the
                    ' digits that later queries match against.
                    Dim lstItem As ListViewItem = lvwList.Items.Add(GetCallMan(strAddressTemp), 0)
                    lstItem.Tag = strAddressTemp
                Next
            End If

            ' Selecting the first row fires SelectedIndexChanged, which renders that conversation
            ' right away.
            If lvwList.Items.Count > 0 Then
                lvwList.Items(0).Selected = True
            End If
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Removes the +86 and +85 prefixes, then keeps only the digits 0 to 9; for example "+86 (10)
    ''' 555-0100" becomes " (10) 555-0100" and then "105550100".
    ''' </summary>
    Private Function FormatTelString(ByVal tel As String) As String
        tel = tel.Replace("+86", "")
        tel = tel.Replace("+85", "")

        Dim char1 As Char
        Dim result As String = ""

        For i As Integer = 1 To tel.Length
            char1 = Mid(tel, i, 1)

            If char1 >= "0" AndAlso char1 <= "9" Then
                result &= char1
            End If
        Next i

        Return result
    End Function

    ''' <summary>
    ''' Finds a contact whose stored value ends with the given digits and returns last name then
    ''' first name joined with no space, using only the first match; with no match or no open
    ''' address book it returns the number unchanged.
    ''' </summary>
    Private Function GetCallMan(ByVal tel As String) As String
        Dim result As String = tel
        If Not mcnnAddress Is Nothing AndAlso mcnnAddress.State = ConnectionState.Open Then
            Dim strErrString As String = ""
            Dim strSQL As String = ""

            strSQL = "SELECT first,last from abperson left join abmultivalue on abperson.rowid=abmultivalue.record_id where abmultivalue.value like '%" & tel & "'"

            Dim dltData As DataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnAddress, strErrString)
            If Not dltData Is Nothing AndAlso dltData.Rows.Count > 0 Then
                result = dltData.Rows(0).Item("last").ToString & dltData.Rows(0).Item("first").ToString
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Renders every message whose address ends with the item's digits, newest ROWID first, and
    ''' records the item as the one shown.
    ''' </summary>
    Private Sub GetSMSByItem(ByVal objItem As ListViewItem, Optional ByVal blnOpenNew As Boolean = False)
        mobjShownItem = objItem
        Dim strErrString As String = ""
        Dim strSQL As String = "select * from [message] where address like '%" & objItem.Tag & "' order by ROWID desc"

        Dim dltData As DataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strErrString)

        '输出记录
        Dim sbHTML As New System.Text.StringBuilder("")
        sbHTML.AppendLine("<meta http-equiv='Content-Type' content='text/html;charset=utf-8'>")
        sbHTML.AppendLine("<title></title>")
        sbHTML.AppendLine("<style type='text/css'>")
        sbHTML.AppendLine("body {")
        sbHTML.AppendLine("        font-family:Arial,SimSun")
        sbHTML.AppendLine("    }")
        sbHTML.AppendLine("table {")
        sbHTML.AppendLine("        font-size:12px;")
        sbHTML.AppendLine("        border-collapse:collapse;")
        sbHTML.AppendLine("        border-color:#000000;")
        sbHTML.AppendLine("    }")
        sbHTML.AppendLine(".title1 {")
        sbHTML.AppendLine("        color:green;")
        sbHTML.AppendLine("    }")
        sbHTML.AppendLine(".title2 {")
        sbHTML.AppendLine("        color:blue;")
        sbHTML.AppendLine("    }")
        sbHTML.AppendLine(".text1 {")
        sbHTML.AppendLine("        color:blue;")
        sbHTML.AppendLine("    }")
        sbHTML.AppendLine(".text2 {")
        sbHTML.AppendLine("        color:black;")
        sbHTML.AppendLine("    }")
        ' The script cancels the listed key presses inside the page so they don't reach the
        ' browser control.
        sbHTML.AppendLine("</style><script type='text/javascript'>function document.onkeydown()  { if ((event.keyCode==8) ||  (event.keyCode==116)|| (event.ctrlKey && event.keyCode==82)){  event.keyCode=0;  event.returnValue=false; }}</script>")
        sbHTML.AppendLine("<body>")

        If Not dltData Is Nothing AndAlso dltData.Rows.Count > 0 Then
            '输出标题
            sbHTML.AppendLine("<div align=center style='font-size:12px;font-weight:bold;'>" & FormatTelString(dltData.Rows(0).Item("address") & "") & "<hr width=100%>")
            sbHTML.AppendLine("<table border=0 cellpadding=1 cellspacing=0 width=100% align=left>")
            For Each dtRow As DataRow In dltData.Rows
                Dim strAddress As String = FormatTelString(dtRow.Item("address") & "")
                ' The date column is a count of seconds added to 1970-01-01 08:00; a value of 3600
                ' gives 1970-01-01 09:00, shown as "70/01/01 09:00".
                Dim strDate As String = DateAdd(DateInterval.Second, dtRow.Item("date"), CDate("1970-01-01 08:00")).ToString("yy/MM/dd HH:mm")
                ' A template filled by string replacement: %style1/%style2 choose the colour
                ' classes, %s1 the sender, %s2 the date, %s3 and %s4 the action links, %text the
                ' message body.
                Dim str_1 As String = "<tr>   <td colspan=2>       <table border=0 cellpadding=0 cellspacing=0 width=100%>           <tr><td class=%style1>%s1 %s2</td><td width=40>%s3</td><td width=40>%s4</td></tr>       </table>   </td></tr><tr><td width=10><img src='' width=10 height=0></td><td width=100% class=%style2>%text<br /><br /></td></tr>"
                ' Rows with flags equal to 3 get the green title, blue text and this-phone label;
                ' all others get the contact name in blue over black text.
                If dtRow.Item("flags") = 3 Then
                    str_1 = str_1.Replace("%style1", "title1")
                    str_1 = str_1.Replace("%style2", "text1")
                    str_1 = str_1.Replace("%s1", iResource.GetString("SMS.ThisPhone"))
                Else
                    str_1 = str_1.Replace("%style1", "title2")
                    str_1 = str_1.Replace("%style2", "text2")
                    str_1 = str_1.Replace("%s1", System.Net.WebUtility.HtmlEncode(GetCallMan(strAddress)))
                End If
                str_1 = str_1.Replace("%s2", strDate)
                ' Link ids have the form "ROWID.copyto.nd"; DocumentCompleted hooks every id
                ' ending in ".nd", and HtmlBtn_Click reads the ROWID back from the part before the
                ' first dot.
                str_1 = str_1.Replace("%s3", "<div style='cursor:hand;color:blue;' id='" & dtRow.Item("ROWID") & ".copyto.nd'>" & iResource.GetString("SMS.CopyTo") & "</div>")
                If MyiPhone.VersionNumber < 113 Then
                    str_1 = str_1.Replace("%s4", "<div style='cursor:hand;color:red;' id='" & dtRow.Item("ROWID") & ".del.nd'>" & iResource.GetString("SMS.Delete") & "</div>")
                Else
                    str_1 = str_1.Replace("%s4", "")
                End If
                str_1 = str_1.Replace("%text", System.Net.WebUtility.HtmlEncode(dtRow.Item("text") & ""))

                sbHTML.AppendLine(str_1)
            Next
            sbHTML.AppendLine("</table>")
        Else
            ' With no matching messages the page shows only the item's display text as a heading.
            sbHTML.AppendLine("<div align=center style='font-size:12px;font-weight:bold;'>" & System.Net.WebUtility.HtmlEncode(objItem.Text) & "<hr width=100%>")
        End If
        sbHTML.AppendLine("</body></html>")

        ' Setting DocumentText navigates and later raises DocumentCompleted, which attaches the
        ' link handlers; writing into the open document is the other path.
        If blnOpenNew Then
            wbSMS.Document.OpenNew(False)
            wbSMS.Document.Write(sbHTML.ToString)
        Else
            wbSMS.DocumentText = sbHTML.ToString
        End If
    End Sub

    ''' <summary>
    ''' Deletes every message of the selected conversations from the local copy after a confirmation
    ''' whose default answer is No.
    ''' </summary>
    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        If lvwList.SelectedItems.Count > 0 Then
            Dim strMessage As String = ""
            Dim strDeletePanel As String = ""

            If lvwList.SelectedItems.Count = 1 Then
                ' With one row the confirmation names the contact; with several rows each address
                ' test is joined with " or ", so tags "123" and "456" give "address like '%123' or
                ' address like '%456'" once the last 4 characters are trimmed.
                strDeletePanel = "address like '%" & lvwList.SelectedItems(0).Tag & "'"
                strMessage = iResource.GetString("SMS.Delete.Confirm1").Replace("%s", lvwList.SelectedItems(0).Text)
            Else
                For Each objItem As ListViewItem In lvwList.SelectedItems
                    strDeletePanel &= "address like '%" & objItem.Tag & "' or "
                Next
                strMessage = iResource.GetString("SMS.Delete.Confirm2")
            End If
            If strDeletePanel.EndsWith(" or ") Then
                strDeletePanel = Strings.Left(strDeletePanel, strDeletePanel.Length - 4)
            End If
            If MessageBox.Show(strMessage, iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim trans As SQLiteTransaction = mcnnSQLite.BeginTransaction
                Dim sql As String = "delete from [message] where " & strDeletePanel
                ' LoadList runs inside the open transaction on the same connection, so the
                ' reloaded list already lacks the deleted rows; if nothing was deleted the
                ' transaction is rolled back and the flag is not set.
                If SQLiteClass.ExecuteNoQuery(sql, mcnnSQLite, Nothing, trans) > 0 Then
                    LoadList()
                    mblnHasChanged = True
                    trans.Commit()
                Else
                    trans.Rollback()
                End If
            End If
        End If
    End Sub

    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.Click
        ExportToExcel()
    End Sub

    ''' <summary>
    ''' Copies the local SMS database back to the phone after confirmation, closing the connection
    ''' for the copy and reopening it afterwards.
    ''' </summary>
    Private Sub btn_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update.Click
        If My.Computer.FileSystem.FileExists(mstrSmsTempDB) Then
            If MessageBox.Show(iResource.GetString("SMS.Update.Confirm"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim WaitForm As New selmevio.brataNo.WaitForm
                WaitForm.ShowAndSetText(iResource.GetString("Wait.Connect"))
                mcnnSQLite.Close()
                Dim blnResult As Boolean = MyiPhone.CopyToPhone(mstrSmsTempDB, MyiPhone.CommonFile.SMS_DB)
                mcnnSQLite.Open()
                WaitForm.Close()


                ' Only a successful copy clears the pending-change flag and restarts the phone; on
                ' failure the flag stays set, which ResolvePendingChanges relies on.
                If blnResult Then
                    mblnHasChanged = False
                    MyiPhone.Restart()
                    MessageBox.Show(iResource.GetString("SMS.Update.Finish"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(iResource.GetString("SMS.Update.Fail"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub


    Private Sub wbSMS_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbSMS.DocumentCompleted
        Dim doc As HtmlDocument = wbSMS.Document

        ' Removing the handler before adding it keeps a repeated DocumentCompleted from attaching
        ' HtmlBtn_Click to the same element twice.
        For Each htmlBtn As HtmlElement In doc.All
            If Not htmlBtn.Id Is Nothing AndAlso htmlBtn.Id.EndsWith(".nd") Then
                RemoveHandler htmlBtn.Click, AddressOf HtmlBtn_Click
                AddHandler htmlBtn.Click, AddressOf HtmlBtn_Click
            End If
        Next
    End Sub

    Private Sub HtmlBtn_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)
        Dim htmlBtn As HtmlElement = sender

        If Not htmlBtn.Id Is Nothing Then
            If htmlBtn.Id.EndsWith(".del.nd") Then
                ' For an id such as "42.del.nd" the split gives "42"; anything that doesn't parse
                ' as a Long is ignored, so only a number reaches the SQL.
                Dim strROWID As String = htmlBtn.Id.Split(".")(0)
                Dim lngROWID As Long
                If Not Long.TryParse(strROWID, lngROWID) Then Exit Sub
                If MessageBox.Show(iResource.GetString("SMS.Message.IsDeleteSMS"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim sql As String = "delete from [message] where ROWID=" & lngROWID
                    Dim trans As SQLiteTransaction = mcnnSQLite.BeginTransaction
                    If SQLiteClass.ExecuteNoQuery(sql, mcnnSQLite, Nothing, trans) > 0 Then
                        ' The thread is redrawn before Commit, on the same connection, so the
                        ' deleted row is already gone from it. The conversation redrawn is the
                        ' one currently shown.
                        GetSMSByItem(mobjShownItem)
                        mblnHasChanged = True
                        trans.Commit()
                    Else
                        trans.Rollback()
                    End If
                End If

            ElseIf htmlBtn.Id.EndsWith(".copyto.nd") Then
                ' Copy-to opens the send form prefilled with the message's raw, unformatted
                ' address and its text.
                Dim strROWID As String = htmlBtn.Id.Split(".")(0)
                Dim lngROWID As Long
                If Not Long.TryParse(strROWID, lngROWID) Then Exit Sub
                Dim strErrString As String = ""
                Dim sql As String = "select * from [message] where ROWID=" & lngROWID
                Dim dltData As DataTable = SQLiteClass.ExecuteSQL(sql, mcnnSQLite, strErrString)
                If Not dltData Is Nothing AndAlso dltData.Rows.Count > 0 Then
                    Dim SendSMSForm As New SendSMSForm(MyiPhone, iResource)
                    SendSMSForm.txt_To.Text = dltData.Rows(0).Item("address") & ""
                    SendSMSForm.txt_SMS.Text = dltData.Rows(0).Item("text") & ""
                    SendSMSForm.ShowDialog()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Ctrl+A selects every conversation, which delete, send and export then act on.
    ''' </summary>
    Private Sub lvwList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwList.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.A Then
            For Each objItem As ListViewItem In lvwList.Items
                objItem.Selected = True
            Next
        End If
    End Sub

    Private Sub lvwList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwList.SelectedIndexChanged
        ' Reads as "exactly one selected": with several rows selected the thread already shown
        ' stays on screen.
        If Not lvwList.SelectedItems.Count <> 1 Then
            GetSMSByItem(lvwList.SelectedItems(0))
        End If
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Yes uploads and closes even if the upload fails, Cancel keeps the form open, and No
        ' closes and drops the local edits.
        If mblnHasChanged Then
            Dim dlgResult As Windows.Forms.DialogResult = MessageBox.Show(iResource.GetString("Message.IsSaveToPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            If dlgResult = Windows.Forms.DialogResult.Yes Then
                btn_update_Click(btn_update, New System.EventArgs())
            ElseIf dlgResult = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Each connection is closed and disposed only if it exists and is still open.
        If Not mcnnAddress Is Nothing AndAlso mcnnAddress.State = ConnectionState.Open Then
            mcnnAddress.Close()
            mcnnAddress.Dispose()
        End If
        If Not mcnnSQLite Is Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            mcnnSQLite.Close()
            mcnnSQLite.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Recipients are the selected rows' digit tags, joined with commas; Trim removes the trailing
    ''' comma, and no selection gives an empty string.
    ''' </summary>
    Private Sub btnSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSMS.Click
        If Not ResolvePendingChanges() Then Exit Sub
        Dim SendSMSForm As New SendSMSForm(MyiPhone, iResource)
        Dim strTos As String = ""
        For Each objItem As ListViewItem In lvwList.SelectedItems
            strTos &= objItem.Tag & ","
        Next
        SendSMSForm.SendTo = strTos.Trim(",")
        SendSMSForm.ShowDialog()
        ' After a message is sent, both databases are downloaded again so the new message shows up
        ' in the list.
        If SendSMSForm.IsSendSMS Then
            mcnnSQLite.Close()
            If Not mcnnAddress Is Nothing Then mcnnAddress.Close()
            CreateConnection()
        End If
    End Sub

    ''' <summary>
    ''' Reloads both databases from the phone, discarding the local copy once pending changes are
    ''' resolved.
    ''' </summary>
    Private Sub btn_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Refresh.Click
        If Not ResolvePendingChanges() Then Exit Sub
        mcnnSQLite.Close()
        If Not mcnnAddress Is Nothing Then mcnnAddress.Close()
        CreateConnection()
    End Sub

    ''' <summary>
    ''' Returns False on Cancel; on Yes it returns whether the upload cleared the flag, so a failed
    ''' or declined upload stops the caller; on No it clears the flag and returns True.
    ''' </summary>
    Private Function ResolvePendingChanges() As Boolean
        If mblnHasChanged Then
            Dim dlgResult As Windows.Forms.DialogResult = MessageBox.Show(iResource.GetString("Message.IsSaveToPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            If dlgResult = Windows.Forms.DialogResult.Cancel Then Return False
            If dlgResult = Windows.Forms.DialogResult.Yes Then
                btn_update_Click(btn_update, New System.EventArgs())
                Return Not mblnHasChanged
            End If
            mblnHasChanged = False
        End If
        Return True
    End Function

    Private Sub SMSForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            btn_Refresh_Click(btn_Refresh, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Runs the same per-conversation query as GetSMSByItem and returns its table without rendering
    ''' it.
    ''' </summary>
    Private Function GetSMS(ByVal objItem As ListViewItem) As DataTable
        Dim strErrString As String = ""
        Dim strSQL As String = "select * from [message] where address like '%" & objItem.Tag & "' order by ROWID desc"

        Return SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strErrString)
    End Function

    ''' <summary>
    ''' Drives Excel through late-bound automation, writing a header row and then, for each list row
    ''' in order, every message of that conversation, one row per message starting at row 2.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim sfdExcel As New SaveFileDialog
        sfdExcel.Filter = "Excel(*.xls)|*.xls|All Files(*.*)|*.*"
        sfdExcel.FileName = "SMS.xls"
        If sfdExcel.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim WaitForm As New selmevio.brataNo.WaitForm
            WaitForm.ShowAndSetText(iResource.GetString("CallHistory.WaitForm.ConnectExcel"))
            Dim ExcelApp As Object = Nothing   'EXCEL应用程序 
            Dim ExcelBook As Object = Nothing   'EXCEL工作簿 
            Dim ExcelSheet As Object = Nothing   'EXCEL工作表
            Dim intRowPoint As Integer
            Try
                ExcelApp = CreateObject("Excel.Application")      '启动EXCEL应用程序 
                ExcelBook = ExcelApp.Workbooks.Add      '添加工作簿 
                ExcelSheet = ExcelBook.Worksheets(1)   '将新创建的工作簿的第一个工作表赋给定义的Excel工作表对象ExcelSheet 
                WaitForm.SetStatusText(iResource.GetString("SMS.Export"))
                With ExcelSheet
                    .Cells(1, 1) = iResource.GetString("SMS.Report.State")     '在指定的单元格赋值 

                    .Cells(1, 2) = iResource.GetString("SMS.Report.Columns.1")
                    .Cells(1, 3) = iResource.GetString("SMS.Report.Columns.2")
                    .Cells(1, 4) = iResource.GetString("SMS.Report.Columns.3")
                    .Cells(1, 5) = iResource.GetString("SMS.Report.Columns.4")
                    intRowPoint = 2

                    '填充数据
                    For Each Item As ListViewItem In lvwList.Items
                        Dim dltData As DataTable = GetSMS(Item)

                        ' With conversations of 3 and 2 messages the first fills rows 2 to 4, the
                        ' second rows 5 to 6, and intRowPoint ends at 7.
                        If Not dltData Is Nothing AndAlso dltData.Rows.Count > 0 Then
                            ' "@" is Excel's text format, so numbers in these cells are kept as typed
                            ' instead of being converted; the rows are this conversation's messages.
                            .Range(.Cells(intRowPoint, 1), .Cells(intRowPoint + dltData.Rows.Count - 1, 5)).NumberFormatLocal = "@"
                            ' Column 4 gets a date format after the whole block was set to text,
                            ' so only the date column differs.
                            .Range(.Cells(intRowPoint, 4), .Cells(intRowPoint + dltData.Rows.Count - 1, 4)).NumberFormatLocal = "yyyy-MM-dd HH:mm"
                            For Each dr As DataRow In dltData.Rows
                                ' The state column uses the same flags test as the HTML view: 3
                                ' gives the send label and anything else the receive label.
                                .Cells(intRowPoint, 1) = IIf(dr.Item("flags") = 3, iResource.GetString("SMS.Report.State.Send"), iResource.GetString("SMS.Report.State.Receive"))
                                .Cells(intRowPoint, 2) = Item.Text

                                .Cells(intRowPoint, 3) = dr.Item("address") & ""
                                .Cells(intRowPoint, 4) = GetPcTime(dr.Item("date"), CDate("1970-01-01 08:00"))
                                .Cells(intRowPoint, 5) = dr.Item("text") & ""

                                intRowPoint += 1
                            Next
                        End If
                    Next

                    '自适应列宽
                    .Columns(1).ColumnWidth = 4
                    .Columns(2).ColumnWidth = 18
                    .Columns(3).ColumnWidth = 18
                    .Columns(4).ColumnWidth = 15
                    .Columns(5).ColumnWidth = 50
                    '自适应行高
                    .Rows(1).RowHeight = 25
                    '加标题
                    .Range(.Cells(1, 1), .Cells(1, 5)).Font.Size = 12
                    .Range(.Cells(1, 1), .Cells(1, 5)).Interior.ColorIndex = 45
                    .Range(.Cells(1, 1), .Cells(1, 5)).Font.Bold = True
                    '加边框
                    .Range(.Cells(1, 1), .Cells(intRowPoint, 5)).Borders.LineStyle = 1
                    .Range(.Cells(1, 1), .Cells(intRowPoint, 5)).Font.Size = 10
                    '内容对齐
                    .Range(.Cells(1, 1), .Cells(intRowPoint, 1)).HorizontalAlignment = -4152
                    .Range(.Cells(1, 1), .Cells(intRowPoint, 1)).VerticalAlignment = -4108
                End With

                ' The workbook is saved under the chosen name and Excel is then left open and
                ' visible for the user.
                If ExcelSheet IsNot Nothing Then    '保存工作簿 
                    ExcelSheet.SaveAs(sfdExcel.FileName)
                    ExcelApp.Visible = True   '设置EXCEl应用程序可见 
                End If
            Catch ex As Exception
                ' On any error the full exception text is shown and Excel is closed, if it
                ' started, so no hidden instance is left.
                MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If Not ExcelApp Is Nothing Then
                    ExcelApp.Quit()
                End If
            End Try
            WaitForm.Close()
        End If
    End Sub
End Class

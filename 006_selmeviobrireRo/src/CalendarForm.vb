' Lets the user view and edit the phone's calendar database on the PC: the SQLite file is
' downloaded to a temp path, edited through one open connection, and copied back to the phone on
' request. InitControls builds the controls and calls CreateConnection, which loads the list.
' Selecting a row fills the editor, whose change events set mblnHasChanged, and SaveModify writes
' the editor back to that row. mblnHasChanged and mblnHasAddOrDel record unsaved editor edits and
' database changes not yet sent to the phone, and they drive the prompts on selection change and
' on closing. The Outlook methods need ConnectOutlook to have run first, and every sync path
' reports progress through the OnSync event.
Imports Finisar.SQLite
Imports selmevio.brataNo
Imports selmevio.dalleNo


Public Class CalendarForm

    Public Sub New(ByVal MyiPhone As selmevio.iPhone.iPhoneInterface, ByVal iResource As Resource)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The phone interface and resource are stored before anything else runs, because
        ' InitControls, CreateConnection and every label lookup read them.
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        CheckFolder()
    End Sub

#Region " Class Variables："

    ''' <summary>
    ''' Set by every text, checkbox and combo change handler, including changes made in code while
    ''' loading or clearing the editor. That is why LoadList and the detail loader reset it after
    ''' filling the controls.
    ''' </summary>
    Private mblnHasChanged As Boolean = False
    ''' <summary>
    ''' Records changes written to the temp database but not yet copied to the phone. Only a
    ''' successful btn_update_Click clears it, and FormClosing asks to upload while it is set.
    ''' </summary>
    Private mblnHasAddOrDel As Boolean = False
    ''' <summary>
    ''' Index of the list item whose details are shown in the editor, or -1 when none is loaded.
    ''' SaveModify writes to this item, not to whatever is currently selected.
    ''' </summary>
    Private mintListViewIndex As Integer = -1
    ''' <summary>
    ''' Working copy of the phone database. Every query and edit in this form goes to this file, and
    ''' btn_update_Click sends it back.
    ''' </summary>
    Private mstrCalendarTempDB As String = gstrTempFolder + "Calendar.sqlitedb"
    Private mstrCalendarBackup As String = gstrBackupFolder + "Calendar.sqlitedb"
    ''' <summary>
    ''' Single connection owned by the form. It is opened in CreateConnection, briefly closed around
    ''' the copy to the phone, and closed and disposed in FormClosing.
    ''' </summary>
    Private mcnnSQLite As SQLiteConnection = Nothing

    ''' <summary>
    ''' The three Outlook objects are late-bound and stay Nothing until ConnectOutlook fills them.
    ''' SyncToOutlook, SynciPhone and GetItemIfExist use them without checking.
    ''' </summary>
    Private mOutlookApp As Object = Nothing
    Private mOutlookNamespace As Object = Nothing
    Private mOutlookFolders As Object = Nothing

    ''' <summary>
    ''' Raised by the sync and import/export methods and handled by SyncEvent in this class, which
    ''' moves the progress bar.
    ''' </summary>
    Private Event OnSync As EventHandler(Of CommonProgressEventArgs)

#End Region

#Region " Class Methods & Procedures:"
    Private MyiPhone As selmevio.iPhone.iPhoneInterface
    Private iResource As Resource

    Private Sub btn_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles between Normal and Maximized. It swaps the button's three images so the button shows
    ''' the action that the next click will perform.
    ''' </summary>
    Private Sub btn_maximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_maximize.Click
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            With btn_maximize
                .MouseLeaveImage = My.Resources.normal
                .MouseDownImage = My.Resources.normal_d
                .MouseHoverImage = My.Resources.normal_h
            End With
        Else
            Me.WindowState = FormWindowState.Normal
            With btn_maximize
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
    ''' Fills the list columns, date range and combo items, then opens the database. If the phone is
    ''' not connected, or the download or load fails, the form hides and closes itself.
    ''' </summary>
    Protected Overrides Sub InitControls()
        Dim frmWait As New selmevio.brataNo.WaitForm
        frmWait.ShowAndSetText(iResource.GetString("Wait.Connect"))
        With Me.lvwList
            .Columns.Clear()                        '默认显示的是 LargeIcon
            .View = View.Details                    '设置 Details 属性，可以显示每一列的信息，通过 SubItems 属性显示。
            .GridLines = True                       '显示单元格的线条
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True                     '多选。Ctrl+鼠标单击：可以对不连续的进行多选；Shift+鼠标单击：可以连续选择多选。
            .LabelEdit = False                      '禁止编辑第一列的值。
            .SmallImageList = ImageList1            '把 ImageList 赋予 ListView 作为显示图标使用。
            .HeaderStyle = ColumnHeaderStyle.Clickable '表明表头可以进行点击操作。

            .Columns.Add(iResource.GetString("Calendar.LVColumns.Time"), 130)
            .Columns.Add(iResource.GetString("Calendar.LVColumns.DayPlay"), 150)
        End With
        With Me.Calendar1
            ' The 2001-01-01 lower bound matches the base date that all stored times are counted
            ' from.
            .MinDate = "2001-01-01 00:00" '设置最小时间
            .MaxDate = "2050-01-01 00:00" '设置最大时间
        End With
        With Me.cbo_Repeat
            .Items.Clear()
            ' The order of these six items fixes the cbo_Repeat indexes 0 to 5, which the detail
            ' loader and SaveModify map to recurrence frequency and interval values.
            .Items.Add(iResource.GetString("Calendar.LVItems.Repeat.None"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Repeat.EveryDay"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Repeat.EveryWeek"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Repeat.EveryTwoWeek"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Repeat.EveryMonth"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Repeat.EveryYear"))
        End With
        With Me.cbo_Alert
            .Items.Clear()
            ' The order of these nine items fixes the alert indexes 0 to 8 that GetAlarmIndex and
            ' GetAlarmIntervalFromIndex translate. cbo_Alert2 gets the same list so both combos
            ' share one mapping.
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.None"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.5M"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.15M"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.30M"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.1H"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.2H"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.1D"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.2D"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.Time"))
        End With
        With Me.cbo_Alert2
            .Items.Clear()
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.None"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.5M"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.15M"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.30M"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.1H"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.2H"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.1D"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.2D"))
            .Items.Add(iResource.GetString("Calendar.LVItems.Alert.Time"))
        End With

        With pnlProgress
            ' Centers the progress panel in the client area. For example, a client area of 800x600
            ' and a panel of 400x100 give a location of (200, 250).
            .Location = New Point((Me.ClientRectangle.Width - .Width) / 2, (Me.ClientRectangle.Height - .Height) / 2)
            .Visible = False
            .BringToFront()
        End With

        Me.Text = iResource.GetString("Calendar.Text")


        ' Clearing the editor first sets the combos to index 0. That is valid only because their
        ' items were just added above.
        Call ClearControls()
        If CreateConnection() = False Then
            Me.Hide()
            Me.Close()
        End If

        frmWait.Close()
    End Sub

    ''' <summary>
    ''' Locks the buttons and the list while SaveModify runs, so another selection or upload cannot
    ''' start in the middle of a save.
    ''' </summary>
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        btn_close.Enabled = Enabled
        btn_minimize.Enabled = Enabled
        btn_update.Enabled = Enabled
        btn_delete.Enabled = Enabled
        lvwList.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Returns False without touching the connection when the phone is not connected or the
    ''' download fails. Otherwise it returns whatever LoadList reports.
    ''' </summary>
    Private Function CreateConnection() As Boolean
        If MyiPhone.IsConnected = False Then Return False
        Dim isSuccess As Boolean = MyiPhone.DownFromPhone(MyiPhone.CommonFile.Calendar_DB, mstrCalendarTempDB)
        If isSuccess = False Then Return False
        ' The backup copy is made on a best-effort basis: any failure is swallowed and loading
        ' continues from the temp file.
        Try
            ' 创建备份
            My.Computer.FileSystem.CopyFile(mstrCalendarTempDB, mstrCalendarBackup, True)
        Catch ex As System.Exception

        End Try
        Dim dataSource As String = "Data Source=" + mstrCalendarTempDB + ";Version=3"
        mcnnSQLite = SQLiteClass.GetSQLiteConnection(dataSource)

        ' Loads the full 2001–2050 range, so the first view lists every event.
        Return LoadList()

    End Function

    Private Function LoadList() As Boolean
        ' Covers the whole range allowed by Calendar1. The largest bound used, midnight after
        ' 2050-01-01, is 1,546,387,200 seconds from the base date, which still fits in the Integer
        ' variables of the overload.
        Return LoadList("2001-01-01 00:00", "2050-01-01 00:00")
    End Function

    ''' <summary>
    ''' Lists events whose stored start second falls between midnight of startDate and midnight of
    ''' the day after endDate. The editor is cleared and disabled until a row is selected. Returns
    ''' False only when the connection is not open.
    ''' </summary>
    Private Function LoadList(ByVal startDate As Date, ByVal endDate As Date, Optional ByVal showAllDay As Boolean = False)
        If mcnnSQLite Is Nothing OrElse mcnnSQLite.State <> ConnectionState.Open Then
            Return False
        End If
        ' Bold dates are refreshed from the whole table on every reload, so they also pick up rows
        ' added or deleted since the last load.
        SetEventSign()

        Me.lvwList.Items.Clear()
        Call ClearControls()
        Me.pnl_bgr.Enabled = False


        ' Reset here because ClearControls above fires the change handlers, which set the flag
        ' even though the user changed nothing.
        Me.mblnHasChanged = False
        ' The bounds are whole days in seconds from the base date. For example, startDate
        ' 2001-01-02 gives iStart 86400, and endDate 2001-01-02 gives iEnd 172800, the start of
        ' 2001-01-03.
        Dim iStart As Integer = DateDiff(Microsoft.VisualBasic.DateInterval.Second, CDate("2001-01-01 00:00"), CDate(startDate.ToString("yyyy-MM-dd") + " 00:00"))
        Dim iEnd As Integer = DateDiff(Microsoft.VisualBasic.DateInterval.Second, CDate("2001-01-01 00:00"), CDate(endDate.AddDays(1).ToString("yyyy-MM-dd") + " 00:00"))
        Dim strErrString As String = "" '存放错误信息。
        Dim strSQL As String = "SELECT ROWID, all_day,start_date,summary,start_tz FROM [event] where start_date>=" + iStart.ToString() + " and start_date<=" + iEnd.ToString()
        Dim dtbRes As DataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strErrString)
        If dtbRes IsNot Nothing Then
            For Each row As DataRow In dtbRes.Rows
                ' start_date holds seconds from 2001-01-01 00:00. GetPcTime turns it into a Date
                ' counted from that base.
                Dim start As Date = GetPcTime(row("start_date"), "2001-01-01 00:00")
                ' Rows whose start_tz is neither "_float" nor empty hold UTC times and are shown
                ' in the local time zone. SaveModify writes "_float", so an event edited here is
                ' shown unconverted afterwards.
                If Not (row("start_tz") & "" = "_float" OrElse row("start_tz") & "" = "") Then
                    start = DateTime.SpecifyKind(start, DateTimeKind.Utc).ToLocalTime()
                End If
                Dim listString As String = start.ToString("yyyy/MM/dd HH:mm")
                ' In the date-range view, all-day rows show a fixed label instead of a time. This
                ' label has no date part.
                If showAllDay AndAlso row("all_day") = 1 Then
                    listString = "All-Day"
                End If
                Dim lvwItem As ListViewItem = Me.lvwList.Items.Add(listString, 0)
                lvwItem.SubItems.Add(row("summary"))
                ' Each item keeps the event ROWID in Tag. Delete, save and the detail query all
                ' find the row through this value.
                lvwItem.Tag = row("ROWID")
            Next

            ' The item text is "yyyy/MM/dd HH:mm", so a descending text sort puts the newest
            ' events first. "All-Day" labels sort above all dates because a letter compares higher
            ' than a digit.
            Me.lvwList.Sorting = SortOrder.Descending
            Me.lvwList.Sort()
        End If

        If Me.lvwList.Items.Count > 0 Then
            ' Selecting the first item fires SelectedIndexChanged, which loads that event into the
            ' editor and enables the editor again.
            Me.lvwList.Items.Item(0).Selected = True
        End If

        Return True

    End Function

    ''' <summary>
    ''' Applies the localized texts from iResource to every button, label and checkbox after the
    ''' base class has set up its own interface.
    ''' </summary>
    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        btn_update.LabelText = iResource.GetString("Common.Button.Update")
        btn_savemodify.LabelText = iResource.GetString("Common.Button.SaveModify")
        btn_add.LabelText = iResource.GetString("Common.Button.Add")
        btn_delete.LabelText = iResource.GetString("Common.Button.Delete")
        btn_List.LabelText = iResource.GetString("Calendar.Btn.DailyList")
        btn_Month.LabelText = iResource.GetString("Calendar.Btn.ShowByDate")

        Label5.Text = iResource.GetString("Calendar.Label5")
        Label4.Text = iResource.GetString("Calendar.Label4")
        Label6.Text = iResource.GetString("Calendar.Label6")
        lbl_Alert2.Text = iResource.GetString("Calendar.Lbl.SecondAlert")
        lbl_Alert.Text = iResource.GetString("Calendar.Lbl.FirstAlert")
        lbl_Note.Text = iResource.GetString("Calendar.Lbl.Note")
        chk_NeverEndRepeat.Text = iResource.GetString("Calendar.Cb.NeverEndRepeat")
        Label3.Text = iResource.GetString("Calendar.Lable3")
        chk_AllDay.Text = iResource.GetString("Calendar.Cb.AllDay")
        Label7.Text = iResource.GetString("Calendar.Label7")
        Label1.Text = iResource.GetString("Calendar.Lable1")
        Label2.Text = iResource.GetString("Calendar.Label2")

        NdBtnSync.LabelText = iResource.GetString("Calendar.Btn.UpdateToOutlook")

        lblSingleProgress.Text = iResource.GetString("Calendar.Lbl.SingleProgress")

        Me.Text = iResource.GetString("Calendar.Text")
    End Sub

    ''' <summary>
    ''' Marks every day that has an event in Calendar1. The time part is dropped by formatting to
    ''' yyyy/MM/dd and parsing back, and no time-zone conversion is applied.
    ''' </summary>
    Private Sub SetEventSign()
        If mcnnSQLite Is Nothing OrElse mcnnSQLite.State <> ConnectionState.Open Then
            Return
        End If

        Dim strErrString As String = ""
        Dim strSQL As String = "SELECT start_date FROM [event]"
        Dim dtbRes As DataTable = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, strErrString)
        If dtbRes Is Nothing Then Return
        Dim dateList As List(Of Date) = New List(Of Date)
        For Each row As DataRow In dtbRes.Rows
            Dim strTime As String = DateAdd(Microsoft.VisualBasic.DateInterval.Second, CDbl(row("start_date")), CDate("2001-01-01 00:00")).ToString("yyyy/MM/dd")
            dateList.Add(CDate(strTime))
        Next
        Calendar1.BoldedDates = dateList.ToArray
    End Sub

#End Region

#Region " Form & Control Event:"

    Private Sub btn_List_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_List.Click
        Call LoadList()
    End Sub

    ''' <summary>
    ''' Shows only the events inside the calendar's current selection, with all-day rows labeled as
    ''' such. Calendar1_DateChanged also calls this handler.
    ''' </summary>
    Private Sub btn_Month_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Month.Click
        Call LoadList(Calendar1.SelectionStart, Calendar1.SelectionEnd, True)
    End Sub

    ''' <summary>
    ''' Inserts an event starting and ending now, with a fixed default title, in calendar 1. Its
    ''' time comes from GetPhoneTime with the same base date that GetPcTime reads.
    ''' </summary>
    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Dim errMsg As String = ""
        Dim sql As String = "insert into event(summary,start_date,end_date,all_day,calendar_id) values('新建事件'," + GetPhoneTime(Date.Now, "2001-01-01 00:00").ToString + "," + GetPhoneTime(Date.Now, "2001-01-01 00:00").ToString + ",0,1)"
        Dim trs = mcnnSQLite.BeginTransaction
        If SQLiteClass.ExecuteNoQuery(sql, mcnnSQLite, Nothing, trs, errMsg) > 0 Then
            mblnHasChanged = True
            ' LoadList runs on the same connection before Commit, so the new row is already
            ' visible to it. A failed insert is rolled back and leaves the list unchanged.
            LoadList()
            trs.Commit()
        Else
            trs.Rollback()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless at least one item is selected and the user confirms. The confirmation
    ''' defaults to No.
    ''' </summary>
    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        If lvwList.SelectedItems.Count <= 0 OrElse MessageBox.Show(iResource.GetString("Calendar.Message.ConfirmDel"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
            Return
        End If
        Dim delRows As String = ""
        ' Builds a comma-separated ROWID list from the item tags. For example, tags 5 and 9 give
        ' "5,9," and then "5,9" once the trailing comma is cut.
        For Each item As ListViewItem In lvwList.SelectedItems
            delRows &= item.Tag & ","
        Next
        If delRows.EndsWith(",") Then
            delRows = Strings.Left(delRows, (delRows.Length - 1))
        End If
        Dim sql As String = "delete from event where ROWID in (" + delRows + ")"
        Dim errMsg As String = ""
        Dim trs = mcnnSQLite.BeginTransaction
        ' The transaction commits only if at least one row was deleted. LoadList then rebuilds the
        ' list and the bold dates from the remaining rows.
        If SQLiteClass.ExecuteNoQuery(sql, mcnnSQLite, Nothing, trs, errMsg) > 0 Then
            mblnHasAddOrDel = True
            LoadList()
            trs.Commit()
        Else
            trs.Rollback()
        End If
    End Sub

    ''' <summary>
    ''' Only runs when the temp database exists. It first saves pending editor changes without a
    ''' success message and stops if that save fails.
    ''' </summary>
    Private Sub btn_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update.Click
        If My.Computer.FileSystem.FileExists(mstrCalendarTempDB) Then
            If MessageBox.Show(iResource.GetString("Calendar.Message.ConfirmUpdateToIPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Return
            End If

            Dim frmWait As New selmevio.brataNo.WaitForm
            frmWait.ShowAndSetText(iResource.GetString("Wait.Connect"))

            Dim strErrMsg As String = ""

            If Not SaveModify(False) Then
                frmWait.Close()
                Return
            End If

            ' The connection is closed around the copy, so SQLite does not hold the file while it
            ' is sent to the phone. It is reopened afterwards so the form stays usable.
            mcnnSQLite.Close()
            Dim bolSuccess As Boolean = MyiPhone.CopyToPhone(mstrCalendarTempDB, MyiPhone.CommonFile.Calendar_DB)
            mcnnSQLite.Open()
            frmWait.Close()

            If bolSuccess = True Then
                MyiPhone.Restart() '更新成功后要重启
                ' Both flags are cleared only after a successful copy, so a failed upload still
                ' triggers the prompt when the form closes.
                mblnHasAddOrDel = False
                mblnHasChanged = False
                MessageBox.Show(iResource.GetString("Calendar.Message.UpdateSucessResetting"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(iResource.GetString("Calendar.Message.UpdateFailure"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub btn_savemodify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_savemodify.Click
        Call SaveModify()
    End Sub

    Private Sub CalendarForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Yes uploads before closing, Cancel keeps the form open, and No closes without uploading.
        ' The default button is Cancel.
        If mblnHasChanged = True OrElse mblnHasAddOrDel Then ' -- 当数据改变时，询问是否保存到手机中！
            Dim ds As System.Windows.Forms.DialogResult
            ds = MessageBox.Show(iResource.GetString("Message.IsSaveToPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            If ds = DialogResult.Yes Then '执行保存到手机操作
                Call btn_update_Click(btn_update, New EventArgs())
            ElseIf ds = DialogResult.Cancel Then '取消关闭窗体
                e.Cancel = True
                Return
            End If
        End If
        ' The connection is released only when it is open. It is not reached when the close is
        ' cancelled.
        If mcnnSQLite IsNot Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            mcnnSQLite.Close()
            mcnnSQLite.Dispose()
        End If
    End Sub
    Private Sub Calendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calendar1.DateChanged
        btn_Month_Click(btn_Month, New EventArgs)
    End Sub
    ''' <summary>
    ''' Pending editor edits are offered for saving before the reset below. SaveModify still sees
    ''' the old mintListViewIndex, so those edits go to the previously shown event, not to the newly
    ''' selected one.
    ''' </summary>
    Private Sub lvwList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwList.SelectedIndexChanged
        If Me.mblnHasChanged = True Then
            If MessageBox.Show(iResource.GetString("Message.IsSaveToPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Call btn_savemodify_Click(btn_savemodify, New EventArgs())
            End If
        End If
        Me.mblnHasChanged = False
        Me.mintListViewIndex = -1

        ' With several items selected, only the first selected one is shown in the editor.
        If lvwList.SelectedItems.Count <= 0 Then
            Return
        End If
        Dim selItem As ListViewItem = lvwList.SelectedItems.Item(0)
        Dim rowid As String = selItem.Tag
        Dim errMsg As String = ""
        ' The left join keeps events that have no recurrence row. For those, frequency and
        ' interval come back null, become empty strings, and choose repeat index 0.
        Dim select_sql As String = "SELECT event.*,recurrence.frequency,recurrence.interval,recurrence.week_start,recurrence.end_date as recurrence_end_date FROM event left join recurrence on recurrence.event_id = event.ROWID where event.ROWID=" + rowid
        Dim result As DataTable = SQLiteClass.ExecuteSQL(select_sql, mcnnSQLite, errMsg)
        If result Is Nothing Then
            Return
        End If

        For Each row As DataRow In result.Rows
            Me.txt_Title.Text = row("summary") & ""
            Me.txt_Location.Text = row("location") & ""
            Dim startDate As Date = GetPcTime(row("start_date"), "2001-01-01 00:00")
            Dim endDate As Date = GetPcTime(row("end_date"), "2001-01-01 00:00")
            ' Start and end are converted together, so a UTC row shows both times in local time.
            ' "_float" and empty zones are shown as stored.
            If Not (row("start_tz") & "" = "_float" OrElse row("start_tz") & "" = "") Then
                startDate = DateTime.SpecifyKind(startDate, DateTimeKind.Utc).ToLocalTime()
                endDate = DateTime.SpecifyKind(endDate, DateTimeKind.Utc).ToLocalTime()
            End If

            Me.txt_Starts.Text = startDate.ToString("yyyy/MM/dd HH:mm")
            Me.txt_Ends.Text = endDate.ToString("yyyy/MM/dd HH:mm")
            Me.chk_AllDay.Checked = row("all_day")
            Me.txt_Note.Text = row("description") & ""
            Dim alert1 As Integer = -1
            Dim alert2 As Integer = -1

            ' GetAlarm resets both values to 0 before querying, so the -1 defaults above never
            ' reach the combos.
            GetAlarm(row("ROWID"), alert1, alert2)
            cbo_Alert.SelectedIndex = alert1
            cbo_Alert2.SelectedIndex = alert2

            Dim frequency As String = row("frequency") & ""
            Dim interval As String = row("interval") & ""
            ' Reverses the mapping in SaveModify: frequency 1 is index 1, frequency 2 is index 2
            ' when interval is "1" and index 3 for any other interval, frequency 3 is index 4, and
            ' frequency 4 is index 5.
            Select Case frequency
                Case "1"
                    cbo_Repeat.SelectedIndex = 1
                Case "2"
                    If interval = "1" Then
                        cbo_Repeat.SelectedIndex = 2
                    Else
                        cbo_Repeat.SelectedIndex = 3
                    End If
                Case "3"
                    cbo_Repeat.SelectedIndex = 4
                Case "4"
                    cbo_Repeat.SelectedIndex = 5
                Case Else
                    cbo_Repeat.SelectedIndex = 0
            End Select

            Dim repeatEndDate As String = row("recurrence_end_date") & ""
            ' The checkbox is checked when a non-zero recurrence end date exists. Its
            ' CheckedChanged handler then enables txt_EndRepeat.
            chk_NeverEndRepeat.Checked = Not (Val(row("recurrence_end_date") & "") = 0)
            If (repeatEndDate.Length > 0 AndAlso repeatEndDate <> "0") Then
                txt_EndRepeat.Text = GetPcTime(row("recurrence_end_date") & "", "2001-01-01 00:00").ToString("yyyy/MM/dd HH:mm")
            Else
                txt_EndRepeat.Text = ""
            End If
            ' Reset after filling the controls, because each assignment above fired a change
            ' handler. mintListViewIndex is set only once the row has loaded, so SaveModify can
            ' target it.
            Me.mblnHasChanged = False
            Me.mintListViewIndex = selItem.Index
        Next
        Me.pnl_bgr.Enabled = True
        ' Re-sorting keeps the descending order after a save has changed item texts.
        Me.lvwList.Sorting = SortOrder.Descending
        Me.lvwList.Sort()
    End Sub


    ''' <summary>
    ''' An all-day event disables the start and end boxes. SaveModify still reads their text, so
    ''' those values are still saved.
    ''' </summary>
    Private Sub chk_AllDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDay.CheckedChanged
        txt_Starts.Enabled = Not chk_AllDay.Checked
        txt_Ends.Enabled = Not chk_AllDay.Checked
        Me.mblnHasChanged = True
    End Sub

    ''' <summary>
    ''' txt_EndRepeat is editable only while chk_NeverEndRepeat is checked, and SaveModify parses it
    ''' only in that state.
    ''' </summary>
    Private Sub chk_NeverEndRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_NeverEndRepeat.CheckedChanged
        txt_EndRepeat.Enabled = chk_NeverEndRepeat.Checked
        Me.mblnHasChanged = True
    End Sub

    Private Sub txt_Title_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    txt_Title.TextChanged, txt_Note.TextChanged, txt_Ends.TextChanged, txt_EndRepeat.TextChanged, txt_Starts.TextChanged, txt_Location.TextChanged
        Me.mblnHasChanged = True
    End Sub

    Private Sub cbo_Repeat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Repeat.SelectedIndexChanged, _
    cbo_Alert.SelectedIndexChanged, cbo_Alert2.SelectedIndexChanged
        Me.mblnHasChanged = True
    End Sub

    ''' <summary>
    ''' Resets the editor to blanks and first combo items. The change handlers fire and set
    ''' mblnHasChanged, so callers reset that flag afterwards.
    ''' </summary>
    Private Sub ClearControls()
        Me.txt_Title.Text = ""
        Me.txt_Location.Text = ""
        Me.txt_Starts.Text = ""
        Me.txt_Ends.Text = ""
        Me.txt_EndRepeat.Text = ""
        Me.chk_NeverEndRepeat.Checked = False
        Me.chk_AllDay.Checked = False
        Me.cbo_Repeat.SelectedIndex = 0
        Me.cbo_Alert.SelectedIndex = 0
        Me.cbo_Alert2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reads the alarms of one event in ascending trigger_interval order, so the most negative
    ''' value goes to the first combo. Example: rows -900 and -300 give Alarm1 = 2 and Alarm2 = 1.
    ''' With no rows, or more than two rows, the unmatched values stay at 0.
    ''' </summary>
    Private Sub GetAlarm(ByVal entity_id As String, ByRef Alarm1 As Integer, ByRef Alarm2 As Integer)
        Dim errMsg As String = ""
        Dim result As DataTable = SQLiteClass.ExecuteSQL("SELECT * FROM [alarm] where entity_id=" + entity_id + " order by trigger_interval", mcnnSQLite, errMsg)
        Alarm1 = 0
        Alarm2 = 0
        If result Is Nothing Then
            Return
        End If
        If result.Rows.Count >= 1 Then
            Alarm1 = GetAlarmIndex(result.Rows(0)("trigger_interval"))
        End If
        If result.Rows.Count = 2 Then
            Alarm2 = GetAlarmIndex(result.Rows(1)("trigger_interval"))
        End If
    End Sub

    ''' <summary>
    ''' Maps a stored trigger_interval to its alert combo index. Any value not listed, which
    ''' includes a null read as 0 from a missing row, gives 0 except for 0 itself, which gives index
    ''' 8.
    ''' </summary>
    Private Function GetAlarmIndex(ByVal trigger_interval As Integer) As Integer
        Dim index As Integer = 0
        Select Case trigger_interval
            Case -1
                index = 0
            Case -300
                index = 1
            Case -900
                index = 2
            Case -1800
                index = 3
            Case -3600
                index = 4
            Case -7200
                index = 5
            Case -86400
                index = 6
            Case -172800
                index = 7
            Case 0
                index = 8
        End Select
        Return index
    End Function

    ''' <summary>
    ''' Inverse of GetAlarmIndex for indexes 0 to 8. Index 0 gives -1, which SaveModify treats as no
    ''' alarm. Any other index, including -1 when nothing is selected, gives 0, the same as index 8.
    ''' </summary>
    Private Function GetAlarmIntervalFromIndex(ByVal index As Integer) As Integer
        Dim trigger_interval As Integer = 0
        Select Case index
            Case 0
                trigger_interval = -1
            Case 1
                trigger_interval = -300
            Case 2
                trigger_interval = -900
            Case 3
                trigger_interval = -1800
            Case 4
                trigger_interval = -3600
            Case 5
                trigger_interval = -7200
            Case 6
                trigger_interval = -86400
            Case 7
                trigger_interval = -172800
            Case 8
                trigger_interval = 0
        End Select
        Return trigger_interval
    End Function

    ''' <summary>
    ''' Writes the editor to the event loaded by the detail handler and returns True when there is
    ''' no such event. All statements run as one batch in a single transaction, so a failure rolls
    ''' back the event update, the alarm rebuild and the recurrence rebuild together. A date that
    ''' cannot be parsed exits before any SQL runs.
    ''' </summary>
    Private Function SaveModify(Optional ByVal ShowSuccessMessage As Boolean = True) As Boolean
        Dim Msg As String = ""
        Dim bolSuccess As Boolean = True
        Dim rowid As String = ""
        Dim lvwItem As ListViewItem = Nothing
        If Me.mintListViewIndex > -1 AndAlso Me.lvwList.Items.Count > Me.mintListViewIndex Then
            lvwItem = Me.lvwList.Items.Item(Me.mintListViewIndex)
        End If

        ' Nothing loaded means nothing to save, and this counts as success, so btn_update_Click
        ' goes on to upload.
        If lvwItem Is Nothing Then Return bolSuccess

        Call ControlsEnabled(False)

        Dim startDate As Integer = 0
        Dim endDate As Integer = 0
        Try
            ' A date that GetPhoneTime cannot parse raises an exception, which is turned into the
            ' invalid-date message. The GoTo skips the transaction but still reaches myExit to
            ' re-enable the controls.
            startDate = GetPhoneTime(Me.txt_Starts.Text, "2001-01-01 00:00")
            endDate = GetPhoneTime(Me.txt_Ends.Text, "2001-01-01 00:00")
        Catch ex As Exception
            Msg = iResource.GetString("Calendar.Message.IncollectDate")
            bolSuccess = False
            GoTo myExit
        End Try

        ' Text fields go through ReplaceSQL before being placed in quotes. start_tz is set to
        ' "_float", so the list and detail view show these times unconverted.
        Dim strSQL As String = "update event set summary = '" + SQLiteClass.ReplaceSQL(Me.txt_Title.Text.TrimEnd()) + "'," +
                                                    "location = '" + SQLiteClass.ReplaceSQL(Me.txt_Location.Text.TrimEnd()) + "'," +
                                                    "description = '" + SQLiteClass.ReplaceSQL(Me.txt_Note.Text) + "'," +
                                                    "start_date = " + startDate.ToString() + "," +
                                                    "end_date = " + endDate.ToString() + "," +
                                                    "start_tz = '_float'," +
                                                    "all_day = " & IIf(chk_AllDay.Checked, 1, 0) & "," &
                                                    "calendar_id = 1," &
                                                    "orig_event_id = 0," &
                                                    "orig_start_date = 0" &
                                                    " where ROWID = " & lvwItem.Tag & ";"
        ' Alarms are deleted and re-inserted instead of updated, so the stored rows always match
        ' the two combos, from zero up to two rows.
        strSQL &= "delete from alarm where entity_id = " & lvwItem.Tag & ";"
        Dim alarm1 As Integer = GetAlarmIntervalFromIndex(Me.cbo_Alert.SelectedIndex)
        Dim alarm2 As Integer = GetAlarmIntervalFromIndex(Me.cbo_Alert2.SelectedIndex)
        If alarm1 <> -1 Then
            strSQL &= "insert into alarm(trigger_date,type,entity_type,entity_id,trigger_interval) values(-2147483648, 0 , 2, " & lvwItem.Tag & "," & alarm1 & ");"
        End If
        If alarm2 <> -1 Then
            strSQL &= "insert into alarm(trigger_date,type,entity_type,entity_id,trigger_interval) values(-2147483648, 0 , 2, " & lvwItem.Tag & "," & alarm2 & ");"
        End If

        ' Recurrence and cached occurrences are cleared for the event every time. A recurrence row
        ' is then added back only when a repeat option other than the first is chosen.
        strSQL &= "delete from Recurrence where event_id = " & lvwItem.Tag & ";delete from occurrencecache where event_id = " & lvwItem.Tag & ";"
        Dim frequency As Integer = 0, interval As Integer = 0
        ' Example: index 3 gives frequency 2 and interval 2, and the detail loader turns that back
        ' into index 3 because the interval is not "1".
        Select Case Me.cbo_Repeat.SelectedIndex
            Case 0 '重复：无
                frequency = -1
                interval = -1
            Case 1 '重复：每天
                frequency = 1
                interval = 1
            Case 2 '重复：每周
                frequency = 2
                interval = 1
            Case 3 '重复：每两周 
                frequency = 2
                interval = 2
            Case 4 '重复：每月
                frequency = 3
                interval = 1
            Case 5 '重复：每年
                frequency = 4
                interval = 1
        End Select

        ' Only index 0 leaves both values at -1 and skips the insert. Any other index writes a
        ' recurrence row.
        If frequency > -1 OrElse interval > -1 Then
            Dim endRepeat As Integer = 0
            ' Unchecked means no end date, stored as 0, which the detail loader reads back as the
            ' box unchecked.
            If Me.chk_NeverEndRepeat.Checked Then
                Try
                    endRepeat = GetPhoneTime(Me.txt_EndRepeat.Text, "2001-01-01 00:00")
                Catch ex As Exception
                    Msg = iResource.GetString("Calendar.Message.IncollectDate")
                    bolSuccess = False
                    GoTo myExit
                End Try
            End If
            strSQL &= "insert into recurrence(frequency,interval,week_start,count,cached_end_date,end_date,by_month_months,event_id) values (" + frequency.ToString() + "," + interval.ToString() + ",1,0,0," + endRepeat.ToString() + ",0," & lvwItem.Tag & ");"
        End If

        Dim trs = mcnnSQLite.BeginTransaction
        ' The transaction commits only when the batch reports at least one affected row. With
        ' ShowSuccessMessage False, the message is cleared so a silent save shows nothing on
        ' success.
        If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, trs, Msg) > 0 Then
            If ShowSuccessMessage Then
                Msg = iResource.GetString("Calendar.Info.FinishSave")
            Else
                Msg = ""
            End If
            ' The list item is updated in place instead of reloading the list, which keeps the
            ' selection and mintListViewIndex valid.
            lvwItem.SubItems(1).Text = Me.txt_Title.Text.TrimEnd()
            lvwItem.Text = Me.txt_Starts.Text
            Me.mblnHasChanged = False
            ' A saved edit is now in the temp database but not on the phone, so the close prompt
            ' must still appear.
            Me.mblnHasAddOrDel = True
            trs.Commit()
            bolSuccess = True
        Else
            trs.Rollback()
            bolSuccess = False
        End If

' Every exit after ControlsEnabled(False) passes through here, so the controls are always
' re-enabled before any message is shown.
myExit:
        Call ControlsEnabled(True)
        If Msg.Trim.Length > 0 Then
            MessageBox.Show(Msg, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return bolSuccess

    End Function

#End Region

#Region "outlook同步"

    ''' <summary>
    ''' Starts Outlook through late-bound COM and fetches its calendar folder into the form fields.
    ''' Any failure, including the two thrown here, ends in the catch, which shows one generic
    ''' message and returns False.
    ''' </summary>
    Public Function ConnectOutlook() As Boolean
        Dim frmWait As New WaitForm
        frmWait.ShowAndSetText(iResource.GetString("Calendar.WaitForm.ConnectOutlook"))
        ' Lets the wait form paint before the COM call, which can block for a while.
        Application.DoEvents()
        Try
            'outlook
            mOutlookApp = CreateObject("Outlook.Application")
            If mOutlookApp IsNot Nothing Then
                mOutlookNamespace = mOutlookApp.GetNamespace("mapi")
            Else
                Throw New NullReferenceException(iResource.GetString("Calendar.Message.CannotCreateOutlook"))
            End If

            If mOutlookNamespace IsNot Nothing Then
                mOutlookFolders = mOutlookNamespace.GetDefaultFolder(9) '获取日历
            Else
                Throw New NullReferenceException(iResource.GetString("Calendar.Message.CannotCreateNamespace"))
            End If

            frmWait.Close()
            Return True
        Catch e As Exception
            frmWait.Close()
            MessageBox.Show(iResource.GetString("Calendar.Message.CannotConnectOutlook"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts every item of the Outlook calendar folder as a new row in calendar 2. Existing rows
    ''' are not matched, so running it twice adds each item twice. Insert errors land in err and do
    ''' not stop the loop.
    ''' </summary>
    Public Sub SynciPhone()
        Dim curCount As Integer = 0
        Dim item As Object
        For Each obj As Object In mOutlookFolders.Items
            item = obj
            Dim isAllDay As Integer = 0
            ' AllDayEvent is read late-bound and turned into the 0/1 value that the all_day column
            ' holds.
            If item.AllDayEvent Then
                isAllDay = 1
            End If
            Dim err As String = String.Empty
            Dim sql_insert As String = "Insert into Event(summary,location,description,start_date,start_tz,end_date,all_day,calendar_id,orig_event_id,orig_start_date) values('{0}','{1}','{2}',{3},'_float',{4},{5},2,0,0)"
            ' Outlook start and end times are shifted by 8 hours, which makes up for GetPhoneTime's
            ' 08:00 base, and stored as "_float" seconds from 2001-01-01 00:00 as the list reads them.
            sql_insert = String.Format(sql_insert, SQLiteClass.ReplaceSQL(item.Subject & ""), SQLiteClass.ReplaceSQL(item.Location & ""), SQLiteClass.ReplaceSQL(item.Body & ""), GetPhoneTime(item.Start.AddHours(8)), GetPhoneTime(item.End.AddHours(8)), isAllDay)
            SQLiteClass.ExecuteNoQuery(sql_insert, mcnnSQLite, Nothing, Nothing, err)
            curCount += 1
            ' The total is re-read from the folder on each pass to drive the progress bar through
            ' SyncEvent.
            RaiseEvent OnSync(Me, New CommonProgressEventArgs(curCount, mOutlookFolders.Items.Count))
        Next
        '执行更新
        btn_List_Click(btn_List, New EventArgs)
    End Sub

    ''' <summary>
    ''' Sends every event row to Outlook. A matching Outlook item is updated and anything else
    ''' becomes a new item, so running it again updates instead of duplicating when the match holds.
    ''' </summary>
    Public Sub SyncToOutlook()
        Dim sql As String = String.Empty
        Dim err As String = String.Empty
        sql = "select * from Event"
        Dim result As DataTable = SQLiteClass.ExecuteSQL(sql, mcnnSQLite, err)
        If result Is Nothing Then
            Return
        End If
        Dim curCount As Integer = 0
        Dim syncError As String = ""
        ' If several rows fail, only the last error message is kept and shown.
        For Each row As DataRow In result.Rows
            Dim subject As String = row("summary") & ""
            Dim outlookItem As Object = GetItemIfExist(subject, row)
            ' No match found, so a new item is created from the Outlook application and filled in
            ' the same way as a matched one.
            If outlookItem Is Nothing Then
                outlookItem = mOutlookApp.CreateItem(1)
            End If
            ' An error on a row is reported after the loop, so the remaining rows are still sent
            ' and counted.
            Try
                outlookItem.Subject = subject
                outlookItem.Location = row("location") & ""
                outlookItem.Body = row("description") & ""
                ' Times are sent as stored; UTC rows are not converted to local time, unlike in the
                ' list view.
                Dim startTime As Date = GetPcTime(row("start_date"), "2001-01-01 00:00")
                Dim endTime As Date = GetPcTime(row("end_date"), "2001-01-01 00:00")
                ' Outlook gets start no later than end. A row stored with start 10:00 and end
                ' 09:00 is sent as 09:00 to 10:00.
                If startTime < endTime Then
                    outlookItem.Start = startTime
                    outlookItem.End = endTime
                Else
                    outlookItem.Start = endTime
                    outlookItem.End = startTime
                End If
                outlookItem.AllDayEvent = CBool(row("all_day"))
                ' Save writes the item to Outlook. An exception here or in any assignment above is
                ' caught per row.
                outlookItem.Save()
            Catch ex As Exception
                syncError = ex.Message
            End Try
            curCount += 1
            RaiseEvent OnSync(Me, New CommonProgressEventArgs(curCount, result.Rows.Count))
        Next
        If syncError.Length > 0 Then
            MessageBox.Show(syncError, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Exports all event rows to an .ics file chosen by the user, using the
    ''' dalleNo.iPhoneTovCalendar helper with the open connection. The progress panel is shown here
    ''' and hidden by NdBtnSync_Click.
    ''' </summary>
    Public Sub iPhoneTovCalendar()
        Dim dialog As New SaveFileDialog
        dialog.Filter = "Calendar files(*.ics)|*.ics"
        If dialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        pnlProgress.Visible = True

        Application.DoEvents()
        Dim filename As String = dialog.FileName
        Dim sql As String = String.Empty
        Dim err As String = String.Empty
        sql = "select * from Event"
        Dim result As DataTable = SQLiteClass.ExecuteSQL(sql, mcnnSQLite, err)
        If result IsNot Nothing Then
            Dim calendar As New dalleNo.iPhoneTovCalendar
            calendar.MconAddress = mcnnSQLite
            calendar.ExportIphoneToVcalendar(filename, result)
        End If

        ' Fires a single 1-of-1 progress step, so the bar reads 100 % after the export.
        RaiseEvent OnSync(Me, New CommonProgressEventArgs(1, 1))
    End Sub

    ''' <summary>
    ''' Imports an .ics file into the temp database through vCalendarToiPhone on the open
    ''' connection, then hides the progress panel and reloads the list. Nothing reaches the phone
    ''' until an update is run.
    ''' </summary>
    Public Sub vCalendarToIphone()
        Dim dialog As New OpenFileDialog
        dialog.Filter = "Calendar files(*.ics)|*.ics"
        If dialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        pnlProgress.Visible = True

        Application.DoEvents()
        Dim filename As String = dialog.FileName

        Dim calendar As New vCalendarToiPhone
        calendar.MconAddress = mcnnSQLite
        calendar.ImportVcalendarToiPhone(filename)

        RaiseEvent OnSync(Me, New CommonProgressEventArgs(1, 1))

        pnlProgress.Visible = False
        LoadList()
    End Sub

    ''' <summary>
    ''' Finds an Outlook item with the same trimmed, case-insensitive subject and location. It
    ''' counts as a match when both are all-day, or when both start and end match as strings. The
    ''' Outlook Items collection is 1-based, so the loop runs from 1 to Count.
    ''' </summary>
    Private Function GetItemIfExist(ByVal subject As String, ByVal drRow As DataRow) As Object
        If mOutlookFolders.Items.Count <= 0 Then
            Return Nothing
        End If
        For i As Integer = 1 To mOutlookFolders.Items.Count
            Dim item As Object = mOutlookFolders.Items(i)
            If item.Subject.Trim.ToLower() = subject.Trim.ToLower() AndAlso item.Location.Trim.ToLower() = (drRow("location") & "").Trim.ToLower() Then
                ' The all-day check comes first, so an all-day pair matches even if the stored
                ' times differ.
                If item.AllDayEvent AndAlso drRow("all_day") Then
                    Return item
                ElseIf item.Start.ToString() = GetPcTime(drRow("start_date"), "2001-01-01 00:00").ToString() Then
                    If item.End.ToString() = GetPcTime(drRow("end_date"), "2001-01-01 00:00").ToString() Then
                        Return item
                    End If
                End If
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region "同步相关"
    ''' <summary>
    ''' Runs the action chosen in SyncCalendarForm: 1 sends to Outlook, 2 pulls from Outlook and
    ''' then uploads to the phone, 3 exports to .ics, and 4 imports from .ics. Both Outlook paths do
    ''' nothing when ConnectOutlook fails.
    ''' </summary>
    Private Sub NdBtnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NdBtnSync.Click
        Dim dlgFrm As New SyncCalendarForm(MyiPhone, iResource)
        If dlgFrm.ShowDialog() = DialogResult.OK Then
            If dlgFrm.IsSyncOutlook = 1 Then
                '同步到outlook 执行outlook连接
                If ConnectOutlook() Then
                    pnlProgress.Visible = True
                    Application.DoEvents()
                    SyncToOutlook()
                    pnlProgress.Visible = False
                End If
            ElseIf dlgFrm.IsSyncOutlook = 2 Then
                '同步到iPhone
                If ConnectOutlook() Then
                    pnlProgress.Visible = True
                    Application.DoEvents()
                    SynciPhone()
                    pnlProgress.Visible = False
                    ' Pulling from Outlook only changes the temp database, so the update handler
                    ' is called to offer copying it to the phone.
                    btn_update_Click(sender, e)
                End If
            ElseIf dlgFrm.IsSyncOutlook = 3 Then
                '导出iPhone中的数据到电脑上
                iPhoneTovCalendar()
                pnlProgress.Visible = False
            ElseIf dlgFrm.IsSyncOutlook = 4 Then
                vCalendarToIphone()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the bar whenever the total changes, then shows the step as a percentage. The Format
    ''' "%" multiplies by 100, so step 3 of 4 gives 0.75, shown as "75 %".
    ''' </summary>
    Private Sub SyncEvent(ByVal sender As System.Object, ByVal e As CommonProgressEventArgs) Handles Me.OnSync
        If pgbSingle.Maximum <> e.Total Then
            pgbSingle.Maximum = e.Total
            pgbSingle.Value = 0
        End If
        pgbSingle.Value = e.Current
        lblSingleProgress.Text = iResource.GetString("Calendar.Info.Progress") + Format((pgbSingle.Value / pgbSingle.Maximum), "0 % ")
        ' The sync loops run on the UI thread, so DoEvents is needed to repaint the bar between
        ' steps.
        Application.DoEvents()

    End Sub
#End Region
End Class

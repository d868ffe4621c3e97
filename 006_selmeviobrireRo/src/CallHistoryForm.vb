' Shows a device's call history in a list window. CreateConnection copies the call database and
' the address book database from the device into temp files and opens SQLite connections on them.
' LoadList then queries the calls, looks up each caller's name through GetCallMan and totals
' incoming and outgoing talk time. The filter tree reloads the list by call type, and deletions
' change only the local copy and set mblnHasChanged until btn_update_Click copies the file back to
' the device. Both connections are form-wide state, opened from InitControls and closed in
' FormClosing; the text and Excel exports read only what the list currently shows.
Imports selmevio.iPhone
Imports selmevio.brataNo

Public Class CallHistoryForm

    ''' <summary>
    ''' Set True after a successful delete and back to False after a successful update; FormClosing
    ''' checks it to offer to write the edited database back to the device.
    ''' </summary>
    Private mblnHasChanged As Boolean = False

    ''' <summary>
    ''' The paths are plain concatenations with no separator added, so the temp and backup folder
    ''' strings must already end with a path separator.
    ''' </summary>
    Private mstrCallTempDB As String = PublicModule.gstrTempFolder & "call_history.db"
    Private mstrCallBackup As String = PublicModule.gstrBackupFolder & "call_history.db"
    Private mstrAddressTempDB As String = PublicModule.gstrTempFolder & "AddressBook.sqlitedb"
    ''' <summary>
    ''' Connection on the local copy of the call database, shared by LoadList, deletion and update;
    ''' it stays Nothing if the device is not connected or the download fails.
    ''' </summary>
    Private mcnnSQLite As Finisar.SQLite.SQLiteConnection = Nothing
    ''' <summary>
    ''' May stay Nothing or closed, in which case GetCallMan returns empty names and the list still
    ''' loads.
    ''' </summary>
    Private mcnnAddress As Finisar.SQLite.SQLiteConnection = Nothing

    Private MyiPhone As iPhoneInterface
    Private iResource As Resource

    ''' <summary>
    ''' Stores the device and resource objects that every later method relies on for file transfer
    ''' and localized text.
    ''' </summary>
    Public Sub New(ByVal MyiPhone As iPhoneInterface, ByVal iResource As Resource)
        InitializeComponent()
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource

        CheckFolder()
    End Sub

#Region "控制按钮及面板"
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_maximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_maximize.Click
        ' The button's image set follows the window state: the normal images while maximized, the
        ' maximize images otherwise.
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
#End Region

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        ' Every caption comes from iResource by key, so changing a label means editing the
        ' resource, not this code.
        Me.Text = iResource.GetString("CallHistory.Text")
        btn_update.LabelText = iResource.GetString("Common.Button.Update")
        btn_delete.LabelText = iResource.GetString("Common.Button.Delete")
        btn_export2txt.LabelText = iResource.GetString("CallHistory.Button.ExportToText")
        btn_export2excel.LabelText = iResource.GetString("CallHistory.Label.ExportToExcel")

    End Sub

#Region "初始化控件"
    Protected Overrides Sub InitControls()
        Dim wf As New WaitForm
        wf.ShowAndSetText(iResource.GetString("Wait.Connect"))

        ' On failure, because there is no device or no call database, the form hides and closes
        ' itself.
        If CreateConnection() Then
        Else
            Me.Hide()
            Me.Close()
        End If

        '初始化列表
        With Me.lvwList
            .Columns.Clear()
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .SmallImageList = ImageList1

            '初始化列表
            .Columns.Add(iResource.GetString("CallHistory.Columns.1"), 120)
            .Columns.Add(iResource.GetString("CallHistory.Columns.2"), 120)
            .Columns.Add(iResource.GetString("CallHistory.Columns.3"), 100)
            .Columns.Add(iResource.GetString("CallHistory.Columns.4"), 70)
            .Columns.Add(iResource.GetString("CallHistory.Columns.5"), 70)

        End With

        '初始化Filter的TreeView
        With Me.tvwFilter
            .Nodes.Clear()
            .FullRowSelect = True
            .LabelEdit = False
            .ShowLines = True
            .ShowRootLines = False
            .ShowPlusMinus = True
            .HideSelection = False
            .ImageList = ImageList2
            ' Child nodes show image 2 when selected; the root overrides this with image 0.
            .SelectedImageIndex = 2
            Dim TreeNode1 As TreeNode
            ' Each node's key is the CallType value as text, such as "4" for CallInFail, which
            ' tvwFilter_AfterSelect turns back into a CallType with Val.
            TreeNode1 = .Nodes.Add(CallType.All.GetHashCode.ToString, iResource.GetString("CallHistory.TreeNode.AllRecords"), 0)
            TreeNode1.SelectedImageIndex = 0
            TreeNode1.Nodes.Add(CallType.CallOut.GetHashCode.ToString, iResource.GetString("CallHistory.TreeNode.OutRecords"), 1)
            TreeNode1.Nodes.Add(CallType.CallOutFail.GetHashCode.ToString, iResource.GetString("CallHistory.TreeNode.OutFailureRecords"), 1)
            TreeNode1.Nodes.Add(CallType.CallIn.GetHashCode.ToString, iResource.GetString("CallHistory.TreeNode.InRecords"), 1)
            TreeNode1.Nodes.Add(CallType.CallInFail.GetHashCode.ToString, iResource.GetString("CallHistory.TreeNode.InFailureRecords"), 1)
            TreeNode1.ExpandAll()
        End With

        wf.Close()

    End Sub
    Private Sub ControlsEnabled(ByVal Enabled As Boolean)
        Me.btn_close.Enabled = Enabled
        Me.btn_minimize.Enabled = Enabled
        btn_update.Enabled = Enabled
        btn_delete.Enabled = Enabled
        btn_export2txt.Enabled = Enabled
    End Sub

    '创建数据库连接
    Private Function CreateConnection() As Boolean
        ' Returns False when the device is not connected or the call database cannot be fetched;
        ' otherwise the result is LoadList's.
        If MyiPhone.IsConnected Then
            If MyiPhone.DownFromPhone(MyiPhone.CommonFile.CallHistory_DB, mstrCallTempDB) Then
                Try
                    ' A failed backup copy is ignored, so loading goes on without a backup.
                    My.Computer.FileSystem.CopyFile(mstrCallTempDB, mstrCallBackup, True)
                Catch ex As Exception

                End Try

                Dim dbFile As String = "Data Source=" & mstrCallTempDB & ";Version=3"
                mcnnSQLite = SQLiteClass.GetSQLiteConnection(dbFile)
                ' The address book is optional: when its download fails, the existing temp file at
                ' that path is opened if it can be, and an error is shown only if opening throws.
                If MyiPhone.DownFromPhone(MyiPhone.CommonFile.AddressBook_DB, mstrAddressTempDB) Then
                    dbFile = "Data Source=" & mstrAddressTempDB & ";Version=3"
                    mcnnAddress = SQLiteClass.GetSQLiteConnection(dbFile)
                Else
                    Try
                        dbFile = "Data Source=" & mstrAddressTempDB & ";Version=3"
                        mcnnAddress = SQLiteClass.GetSQLiteConnection(dbFile)
                    Catch ex As Exception
                        MessageBox.Show(iResource.GetString("AddrBookManage.Error.CannotGetPerson"), iResource.GetString("Callendar.Message.Error"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If

                Return LoadList()
            End If
        End If

        Return False
    End Function
#End Region

#Region "初始化数据列表"
    ''' <summary>
    ''' The numeric values double as tree node keys, so renumbering them changes which filter each
    ''' node applies.
    ''' </summary>
    Private Enum CallType
        All = 0
        CallOut = 1
        CallOutFail = 2
        CallIn = 3
        CallInFail = 4
    End Enum

    ''' <summary>
    ''' Fills lvwList from the call table for the chosen ShowType and sets lbl_Duration to the
    ''' totals; returns False without touching the list when the call connection is not open.
    ''' </summary>
    Private Function LoadList(Optional ByVal ShowType As CallType = CallType.All) As Boolean
        '加载列表
        Dim dt As DataTable
        Dim lngTotalInTime As Long = 0  '用于统计总通话时长, 呼入
        Dim lngTotalOutTime As Long = 0 '用于统计总通话时长, 呼出
        If Not mcnnSQLite Is Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            '清空列表
            Me.lvwList.Items.Clear()
            ' Column -1 removes the sorter, so the rows keep the query's newest-first order
            ' instead of being resorted as they are added.
            Me.ListViewSort(-1, lvwList)

            Dim errInfo As String = ""
            ' "%s" is replaced by one of the fixed WHERE clauses below; it is not a format
            ' argument.
            Dim strSQL As String = "SELECT ROWID,address,date,duration,flags,id from call where %s ORDER BY date DESC"
            Dim strWhere As String = ""

            '设置排序条件
            Select Case ShowType
                Case CallType.All
                    ' "1=1" keeps the SQL valid when no filter applies.
                    strWhere = "1=1"
                Case CallType.CallIn
                    ' The filters treat flags 4 as incoming and flags 5 as outgoing, with a zero
                    ' duration marking a failed call.
                    strWhere = "flags=4 and duration<>0"
                Case CallType.CallInFail
                    strWhere = "flags=4 and duration=0"
                Case CallType.CallOut
                    strWhere = "flags=5 and duration<>0"
                Case CallType.CallOutFail
                    strWhere = "flags=5 and duration=0"
            End Select

            strSQL = strSQL.Replace("%s", strWhere)

            dt = SQLiteClass.ExecuteSQL(strSQL, mcnnSQLite, errInfo)
            Dim row As DataRow
            If Not dt Is Nothing Then
                Dim duration As Integer
                Dim intFlags As Integer
                For Each row In dt.Rows
                    intFlags = row("flags")
                    Dim strName As String = ""
                    ' Outgoing rows look up the name by the row's id, matched to an address book
                    ' ROWID; all other rows match the address against stored contact values.
                    If intFlags = 5 Then
                        strName = GetCallMan(row("id"), 5)
                    Else
                        strName = GetCallMan(row("address"), 4)
                    End If

                    duration = row("duration")
                    ' For example flags 5 with duration 0 becomes 50 and shows the second
                    ' call-type label; rows with flags other than 4 or 5 get an empty type and add
                    ' nothing to either total.
                    If duration = 0 Then intFlags = intFlags * 10 '如果通话时长为0, 则为通话未接或已拒绝
                    Dim strCallType As String = ""
                    Select Case intFlags
                        Case 5
                            strCallType = iResource.GetString("CallHistory.CallType.1")
                            lngTotalOutTime += duration '呼出时长
                        Case 50
                            strCallType = iResource.GetString("CallHistory.CallType.2")
                        Case 4
                            strCallType = iResource.GetString("CallHistory.CallType.3")
                            lngTotalInTime += duration  '呼入时长
                        Case 40
                            strCallType = iResource.GetString("CallHistory.CallType.4")
                    End Select

                    ' The date column is taken as seconds after 1970-01-01 08:00, so 3600 is shown
                    ' as "70/01/01 09:00"; ExportToExcel parses this same text format back.
                    Dim ListItem As ListViewItem = Me.lvwList.Items.Add(DateAdd(DateInterval.Second, row("date"), CDate("1970-01-01 08:00")).ToString("yy/MM/dd HH:mm"), 0)
                    ListItem.SubItems.Add(row("address"))
                    ListItem.SubItems.Add(strName)  '姓名
                    ListItem.SubItems.Add(strCallType)  '通话类型
                    ListItem.SubItems.Add(GetTimeFormat(duration))
                    ' The ROWID in Tag is what btn_delete_Click uses to delete the row.
                    ListItem.Tag = row("ROWID")
                Next
            End If

            ' The resource text carries %s1, %s2 and %s3 for total, incoming and outgoing time;
            ' AlwaysShow makes an empty total read as zero minutes rather than blank.
            lbl_Duration.Text = iResource.GetString("CallHistory.CallTime").Replace("%s1", GetTimeFormat(lngTotalOutTime + lngTotalInTime, True)).Replace("%s2", GetTimeFormat(lngTotalInTime, True)).Replace("%s3", GetTimeFormat(lngTotalOutTime, True))

            If Me.lvwList.Items.Count > 0 Then
                Me.lvwList.Items(0).Selected = True
            End If

            Return True
        End If

        Return False
    End Function
#End Region

#Region "列表排序"
    ''' <summary>
    ''' Clicking the same column again reverses the order; clicking another column starts ascending.
    ''' </summary>
    Private Sub lvwList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwList.ColumnClick
        Me.ListViewSort(e.Column, sender)
    End Sub

    ''' <summary>
    ''' Keeps one ListViewItemComparer per list and uses its Column and SortOrder to decide the next
    ''' order; Column -1 clears sorting altogether.
    ''' </summary>
    Private Sub ListViewSort(ByVal Column As Integer, ByVal objListView As ListView)
        Dim Comparer As ListViewItemComparer = objListView.ListViewItemSorter
        Dim Order As SortOrder = SortOrder.Ascending

        ' Ascending becomes Descending and the reverse; any other stored order becomes None.
        If Not Comparer Is Nothing Then '已排序
            If Column = Comparer.Column Then
                Select Case Comparer.SortOrder
                    Case SortOrder.Ascending
                        Order = SortOrder.Descending
                    Case SortOrder.Descending
                        Order = SortOrder.Ascending
                    Case Else
                        Order = SortOrder.None
                End Select
            Else
                ' Switching columns clears the header image of the previously sorted column.
                objListView.Columns(Comparer.Column).ImageIndex = -1
            End If
        End If

        Try
            If Column = -1 Then
                objListView.ListViewItemSorter = Nothing
                Exit Sub
            End If

            ' Reading the column first makes an out-of-range index throw here, and the Catch then
            ' leaves the list unsorted.
            Dim ch As ColumnHeader = objListView.Columns(Column)
            objListView.ListViewItemSorter = New ListViewItemComparer(Column, Order)
        Catch ex As Exception
            objListView.ListViewItemSorter = Nothing
        End Try
    End Sub
#End Region

#Region "获取来电人姓名"
    ''' <summary>
    ''' Returns last name followed directly by first name, with no space, from the first matching
    ''' contact, or "" when there is no open address connection, no match or a failed query.
    ''' </summary>
    Private Function GetCallMan(ByVal id As String, ByVal Callflags As Integer) As String
        GetCallMan = ""

        If Not mcnnAddress Is Nothing AndAlso mcnnAddress.State = ConnectionState.Open Then
            Dim strSQL As String = ""
            Dim dt As DataTable
            Dim errInfo As String = ""
            If Callflags = 5 Then
                ' Val turns a non-numeric id into 0, which is still a valid query.
                strSQL = "SELECT first,last from abperson where ROWID=" & Val(id)
            Else
                ' Single quotes are doubled so a value containing "'" stays inside the SQL string
                ' literal.
                strSQL = "SELECT first,last from abperson left join abmultivalue on abperson.rowid=abmultivalue.record_id where abmultivalue.value='" & Replace(id, "'", "''") & "'"
            End If
            dt = SQLiteClass.ExecuteSQL(strSQL, mcnnAddress, errInfo)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Return dt.Rows(0).Item("last").ToString & dt.Rows(0).Item("first").ToString
            End If
        End If

    End Function
#End Region

#Region "格式化时间长度"
    ''' <summary>
    ''' Splits seconds into hours, minutes and seconds and appends only the non-zero parts; for
    ''' example 3725 gives 1 hour, 2 minutes and 5 seconds, each followed by its localized unit.
    ''' </summary>
    Private Function GetTimeFormat(ByVal seconds As Integer, Optional ByVal AlwaysShow As Boolean = False) As String
        Dim hour As Integer
        Dim minute As Integer
        Dim sec As Integer
        Dim strTimeFormat As String = ""


        hour = seconds \ (60 * 60)
        minute = (seconds - hour * (60 * 60)) \ 60
        sec = seconds - hour * (60 * 60) - minute * 60

        If hour > 0 Then
            strTimeFormat &= hour & iResource.GetString("CallHistory.Hour")
        End If
        If minute > 0 Then
            strTimeFormat &= minute & iResource.GetString("CallHistory.Minute")
        End If
        If sec > 0 Then
            strTimeFormat &= sec & iResource.GetString("CallHistory.Second")
        End If

        ' Zero seconds gives "" unless AlwaysShow is set, in which case it gives "0" plus the
        ' minute unit.
        If strTimeFormat.Length = 0 Then
            If AlwaysShow Then
                strTimeFormat &= "0" & iResource.GetString("CallHistory.Minute")
            End If
        End If

        Return strTimeFormat

    End Function
#End Region

#Region "导出到Excel"
    ''' <summary>
    ''' Writes the current list to a new workbook: title in row 1, headers in row 2, one row per
    ''' item from row 3, and a timestamp row after the last item.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim SaveDlg As New SaveFileDialog
        SaveDlg.Filter = "Excel(*.xls)|*.xls|All Files(*.*)|*.*"
        SaveDlg.FileName = "CallHistory.xls"

        If SaveDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim wf As New WaitForm
            wf.ShowAndSetText(iResource.GetString("CallHistory.WaitForm.ConnectExcel"))

            Dim objExcel As Object = Nothing
            Dim objWorkBook As Object = Nothing
            Dim objSheet As Object = Nothing

            Try
                ' Excel is driven by late binding through CreateObject, so every member call below
                ' is resolved at run time and fails with an exception if Excel is not installed.
                objExcel = CreateObject("Excel.Application")
                objWorkBook = objExcel.Workbooks.Add
                objSheet = objWorkBook.Worksheets(1) '创建表名
                wf.SetStatusText(iResource.GetString("CallHistory.WaitForm.ExportingRecord"))

                '设置标题

                With objSheet
                    .Range(.Cells(1, 1), .Cells(1, 5)).Merge()
                    .Cells(1, 1) = iResource.GetString("CallHistory.Report.Title")
                    .Cells(2, 1) = iResource.GetString("CallHistory.Columns.1")
                    .Cells(2, 2) = iResource.GetString("CallHistory.Columns.2")
                    .Cells(2, 3) = iResource.GetString("CallHistory.Columns.3")
                    .Cells(2, 4) = iResource.GetString("CallHistory.Columns.4")
                    .Cells(2, 5) = iResource.GetString("CallHistory.Columns.5")

                    Dim intIndex As Integer = 3
                    ' With 4 items this formats rows 3 to 7, the data rows plus the footer row.
                    With .Range(.Cells(3, 1), .Cells(intIndex + Me.lvwList.Items.Count, 1))
                        .NumberFormatLocal = "yyyy-MM-dd HH:mm"
                    End With

                    ' "@" is Excel's text number format, which keeps addresses, names and
                    ' durations as text rather than letting Excel convert them.
                    .Range(.Cells(3, 2), .Cells(intIndex + Me.lvwList.Items.Count, 5)).NumberFormatLocal = "@"
                    For Each item As ListViewItem In Me.lvwList.Items
                        ' The list's display text is parsed back into a date, in the format
                        ' LoadList wrote it in, so that Excel stores a real date value.
                        .Cells(intIndex, 1) = Date.ParseExact(item.Text, "yy/MM/dd HH:mm", Nothing)
                        .Cells(intIndex, 2) = item.SubItems(1).Text
                        .Cells(intIndex, 3) = item.SubItems(2).Text
                        .Cells(intIndex, 4) = item.SubItems(3).Text
                        .Cells(intIndex, 5) = item.SubItems(4).Text
                        intIndex += 1
                    Next

                    ' After the loop intIndex points at the first free row, which becomes the
                    ' merged footer with the export time.
                    .Range(.Cells(intIndex, 1), .Cells(intIndex, 5)).Merge()
                    .Cells(intIndex, 1) = iResource.GetString("CallHistory.Report.Time") & Now.ToString("yyyy-MM-dd HH:mm:ss")

                    .Columns(1).ColumnWidth = 15
                    .Columns(2).ColumnWidth = 18
                    .Columns(3).ColumnWidth = 10
                    .Columns(4).ColumnWidth = 10
                    .Columns(5).ColumnWidth = 10
                    '给标题栏设置粗体,背景色以及文本颜色

                    .Range(.Cells(1, 1), .Cells(1, 1)).Font.Size = 18
                    .Range(.Cells(1, 1), .Cells(1, 1)).Font.Bold = True
                    .Range(.Cells(1, 1), .Cells(1, 1)).Font.ColorIndex = 5
                    .Range(.Cells(1, 1), .Cells(1, 1)).HorizontalAlignment = -4108
                    .Range(.Cells(1, 1), .Cells(1, 1)).VerticalAlignment = -4108
                    .Range(.Cells(1, 1), .Cells(1, 1)).WrapText = False

                    .Rows(1).RowHeight = 25
                    .Rows(2).RowHeight = 20

                    .Range(.Cells(2, 1), .Cells(2, 5)).Font.Size = 12
                    .Range(.Cells(2, 1), .Cells(2, 5)).Interior.ColorIndex = 45  '背景色
                    .Range(.Cells(2, 1), .Cells(2, 5)).Font.Bold = True  '设置粗体

                    ' Borders and font size cover the header, every data row and the footer.
                    .Range(.Cells(2, 1), .Cells(intIndex, 5)).Borders.LineStyle = 1
                    .Range(.Cells(2, 1), .Cells(intIndex, 5)).Font.Size = 10

                    .Range(.Cells(intIndex, 1), .Cells(intIndex, 5)).HorizontalAlignment = -4152
                    .Range(.Cells(intIndex, 1), .Cells(intIndex, 5)).VerticalAlignment = -4108


                    .Rows(intIndex).RowHeight = 20
                End With

                ' Excel is shown to the user only after a successful save; on any error it is quit
                ' instead.
                If Not objSheet Is Nothing Then
                    objSheet.SaveAs(SaveDlg.FileName)
                    objExcel.Visible = True
                End If

            Catch ex As Exception
                MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If Not objExcel Is Nothing Then
                    objExcel.Quit()
                End If
            End Try
            wf.Close()
        End If
    End Sub
#End Region

#Region "数据操作"
    ''' <summary>
    ''' Writes the local call database back to the device after confirmation; nothing happens if the
    ''' temp file does not exist.
    ''' </summary>
    Private Sub btn_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update.Click
        If My.Computer.FileSystem.FileExists(mstrCallTempDB) Then
            If MessageBox.Show(iResource.GetString("CallHistory.Update.Confirm"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The connection is closed while CopyToPhone reads the file and reopened
                ' afterwards whether or not the copy succeeded, so the form can keep using it.
                mcnnSQLite.Close()
                Dim blnCopyOK As Boolean = MyiPhone.CopyToPhone(mstrCallTempDB, MyiPhone.CommonFile.CallHistory_DB)
                mcnnSQLite.Open()
                If blnCopyOK Then
                    ' Only a successful copy clears the pending-change flag and calls Restart on
                    ' the device.
                    mblnHasChanged = False
                    MyiPhone.Restart()
                    MessageBox.Show(iResource.GetString("CallHistory.Update.Finish"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(iResource.GetString("CallHistory.Update.Fail"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End If
        End If

    End Sub

    '删除记录
    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        ' Deletes the selected rows from the local call database only; the device copy is
        ' unchanged until btn_update_Click runs.
        If Me.lvwList.SelectedItems.Count > 0 Then
            If MessageBox.Show(iResource.GetString("CallHistory.Delete.Confirm"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim strID As String = ""
                For Each item As ListViewItem In Me.lvwList.SelectedItems
                    ' The ROWIDs from Tag are joined with commas, for example rows 12 and 15 give
                    ' "delete from call where ROWID in (12,15)".
                    strID &= item.Tag & ","
                Next
                If strID.EndsWith(",") Then strID = Strings.Left(strID, strID.Length - 1)

                Dim strSQL As String = "delete from call where ROWID in (" & strID & ")"

                ' The list is reloaded inside the open transaction, so it already reflects the
                ' delete before Commit runs.
                Dim tranSql As Finisar.SQLite.SQLiteTransaction = mcnnSQLite.BeginTransaction
                If SQLiteClass.ExecuteNoQuery(strSQL, mcnnSQLite, Nothing, tranSql, "") > 0 Then
                    If Me.tvwFilter.SelectedNode IsNot Nothing Then
                        ' The reload keeps the current filter by reading the selected node's key,
                        ' falling back to all records.
                        LoadList(Val(tvwFilter.SelectedNode.Name))
                    Else
                        LoadList(CallType.All)
                    End If
                    mblnHasChanged = True
                    tranSql.Commit()
                Else
                    ' When no row was deleted the transaction is rolled back and mblnHasChanged is
                    ' left as it was.
                    tranSql.Rollback()
                End If
            End If

        End If

    End Sub
#End Region

#Region "导出到文本"
    ''' <summary>
    ''' Writes the list as padded, tab-separated lines between dashed rules, followed by the
    ''' duration totals and the export time, in UTF-8, then opens the file.
    ''' </summary>
    Private Sub btn_export2txt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export2txt.Click
        Dim SaveDlg As New SaveFileDialog
        With SaveDlg
            .Filter = iResource.GetString("Files.Text") & "(*.txt)|*.txt|" & iResource.GetString("Files.AllFile") & "(*.*)|*.*"
            .FileName = "CallHistory.txt"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' False overwrites any existing file rather than appending to it.
                Dim sw As New IO.StreamWriter(.FileName, False, System.Text.Encoding.UTF8)
                Try
                    sw.WriteLine(vbCrLf & iResource.GetString("CallHistory.Report.Title"))
                    sw.WriteLine("".PadRight(90, "-"))
                    sw.WriteLine(iResource.GetString("CallHistory.Columns.1").PadRight(13) & vbTab & iResource.GetString("CallHistory.Columns.2").PadLeft(16) & vbTab & iResource.GetString("CallHistory.Columns.3").PadLeft(9) & vbTab & iResource.GetString("CallHistory.Columns.4").PadLeft(10) & vbTab & iResource.GetString("CallHistory.Columns.5").PadLeft(8))
                    sw.WriteLine("".PadRight(90, "-"))
                    For Each item As ListViewItem In Me.lvwList.Items
                        sw.WriteLine(item.Text.PadRight(15) & vbTab & item.SubItems(1).Text.PadLeft(20) & vbTab & item.SubItems(2).Text.PadLeft(9) & vbTab & item.SubItems(3).Text.PadLeft(8) & vbTab & item.SubItems(4).Text.PadLeft(10))
                    Next
                    sw.WriteLine("".PadRight(90, "-"))
                    sw.WriteLine(Me.lbl_Duration.Text)
                    sw.WriteLine("".PadRight(90, "-"))
                    sw.WriteLine(iResource.GetString("CallHistory.Report.Time") & Now.ToString("yyyy-MM-dd HH:mm:ss"))
                    sw.WriteLine("")
                Finally
                    ' Disposing the writer in Finally closes the file even if a write throws.
                    If Not sw Is Nothing Then sw.Dispose()
                End Try

                ' Process.Start opens the saved file with the program associated with its
                ' extension.
                Process.Start(.FileName)
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' When there are unsaved deletions the user chooses: Yes writes them to the device, No
    ''' discards them, Cancel keeps the form open.
    ''' </summary>
    Private Sub CallHistoryForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mblnHasChanged Then
            Dim result As DialogResult
            result = MessageBox.Show(iResource.GetString("Message.IsSaveToPhone"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            If result = Windows.Forms.DialogResult.Yes Then
                ' The update handler runs its own confirmation, and the form closes even if that
                ' update is declined or fails.
                Me.btn_update_Click(Me.btn_update, New EventArgs)
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Each connection is closed and disposed only if it is open; one that was never opened is
        ' left alone.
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
    ''' Val turns the selected node's key back into a CallType, for example "3" gives the answered
    ''' incoming filter.
    ''' </summary>
    Private Sub tvwFilter_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFilter.AfterSelect
        LoadList(Val(tvwFilter.SelectedNode.Name))
    End Sub

    ''' <summary>
    ''' Exports whatever the list currently shows, so the active filter and sort order carry into
    ''' the workbook.
    ''' </summary>
    Private Sub btn_export2excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export2excel.Click
        ExportToExcel()
    End Sub
End Class

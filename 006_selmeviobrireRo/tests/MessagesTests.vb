' These tests drive the message, contact and call-history screens on separate copies of the sample
' phone. Each builds its form on NewPhone, shows it with Shown, reads its lists with Texts and
' calls its handlers with Run inside Answering. Dialogs get Yes or OK by default, and Pick where a
' file must be named. The checks then query the copy's SQLite databases through Query, or open
' exported spreadsheets with NPOI. The shared constructor first sets up the suite's shared phone,
' then moves the temp folder to one of this run's own.
Imports System.Data
Imports System.Linq
Imports Mono.Data.Sqlite
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports selmevio.brataNo
Imports selmevio.iPhone

''' <summary>
''' Messages, contacts and call history (M1-M5) through the forms' own handlers, each on its own copy
''' of the sample phone.
''' </summary>
Public Class MessagesTests

    ''' <summary>
    ''' Query joins PhoneFolder and this path directly, so the path must start with a slash.
    ''' </summary>
    Private Const Library As String = "/var/root/Library/"

    Shared Sub New()
        ' MyPCSuite's shared phone is the copy StartTests names, whichever class runs first.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(StartTests).TypeHandle)
        ' A temp folder of this run's own: other runs on the machine download into the shared one.
        gstrTempFolder = TempName("messages-") & "\"
        ' CheckFolder runs only after gstrTempFolder is reassigned, so it works on this run's
        ' folder.
        CheckFolder()
    End Sub

    <Fact>
    Public Sub M1_SMS_ListsNamedConversationsDeletesOneAndWritesBack()
        ' NewPhone() runs inside the arguments, so PhoneFolder names this form's copy for the
        ' Query calls below.
        Dim f As New SMSForm(NewPhone(), MyPCSuite.MyResource)
        Shown(f)
        Dim lvw As ListView = Ctl(f, "lvwList")
        Assert.Equal(New String() {"SmithJohn", "张三"}, Texts(lvw))

        ' Item 0 is deselected explicitly, so only the second conversation is deleted.
        lvw.Items(0).Selected = False
        lvw.Items(1).Selected = True
        Answering(Sub() Run(f, "btn_delete_Click"))
        Assert.Equal(New String() {"SmithJohn"}, Texts(lvw))
        ' Delete only changes the list; the database still holds that conversation's two messages
        ' until btn_update writes back.
        Assert.Equal(2, Query(Library & "SMS/sms.db", "select * from message where address='13800138000'").Rows.Count)

        Answering(Sub() Run(f, "btn_update_Click"))
        f.Close()
        Assert.Equal(0, Query(Library & "SMS/sms.db", "select * from message where address='13800138000'").Rows.Count)
        ' The other conversation and its one message stay in the database.
        Assert.Equal(1, Query(Library & "SMS/sms.db", "select * from message where address='5551234'").Rows.Count)
    End Sub

    <Fact>
    Public Sub SMS_ExportShowsEveryMessagesTimeAsADate()
        Dim phone As iPhoneInterface = NewPhone()
        ' The export formats one row per conversation ahead; a fourth message lies past them.
        Using cnn = SQLiteClass.GetSQLiteConnection("Data Source=" & PhoneFolder & Library & "SMS/sms.db;Version=3")
            SQLiteClass.ExecuteNoQuery("insert into message(address, date, text, flags) values ('5551234', 1797500000, 'x', 2)", cnn)
        End Using
        Dim f As New SMSForm(phone, MyPCSuite.MyResource)
        Dim sFile As String = TempName("sms-") & ".xls"
        Shown(f)
        Answering(Sub() Run(f, "btn_export_Click"), Pick(sFile))
        f.Close()
        Using fs As New FileStream(sFile, FileMode.Open)
            Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(fs).GetSheetAt(0)
            ' LastRowNum is zero-based. A value of 4 is the header row plus four message rows: the
            ' sample's three and the one inserted above.
            Assert.Equal(4, sheet.LastRowNum)
            For r As Integer = 1 To 4
                ' Column 3 must carry a date format in every row. The failure message names the
                ' spreadsheet row, which is r + 1.
                Assert.True(NPOI.SS.UserModel.DateUtil.IsCellDateFormatted(sheet.GetRow(r).GetCell(3)), "row " & r + 1)
            Next
            ' 1970-01-01 08:00 plus the inserted message's 1797500000 seconds.
            Dim inserted = Enumerable.Range(1, 4).Select(Function(r) sheet.GetRow(r)).Single(Function(row) row.GetCell(4).StringCellValue = "x")
            ' The date is compared to the minute, so seconds in the cell don't matter.
            Assert.Equal("2026-12-17 17:33", inserted.GetCell(3).DateCellValue.ToString("yyyy-MM-dd HH:mm"))
        End Using
    End Sub

    <Fact>
    Public Sub M2_SendSMS_SendsToTwoNumbersThroughTheDaemonSpool()
        Dim f As New SendSMSForm(NewPhone(), MyPCSuite.MyResource)
        Shown(f)
        Ctl(f, "txt_SMS").Text = "See you at 8"
        Ctl(f, "txt_To").Text = "13900139000,5559876"
        ' Typing the numbers sets the window title to the matching contacts' names, in the order
        ' the numbers were typed.
        Assert.Equal("李四,LeeAnna", f.Text)

        Answering(Sub() Run(f, "btn_send_Click"))
        Assert.True(f.IsSendSMS)
        Assert.Contains("李四(13900139000)", Ctl(f, "txt_History").Text)
        Assert.Contains("LeeAnna(5559876)", Ctl(f, "txt_History").Text)
        ' Each recipient gets its own stored message with flags=3, and ordering by address makes
        ' the order fixed.
        Assert.Equal(New String() {"13900139000", "5559876"}, Query(Library & "SMS/sms.db", "select address from message where flags=3 and text='See you at 8' order by address").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray)
        f.Close()
    End Sub

    <Fact>
    Public Sub SMS_NumbersWrittenDifferentlyShareOneConversation()
        Dim phone As iPhoneInterface = NewPhone()
        Using cnn = SQLiteClass.GetSQLiteConnection("Data Source=" & PhoneFolder & Library & "SMS/sms.db;Version=3")
            ' The number is written with a country code, spaces and dashes. The list still shows
            ' two conversations, so it joined the conversation for the plain digits, and that
            ' conversation now comes first.
            SQLiteClass.ExecuteNoQuery("insert into message(address, date, text, flags) values (@a, 1797500000, 'x', 2)", cnn, New SQLiteParameter() {New SQLiteParameter("@a", "+86 138-0013-8000")})
        End Using
        Dim f As New SMSForm(phone, MyPCSuite.MyResource)
        Shown(f)
        Assert.Equal(New String() {"张三", "SmithJohn"}, Texts(Ctl(f, "lvwList")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SendSMS_AnEmptyRecipientIsReportedFailedAndTheTextKept()
        Dim f As New SendSMSForm(NewPhone(), MyPCSuite.MyResource)
        Shown(f)
        Ctl(f, "txt_SMS").Text = "Retry me"
        ' The trailing comma leaves an empty second recipient.
        Ctl(f, "txt_To").Text = "5551234,"
        Answering(Sub() Run(f, "btn_send_Click"))
        Assert.Contains(MyPCSuite.MyResource.GetString("SendSMS.SendFailure"), Ctl(f, "txt_History").Text)
        Assert.Equal("Retry me", Ctl(f, "txt_SMS").Text)
        ' Only the real recipient's message is stored.
        Assert.Equal(1, Query(Library & "SMS/sms.db", "select * from message where text='Retry me'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub M3_PhoneNumberChoose_GroupsFindsByPinyinInitialsAndReturnsNumbers()
        Dim f As New PhoneNumberChooseForm(NewPhone(), MyPCSuite.MyResource)
        ' A number set before the form is shown appears in the selection list.
        f.Numbers = "5551234"
        ' Query is used for its insert; the empty DataTable it returns is ignored.
        Query(Library & "AddressBook/AddressBook.sqlitedb", "insert into ABPerson(ROWID, First, Last, FirstSort, LastSort) values (6, 'Zed', 'Sa', 'Zed', 'Sa')")
        Query(Library & "AddressBook/AddressBook.sqlitedb", "insert into ABMultiValue values (6, 3, '5550000')")
        ' Any copy left in the temp folder is removed, so the form reads the address book with the
        ' rows just inserted.
        File.Delete(gstrTempFolder.Replace("\", "/") & "AddressBook.sqlitedb")
        Shown(f)
        Dim lvw As ListView = Ctl(f, "lvwList")
        ' Contacts are grouped by the initial of their last name at first.
        Assert.Equal("S", lvw.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "5551234").Group.Name)
        ' Within a last-name group the contacts follow their last names.
        Assert.Equal(New String() {"Sa Zed", "Smith John"}, lvw.Items.Cast(Of ListViewItem).Where(Function(i) i.Group.Name = "S").Select(Function(i) i.Text).ToArray)
        Assert.Equal(New String() {"5551234"}, Texts(Ctl(f, "lvwSelect"), 1))

        ' Typing pinyin initials selects the matching contact in the list.
        Ctl(f, "txt_Search").Text = "zs"
        Assert.Equal("13800138000", lvw.SelectedItems(0).SubItems(1).Text)
        Answering(Sub() Run(f, "btn_add_Click"))
        ' Sort regroups by first name, so the same number moves from group S to group J.
        Answering(Sub() Run(f, "btn_Sort_Click"))
        Assert.Equal("J", lvw.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "5551234").Group.Name)
        Answering(Sub() Run(f, "btn_OK_Click"))
        ' The result lists the numbers comma-separated, the preset number first and the added one
        ' after.
        Assert.Equal("5551234,13800138000", f.Numbers)
    End Sub

    <Fact>
    Public Sub M4_CallHistory_FiltersDeletesWritesBackAndExports()
        Dim f As New CallHistoryForm(NewPhone(), MyPCSuite.MyResource)
        Shown(f)
        Dim lvw As ListView = Ctl(f, "lvwList")
        ' Column 2 holds the contact name and is empty for a number that has no contact.
        Assert.Equal(New String() {"", "SmithJohn", "李四", "张三"}, Texts(lvw, 2))
        Dim tvw As TreeView = Ctl(f, "tvwFilter")
        tvw.SelectedNode = tvw.Nodes(0).Nodes("3")
        Assert.Equal(New String() {"13800138000"}, Texts(lvw, 1))

        lvw.Items(0).Selected = True
        ' The delete only changes the list; btn_update writes it back, which leaves three calls in
        ' the database.
        Answering(Sub() Run(f, "btn_delete_Click"))
        Answering(Sub() Run(f, "btn_update_Click"))
        Assert.Equal(3, Query(Library & "CallHistory/call_history.db", "select * from call").Rows.Count)

        ' Selecting the root node brings the whole list back before exporting.
        tvw.SelectedNode = tvw.Nodes(0)
        Dim sFile As String = TempName("calls-")
        Answering(Sub() Run(f, "btn_export2excel_Click"), Pick(sFile & ".xls"))
        Using xls As New FileStream(sFile & ".xls", FileMode.Open)
            Dim sheet As ISheet = New HSSFWorkbook(xls).GetSheetAt(0)
            Assert.Equal(MyPCSuite.MyResource.GetString("CallHistory.Report.Title"), sheet.GetRow(0).GetCell(0).StringCellValue)
            ' The first call is on sheet row 2. Its date cell must equal the list's text parsed in
            ' the list's yy/MM/dd HH:mm format.
            Assert.Equal(Date.ParseExact(lvw.Items(0).Text, "yy/MM/dd HH:mm", Nothing), sheet.GetRow(2).GetCell(0).DateCellValue)
            ' Columns 1 and 2 of each exported row, joined by a space, must match the list's
            ' number and name columns in order.
            Assert.Equal(Texts(lvw, 1, 2), Enumerable.Range(2, lvw.Items.Count).Select(Function(r) sheet.GetRow(r).GetCell(1).StringCellValue & " " & sheet.GetRow(r).GetCell(2).StringCellValue))
        End Using
        Try
            ' The text export is written before the form tries to open it, so the file is checked
            ' even when the open fails.
            Answering(Sub() Run(f, "btn_export2txt_Click"), Pick(sFile & ".txt"))
        Catch ex As Reflection.TargetInvocationException When TypeOf ex.InnerException Is ComponentModel.Win32Exception
            ' No program here to open the written .txt with.
        End Try
        Assert.Contains("5551234", File.ReadAllText(sFile & ".txt"))
        f.Close()
    End Sub

    <Fact>
    Public Sub M5_AddressSortPack_InstallsThePinyinSortAndUploads()
        Dim phone As iPhoneInterface = NewPhone()
        ' The form expects the address book already downloaded here, and this path is removed
        ' again after the install.
        Dim sTemp As String = gstrTempFolder.Replace("\", "/") & "AddressBook.sqlitedb"
        ' Its caller hands it the address book downloaded to the temp folder.
        phone.DownFromPhone(phone.CommonFile.AddressBook_DB, sTemp)
        ' The version passed in is the one written to the PinyinVersion table.
        Dim f As New AddressSortPackForm(phone, MyPCSuite.MyResource, "1.0.0")
        Shown(f)
        Answering(Sub() Run(f, "btn_Install_Click"))
        ' The downloaded copy is removed so later tests read the phone's updated address book.
        File.Delete(sTemp)
        ' It closes itself on the completed upload; one left open would stand in later tests' way.
        Dim sInfo As String = If(f.IsDisposed, Nothing, Ctl(f, "lbl_Info").Text)
        f.Dispose()

        ' sInfo is only set when the form is still open, and then the failure shows its status
        ' text.
        Assert.True(sInfo Is Nothing, sInfo)
        ' The install fills the sort columns with uppercase pinyin; Trim drops any padding around
        ' the value.
        Assert.Equal("ZHANG", Query(Library & "AddressBook/AddressBook.sqlitedb", "select LastSort from ABPerson where ROWID=1").Rows(0)(0).ToString.Trim)
        Assert.Equal("JOHN SMITH", Query(Library & "AddressBook/AddressBook.sqlitedb", "select FirstSort || ' ' || LastSort from ABPerson where ROWID=4").Rows(0)(0))
        Assert.Equal("1.0.0", Query(Library & "AddressBook/AddressBook.sqlitedb", "select value from PinyinVersion").Rows(0)(0))
        ' The install adds four triggers to the address book.
        Assert.Equal(4, Query(Library & "AddressBook/AddressBook.sqlitedb", "select * from sqlite_master where type='trigger'").Rows.Count)
    End Sub

End Class

' Each test opens one screen over a fresh copy of the sample phone and drives it through its
' private handlers. It then queries the phone's SQLite databases by their on-phone paths to check
' what the screen wrote back. C2 also reads Outlook's calendar through COM after pointing the
' registry and the Outlook data at files beside the phone copy.
Imports System.Data
Imports Microsoft.Win32
Imports selmevio.brataNo
Imports selmevio.iPhone

''' <summary>
''' Calendar (C1), calendar sync (C2) and notes (N1) through the screens' own handlers, each on its
''' own copy of the sample phone. Message boxes and dialogs are answered as they open.
''' </summary>
Public Class CalendarNotesTests

    ''' <summary>
    ''' RunClassConstructor runs a shared constructor at most once, so the set-up in StartTests
    ''' happens once, whichever test class the runner starts with.
    ''' </summary>
    Shared Sub New()
        ' MyPCSuite's shared phone is the copy StartTests names, whichever class runs first.
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(GetType(StartTests).TypeHandle)
    End Sub

    Private Const CalendarDB As String = "/var/root/Library/Calendar/Calendar.sqlitedb"
    Private Const NotesDB As String = "/var/root/Library/Notes/notes.db"

    <Fact>
    Public Sub C1_Calendar_ListsShowsDetailsAddsEditsAndWritesBack()
        Dim f As Form = Shown(New CalendarForm(NewPhone, MyPCSuite.MyResource))
        Dim lvw As ListView = Ctl(f, "lvwList")
        ' The sample calendar holds three events on three different days.
        Assert.Equal(3, lvw.Items.Count)
        Assert.Equal(3, CType(Ctl(f, "Calendar1"), MonthCalendar).BoldedDates.Length)
        ' Team meeting repeats weekly with an alarm 15 minutes before.
        lvw.SelectedItems.Clear()
        lvw.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "Team meeting").Selected = True
        Assert.Equal(2, Ctl(f, "cbo_Repeat").SelectedIndex)
        Assert.Equal(2, Ctl(f, "cbo_Alert").SelectedIndex)

        ' The added event is expected to take Tag 4, the next ROWID after the three sample events,
        ' and the query below reads that row.
        Run(f, "btn_add_Click")
        Assert.Equal(4, lvw.Items.Count)
        lvw.SelectedItems.Clear()
        lvw.Items.Cast(Of ListViewItem).First(Function(i) CInt(i.Tag) = 4).Selected = True
        Ctl(f, "txt_Title").Text = "Lunch"
        Ctl(f, "txt_Starts").Text = "2027-03-04 12:00"
        Ctl(f, "txt_Ends").Text = "2027-03-04 13:00"
        Ctl(f, "cbo_Repeat").SelectedIndex = 4
        Ctl(f, "cbo_Alert").SelectedIndex = 1
        ' Saving shows a message box, so the call is wrapped to have it answered.
        Answering(Sub() Run(f, "btn_update_Click"))

        Dim ev As DataRow = Query(CalendarDB, "select * from Event where ROWID = 4").Rows(0)
        Assert.Equal("Lunch", ev("summary"))
        ' start_date is stored as whole seconds since 1 January 2001, here the seconds from that
        ' date to 2027-03-04 12:00.
        Assert.Equal(CLng((#3/4/2027 12:00:00 PM# - #1/1/2001#).TotalSeconds), ev("start_date"))
        ' Repeat choice 4 is expected to store frequency 3, and alert choice 1 a trigger_interval
        ' of -300.
        Assert.Equal(3L, Query(CalendarDB, "select frequency from Recurrence where event_id = 4").Rows(0)(0))
        Assert.Equal(-300L, Query(CalendarDB, "select trigger_interval from Alarm where entity_id = 4").Rows(0)(0))
        ' The write-back restarts the phone, which is recorded in the log file beside the phone
        ' folder.
        Assert.Contains("Restart", File.ReadAllText(PhoneFolder & ".log"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub C2_Sync_ChoosesOutlookWhenInstalled_AndSyncsBothWays()
        Dim phone As iPhoneInterface = NewPhone()
        ' Mono keeps the registry in files: Outlook's App Paths key goes to a fresh one.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", PhoneFolder & "-registry")
        Environment.SetEnvironmentVariable("SELMEVIO_OUTLOOK", PhoneFolder & "-outlook.xml")
        Using dlg As New SyncCalendarForm(phone, MyPCSuite.MyResource)
            ' With no Outlook App Paths key the dialog reports 3; once the key exists it reports
            ' 1.
            Assert.Equal(3, dlg.IsSyncOutlook)
        End Using
        Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE").SetValue("", "OUTLOOK.EXE")
        Using dlg As New SyncCalendarForm(phone, MyPCSuite.MyResource)
            Assert.Equal(1, dlg.IsSyncOutlook)
        End Using

        Dim f As Form = Shown(New CalendarForm(phone, MyPCSuite.MyResource))
        ' The second connect and sync must not duplicate anything: the calendar still holds three
        ' items afterwards.
        Assert.True(Run(f, "ConnectOutlook"))
        Run(f, "SyncToOutlook")
        Assert.True(Run(f, "ConnectOutlook"))
        Run(f, "SyncToOutlook")
        ' Folder 9 is Outlook's default calendar folder.
        Dim outlook As Object = CreateObject("Outlook.Application").GetNamespace("MAPI").GetDefaultFolder(9)
        Assert.Equal(3, outlook.Items.Count)
        Assert.Contains(CType(outlook.Items, IEnumerable).Cast(Of Object), Function(i) i.Subject = "Dentist" AndAlso i.Start = #12/18/2026 3:30:00 PM#)

        ' Outlook to the phone, into an emptied calendar, then written back.
        Dim lvw As ListView = Ctl(f, "lvwList")
        ' Every event is selected and deleted, so the following sync from Outlook has to rebuild
        ' the list on its own.
        lvw.Items.Cast(Of ListViewItem).ToList.ForEach(Sub(i) i.Selected = True)
        Answering(Sub() Run(f, "btn_delete_Click"))
        Assert.Equal(0, lvw.Items.Count)
        Assert.True(Run(f, "ConnectOutlook"))
        Answering(Sub() Run(f, "SynciPhone"))
        Assert.Equal(3, lvw.Items.Count)
        ' The list shows each start as yyyy/MM/dd HH:mm.
        Assert.Contains("2026/12/18 15:30", Texts(lvw))
        ' The start read back from Outlook is written into the phone's database, not only shown in
        ' the list.
        Assert.Equal(819300600L, Query(CalendarDB, "select start_date from Event where summary = 'Dentist'").Rows(0)(0))
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub N1_Notes_AddsRenamesDeletesAndWritesBack()
        Dim f As Form = Shown(New NotesForm(NewPhone, MyPCSuite.MyResource))
        Dim lvw As ListView = Ctl(f, "lvwList")
        Assert.Equal(New String() {"想法", "Shopping"}, Texts(lvw))

        ' A note loaded from Trip.txt takes the file's name as its title; saving it asks nothing,
        ' and any prompt is counted and answered.
        Dim sFile As String = TempName("note-") & "/Trip.txt"
        Directory.CreateDirectory(Path.GetDirectoryName(sFile))
        File.WriteAllText(sFile, "Tickets" & vbCrLf & "Hotel")
        Dim prompts As Integer = 0
        ' Every dialog opened during the add goes to the second handler. The note dialog gets its
        ' load and OK queued with BeginInvoke, so they run once its modal loop has started. Any
        ' other dialog is counted if it is a message box and is handed to Pick with the file's
        ' path.
        Answering(Sub() Run(f, "btn_Add_Click"), Sub(d)
                                                      If TypeOf d Is AddNoteForm Then
                                                          d.BeginInvoke(Sub()
                                                                            Run(d, "btn_Load_Click")
                                                                            Run(d, "btnOK_Click")
                                                                        End Sub)
                                                      Else
                                                          If d.GetType.Name.Contains("MessageBox") Then prompts += 1
                                                          Pick(sFile)(d)
                                                      End If
                                                  End Sub)
        Assert.Equal(0, prompts)
        ' The new note comes first in the list.
        Assert.Equal("Trip", lvw.Items(0).Text)
        lvw.SelectedItems.Clear()
        lvw.Items(1).Selected = True
        ' The handler is called directly with item index 1 and the new label, renaming the note 想法
        ' to Ideas. Item 2, Shopping, is deleted next.
        Run(f, "lvwList_AfterLabelEdit", lvw, New LabelEditEventArgs(1, "Ideas"))
        lvw.SelectedItems.Clear()
        lvw.Items(2).Selected = True
        Answering(Sub() Run(f, "btn_delete_Click"))
        Answering(Sub() Run(f, "btn_update_Click"))

        ' Ordered by ROWID, the renamed original comes before the newly inserted Trip, and
        ' Shopping is gone.
        Dim notes As DataTable = Query(NotesDB, "select title, data from Note join note_bodies on note_id = Note.ROWID order by Note.ROWID")
        Assert.Equal(New String() {"Ideas", "Trip"}, notes.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("title"))).ToArray)
        ' Each line of the text file becomes its own div in the stored body.
        Assert.Equal("<div>Tickets<br></div><div>Hotel</div>", notes.Rows(1)("data"))
        f.Dispose()
    End Sub

End Class

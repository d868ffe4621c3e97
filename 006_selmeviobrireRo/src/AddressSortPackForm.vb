' Installs a name-sorting pack into a device address book by changing a working copy of the
' address-book SQLite database in the temp folder and then copying it back to the device. The
' install handler opens that copy and creates triggers on ABPerson. In one transaction it reloads
' the Pinyin table from the py.dat text file, then calls Click2Sort to rewrite every person's
' FirstSort and LastSort. It then records the pack version, closes the connection and starts the
' copy. Progress and completion arrive through the device's transfer events, which are subscribed
' in InitControls and dropped on closing. Completion restarts the device and closes the form.
Imports selmevio.iPhone
Imports selmevio.brataNo
Imports Finisar.SQLite
Imports System.IO
Imports System.Text

Public Class AddressSortPackForm
    Inherits brataNo.GuiBaseForm

    ''' <summary>
    ''' Text file of quoted character and spelling pairs that is loaded into the Pinyin table; if it
    ''' is missing, the install button is disabled.
    ''' </summary>
    Dim mstrPinYinData As String = PublicModule.gstrAppFolder + "py.dat"
    Dim mstrPinYinVersion As String = "0.0.0"

    ''' <summary>
    ''' Working copy of the address book; this path opens the connection and also identifies the
    ''' file in transfer events, so it must match the path passed to CopyToPhone.
    ''' </summary>
    Dim mstrAddressTempDB As String = gstrTempFolder & "AddressBook.sqlitedb"
    ''' <summary>
    ''' Opened by the install handler and also used by Click2Sort, which therefore needs it open;
    ''' every exit from the handler closes it.
    ''' </summary>
    Dim mcnnSQLite As SQLiteConnection = Nothing

    Dim MyiPhone As iPhoneInterface
    Dim iResource As Resource

    ''' <summary>
    ''' PyVersion is kept so it can be written into the PinyinVersion table after the sort keys are
    ''' rebuilt.
    ''' </summary>
    Sub New(ByVal MyiPhone As iPhone.iPhoneInterface, ByVal iResource As Resource, ByVal PyVersion As String)

        InitializeComponent()
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        CheckFolder()
        Me.mstrPinYinVersion = PyVersion
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()

        btn_Install.LabelText = iResource.GetString("AddressSortPack.Button.InstallPack")
        Me.Text = iResource.GetString("AddressSortPack.Text")
    End Sub

    Protected Overrides Sub InitControls()

        pgbSingle.Visible = False
        btn_Install.Enabled = True

        ' Install is enabled only when both the working database and the data file exist;
        ' otherwise the missing-pack message is shown.
        If My.Computer.FileSystem.FileExists(Me.mstrAddressTempDB) AndAlso My.Computer.FileSystem.FileExists(Me.mstrPinYinData) Then
            pgbSingle.Visible = False
            btn_Install.Enabled = True
        Else
            lbl_Info.Text = iResource.GetString("AddressSortPack.Info.NotFoundPack")
            pgbSingle.Visible = False
            btn_Install.Enabled = False
        End If

        ' Removing before adding keeps exactly one subscription even if InitControls runs more
        ' than once.
        RemoveHandler MyiPhone.DataTransCompletedEvent, AddressOf MyiPhone_DataTransCompletedEvent
        AddHandler MyiPhone.DataTransCompletedEvent, AddressOf MyiPhone_DataTransCompletedEvent

        RemoveHandler MyiPhone.DataTransEvent, AddressOf MyiPhone_DataTransEvent
        AddHandler MyiPhone.DataTransEvent, AddressOf MyiPhone_DataTransEvent

    End Sub


    Public Sub SetTitleText(ByVal text As String)
        lbl_Info.Text = text
    End Sub


    Private Sub btn_Install_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Install.Click

        pgbSingle.Visible = True
        Try

            lbl_Info.Text = iResource.GetString("AddressSortPack.Info.CreateConnect")
            Application.DoEvents()

            ' The bar is used as four stages here; Click2Sort resets Maximum to the row count, so
            ' each stage sets Maximum back to 4.
            pgbSingle.Maximum = 4
            pgbSingle.Value = 1

            Dim mstrConn As String = "Data Source=" & Me.mstrAddressTempDB & ";Version=3"
            mcnnSQLite = selmevio.brataNo.SQLiteClass.GetSQLiteConnection(mstrConn)


            lbl_Info.Text = iResource.GetString("AddressSortPack.Info.CreatingPYTable")
            Application.DoEvents()

            pgbSingle.Maximum = 4
            pgbSingle.Value = 2

            Dim PyFileName As String = mstrPinYinData

            ' The data file is checked again at click time; no transaction is open yet, so only
            ' the connection needs closing.
            If My.Computer.FileSystem.FileExists((PyFileName)) = False Then
                MessageBox.Show(iResource.GetString("AddressSortPack.Message.PYNotExist"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.pgbSingle.Visible = False
                mcnnSQLite.Close()
                Exit Sub
            End If

            ' All triggers and the Pinyin reload share this transaction, so any failing step rolls
            ' them all back and jumps to NotCopy, which skips the copy.
            Dim tCmm As SQLiteTransaction = mcnnSQLite.BeginTransaction()
            Dim cmdText As String = ""
            Dim sql As String = ""

            sql = ""

            ' Keeps FirstSort and LastSort in step with name edits: each of the first three
            ' characters is looked up in Pinyin and replaced by its spelling, with a space for a
            ' character not found or past the name's end. For First = 'AB' with both letters in
            ' the table, FirstSort becomes spelling(A) || spelling(B) || ' '.
            cmdText = "DROP TRIGGER IF EXISTS update_ABPersonNameSort_trigger; CREATE TRIGGER update_ABPersonNameSort_trigger AFTER UPDATE OF First,Last ON ABPerson BEGIN UPDATE ABPerson SET FirstSort=(         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.First, ' '), 1, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.First, ' '), 2, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.First, ' '), 3, 1)), ' ')), LastSort=(         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.Last, ' '), 1, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.Last, ' '), 2, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.Last, ' '), 3, 1)), ' ')) WHERE ROWID=OLD.ROWID;END;"
            If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, tCmm, sql) = -1 Then
                tCmm.Rollback()
                MessageBox.Show(sql, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                GoTo NotCopy
            End If

            sql = ""
            ' Builds the same keys as the update trigger, but for newly inserted rows, matched by
            ' NEW.ROWID.
            cmdText = "DROP TRIGGER IF EXISTS insert_ABPersonNameSort_trigger; CREATE TRIGGER insert_ABPersonNameSort_trigger AFTER INSERT ON ABPerson BEGIN UPDATE ABPerson SET FirstSort=(         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.First, ' '), 1, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.First, ' '), 2, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.First, ' '), 3, 1)), ' ')), LastSort=(         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.Last, ' '), 1, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.Last, ' '), 2, 1)), ' ') ||         IFNULL((select phoneticize from Pinyin where character=substr(IFNULL(NEW.Last, ' '), 3, 1)), ' ')) WHERE ROWID=NEW.ROWID;END;"
            If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, tCmm, sql) = -1 Then
                tCmm.Rollback()
                MessageBox.Show(sql, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                GoTo NotCopy
            End If

            sql = ""
            ' Keeps a per-letter count in sorting_first_section_list: when a sort key changes, the
            ' bucket for the old key's first character loses one and the bucket for the new key's
            ' first character gains one, starting from 0 if absent. A NULL key counts under '~'.
            ' For example, FirstSort changing from 'li' to 'wang' moves one count from 'l' to 'w'.
            cmdText = "DROP TRIGGER IF EXISTS update_first_prefix_trigger; CREATE TRIGGER update_first_prefix_trigger AFTER UPDATE OF FirstSort,LastSort ON ABPerson BEGIN         INSERT OR REPLACE INTO sorting_first_section_list VALUES(substr(IFNULL(OLD.FirstSort, '~'), 1, 1), (SELECT number from sorting_first_section_list WHERE character = substr(IFNULL(OLD.FirstSort, '~'), 1, 1)) - 1);         INSERT OR REPLACE INTO sorting_first_section_list VALUES(substr(IFNULL(NEW.FirstSort, '~'), 1, 1), 1 + IFNULL((SELECT number from sorting_first_section_list WHERE character = substr(IFNULL(NEW.FirstSort, '~'), 1, 1)), 0));END;"
            If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, tCmm, sql) = -1 Then
                tCmm.Rollback()
                MessageBox.Show(sql, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                GoTo NotCopy
            End If

            sql = ""
            ' Same section bookkeeping as above, applied to LastSort in sorting_last_section_list.
            cmdText = "DROP TRIGGER IF EXISTS update_last_prefix_trigger; CREATE TRIGGER update_last_prefix_trigger AFTER UPDATE OF FirstSort,LastSort ON ABPerson BEGIN         INSERT OR REPLACE INTO sorting_last_section_list VALUES(substr(IFNULL(OLD.LastSort, '~'), 1, 1), (SELECT number from sorting_last_section_list WHERE character = substr(IFNULL(OLD.LastSort, '~'), 1, 1)) - 1);         INSERT OR REPLACE INTO sorting_last_section_list VALUES(substr(IFNULL(NEW.LastSort, '~'), 1, 1), 1 + IFNULL((SELECT number from sorting_last_section_list WHERE character = substr(IFNULL(NEW.LastSort, '~'), 1, 1)), 0));END;"
            If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, tCmm, sql) = -1 Then
                tCmm.Rollback()
                MessageBox.Show(sql, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                GoTo NotCopy
            End If

            sql = ""
            ' Pinyin is dropped and rebuilt on every run, so rows from an earlier install never
            ' mix with the current data file; the character index serves the triggers' lookups.
            cmdText = "DROP TABLE IF EXISTS Pinyin;CREATE TABLE Pinyin(ROWID INTEGER PRIMARY KEY, character TEXT, phoneticize TEXT);CREATE INDEX PinyinRowIDX on Pinyin(ROWID);CREATE INDEX PinyinCharIDX on Pinyin(character);"
            If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, tCmm, sql) = -1 Then
                tCmm.Rollback()
                MessageBox.Show(sql, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                GoTo NotCopy
            End If

            Dim RowCount As Integer = 0

            Dim strAllData As New System.Text.StringBuilder("")

            Using srFile As New StreamReader(PyFileName, Common.CheckEncoding(PyFileName))
                Dim sLine As String = ""

                Do
                    sLine = srFile.ReadLine

                    If Not sLine Is Nothing Then

                        ' Lines starting with an apostrophe are treated as comments and skipped.
                        If Not sLine.StartsWith("'") Then

                            ' Spaces and tabs are trimmed so the start and end quote checks below
                            ' see the real first and last characters.
                            sLine = sLine.Trim(CChar(" "), CChar(vbTab))

                            ' A usable line has four double quotes plus one comma in total. For
                            ' example, "A","ba" shrinks by 5 when they are removed. With the start
                            ' and end quote check, the line is spliced verbatim into VALUES, where
                            ' SQLite reads each double-quoted token that names no column as a
                            ' string.
                            If sLine.Length - sLine.Replace(Chr(34), "").Replace(",", "").Length = 5 Then
                                If sLine.StartsWith(Chr(34)) AndAlso sLine.EndsWith(Chr(34)) Then


                                    sql = ""
                                    cmdText = "insert into Pinyin(character, phoneticize) values (" & sLine & ")"
                                    If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, tCmm, sql) = -1 Then
                                        tCmm.Rollback()
                                        MessageBox.Show(sql, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        GoTo NotCopy
                                    End If

                                    ' RowCount counts only lines actually inserted, and the label
                                    ' shows it as the load progresses.
                                    RowCount += 1
                                    lbl_Info.Text = iResource.GetString("AddressSortPack.Info.ReflashPY") & CStr(RowCount)
                                    If RowCount Mod 500 <> 0 Then Application.DoEvents()

                                End If
                            End If

                        End If
                    End If

                Loop Until sLine Is Nothing

            End Using

            ' Commit is reached only after the whole file has been read with no failed insert.
            tCmm.Commit()
            lbl_Info.Text = iResource.GetString("AddressSortPack.Info.PersonSort")
            Application.DoEvents()
            pgbSingle.Maximum = 4
            pgbSingle.Value = 3

            ' Each UPDATE in Click2Sort also fires the prefix triggers created above, so the section
            ' counts follow the new keys.
            If Click2Sort() Then GoTo NotCopy

            ' The version is written outside any transaction, so a failure here only shows a
            ' message and the copy still goes ahead. Single quotes are doubled so the value stays
            ' one SQL literal.
            cmdText = "DROP TABLE IF EXISTS PinyinVersion;CREATE TABLE PinyinVersion(value TEXT);Insert into PinyinVersion values('" & Replace(Me.mstrPinYinVersion, "'", "''") & "')"
            If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, Nothing, sql) = -1 Then
                MessageBox.Show(iResource.GetString("AddressSortPack.Message.GetVersonFailure"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            lbl_Info.Text = iResource.GetString("AddressSortPack.Info.ReflashPersonData")
            Application.DoEvents()

            pgbSingle.Maximum = 4
            pgbSingle.Value = 4

            ' Closed before CopyToPhone so no connection holds the file open while it is copied.
            mcnnSQLite.Close()

            ' Success is reported later by MyiPhone_DataTransCompletedEvent, not by this call
            ' returning.
            Me.MyiPhone.CopyToPhone(Me.mstrAddressTempDB, Me.MyiPhone.CommonFile.AddressBook_DB)

        Catch ex As Exception
            ' An exception anywhere skips the copy; the connection is closed if it was ever
            ' opened.
            If mcnnSQLite IsNot Nothing Then mcnnSQLite.Close()
            MessageBox.Show(ex.Message, iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Exit Sub
' Reached after a rolled-back step or a failed Click2Sort; the working database is not copied.
NotCopy:
        pgbSingle.Visible = False
        If mcnnSQLite IsNot Nothing Then mcnnSQLite.Close()
    End Sub

    Private Sub MyiPhone_DataTransCompletedEvent(ByVal filename As String, ByVal filesize As Long, ByVal DataTransType As iPhone.iPhoneInterface.enmDataTransType)

        ' Only the completed copy of this form's working database counts; other transfers raised
        ' by the device object are ignored.
        If DataTransType = iPhoneInterface.enmDataTransType.CopyToPhone AndAlso filename = mstrAddressTempDB Then

            pgbSingle.Visible = False
            lbl_Info.Text = iResource.GetString("AddressSortPack.Info.InstallSuccess")
            btn_Install.Enabled = False
            MessageBox.Show(iResource.GetString("AddressSortPack.Info.InstallSuccess"), iResource.GetString("Message.Title.Info"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The device is restarted only after the user dismisses the success message.
            MyiPhone.Restart()
            Me.Close()
        End If
    End Sub

    Private Sub MyiPhone_DataTransEvent(ByVal filename As String, ByVal filesize As Long, ByVal transsize As Long, ByVal speed As Integer, ByRef blnCancel As Boolean)

        ' The first progress event for the file switches the bar from the four-stage scale to
        ' bytes.
        If pgbSingle.Maximum <> filesize AndAlso filename = mstrAddressTempDB Then

            pgbSingle.Maximum = CInt(filesize)
            pgbSingle.Value = 0

        End If
        ' The value is clamped to the file size and to Maximum; with filesize 2048 and transsize
        ' 3000, the bar shows 2048.
        pgbSingle.Value = CInt(Math.Min(Math.Min(transsize, filesize), pgbSingle.Maximum))

    End Sub


    ''' <summary>
    ''' Rewrites both sort keys of every ABPerson row from the spelling codes of the full names and
    ''' returns True when any update failed. All rows are read first, and then every update runs in
    ''' one transaction. A failed row does not stop the loop, but any failure rolls back every
    ''' update. If the select returns Nothing, nothing is changed and False is returned.
    ''' </summary>
    Private Function Click2Sort() As Boolean
        Dim pError As Boolean = False
        Dim ds As Data.DataTable
        Dim errSQLite As String = ""

        Dim cmdText As String = "SELECT * from abperson"

        ds = SQLiteClass.ExecuteSQL(cmdText, Me.mcnnSQLite, errSQLite)

        If Not ds Is Nothing Then

            Dim oTrn As SQLiteTransaction = mcnnSQLite.BeginTransaction
            pgbSingle.Maximum = ds.Rows.Count
            pgbSingle.Value = 0

            For Each dtRow As Data.DataRow In ds.Rows
                ' Appending an empty string turns a DBNull name into an empty string before the
                ' spelling code is made.
                Dim fn As String = dtRow("first") & ""
                Dim ln As String = dtRow("last") & ""


                ' Each spelling code goes through SQLiteClass.ReplaceSQL before it is placed
                ' inside the quoted literals of the update.
                Dim fs As String = SQLiteClass.ReplaceSQL(SpellClass.MakeSpellCode(fn, SpellOptions.EnableUnicodeLetter))
                Dim ls As String = SQLiteClass.ReplaceSQL(SpellClass.MakeSpellCode(ln, SpellOptions.EnableUnicodeLetter))

                cmdText = "update abperson set firstsort='" & fs & "', lastsort='" & ls & "' where ROWID=" & dtRow("ROWID")

                If SQLiteClass.ExecuteNoQuery(cmdText, mcnnSQLite, Nothing, oTrn, "") < 0 Then pError = True

                pgbSingle.Value += 1
            Next

            ' The transaction ends once, after the loop, so the keys are either all updated or
            ' none are.
            If pError Then oTrn.Rollback() Else oTrn.Commit()

        End If

        Return pError
    End Function

    ''' <summary>
    ''' Drops both subscriptions so the device object no longer calls into this form after it
    ''' closes.
    ''' </summary>
    Private Sub AddressSortPackForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler MyiPhone.DataTransCompletedEvent, AddressOf MyiPhone_DataTransCompletedEvent
        RemoveHandler MyiPhone.DataTransEvent, AddressOf MyiPhone_DataTransEvent
    End Sub
End Class

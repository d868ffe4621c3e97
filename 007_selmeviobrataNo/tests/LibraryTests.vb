' Tests for the support library: language packs, the options file and AutoRun, the SQLite helper,
' spell codes, HTTP download with a progress bar, file encoding and hashing, list sorting, and the
' INI reader and writer. Most tests build their inputs in a fresh temporary folder from TempFile.
' OptionsAndAutoRun instead edits the program's own Option.ini and registry Run value, and puts
' the file back afterwards. DownLoadWithProgress runs a local HttpListener on a spare port for
' exactly two requests.
Imports System.Net
Imports System.Text
Imports Microsoft.Win32

Public Class LibraryTests

    Private Shared Function TempFile(ByVal name As String) As String
        ' A new folder on each call, so files of different tests never collide; the name is
        ' returned as given inside it.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "brataNo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    ' L1: the shipped LangPack (the test host is not the program, so its folder is named) and
    ' keys that match whatever their case.
    <Fact>
    Public Sub LanguageStrings()
        Dim res As New Resource()
        Assert.True(res.LoadLanguagePackAuto(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LangPack"), ""))
        ' Lookup ignores case, and a missing key gives "".
        Assert.Equal("OK", res.GetString("common.button.ok"))
        Assert.Equal("", res.GetString("No.Such.Key"))
        Assert.Contains(res.LangPack.Cast(Of LangInfo), Function(l) l.LangName = "en-US" AndAlso l.LangDisplayName <> "")

        Dim file As String = TempFile("de-DE.lang")
        ' One comment line, a spaced key whose value holds \n and a later "=", the same key again
        ' in other case, and a line without "=".
        IO.File.WriteAllText(file, "; note" & vbCrLf & "A.B = one\ntwo=x" & vbCrLf & "a.b=later" & vbCrLf & "no separator")
        Assert.True(res.LoadLanguagePack(file))
        ' Spaces round the key are trimmed, \n becomes a line break, only the first "=" splits,
        ' and the earlier entry of a duplicate key wins.
        Assert.Equal("one" & vbNewLine & "two=x", res.GetString("A.B"))
        Dim err As String = ""
        ' A failed load reports through err and leaves no strings, so A.B reads "" afterwards.
        Assert.False(res.LoadLanguagePack(file & ".missing", err))
        Assert.Contains("is not exists", err)
        Assert.Equal("", res.GetString("A.B"))
    End Sub

    ' L2: options live in Option.ini beside the program; AutoRun is the registry Run value.
    <Fact>
    Public Sub OptionsAndAutoRun()
        Dim ini As String = Path.Combine(My.Application.Info.DirectoryPath, "Option.ini")
        ' Saved and restored in Finally, because the test rewrites the program's real options.
        Dim saved As String = IO.File.ReadAllText(ini)
        Try
            Dim res As Resource = Resource.GetInstance()
            ' An empty [Option] section gives the defaults: StartUpHide on, WindowTop off.
            IO.File.WriteAllText(ini, "[Option]" & vbCrLf)
            Assert.True(res.StartUpHide)
            Assert.False(res.WindowTop)
            res.WindowTop = True
            res.DisplaynewSMS = False
            Assert.True(res.WindowTop)
            Assert.False(res.DisplaynewSMS)
            ' True is stored as 1.
            Assert.Contains("WindowTop=1", IO.File.ReadAllText(ini))

            res.StartUpHide = True
            ' With StartUpHide set, the Run value written for AutoRun ends in " -hide".
            res.AutoRun = True
            Assert.True(res.AutoRun)
            Dim value As String = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").GetValue("Panda PC Suite")
            Assert.EndsWith(" -hide", value)
            res.AutoRun = False
            Assert.False(res.AutoRun)
        Finally
            IO.File.WriteAllText(ini, saved)
        End Try
    End Sub

    ' L3: a real SQLite file: parameters, transactions, queries and the error results.
    <Fact>
    Public Sub SQLiteHelper()
        ' The returned connection must already be open, since a transaction starts on it without
        ' Open.
        Dim conn = SQLiteClass.GetSQLiteConnection("Data Source=" & TempFile("t.db") & ";Version=3")
        Assert.NotNull(conn)
        ' 0 rows for a CREATE, 1 for the parameterised insert.
        Assert.Equal(0, SQLiteClass.ExecuteNoQuery("CREATE TABLE t(id INTEGER, name TEXT)", conn))
        Dim tran = conn.BeginTransaction()
        Dim paras() As SqliteParameter = {New SqliteParameter("@id", 1), New SqliteParameter("@name", "it's")}
        Assert.Equal(1, SQLiteClass.ExecuteNoQuery("INSERT INTO t VALUES(@id, @name)", conn, paras, tran))
        tran.Commit()
        tran = conn.BeginTransaction()
        ' This insert is rolled back, so id 2 never exists, as CheckHasData confirms below.
        SQLiteClass.ExecuteNoQuery("INSERT INTO t VALUES(2, 'b')", conn, Nothing, tran)
        tran.Rollback()

        ' ReplaceSQL lets the quote in "it's" sit inside a quoted literal, so the row stored
        ' through parameters is found.
        Dim table As DataTable = SQLiteClass.ExecuteSQL("SELECT name FROM t WHERE name='" & SQLiteClass.ReplaceSQL("it's") & "'", conn)
        Assert.Equal(1, table.Rows.Count)
        Assert.False(SQLiteClass.CheckHasData("SELECT * FROM t WHERE id=2", conn))
        Dim err As String = ""
        ' Failures give -1 with the message in err, Nothing from ExecuteSQL, and Nothing for a
        ' connection in a missing folder.
        Assert.Equal(-1, SQLiteClass.ExecuteNoQuery("INSERT INTO missing VALUES(1)", conn, Nothing, Nothing, err))
        Assert.Contains("missing", err)
        Assert.Null(SQLiteClass.ExecuteSQL("SELECT nothing FROM nowhere", conn))
        Assert.Null(SQLiteClass.GetSQLiteConnection("Data Source=/no/such/dir/x.db"))
        conn.Close()
    End Sub

    ' L4: pinyin and initials from the GB2312 tables.
    <Fact>
    Public Sub SpellCode()
        Assert.Equal("ZHANGSAN", SpellClass.MakeSpellCode("张三", 0))
        ' Full-width and lower-case letters come out as ASCII capitals, the digit stays, and the
        ' space and "!" are dropped by default.
        Assert.Equal("LVAA1", SpellClass.MakeSpellCode("绿 Ａa1!", 0))
        Assert.Equal("ZS", SpellClass.MakeSpellCode("张三", SpellOptions.FirstLetterOnly))
        ' With this option an unknown sign becomes "?" and the circled one becomes 1.
        Assert.Equal("WANG?1", SpellClass.MakeSpellCode("王、①", SpellOptions.TranslateUnknowWordToInterrogation))
        ' All gives initials only, keeps the space and turns the full-width exclamation mark into
        ' "!".
        Assert.Equal("W !", SpellClass.MakeSpellCode("王 ！", SpellOptions.All))
    End Sub

    ' L9: download from a local server, with the progress bar following the bytes.
    <Fact>
    Public Sub DownLoadWithProgress()
        Dim port As Integer
        ' Port 0 makes the system pick a free port; the listener stops at once so HttpListener can
        ' bind that port.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start() : port = CType(probe.LocalEndpoint, IPEndPoint).Port : probe.Stop()
        ' body(5000) holds 5001 bytes, filled with i Mod 251 so a byte-exact compare can catch
        ' misplaced data.
        Dim body(5000) As Byte
        For i As Integer = 0 To body.Length - 1 : body(i) = CByte(i Mod 251) : Next
        Dim server As New HttpListener()
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        Dim serve As New Threading.Thread(Sub()
                                              ' Exactly two requests, one per download call; if a
                                              ' call never arrives the thread keeps waiting, and
                                              ' Join gives up after 5 s.
                                              For n As Integer = 1 To 2
                                                  Dim ctx = server.GetContext()
                                                  If ctx.Request.Url.AbsolutePath = "/f.bin" Then
                                                      ctx.Response.ContentLength64 = body.Length
                                                      ctx.Response.OutputStream.Write(body, 0, body.Length)
                                                  Else
                                                      ' Any other path is a 404, so the second download
                                                      ' must fail.
                                                      ctx.Response.StatusCode = 404
                                                  End If
                                                  ctx.Response.Close()
                                              Next
                                          End Sub)
        serve.Start()
        Try
            Dim file As String = TempFile("f.bin")
            Dim bar As New ProgressBar()
            Assert.True(Http.DownLoadFile("http://127.0.0.1:" & port & "/f.bin", file, bar))
            Assert.Equal(body, IO.File.ReadAllBytes(file))
            ' The bar's Maximum is the body length, and its Value reaches it.
            Assert.Equal(body.Length, bar.Maximum)
            Assert.Equal(body.Length, bar.Value)
            Assert.False(New Http().DownLoadFile("http://127.0.0.1:" & port & "/none", file & "2", bar, False))
        Finally
            serve.Join(5000)
            server.Stop()
        End Try
    End Sub

    ' L11: BOM detection and MD5 file comparison.
    <Fact>
    Public Sub CommonFileHelpers()
        Dim a As String = TempFile("a.txt"), b As String = TempFile("b.txt"), c As String = TempFile("c.txt")
        IO.File.WriteAllBytes(a, New Byte() {&HEF, &HBB, &HBF, 65})
        ' b has other leading bytes than a; c has a's length and leading bytes but a different
        ' last byte.
        IO.File.WriteAllBytes(b, New Byte() {&HFF, &HFE, 65, 0})
        IO.File.WriteAllBytes(c, New Byte() {&HEF, &HBB, &HBF, 66})
        Assert.Equal(Encoding.UTF8, Common.CheckEncoding(a))
        Assert.Equal(Encoding.Unicode, Common.CheckEncoding(b))
        ' A missing file falls back to Encoding.Default.
        Assert.Equal(Encoding.Default, Common.CheckEncoding(a & ".missing"))
        Assert.False(Common.CompareFile(a, b))
        ' Same length and same leading bytes still compare unequal when one byte differs.
        Assert.False(Common.CompareFile(a, c))
        IO.File.Copy(a, c, True)
        Assert.True(Common.CompareFile(a, c))
        ' 24 characters fits the Base64 text of a 16-byte MD5 digest.
        Assert.Equal(24, Common.GetHash(a).Length)
        Assert.True(Common.CompareHash(c, Common.GetHash(a)))
        Assert.False(Common.CompareHash(b, Common.GetHash(a)))
    End Sub

    ' L12: sorting list rows by text or by numeric tag, either way round.
    <Fact>
    Public Sub ListViewSorting()
        Dim lv As New ListView()
        ' Reading Handle creates the native window before the rows are added and sorted.
        Assert.NotEqual(IntPtr.Zero, lv.Handle)
        For Each t In {"b", "c", "a"}
            Dim item = lv.Items.Add("x")
            ' The tags on sub-item 1 are b 2, c 3, a 1 (Asc minus 96).
            item.SubItems.Add(t).Tag = Asc(t) - 96
        Next
        lv.ListViewItemSorter = New ListViewItemComparer(1, SortOrder.Descending)
        lv.Sort()
        Assert.Equal({"c", "b", "a"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        ' True sorts by tag: 1, 2, 3 gives a, b, c.
        lv.ListViewItemSorter = New ListViewItemComparer(1, SortOrder.Ascending, True)
        lv.Sort()
        Assert.Equal({"a", "b", "c"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Sub

    ' L15: INI read and write, as the Shared profile calls and the instance members.
    <Fact>
    Public Sub IniFiles()
        Dim file As String = TempFile("x.ini")
        Dim ini As New IniClass()
        ' A file that does not exist yet reads as "".
        Assert.Equal("", ini.GetIniSectionKey("Main", "Version", file))
        Assert.True(ini.SetIniSectionKey("Main", "Version", "1.0", file))
        Assert.True(ini.SetIniSectionKey("Favorites", "Docs", "/var/a", file))
        ' "main" finds [Main]; Count goes after Version, the last non-blank line of that section.
        ini.SetIniSectionKey("main", "Count", "12abc", file)
        ' The existing key is updated in place and keeps its spelling Version.
        ini.SetIniSectionKey("MAIN", "version", "2.0", file)
        Assert.Equal("[Main]|Version=2.0|Count=12abc|[Favorites]|Docs=/var/a", String.Join("|", IO.File.ReadAllLines(file)))
        Assert.Equal("Main" & vbNullChar & "Favorites", ini.GetIniAllSection(file))
        Assert.Equal("Version" & vbNullChar & "Count", ini.GetIniSectionAllKey("main", file))
        Assert.Equal("", ini.GetIniSectionAllKey("None", file))
        Assert.Equal(12, IniClass.GetPrivateProfileInt("Main", "Count", 5, file))
        Assert.Equal(5, IniClass.GetPrivateProfileInt("Main", "None", 5, file))
        ' "/var/a" has no leading whole number, so the result is 0 rather than the default 5.
        Assert.Equal(0, IniClass.GetPrivateProfileInt("Favorites", "Docs", 5, file))
        ' Writing into a missing folder throws, and the catch turns that into 0.
        Assert.Equal(0, IniClass.WritePrivateProfileString("A", "B", "C", "/no/such/dir/x.ini"))
    End Sub

End Class

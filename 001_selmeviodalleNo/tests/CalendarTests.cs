/*
 * Checks the calendar export and import against SQLite databases built with the phone's Event,
 * Recurrence, Alarm and OccurrenceCache tables. V1 exports the sample events and inspects the .ics
 * text. V2 exports and then imports into an empty database and compares the rows, and it also
 * imports hand-written files. V3 checks the time base conversion. Each database lives in its own
 * temp file, so no test sees another's rows.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;
using selmevio.dalleNo;
using Xunit;

public class CalendarTests
{
    // A calendar database with the phone's tables (Calendar.sqlitedb).
    static SqliteConnection NewDb(string fill = "")
    {
        // Path.GetTempFileName creates an empty file, which SQLite opens as a new database, so
        // each call gets a separate set of tables.
        var conn = new SqliteConnection("Data Source=" + Path.GetTempFileName() + ";Version=3");
        conn.Open();
        // The fill SQL is appended to the same batch, so the sample rows are inserted right after
        // the tables exist.
        Exec(conn, "create table Event(ROWID INTEGER PRIMARY KEY AUTOINCREMENT, summary TEXT, location TEXT, description TEXT, start_date INTEGER, end_date INTEGER, start_tz TEXT, all_day INTEGER, calendar_id INTEGER, orig_event_id INTEGER, orig_start_date INTEGER);" +
            "create table Recurrence(ROWID INTEGER PRIMARY KEY AUTOINCREMENT, event_id INTEGER, frequency INTEGER, interval INTEGER, week_start INTEGER, count INTEGER, cached_end_date INTEGER, end_date INTEGER, by_month_months INTEGER);" +
            "create table Alarm(ROWID INTEGER PRIMARY KEY AUTOINCREMENT, trigger_date INTEGER, type INTEGER, entity_type INTEGER, entity_id INTEGER, trigger_interval INTEGER);" +
            "create table OccurrenceCache(event_id INTEGER);" + fill);
        return conn;
    }

    static void Exec(SqliteConnection conn, string sql) { using (var c = new SqliteCommand(sql, conn)) c.ExecuteNonQuery(); }

    static DataTable Query(SqliteConnection conn, string sql)
    {
        var t = new DataTable();
        using (var c = new SqliteCommand(sql, conn)) using (var r = c.ExecuteReader()) t.Load(r);
        return t;
    }

    /// <summary>
    /// Cells are joined with '|' and rows with newlines. DBNull prints as an empty string, so a
    /// NULL and '' look the same in a dump.
    /// </summary>
    static string Dump(SqliteConnection conn, string sql) =>
        string.Join("\n", Query(conn, sql).Rows.Cast<DataRow>().Select(r => string.Join("|", r.ItemArray)));

    // 252840600 = 2009-01-05 09:30 (seconds since 2001); the second event is all-day, the third UTC.
    const string Sample =
        "insert into Event values(1,'Meet, plan; go','Room 1','line1\nline2 \\ " + "long text long text long text long text long text 长文本长文本长文本长文本',252840600,252844200,'_float',0,1,0,0);" +
        "insert into Event values(2,'Holiday','','',253584000,253670400,'_float',1,1,0,0);" +
        "insert into Event values(3,'Call','','',252925200,252928800,'UTC',0,1,0,0);" +
        "insert into Recurrence(event_id,frequency,interval,week_start,count,cached_end_date,end_date,by_month_months) values(1,2,1,1,0,0,257558400,0);" +
        "insert into Recurrence(event_id,frequency,interval,week_start,count,cached_end_date,end_date,by_month_months) values(3,3,2,1,4,0,0,0);" +
        "insert into Alarm(trigger_date,type,entity_type,entity_id,trigger_interval) values(-2147483648,0,2,1,-900);" +
        "insert into Alarm(trigger_date,type,entity_type,entity_id,trigger_interval) values(-2147483648,0,2,1,-86400);";

    // The program hands its open connection in; another caller may give only the connection string.
    static string Export(SqliteConnection conn, bool byConnectionString = false)
    {
        string file = Path.GetTempFileName() + ".ics";
        // This covers both ways the exporter is built: from a connection string, or with the open
        // connection assigned to MconAddress.
        var calendar = byConnectionString ? new iPhoneTovCalendar(conn.ConnectionString) : new iPhoneTovCalendar { MconAddress = conn };
        calendar.ExportIphoneToVcalendar(file, Query(conn, "select * from Event"));
        return file;
    }

    [Fact]
    public void V1_ExportWritesEventsRulesAndAlarms()
    {
        string text = File.ReadAllText(Export(NewDb(Sample), true));
        // A folded line continues with CRLF plus one space. Removing that pair rejoins the pieces
        // so the asserts can match whole property values.
        string unfolded = text.Replace("\r\n ", "");
        Assert.StartsWith("BEGIN:VCALENDAR\r\nVERSION:2.0\r\n", text);
        Assert.Contains("SUMMARY:Meet\\, plan\\; go\r\n", unfolded);
        Assert.Contains("DESCRIPTION:line1\\nline2 \\\\ long", unfolded);
        // Worked check: 257558400 - 252840600 = 4717800 s, which is 54 days 14.5 h after
        // 2009-01-05 09:30. That gives 2009-03-01 00:00, the UNTIL shown. Recurrence frequency 2
        // comes out as WEEKLY.
        Assert.Contains("DTSTART:20090105T093000\r\nDTEND:20090105T103000\r\nRRULE:FREQ=WEEKLY;INTERVAL=1;UNTIL=20090301T000000\r\n", unfolded);
        // The trigger_interval values of -900 and -86400 seconds come out as -PT15M and -P1D.
        Assert.Contains("TRIGGER:-PT15M\r\n", unfolded);
        Assert.Contains("TRIGGER:-P1D\r\n", unfolded);
        // The all-day event starts 743400 s (8 days 14.5 h) after 2009-01-05 09:30, which is
        // 2009-01-14 00:00, and it is written as a bare date.
        Assert.Contains("DTSTART;VALUE=DATE:20090114\r\n", unfolded);
        // The UTC event starts 84600 s after the base instant, at 2009-01-06 09:00, and gets a Z
        // suffix. Its frequency 3 with count 4 becomes MONTHLY with COUNT.
        Assert.Contains("DTSTART:20090106T090000Z\r\n", unfolded);
        Assert.Contains("RRULE:FREQ=MONTHLY;INTERVAL=2;COUNT=4\r\n", unfolded);
        Assert.EndsWith("END:VEVENT\r\nEND:VCALENDAR\r\n", text);
        // Each physical line must fit in 75 bytes, counted in UTF-8 so the multi-byte characters
        // of the long description count in full.
        Assert.All(text.Split(new[] { "\r\n" }, StringSplitOptions.None), l => Assert.True(Encoding.UTF8.GetByteCount(l) <= 75, l));
    }

    [Fact]
    public void V2_ExportThenImportKeepsTheEvents()
    {
        var source = NewDb(Sample);
        var target = NewDb();
        // The target starts empty, so its ROWIDs need not match the source. The rule and alarm
        // dumps therefore join back to the event summary rather than comparing ids.
        Assert.True(new vCalendarToiPhone { MconAddress = target }.ImportVcalendarToiPhone(Export(source)));
        const string events = "select summary,location,description,start_date,end_date,start_tz,all_day from Event order by ROWID";
        const string rules = "select e.summary,frequency,interval,count,r.end_date from Recurrence r join Event e on e.ROWID = r.event_id order by 1";
        const string alarms = "select e.summary,trigger_interval from Alarm a join Event e on e.ROWID = a.entity_id order by 1,2";
        Assert.Equal(Dump(source, events), Dump(target, events));
        Assert.Equal(Dump(source, rules), Dump(target, rules));
        Assert.Equal(Dump(source, alarms), Dump(target, alarms));
    }

    [Fact]
    public void V2_ImportReadsHandWrittenFiles_AndAddsNothingFromABrokenOne()
    {
        string file = Path.GetTempFileName();
        // The file uses bare LF line ends, a lower-case property name, a folded summary, a TZID
        // start without seconds, DURATION in place of DTEND, and an absolute alarm time.
        File.WriteAllText(file, "BEGIN:VCALENDAR\nBEGIN:VTIMEZONE\nTZID:Asia/Shanghai\nBEGIN:STANDARD\nDTSTART:19700101T000000\nEND:STANDARD\nEND:VTIMEZONE\n" +
            "BEGIN:VEVENT\nsummary:Long\n  title\nDTSTART;TZID=Asia/Shanghai:20090105T0930\nDURATION:PT1H30M\nRRULE:FREQ=DAILY;COUNT=3\n" +
            "BEGIN:VALARM\nACTION:DISPLAY\nDESCRIPTION:alarm text\nTRIGGER;VALUE=DATE-TIME:20090105T090000\nEND:VALARM\nLOCATION:Here\nEND:VEVENT\nEND:VCALENDAR\n");
        var db = NewDb();
        var import = new vCalendarToiPhone { MconAddress = db };
        Assert.True(import.ImportVcalendarToiPhone(file));
        // The Asia/Shanghai time is stored as floating 2009-01-05 09:30 (252840600). DURATION
        // PT1H30M adds 5400 s, giving 252846000.
        Assert.Equal("Long title|Here||252840600|252846000|_float|0", Dump(db, "select summary,location,description,start_date,end_date,start_tz,all_day from Event"));
        Assert.Equal("1|1|3|0", Dump(db, "select frequency,interval,count,end_date from Recurrence"));
        // The absolute alarm at 09:00 becomes an offset of -1800 s from the 09:30 start.
        Assert.Equal("-1800", Dump(db, "select trigger_interval from Alarm"));

        // The second event's dashed date cannot be read.
        File.WriteAllText(file, "BEGIN:VEVENT\nSUMMARY:ok\nDTSTART:20090105\nEND:VEVENT\nBEGIN:VEVENT\nSUMMARY:bad\nDTSTART:2009-01-05\nEND:VEVENT\n");
        Assert.False(import.ImportVcalendarToiPhone(file));
        // The count stays at the one event from the first file, so the failing file adds nothing,
        // not even its valid first event.
        Assert.Equal("1", Dump(db, "select count(*) from Event"));
    }

    [Fact]
    public void V3_GetPcTimeAddsSecondsToTheBase()
    {
        Assert.Equal(new DateTime(2009, 1, 5, 9, 30, 0), TimeManager.getPcTime(252840600, new DateTime(2001, 1, 1)));
    }
}

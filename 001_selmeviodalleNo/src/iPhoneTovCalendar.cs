/*
 * Writes rows of an Event table to an iCalendar file. Each DataTable row becomes a VEVENT made of
 * VNode entries in a vCalendar. RRULE lines come from the Recurrence table and VALARM blocks from
 * the Alarm table, both read through the shared SQLite connection. Stored times are seconds since
 * 2001-01-01 and are written as dates, floating local times or UTC times. Text fields are escaped
 * before vCalendar.Save writes the file.
 */
using System;
using System.Collections;
using System.Data;
using Mono.Data.Sqlite;
using SQLiteConnection = Mono.Data.Sqlite.SqliteConnection;

namespace selmevio.dalleNo
{
    public partial class iPhoneTovCalendar
    {
        SQLiteConnection mconAddress;

        string strError = "";//错误信息

        /// <summary>
        /// 地址簿
        /// </summary>
        public SQLiteConnection MconAddress
        {
            // Write-only; a connection must be set here or built by the string constructor before
            // exporting, because the export uses it without a null check.
            set { this.mconAddress = value; }

        }

        /// <summary>
        /// 构造函数
        /// </summary>
        public iPhoneTovCalendar()
        {


        }

        /// <summary>
        /// 构造函数
        /// </summary>
        public iPhoneTovCalendar(string connectionString)
        {
            // The connection is created closed; the export opens it on first use.
            mconAddress = new SQLiteConnection(connectionString);

        }

        #region 导出vcalendar

        /// <summary>
        /// 导出vcalendar
        /// </summary>
        /// <param name="savePath">导出路径</param>
        /// <param name="dt">communications表</param>
        public void ExportIphoneToVcalendar(string savePath, DataTable dt)
        {
            // Public entry point; it only forwards to the private export.
            exportiPhoneToVcalendar(savePath, dt);
        }

        /// <summary>
        /// 把Event表的行(自2001-01-01起的秒数)连同Recurrence、Alarm写成.ics;
        /// start_tz为"_float"或空的是本地时间,其余是UTC时间
        /// </summary>
        void exportiPhoneToVcalendar(string savePath, DataTable dt)
        {
            // The connection is opened only when it is not already open, and it stays open after
            // the export.
            if (mconAddress.State != ConnectionState.Open) mconAddress.Open();
            vCalendar calendar = new vCalendar();
            ArrayList nodes = calendar.alVCalendar;
            nodes.Add(new VNode("BEGIN", "VCALENDAR"));
            nodes.Add(new VNode("VERSION", "2.0"));
            nodes.Add(new VNode("PRODID", "-//selmevio//iPhone PC Suite//EN"));
            foreach (DataRow row in dt.Rows)
            {
                bool allDay = Convert.ToString(row["all_day"]) == "1";
                bool floating = Convert.ToString(row["start_tz"]) == "_float" || Convert.ToString(row["start_tz"]) == "";
                // All-day events carry VALUE=DATE on DTSTART and DTEND; timed events get no
                // parameters there.
                string[] dateParameter = allDay ? new[] { "VALUE=DATE" } : null;
                nodes.Add(new VNode("BEGIN", "VEVENT"));
                // The UID comes from ROWID, so exporting the same row again gives the same UID.
                nodes.Add(new VNode("UID", "iPhone-" + row["ROWID"]));
                // DTSTAMP is the moment of export, not a value stored with the event.
                nodes.Add(new VNode("DTSTAMP", DateTime.UtcNow.ToString("yyyyMMdd'T'HHmmss'Z'")));
                nodes.Add(new VNode("SUMMARY", escape(row["summary"])));
                nodes.Add(new VNode("LOCATION", escape(row["location"])));
                nodes.Add(new VNode("DESCRIPTION", escape(row["description"])));
                nodes.Add(new VNode("DTSTART", dateParameter, formatTime(row["start_date"], allDay, floating)));
                nodes.Add(new VNode("DTEND", dateParameter, formatTime(row["end_date"], allDay, floating)));
                // One query per event reads every Recurrence row linked to that event.
                foreach (DataRow rule in query("select * from Recurrence where event_id = @id", row["ROWID"]).Rows)
                {
                    int frequency = Convert.ToInt32(rule["frequency"]);
                    // Frequencies outside 1 to 4 are skipped; for example, 2 maps to WEEKLY.
                    if (frequency < 1 || frequency > 4) continue;
                    // An interval of 0 or less is written as INTERVAL=1.
                    string rrule = "FREQ=" + new[] { "DAILY", "WEEKLY", "MONTHLY", "YEARLY" }[frequency - 1] + ";INTERVAL=" + Math.Max(1, Convert.ToInt32(rule["interval"]));
                    if (Convert.ToInt32(rule["count"]) > 0) rrule += ";COUNT=" + rule["count"];
                    // UNTIL uses the same all-day or floating format as the event's own start, and
                    // a zero end_date means no UNTIL.
                    if (Convert.ToDouble(rule["end_date"]) != 0) rrule += ";UNTIL=" + formatTime(rule["end_date"], allDay, floating);
                    nodes.Add(new VNode("RRULE", rrule));
                }
                foreach (DataRow alarm in query("select trigger_interval from Alarm where entity_id = @id order by trigger_interval", row["ROWID"]).Rows)
                {
                    int seconds = Convert.ToInt32(alarm["trigger_interval"]);
                    int size = Math.Abs(seconds);
                    nodes.Add(new VNode("BEGIN", "VALARM"));
                    nodes.Add(new VNode("ACTION", "DISPLAY"));
                    nodes.Add(new VNode("DESCRIPTION", escape(row["summary"])));
                    // A negative trigger means before the event. For -900 seconds the size is 900,
                    // which is not a whole day but is a whole minute, so the result is -PT15M. For
                    // -86400 the result is -P1D, for 90 it is PT90S, and 0 gives PT0M.
                    nodes.Add(new VNode("TRIGGER", (seconds < 0 ? "-" : "") + (size > 0 && size % 86400 == 0 ? "P" + size / 86400 + "D" : size % 60 == 0 ? "PT" + size / 60 + "M" : "PT" + size + "S")));
                    nodes.Add(new VNode("END", "VALARM"));
                }
                nodes.Add(new VNode("END", "VEVENT"));
            }
            nodes.Add(new VNode("END", "VCALENDAR"));
            calendar.Save(savePath);
        }

        DataTable query(string sql, object id)
        {
            DataTable table = new DataTable();
            using (SqliteCommand command = new SqliteCommand(sql, mconAddress))
            {
                command.Parameters.Add(new SqliteParameter("@id", id));
                using (SqliteDataReader reader = command.ExecuteReader()) table.Load(reader);
            }
            return table;
        }

        static string formatTime(object seconds, bool allDay, bool floating)
        {
            // The value is read as a double and rounded to whole seconds, then added to the
            // 2001-01-01 base with no time-zone conversion, so 86400 formats as 20010102.
            DateTime time = TimeManager.getPcTime(Convert.ToInt32(Convert.ToDouble(seconds)), new DateTime(2001, 1, 1));
            // The same clock value gets a trailing Z only when the event is neither all-day nor
            // floating.
            return time.ToString(allDay ? "yyyyMMdd" : floating ? "yyyyMMdd'T'HHmmss" : "yyyyMMdd'T'HHmmss'Z'");
        }

        static string escape(object text)
        {
            // Backslashes are escaped first so later escapes are not doubled, and CRLF is replaced
            // before LF so a Windows line break becomes a single \n.
            return Convert.ToString(text).Replace("\\", "\\\\").Replace(";", "\\;").Replace(",", "\\,").Replace("\r\n", "\\n").Replace("\n", "\\n");
        }
        #endregion

    }
}

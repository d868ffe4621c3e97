/*
 * Imports events from an iCalendar file into SQLite calendar tables within a single transaction.
 * VFileReader turns the file into VNode lines, and a state loop collects each VEVENT's properties
 * into a fresh vCalendar and its alarm TRIGGER values into a list. At END:VEVENT, insertEvent
 * writes an Event row, an optional Recurrence row and one Alarm row per trigger. Any exception
 * rolls back the whole import and records its message. Dates become seconds since 2001-01-01, and
 * durations become signed seconds.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Text.RegularExpressions;
using selmevio.brataNo;
using Mono.Data.Sqlite;
using SQLiteConnection = Mono.Data.Sqlite.SqliteConnection;

namespace selmevio.dalleNo
{
    public class vCalendarToiPhone
    {
        SQLiteConnection mconAddress;

        string strError = "";//错误信息

        /// <summary>
        /// 地址簿
        /// </summary>
        public SQLiteConnection MconAddress
        {
            // Write-only; the import uses this connection without a null check.
            set { this.mconAddress = value; }

        }

        public vCalendarToiPhone()
        {


        }

        public vCalendarToiPhone(string connectionString)
        {
            mconAddress = new SQLiteConnection(connectionString);

        }

        /// <summary>
        /// 导入vcalendar:把.ics中的事件连同重复规则、提醒加入日历数据库
        /// </summary>
        /// <param name="fileName">.ics文件</param>
        /// <returns>是否成功;失败时一个事件也不加入</returns>
        public bool ImportVcalendarToiPhone(string fileName)
        {
            vCalendar ev = null;
            // True while reading lines inside a nested component such as VALARM.
            bool inAlarm = false;
            ArrayList triggers = new ArrayList();
            // Opened only when not already open; the connection stays open afterwards.
            if (mconAddress.State != ConnectionState.Open) mconAddress.Open();
            SqliteTransaction trs = mconAddress.BeginTransaction();
            try
            {
                foreach (VNode node in new VFileReader().Read(fileName))
                {
                    // BEGIN and END values are compared trimmed and uppercased.
                    string component = node.NodeValue.Trim().ToUpperInvariant();
                    // Lines outside a VEVENT are ignored. Any other BEGIN or END inside an event
                    // toggles inAlarm, and END:VEVENT inserts the event. Other lines are kept as
                    // event properties when not in an alarm; inside an alarm, only TRIGGER values
                    // are kept. An event with no END:VEVENT is never inserted.
                    if (node.NodeName == "BEGIN" && component == "VEVENT") { ev = new vCalendar(); triggers.Clear(); }
                    else if (ev == null) continue;
                    else if (node.NodeName == "BEGIN" || node.NodeName == "END" && component != "VEVENT") inAlarm = node.NodeName == "BEGIN";
                    else if (node.NodeName == "END") { insertEvent(ev, triggers, trs); ev = null; }
                    else if (!inAlarm) ev.alVCalendar.Add(node);
                    else if (node.NodeName == "TRIGGER") triggers.Add(node.NodeValue);
                }
                // Commits only after the whole file has been processed.
                trs.Commit();
                return true;
            }
            catch (Exception ex)
            {
                // Rolls back every row inserted from this file so far.
                trs.Rollback();
                // The message is kept in strError and is not returned to the caller.
                strError = ex.Message;
                return false;
            }
        }

        void insertEvent(vCalendar ev, ArrayList triggers, SqliteTransaction trs)
        {
            // DTSTART is required; without it getValue returns null, Trim throws, and the import
            // rolls back.
            string start = ev.getValue("DTSTART").Trim();
            // An eight-character value, a bare yyyyMMdd date, marks an all-day event.
            bool allDay = start.Length == 8;
            int startDate = phoneTime(start);
            string end = ev.getValue("DTEND"), duration = ev.getValue("DURATION");
            // The end comes from DTEND, otherwise from the start plus DURATION, otherwise the
            // start plus 86400 for all-day or plus 0 for timed events.
            int endDate = end != null ? phoneTime(end) : startDate + (duration != null ? seconds(duration) : allDay ? 86400 : 0);
            // start_tz is UTC when DTSTART ends in Z, and _float otherwise. calendar_id is fixed
            // at 1, and missing text fields are stored as empty strings.
            execute(trs, "insert into Event(summary,location,description,start_date,end_date,start_tz,all_day,calendar_id,orig_event_id,orig_start_date) values(@summary,@location,@description,@start,@end,@tz,@allDay,1,0,0)",
                "@summary", ev.getValue("SUMMARY") ?? "", "@location", ev.getValue("LOCATION") ?? "", "@description", ev.getValue("DESCRIPTION") ?? "",
                "@start", startDate, "@end", endDate, "@tz", start.EndsWith("Z") ? "UTC" : "_float", "@allDay", allDay ? 1 : 0);
            // Reads the new Event rowid on the same connection, to link the Recurrence and Alarm
            // rows.
            object id = execute(trs, "select last_insert_rowid()");
            string rrule = ev.getValue("RRULE"), value;
            if (rrule != null)
            {
                Dictionary<string, string> rule = new Dictionary<string, string>();
                // Splits the rule into KEY=VALUE parts with uppercased keys. A later duplicate key
                // overwrites an earlier one, and parts without "=" or starting with "=" are
                // skipped.
                foreach (string part in rrule.Split(';'))
                    if (part.IndexOf('=') > 0) rule[part.Substring(0, part.IndexOf('=')).Trim().ToUpperInvariant()] = part.Substring(part.IndexOf('=') + 1).Trim();
                // The list index plus one gives DAILY=1 up to YEARLY=4; a missing or unknown FREQ
                // gives 0, and no Recurrence row is written.
                int frequency = Array.IndexOf(new[] { "DAILY", "WEEKLY", "MONTHLY", "YEARLY" }, rule.TryGetValue("FREQ", out value) ? value.ToUpperInvariant() : "") + 1;
                // INTERVAL defaults to 1, COUNT to 0, and UNTIL to 0. A non-numeric INTERVAL or
                // COUNT, or an unparsable UNTIL, throws and rolls back the import. Other rule
                // parts are ignored.
                if (frequency > 0)
                    execute(trs, "insert into Recurrence(event_id,frequency,interval,week_start,count,cached_end_date,end_date,by_month_months) values(@id,@frequency,@interval,1,@count,0,@end,0)",
                        "@id", id, "@frequency", frequency, "@interval", rule.TryGetValue("INTERVAL", out value) ? int.Parse(value) : 1,
                        "@count", rule.TryGetValue("COUNT", out value) ? int.Parse(value) : 0, "@end", rule.TryGetValue("UNTIL", out value) ? phoneTime(value) : 0);
            }
            // A trigger starting with an optional sign and P is a duration, so -PT15M gives -900.
            // Any other trigger is parsed as a time and stored relative to the event start.
            foreach (string trigger in triggers)
                execute(trs, "insert into Alarm(trigger_date,type,entity_type,entity_id,trigger_interval) values(-2147483648,0,2,@id,@interval)",
                    "@id", id, "@interval", Regex.IsMatch(trigger, "^\\s*[+-]?P") ? seconds(trigger) : phoneTime(trigger) - startDate);
        }

        object execute(SqliteTransaction trs, string sql, params object[] values)
        {
            using (SqliteCommand command = new SqliteCommand(sql, mconAddress, trs))
            {
                // values must alternate parameter name and value.
                for (int i = 0; i < values.Length; i += 2) command.Parameters.Add(new SqliteParameter((string)values[i], values[i + 1]));
                // Only the last_insert_rowid query uses the returned value.
                return command.ExecuteScalar();
            }
        }

        /// <summary>日期或日期时间(可带Z)转为自2001-01-01起的秒数</summary>
        static int phoneTime(string value)
        {
            // A trailing Z is dropped, so UTC and local times are read the same way. Any format
            // other than the three listed throws FormatException.
            DateTime time = DateTime.ParseExact(value.Trim().TrimEnd('Z', 'z'), new[] { "yyyyMMdd", "yyyyMMdd'T'HHmmss", "yyyyMMdd'T'HHmm" }, CultureInfo.InvariantCulture, DateTimeStyles.None);
            // Whole seconds after the 2001-01-01 base, so a time one day later gives 86400.
            return (int)(time - new DateTime(2001, 1, 1)).TotalSeconds;
        }

        /// <summary>时长(如-PT15M、P1D)转为秒数</summary>
        static int seconds(string duration)
        {
            // Group 1 is the sign, and groups 2 to 6 hold weeks, days, hours, minutes and seconds.
            Match m = Regex.Match(duration.Trim(), @"^([+-]?)P(?:(\d+)W)?(?:(\d+)D)?(?:T(?:(\d+)H)?(?:(\d+)M)?(?:(\d+)S)?)?$");
            // Throwing here rolls back the whole import.
            if (!m.Success) throw new FormatException(duration);
            // Indexed by group number, so the first two slots are never read. P1DT2H gives 86400 +
            // 7200 = 93600.
            int[] unit = { 0, 0, 604800, 86400, 3600, 60, 1 };
            int total = 0;
            for (int i = 2; i <= 6; i++) if (m.Groups[i].Success) total += int.Parse(m.Groups[i].Value) * unit[i];
            // A leading minus negates the total, and a plus or no sign leaves it positive.
            return m.Groups[1].Value == "-" ? -total : total;
        }
    }
}

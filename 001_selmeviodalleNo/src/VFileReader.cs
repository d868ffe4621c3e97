/*
 * Parses a vCalendar or vCard text file into a flat list of VNode entries, one per logical line.
 * Folded lines are joined first, then each line is split at its first unquoted colon into a name,
 * semicolon-separated parameters and an unescaped value.
 */
using System;
using System.Collections;
using System.IO;
using System.Text.RegularExpressions;

namespace selmevio.dalleNo
{
    public class VFileReader
    {
        /// <summary>读取vCalendar/vCard文件
        /// <para>折行合并,每行成为VNode(nodeName,parameters,nodeValue),值中的\n \, \; \\还原</para>
        /// </summary>
        /// <param name="fileName">文件名</param>
        /// <returns>VNode列表</returns>
        public ArrayList Read(string fileName)
        {
            ArrayList nodes = new ArrayList();
            // A line break followed by a space or tab is removed, so a folded continuation joins
            // the previous line.
            string text = Regex.Replace(File.ReadAllText(fileName), "\r?\n[ \t]", "");
            foreach (string line in text.Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
            {
                int colon = 0;
                // A colon inside double quotes, as in a quoted parameter value, does not end the
                // name part.
                for (bool quoted = false; colon < line.Length && (quoted || line[colon] != ':'); colon++)
                    if (line[colon] == '"') quoted = !quoted;
                // Lines with no unquoted colon are skipped.
                if (colon >= line.Length) continue;
                string[] head = line.Substring(0, colon).Split(';');
                string[] parameters = head.Length > 1 ? new string[head.Length - 1] : null;
                if (parameters != null) Array.Copy(head, 1, parameters, 0, parameters.Length);
                // A backslash-escaped n or N becomes a newline, and escaped backslash, semicolon
                // and comma lose the backslash, so "a\,b\nc" gives "a,b", a newline, then "c".
                string value = Regex.Replace(line.Substring(colon + 1), @"\\([nN\\;,])", m => m.Groups[1].Value.ToLower() == "n" ? "\n" : m.Groups[1].Value);
                // Only the name is trimmed and uppercased; parameters stay as written and are null
                // when the name has none.
                nodes.Add(new VNode(head[0].Trim().ToUpperInvariant(), parameters, value));
            }
            return nodes;
        }
    }
}

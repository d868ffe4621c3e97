/*
 * Keeps a calendar as an ordered list of VNode entries, and lets callers read or change the first
 * entry that matches a name and optional parameters. It also writes the list out as iCalendar
 * text. getValue and setValue both go through find, so they share its matching rules. Save writes
 * the entries in list order and folds long lines.
 */
using System;
using System.Collections;
using System.IO;
using System.Text;

namespace selmevio.dalleNo
{
    public partial class vCalendar
    {
        /// <summary>
        /// Inital vCalendar
        /// </summary>
        public vCalendar()
        {
            this.regexFilter = "DESCRIPTION|BEGIN|END|DTSTAMP|METHOD|TRANSP|SEQUENCE|CREATED|SUMMARY|DTEND|X-|TRIGGER|ACTION|NICKNAME|PHOTO|BDAY|ADR|LABEL|TEL|EMAIL|MAILER|TZ|GEO|TITLE|ROLE|LOGO|AGENT|ORG|CATEGORIES|NOTE|PRODID|REV|SORT-STRING|SOUND|URL|UID|VERSION|CLASS|KEY|SOURCE|NAME|PROFILE";


        }

        #region Field
        /// <summary>vCalendar数据 
        /// <para>结构：VNode(nodeName,parameters,nodeValue)</para>
        /// </summary>
        public ArrayList alVCalendar = new ArrayList();
        /// <summary>过滤串
        /// <para>例："N|TEL|NOTE"(不区分大小写)</para>
        /// </summary>
        string regexFilter = string.Empty;
        #endregion

        #region Interface
        #region getValue
        /// <summary>获取第一个匹配的值
        /// </summary>
        /// <param name="nodeName">节点名称</param>
        /// <returns>第一个匹配的值</returns>
        public string getValue(string nodeName)
        {
            // Null parameters means the parameters are not compared.
            return this.getValue(nodeName, null);
        }
        /// <summary>获取第一个匹配的值
        /// </summary>
        /// <param name="vnodes">VNode</param>
        /// <returns>第一个匹配的值</returns>
        public string getValue(VNode vnodes)
        {
            // With null here, the node's own Parameters are used for matching.
            return this.getValue(vnodes, null);
        }
        /// <summary>获取第一个名称和参数都匹配的值,没有时为null
        /// </summary>
        public string getValue(string nodeName, string[] parameters)
        {
            VNode node = this.find(nodeName, parameters);
            // Returns null when nothing matches; callers that need a value must check for null.
            return node == null ? null : node.NodeValue;
        }
        public string getValue(VNode vnodes, string[] parameters)
        {
            // Explicit parameters replace the node's own; if both are null, any parameters match.
            return this.getValue(vnodes.NodeName, parameters ?? vnodes.Parameters);
        }
        #endregion
        #region setValue
        /// <summary>修改匹配的值
        /// </summary>
        /// <param name="nodeName">节点名称</param>
        /// <param name="nodeValue">节点值</param>
        /// <returns>修改是否成功</returns>
        public bool setValue(string nodeName, string nodeValue)
        {
            return this.setValue(nodeName, null, nodeValue);
        }
        /// <summary>修改匹配的值
        /// </summary>
        /// <param name="vnodes">VNode</param>
        /// <param name="nodeValue">节点值</param>
        /// <returns>修改是否成功</returns>
        public bool setValue(VNode vnodes, string nodeValue)
        {
            return this.setValue(vnodes, null, nodeValue);
        }
        /// <summary>修改第一个名称和参数都匹配的值
        /// </summary>
        public bool setValue(string nodeName, string[] parameters, string nodeValue)
        {
            VNode node = this.find(nodeName, parameters);
            // Only the first match is changed; later entries with the same name keep their values.
            if (node != null) node.NodeValue = nodeValue;
            // Returns false when nothing matched; no new entry is added.
            return node != null;
        }
        public bool setValue(VNode vnodes, string[] parameters, string nodeValue)
        {
            return this.setValue(vnodes.NodeName, parameters ?? vnodes.Parameters, nodeValue);
        }
        #endregion
        /// <summary>名称不区分大小写;parameters为null时不比较参数
        /// </summary>
        VNode find(string nodeName, string[] parameters)
        {
            // The first match in list order wins.
            foreach (VNode node in this.alVCalendar)
                if (string.Equals(node.NodeName, nodeName, StringComparison.OrdinalIgnoreCase)
                    && (parameters == null || Array.TrueForAll(parameters, p => node.Parameters != null && Array.IndexOf(node.Parameters, p) >= 0)))
                    return node;
            return null;
        }
        /// <summary>写成.ics文件(UTF-8,CRLF,超过75字节的行折行)
        /// </summary>
        public void Save(string fileName)
        {
            StringBuilder sb = new StringBuilder();
            foreach (VNode node in this.alVCalendar)
            {
                // Each line is NAME;PARAM;PARAM:VALUE, and the value is written exactly as stored,
                // with no escaping here.
                string line = node.NodeName + (node.Parameters == null ? "" : ";" + string.Join(";", node.Parameters)) + ":" + node.NodeValue;
                int bytes = 0;
                foreach (char c in line)
                {
                    int n = Encoding.UTF8.GetByteCount(new[] { c });
                    // When the next character would pass 75 bytes, a CRLF and a space are
                    // inserted, and the space counts as the new line's first byte. For 80 ASCII
                    // characters this gives 75 on the first line, then the space and 5 more. A low
                    // surrogate is never separated from its high surrogate.
                    if (bytes + n > 75 && !char.IsLowSurrogate(c)) { sb.Append("\r\n "); bytes = 1; }
                    sb.Append(c);
                    bytes += n;
                }
                sb.Append("\r\n");
            }
            // Written as UTF-8 without a byte order mark.
            File.WriteAllText(fileName, sb.ToString(), new UTF8Encoding(false));
        }
        #endregion
    }
}

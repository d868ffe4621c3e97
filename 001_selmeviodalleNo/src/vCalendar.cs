using System.Collections;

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
            return this.getValue(nodeName, null);
        }
        /// <summary>获取第一个匹配的值
        /// </summary>
        /// <param name="vnodes">VNode</param>
        /// <returns>第一个匹配的值</returns>
        public string getValue(VNode vnodes)
        {
            return this.getValue(vnodes, null);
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
        #endregion
        #endregion
    }
}

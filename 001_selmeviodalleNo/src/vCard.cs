/*
 * Holds a vCard as a list of VNode entries, plus a pipe-separated string of property names that
 * the constructor sets. The class declares no methods that read either field.
 */
using System.Collections;
using Microsoft.VisualBasic;

namespace selmevio.dalleNo
{
    public class vCard
    {
        /// <summary>
        /// Inital vCard
        /// </summary>
        public vCard()
        {
            this.regexFilter = "X-|item|FN|N:|NICKNAME|PHOTO|BDAY|ADR|LABEL|TEL|EMAIL|MAILER|TZ|GEO|TITLE|ROLE|LOGO|AGENT|ORG|CATEGORIES|NOTE|PRODID|REV|SORT-STRING|SOUND|URL|UID|VERSION|CLASS|KEY|SOURCE|NAME|PROFILE|BEGIN|END";
        }

        #region Field


		/// <summary>vCard数据 
		/// <para>结构：VNode(nodeName,parameters,nodeValue)</para>
		/// </summary>
		public ArrayList alVcard = new ArrayList();
		/// <summary>过滤串
		/// <para>例："N|TEL|NOTE"(不区分大小写，"|"为分隔符，模糊查找)</para>
		/// </summary>
		string regexFilter = string.Empty;
        #endregion

    }
}

/*
 * Holds the record tag strings of the big-endian photo database and static state shared by all
 * instances: the text encoding, database file path, XML cache path and loaded XML document.
 */
using System.Text;
using System.Xml;

namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// PhotoDataBase帮助类
    /// 大端小端类型：Big endian
    /// </summary>
    public class PhotoDataBase
    {

        #region 常量
        private const string MHFD = "mhfd";
        private const string MHSD = "mhsd";
        private const string MHLI = "mhli";
        private const string MHII = "mhii";
        private const string MHNI = "mhni";
        private const string MHLA = "mhla";
        private const string MHBA = "mhba";
        private const string MHIA = "mhia";
        private const string MHLF = "mhlf";
        private const string MHIF = "mhif";
        private const string MHOD = "mhod";

        #endregion

        #region 变量
        /// <summary>
        /// These fields are static, so every instance shares one file, cache and document.
        /// Encoding.Unicode is UTF-16 little-endian.
        /// </summary>
        private static Encoding strEncoding = Encoding.Unicode;
        private static string dbFile = null;
        private static string xmlCacheFile = null;

        private static XmlDocument xDoc = null;
        #endregion
    }
}

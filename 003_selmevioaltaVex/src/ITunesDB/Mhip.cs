/*
 * Describes a playlist entry record: its tag text, header and record sizes, the id of the song it
 * refers to and its added date.
 */
using System.IO;

namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// mhip类
    /// </summary>
    partial class Mhip
    {
        #region Const
        /// <summary>
        /// 与文件中MHIP标志相匹配的字符值，用于判断文件格式是否正确。
        /// </summary>
        public static string MHIP = "mhip";
        #endregion

        #region Variable
        private int header_size;
        /// <summary>
        /// 记录长度
        /// </summary>
        public int record_size;
        /// <summary>
        /// 与songitem类的ID相对应当前item中索引的song的ID
        /// </summary>
        public int songid;
        private int date_added;
        #endregion

        #region Method
        /// <summary>
        /// 实现摘要
        /// </summary>
        /// <param name="stream">文件流</param>
        /// <returns></returns>
        public ReturnInfoHelper load(FileStream stream)
        {
            // The one-argument load always passes true as the second argument, so callers that
            // need the other behaviour must call the two-argument overload directly.
            return load(stream, true);
        }
        #endregion
    }
}

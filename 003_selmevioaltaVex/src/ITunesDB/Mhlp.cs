/*
 * Models the playlist list header with a 92-byte default header length, a record size of -1 until
 * set, and an ArrayList named mhyp_list.
 */
using System.Collections;


namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// Mhlp类
    /// </summary>
    class Mhlp
    {
        #region Const
        /// <summary>
        /// 与文件中MHLP标志相匹配的字符值，用于判断文件格式是否正确。
        /// </summary>
        public const string MHLP = "mhlp";
        #endregion

        #region Variable
        private int header_size = 92;
        private int record_size = -1;
        /// <summary>
        /// ArrayList holds plain objects, so items need a cast when read.
        /// </summary>
        ArrayList mhyp_list = new ArrayList();
        #endregion

        #region Property
        #endregion

        #region Method
        #endregion
    }
}

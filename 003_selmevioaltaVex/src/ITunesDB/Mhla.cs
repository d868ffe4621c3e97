/*
 * Models an album list header with a 92-byte default header length, a record size of -1 until set,
 * and an untyped ArrayList of child records.
 */
using System.Collections;


namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// Mhla类
    /// </summary>
    class Mhla
    {
        #region Const
        /// <summary>
        /// 与文件中MHLA标志相匹配的字符值，用于判断文件格式是否正确。
        /// </summary>
        public const string MHLA = "mhla";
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

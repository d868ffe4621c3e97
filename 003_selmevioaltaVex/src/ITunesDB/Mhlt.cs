/*
 * Models the track list header with its tag text, a 92-byte default header length and a record
 * size of -1 until set.
 */
namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// Mhlt类
    /// </summary>
    class Mhlt
    {
        #region Const
        /// <summary>
        /// 与文件中MHLT标志相匹配的字符值，用于判断文件格式是否正确。
        /// </summary>
        public const string MHLT = "mhlt";
        #endregion

        #region Variable
        private int header_size = 92;
        private int record_size = -1;
        #endregion

        #region Property
        #endregion

        #region Method
        #endregion
    }
}

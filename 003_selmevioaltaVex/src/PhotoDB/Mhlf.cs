/*
 * Models the photo file list header: a 92-byte default header length and a file record count of -1
 * until set.
 */
namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Mhlf类
    /// </summary>
    public class Mhlf
    {
        #region Const
        /// <summary>
        /// 与文件中MHLF标志相匹配的字符串
        /// </summary>
        public const string MHLF = "mhlf";
        #endregion

        #region Variable
        private int header_size = 92;
        private int num_of_mhif = -1;
        #endregion
    }
}

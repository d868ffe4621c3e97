/*
 * Models the photo image list header: a 92-byte default header length and an image count of -1
 * until set.
 */
namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Mhli类
    /// </summary>
    public class Mhli
    {
        #region Const
        /// <summary>
        /// 与文件中MHLI标志相匹配的字符串
        /// </summary>
        public const string MHLI = "mhli";
        #endregion

        #region Variable
        private int header_size = 92;
        private int num_of_mhii = -1;
        #endregion
    }
}

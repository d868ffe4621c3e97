/*
 * Models an image item record of the photo database: a 152-byte default header length and fields
 * for sizes, detail count, ids, rating, dates and source image size, each -1 until set.
 */
namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Mhii类
    /// </summary>
    public class Mhii
    {
        #region Const
        /// <summary>
        /// 与文件中MHII标志相匹配的字符值，用于判断文件格式是否正确，
        /// </summary>
        public const string MHII = "mhii";
        #endregion
   
        #region Variable
        private int header_size = 152;
        private int total_size = -1;
        private int num_of_mhod = -1;
        private int id = -1;
        private int songId = -1;
        private int unknown1 = -1;
        private int rating = -1;
        private int unknown2 = -1;
        private int originalData = -1;
        private int digitizedDate = -1;
        private int source_image_size = -1;
        #endregion
    }
}

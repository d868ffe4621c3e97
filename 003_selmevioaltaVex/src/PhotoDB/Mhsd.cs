/*
 * Models a section header of the photo database. ChildType tells whether it holds the image list,
 * album list or file list, and the sizes and index stay -1 until set.
 */
namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Mhsd类
    /// PhotoDataBase数据库组成模块
    /// </summary>
    public class Mhsd
    {
        #region Const
        /// <summary>
        /// 与文件中MHSD标志相匹配的字符串
        /// </summary>
        public const string MHSD = "mhsd";
        #endregion

        #region Variable
        private int header_size = 96;
        private int total_size = -1;
        private int index = -1;

        /// <summary>
        /// PhotoDataBase子模块类型
        /// mhli：ImageList块
        /// mhla：AlbumList块
        /// mhlf：FileList块
        /// </summary>
        public MhsdIndex ChildType = MhsdIndex.Default;
        #endregion
    }
}

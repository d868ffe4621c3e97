/*
 * Models a section header of the music database, which holds either a track list or a playlist
 * list as ListType says (SONGLIST 1, PLAYLIST 2).
 */
namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// Mhsd类
    /// </summary>
    public class Mhsd
    {
        #region Const
        /// <summary>
        /// 与文件中MHSD标志相匹配的字符值，用于判断文件格式是否正确。
        /// </summary>
        public const string MHSD = "mhsd";
        /// <summary>
        /// 数据库类型：歌曲数据库
        /// </summary>
        public static int SONGLIST = 1;
        /// <summary>
        /// 数据库类型：播放单数据库
        /// </summary>
        public static int PLAYLIST = 2;
        #endregion

        #region Variable
        private int header_size = 96;
        private int record_size = -1;
        /// <summary>
        /// Both child references start null; ListType starts at -1, matching neither kind until it
        /// is set.
        /// </summary>
        private Mhlt mhlt = null;
        private Mhlp mhlp = null;

        /// <summary>
        /// 数据库类型
        /// </summary>
        public int ListType = -1;
        #endregion

        #region Property
        #endregion

        #region Method
        #endregion
    }
}

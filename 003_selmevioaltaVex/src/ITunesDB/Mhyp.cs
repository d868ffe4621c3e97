/*
 * Models a playlist header record: its tag text, the two playlist type codes, sizes, ids, the list
 * name and the song list. Counters start at -1 to show they have not been filled. RecordNum and
 * SongList are read-only from outside, while ListName can be set.
 */
namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// mhyp类
    /// </summary>
    class Mhyp
    {
        #region Const
        /// <summary>
        /// 与文件中MHYP标志相匹配的字符值，用于判断文件格式是否正确。
        /// </summary>
        public static string MHYP = "mhyp";
        /// <summary>
        /// 播放单类型：用户列表
        /// </summary>
        public static int USERLIST = 0;
        /// <summary>
        /// 播放单类型：默认列表
        /// </summary>
        public static int DEFAULTLIST = 1;
        #endregion

        #region Variable
        /// <summary>
        /// Header length starts at 108 bytes. record_size and num_mhip stay -1 until filled, so
        /// RecordNum returns -1 before then.
        /// </summary>
        private int header_size = 108;
        private int record_size = -1;
        private int plid = -1;
        public long PlayListID = 0;
        private int num_mhip = -1;
        /// <summary>
        /// Starts at -1, which matches neither USERLIST (0) nor DEFAULTLIST (1) until it is set.
        /// </summary>
        public int type = -1;

        private string listname = "";
        private string songlist = "";
        #endregion

        #region Property
        /// <summary>
        /// 获取该播放单的歌曲数量
        /// </summary>
        public int RecordNum { get { return num_mhip; } }
        /// <summary>
        /// 获取或设置播放单名称
        /// </summary>
        public string ListName { get { return listname; } set { listname = value; } }
        /// <summary>
        /// 获取或设置当前播放单所包含歌曲的SongID
        /// </summary>
        public string SongList { get { return songlist; } }
        #endregion

        #region Method
        #endregion
    }
}

/*
 * Parses the music database into DataTables of songs and playlists. It keeps hashtables that index
 * them by song id, title, artist, album, genre and composer, plus a table of error details keyed
 * by position. A default playlist id and name and the XML and database paths start with initial
 * values that the constructor partly replaces. The constructor stores the database path and device
 * version, derives the XML path beside the database, and calls Reset only once those are in place.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.OleDb;
using System.IO;

namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// iTunesDB解析帮助器
    /// 注释详见 http://ilounge.com/index.php/articles/comments/ipodnano-firmware-20-details/
    /// </summary>
    public partial class MusicHelper
    {
        #region Variable
        //数据表对象
        /// <summary>
        /// 歌曲
        /// </summary>
        private DataTable SongList = null;
        /// <summary>
        /// 播放单
        /// </summary>
        private DataTable PlayList = null;
        /// <summary>
        /// 哈希表，通过SongID查索引
        /// </summary>
        private Hashtable SongID2Index = null;
        /// <summary>
        /// 哈希表，通过SongID查播放单集合
        /// </summary>
        private Hashtable PlayListCollectionBySongID = null;
        /// <summary>
        /// 哈希表，通过歌曲名称查播放列表集合
        /// </summary>
        private Hashtable PlayIndexBySongName = null;
        /// <summary>
        /// 哈希表，通过歌曲名称艺术家播放列表集合
        /// </summary>
        private Hashtable PlayIndexByArtist = null;
        /// <summary>
        /// 哈希表，通过歌曲名称专辑播放列表集合
        /// </summary>
        private Hashtable PlayIndexByAlbum = null;
        /// <summary>
        /// 哈希表，通过歌曲名称曲风播放列表集合
        /// </summary>
        private Hashtable PlayIndexByGenre = null;
        /// <summary>
        /// 哈希表，通过歌曲名称作曲家播放列表集合
        /// </summary>
        private Hashtable PlayIndexByComposer = null;
        /// <summary>
        /// 哈希表，通过错误位置获得错误详细信息
        /// </summary>
        private Hashtable ErrorPosition = new Hashtable();

        //变量
        /// <summary>
        /// 歌曲文件信息
        /// </summary>
        private SongList SongListInfo = null;
        /// <summary>
        /// 播放列表文件信息
        /// </summary>
        private PlayList PlayListInfo = null;
        /// <summary>
        /// 文件总字节数变量
        /// </summary>
        private long TotalByte = 0;
        /// <summary>
        /// iTunesDB重新解析标志
        /// </summary>
        public bool MustReLoad = false;

        //基本信息
        /// <summary>
        /// iPod版本，用于判断文件路径
        /// </summary>
        private string iPhoneVersion = string.Empty;
        /// <summary>
        /// 默认播放列表的ID
        /// </summary>
        private Int64 DefaultPalyListID = 3055918581194302708L;
        /// <summary>
        /// 默认播放列表的名字
        /// </summary>
        private string DefaultPalyListName = string.Empty;

        /// <summary>
        /// XML文件路径
        /// </summary>
        private string XmlPath = "iTunesDB.xml";
        /// <summary>
        /// DB文件路径
        /// </summary>
        private string DbPath = "iTunesDB";
        #endregion

        #region Property
        /// <summary>
        /// 歌曲清单DataTable
        /// </summary>
        public DataTable SongListTable { get { return this.SongList; } }
        /// <summary>
        /// 播放清单DataTable
        /// </summary>
        public DataTable PlayListTable { get { return this.PlayList; } }
        #endregion

        #region 构造函数
        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="dbpath">DB文件路径</param>
        /// <param name="version">iPod版本</param>
        public MusicHelper(string dbpath, string version)
        {
            iPhoneVersion = version;
            DbPath = dbpath;
            // The XML file always sits in the database's own directory under the fixed name
            // iTunesDB.xml. For example, a dbpath of D:\iPod\iTunesDB gives D:\iPod\iTunesDB.xml.
            // A null dbpath makes Path.Combine throw ArgumentNullException.
            XmlPath = System.IO.Path.Combine(Path.GetDirectoryName(DbPath), "iTunesDB.xml");
            // Reset is called last, after the version and both paths have been stored.
            Reset();
        }
        #endregion  

        /// <summary>
        /// 清空歌曲、播放单数据表及各索引
        /// </summary>
        private void Reset()
        {
            SongListInfo = new SongList();
            PlayListInfo = new PlayList();
            SongList = SongListInfo.CurrentTable;
            PlayList = PlayListInfo.CurrentTable;
            SongID2Index = new Hashtable();
            PlayListCollectionBySongID = new Hashtable();
            PlayIndexBySongName = new Hashtable();
            PlayIndexByArtist = new Hashtable();
            PlayIndexByAlbum = new Hashtable();
            PlayIndexByGenre = new Hashtable();
            PlayIndexByComposer = new Hashtable();
            ErrorPosition.Clear();
            TotalByte = 0;
        }
    }
}

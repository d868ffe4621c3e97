/*
 * Loads and edits the device's music database. It keeps the parsed database, its tracks, user and
 * On-The-Go playlists, pending additions and removals, and a separate artwork database. The
 * constructor records the device id and control path, optionally backs up the existing database
 * file, parses it, and then tries to open the artwork database, leaving ArtDb null if that fails.
 * Collections are exposed only as read-only wrappers, so changes go through the class's own
 * members. Events report saves, track and playlist changes, and reloads.
 */
using System;
using System.Collections.Generic;
using System.Drawing.Imaging;
using System.IO;
using System.Collections.ObjectModel;

namespace selmevio.altaVex
{
    /// <summary>
    /// iTunes数据库编辑类
    /// 编辑过程：1) 删除未被iPhone管理的文件 2) 删除无效播放单（暂时还未实现）
    /// </summary>
    public partial class iPodDBHelper
    {
        #region Variable
        private iPodDatabase iPodDb = null;
        private string controlpath = String.Empty;
        private string firewireId = String.Empty;
        /// <summary>
        /// These private lists back the read-only Tracks, Playlists and OnTheGoPlaylists views.
        /// AsReadOnly wraps a list without copying it, so a view handed out earlier still shows
        /// later changes.
        /// </summary>
        private List<TrackHelper> tracks = new List<TrackHelper>();
        /// <summary>
        /// 待增加的文件
        /// </summary>
        List<TrackHelper> tracksToAdd = new List<TrackHelper>();
        /// <summary>
        /// 待删除的文件
        /// </summary>
        List<TrackHelper> tracksToRemove = new List<TrackHelper>();
        private List<PlaylistHelper> playlists = new List<PlaylistHelper>();
        private List<PlaylistHelper> otgPlaylists = new List<PlaylistHelper>();
        private iPhotoDBHelper artdbhelper = null;
        internal FirstLetterCollection FirstLetter;
        private const int CopyBufferSize = 8192;
        private const double PercentThreshold = 0.1;
        /// <summary>
        /// One Random per instance, created with the default time-based seed.
        /// </summary>
        private Random random = new Random();
        #endregion
        #region Property
        /// <summary>
        /// 获取该实例的FirewireId
        /// </summary>
        public string FirewireId { get { return firewireId; } }
        /// <summary>
        /// 获取该实例的controlpath
        /// </summary>
        public string ControlPath { get { return controlpath; } }
        /// <summary>
        /// 获取该实例单独管理的ArtDb
        ///	构造时如果 hashdb 文件存在并且 hash 加密方案与当前支持方案一致,
        ///	那么自动加载 PhotoDB 信息.否则 PhotoDB 数据库将被自动丢弃或创建.
        /// maybe null
        /// </summary>
        public iPhotoDBHelper ArtDb { get { return artdbhelper; } }
        private string ControlDirectoryName { get; }
        private string iTunesDbPath { get; }
        private string iTunesDbBackupPath { get; }
        private string MusicBasePath { get; }
        private string PlayCountsPath { get; }
        internal string Name { get; set; }
        /// <summary>
        /// 获取当前iPod存储的 track
        /// </summary>
        public ReadOnlyCollection<TrackHelper> Tracks { get { return tracks.AsReadOnly(); } }
        /// <summary>
        /// 获取当前 iPod中存储的 playlist(仅是用户手动创建的 playlist)
        /// </summary>
        public ReadOnlyCollection<PlaylistHelper> Playlists { get { return playlists.AsReadOnly(); } }
        /// <summary>
        /// 获取当前 iPod中存储的 playlist(On-The-Go)
        /// </summary>
        public ReadOnlyCollection<PlaylistHelper> OnTheGoPlaylists { get { return otgPlaylists.AsReadOnly(); } }
        /// <summary>
        /// 获取该数据库的版本号
        /// </summary>
        public int Version { get { return iPodDb.Version; } }
        /// <summary>
        /// Internal alias of ArtDb that returns the same helper, which may be null.
        /// </summary>
        internal iPhotoDBHelper ArtworkDatabase { get { return artdbhelper; } }
        /// <summary>
        /// 获取当前 iPod中的默认 Playlist ID (还没有实际作用)
        /// </summary>
        public int MasterPlaylist { get { return iPodDb.Version; } }
        #endregion
        #region Event
        /// <summary>
        /// 保存时激发
        /// </summary>
        public event EventHandler SaveStarted;
        /// <summary>
        /// 保存成功时激发
        /// </summary>
        public event EventHandler SaveSuccess;
        /// <summary>
        /// 保存失败时激发
        /// </summary>
        public event EventHandler SaveFail;
        /// <summary>
        /// Playlist增加后激发
        /// </summary>
        public event PlaylistHandler PlaylistAdded;
        /// <summary>
        /// Playlist删除后激发
        /// </summary>
        public event PlaylistHandler PlaylistRemoved;
        /// <summary>
        /// 音视频文件增加后激发
        /// </summary>
        public event TrackHandler TrackAdded;
        /// <summary>
        /// 音视频文件删除后激发
        /// </summary>
        public event TrackHandler TrackRemoved;
        /// <summary>
        /// FirstLetter清空后激发
        /// </summary>
        public event EventHandler Reloaded;
        #endregion
        #region Method
        /// <summary>
        /// 创建实例
        /// </summary>
        /// <param name="createFresh">是否是创建（备份） 如果是创建就会把文件后缀加上.bak进行备份</param>
        /// <param name="firewireId">硬件编号</param>
        /// <param name="controlpath">控制路径</param>
        public iPodDBHelper(bool createFresh, string firewireId, string controlpath)
        {
            this.firewireId = firewireId;
            this.controlpath = controlpath;

            // Created before the database is parsed, so it already exists whenever LoadDBInfo
            // runs.
            FirstLetter = new FirstLetterCollection();
            // A backup is taken only when createFresh is set and a database file exists. File.Copy
            // with true overwrites any earlier backup, so only the latest copy is kept.
            if (createFresh && File.Exists(iTunesDbPath)) { File.Copy(iTunesDbPath, iTunesDbBackupPath, true); }

            // The music database is parsed before the artwork database is opened, and createFresh
            // is passed on to both.
            LoadDBInfo(createFresh);

            // Any exception while opening the artwork database is caught and ArtDb becomes null,
            // so callers of ArtDb and ArtworkDatabase must check for null.
            try
            {
                artdbhelper = new iPhotoDBHelper(controlpath, false, createFresh);
            }
            catch { artdbhelper = null; }
        }

        /// <summary>
        /// 重新解析 iTunes 数据库
        /// </summary>
        public void LoadDBInfo()
        {
            // Reparses with createFresh false, so a reload never takes a backup.
            LoadDBInfo(false);
        }
        /// <summary>
        /// 确定是否存在指定某个播放单名称
        /// </summary>
        /// <param name="name">播放单名</param>
        /// <returns>
        /// true 为存在
        /// false 为不存在
        /// </returns>
        public bool ExistPlaylist(string name)
        {
            return ExistPlaylist(name, -1L);
        }
        #endregion
    }
}

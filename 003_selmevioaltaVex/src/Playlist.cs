/*
 * Represents one playlist record, tagged mhyp, with its flags, id, timestamp, sort order, name
 * record, other detail records and ordered entries. Entries are added through AddItem. CreateItem
 * builds new entries with the playlist's own byte order so both use the same layout.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;


namespace selmevio.altaVex
{
    /// <summary>
    /// 播放列表类
    /// </summary>
    partial class Playlist : TrackDbBase
    {
        private int unk1;
        /// <summary>
        /// 是否是 Mater List
        /// </summary>
        public bool IsMaster;
        /// <summary>
        /// 是否是媒体库
        /// </summary>
        private bool isLibrary;
        /// <summary>
        /// 获取或设置时间戳
        /// </summary>
        public int Timestamp;
        /// <summary>
        /// 获取或设置该列表的ID，该ID与 Mhyp.PlayListID 不同，它是一个列表内部的ID
        /// </summary>
        public int Id;
        /// <summary>
        /// 获取或设置该是否是 Podcast
        /// </summary>
        public bool IsPodcast;
        /// <summary>
        /// PlaylistName reads Value from this record, so the record must be assigned first; while
        /// it is null, reading the name throws.
        /// </summary>
        CommonMhod nameRecord;
        private List<CommonMhod> stringDetails = new List<CommonMhod>();
        private List<ItemBase> otherDetails = new List<ItemBase>();
        /// <summary>
        /// 获取或设置该播放列表的名称
        /// </summary>
        public string PlaylistName
        {
            get { return nameRecord.Value; }
            // A new playlist has no name record yet; naming it creates one.
            set
            {
                if (nameRecord == null) nameRecord = new CommonMhod(IsBE);
                nameRecord.Value = value;
            }
        }
        /// <summary>
        /// Items wraps this list in a new read-only view on every call; the view follows later
        /// changes but cannot change the list.
        /// </summary>
        private List<PlaylistItemDetail> playlistItems = new List<PlaylistItemDetail>();
        /// <summary>
        /// 获取该播列表中各个项的一个只读集合
        /// </summary>
        public ReadOnlyCollection<PlaylistItemDetail> Items { get { return new ReadOnlyCollection<PlaylistItemDetail>(playlistItems); } }
        /// <summary>
        /// 获取或设置该播列表中列表项的排序方式
        /// </summary>
        public SortOrder Order = SortOrder.Manual;
        /// <summary>
        /// 构造一个新的播放列表实例
        /// </summary>
        /// <param name="isLibrary">是否是媒体库</param>
        /// <param name="isbe">是否按大字节序解释数据</param>
        public Playlist(bool isLibrary, bool isbe) :
            base(isbe)
        {
            this.isLibrary = isLibrary;
            // Sets the record tag to mhyp, the same text Mhyp.MHYP holds.
            Name = "mhyp";
        }
        /// <summary>
        /// 清除该播放列表
        /// </summary>
        public void Clear()
        {
            // Removes entries only; the name, flags and detail records stay as they are.
            playlistItems.Clear();
        }
        /// <summary>
        /// 增加一个播放列表项至该播放列表
        /// </summary>
        /// <param name="rec">要添加的播放列表项</param>
        public void AddItem(PlaylistItemDetail rec)
        {
            // Hands the entry to InsertItem with index -1, so adding and inserting share one path.
            InsertItem(-1, rec);
        }
        /// <summary>
        /// 创建一个新的播放表列项
        /// </summary>
        /// <returns></returns>
        public PlaylistItemDetail CreateItem()
        {
            // The new entry is not placed in this playlist; callers must pass it to AddItem
            // afterwards.
            return new PlaylistItemDetail(IsBE);
        }
    }
}

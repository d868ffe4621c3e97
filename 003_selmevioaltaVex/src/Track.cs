/*
 * Represents one media track record, tagged mhit, as public fields for identity, file size and
 * play length, audio format, playback range and volume, play and change times, ratings, artwork,
 * gapless playback and TV episode numbers. It also carries a list of text detail records. New
 * tracks start as MP3 audio with TrackNumber and TotalTracks both 1, and every other public
 * number, flag and date starts at its type's default. Detail records go in only through AddDetail
 * and come out through the read-only Details view. Byte order is fixed at construction by the isbe
 * argument handed to TrackDbBase.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace selmevio.altaVex
{
    /// <summary>
    /// 在数据库中存储的单一媒体文件或流
    /// </summary>
    class Track : TrackDbBase
    {
        #region unknown fields
        /// <summary>
        /// Values with no known meaning, kept as private fields. Most start at zero; those with
        /// initializers start at the non-zero values shown and keep them until something assigns
        /// them.
        /// </summary>
        private short unk3;
        /// <summary>
        /// Starts at 1 rather than 0.
        /// </summary>
        private short unk4 = 1;
        private int unk5;
        /// <summary>
        /// Starts at the constant shown; change it only together with whatever reads or writes this
        /// record.
        /// </summary>
        private int unk6 = 0x472C4400;
        private short unk7;
        /// <summary>
        /// Starts at 12 rather than 0.
        /// </summary>
        private short unk8 = 12;
        private int unk9;
        private int unk10;
        private int unk11;
        private int unk12;
        private byte unk13;
        private int unk14;
        private int unk15;
        private int unk16;
        private int unk17;
        private int unk18;
        private int unk19;
        #endregion
        /// <summary>
        /// A private count kept apart from the public PlayCount. Neither field updates the other,
        /// so code changing one must decide what happens to the other.
        /// </summary>
        private int playCountDup;
        /// <summary>
        /// Text such as album, artist and composer is held here as detail records rather than as
        /// fields. Details builds a new read-only wrapper on every call, so a caller holding one
        /// sees records added later but cannot add or remove any through it.
        /// </summary>
        private List<CommonMhod> details = new List<CommonMhod>();
        /// <summary>
        /// 获取该 Track 附加的涉及该 track 的附加信息,如专辑名,艺术家,作曲家等
        /// </summary>
        public ReadOnlyCollection<CommonMhod> Details { get { return new ReadOnlyCollection<CommonMhod>(details); } }

        #region Field
        /// <summary>
        /// 该 track 的类型(决定了文件必须在iPod中存在)
        /// </summary>
        public TrackRecordType Type = TrackRecordType.MP3;
        /// <summary>
        /// 获取该 track 的 Id ,track 的 Id 用在 playlist 中用来辨明真实的 track
        /// </summary>
        public int Id;
        /// <summary>
        /// 指示该 track 是否隐藏
        /// </summary>
        public bool Hidden;
        /// <summary>
        /// 获取或设置该 track 是否是集合类(url,字母锁引(碎片集合))
        /// </summary>
        public byte CompilationFlag;
        /// <summary>
        /// 获取或设置该 track 评分(0-100)
        /// </summary>
        public byte Rating;
        /// <summary>
        /// 获取或设置该 track 最后一次修改时间
        /// </summary>
        public uint Date;
        /// <summary>
        /// 获取或设置该 track 的字节大小
        /// </summary>
        public int Size;
        /// <summary>
        /// 获取或设置该 track 的时长(以毫秒为单位)
        /// </summary>
        public int Length;
        /// <summary>
        /// 获取或设置该 track 的发表年代
        /// </summary>
        public int Year;
        /// <summary>
        /// 获取或设置该 track 编码的比特率 e.g.  192 or 128
        /// </summary>
        public int BitRate;
        /// <summary>
        /// 获取或设置该 track 的采样频率 e.g. 44100
        /// </summary>
        public ushort SampleRate;
        /// <summary>
        /// 获取或设置该 track 的音量
        /// </summary>
        public int Volume;
        /// <summary>
        /// 获取或设置该 track 开始播放时间(以毫秒为单位)
        /// </summary>
        public int StartTime;
        /// <summary>
        /// 获取或设置该 track 停止播放时间(以毫秒为单位)
        /// </summary>
        public int StopTime;
        /// <summary>
        /// 获取或设置该 track 响度化数据
        /// </summary>
        public int SoundCheck;
        /// <summary>
        /// 获取或设置该 track 播放计数
        /// </summary>
        public int PlayCount;
        /// <summary>
        /// 获取或设置该 track 上一次播放时间
        /// </summary>
        public uint LastPlayedTime;
        /// <summary>
        /// 获取或设置该 track 属于第几张CD
        /// </summary>
        public int DiscNumber;
        /// <summary>
        /// 获取或设置该 track 总共有几张CD
        /// </summary>
        public int TotalDiscs;
        /// <summary>
        /// 获取或设置该 track 的所有者
        /// </summary>
        public int UserId;
        /// <summary>
        /// 获取或设置该 track 最后一次修改时间
        /// </summary>
        public uint LastModifiedTime;
        /// <summary>
        /// 获取或设置该 track 的书签的开始时间
        /// </summary>
        public int BookmarkTime;
        /// <summary>
        /// 获取该 track 在数据库中的64位的哈希ID
        /// </summary>
        public Int64 DatabaseId;
        /// <summary>
        /// 该 track 是否被选中
        /// </summary>
        public byte Checked;
        /// <summary>
        /// 获取或设置该 track 是否被应用评比
        /// </summary>
        public byte ApplicationRating;
        /// <summary>
        /// 获取或设置该 track 的每分钟节拍数
        /// </summary>
        public short BPM;
        /// <summary>
        /// 获取或设置该 track 关联的艺术图片份数
        /// </summary>
        public short ArtworkCount;
        /// <summary>
        /// 获取或设置该 track 关联的艺术图片的总字节大小
        /// </summary>
        public int ArtworkSize;
        /// <summary>
        /// 获取或设置该 track 是否有艺术图片
        /// </summary>
        public bool HasArtwork;
        /// <summary>
        /// 获取或设置该 track 是否被跳过节奏播放
        /// </summary>
        public bool SkipWhenShuffle;
        /// <summary>
        /// 获取或设置该 track 是否记忆当前播放位置
        /// </summary>
        public bool RememberPosition;
        /// <summary>
        /// 未知的标志
        /// </summary>
        public bool UnknownPodcastFlag;
        /// <summary>
        /// 获取或设置该 track 是否包含歌词
        /// </summary>
        public bool HasLyrics;
        /// <summary>
        /// 获取或设置该 track 是否没有被标记
        /// </summary>
        public bool NotPlayedMark;
  
        /// <summary>
        /// 获取该 track 的样本计数
        /// </summary>
        public int SampleCount;
        /// <summary>
        /// 获取该 track 的电视节目的季编号
        /// </summary>
        public int SeasonNumber;
        /// <summary>
        /// 获取该 track 的电视节目的集编号
        /// </summary>
        public int EpisodeNumber;
        /// <summary>
        /// aac无缝播放数据
        /// </summary>
        public int GaplessData;
        /// <summary>
        /// 获取或设置该 track是否为一个无隙播放的片段
        /// </summary>
        public bool GaplessTrackFlag;
        /// <summary>
        /// 获取或设置该 track 所效力的专辑是否是无隙播放
        /// </summary>
        public bool GaplessAlbumFlag;
        /// <summary>
        /// 获取或设置该 track 专用的右声道图片的 ID
        /// </summary>
        public int RightSideArtworkId;
        /// <summary>
        /// 获取或设置该 track 的发行日期
        /// </summary>
        public DateTime DateReleased;
        /// <summary>
        /// 媒体类型(一般是 Audio)
        /// </summary>
        public MediaType MediaType = MediaType.Audio;
        /// <summary>
        /// 获取或设置该 track 的曲目编号
        /// </summary>
        public int TrackNumber = 1;
        /// <summary>
        /// 获取或设置该 track 所在专辑的曲目总数
        /// </summary>
        public int TotalTracks = 1;
        #endregion
        /// <summary>
        /// 构造一个新的 track 实例，而且指定了数据端字节序
        /// </summary>
        /// <param name="isbe">数据端字节序</param>
        public Track(bool isbe) : base(isbe) { Name = "mhit"; }
        /// <summary>
        /// 增加一个附加信息项
        /// </summary>
        /// <param name="detail">附加信息项</param>
        public void AddDetail(CommonMhod detail)
        {
            // Appends at the end with no check for null or for an existing detail of the same
            // type, so repeated calls keep every copy in the order added.
            details.Add(detail);
        }
    }
}

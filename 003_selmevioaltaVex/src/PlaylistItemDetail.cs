/*
 * Represents one entry of a playlist record, tagged mhip. It holds a track id, a timestamp and a
 * list of detail records whose first member carries the entry's position.
 */
using System;
using System.Collections.Generic;


namespace selmevio.altaVex
{
    /// <summary>
    /// 播放列表中每一项
    /// </summary>
    class PlaylistItemDetail : TrackDbBase
    {

        private int unk1;
        private int unk2;
        /// <summary>
        /// Position reads and writes this record, which the constructor creates and places in
        /// details, so both always refer to the same object.
        /// </summary>
        private CommonMhod posrec;

        /// <summary>
        /// 获取或设置该列表项的在播放列表中的位置
        /// </summary>
        public int Position { get { return posrec.Position; } set { posrec.Position = value; } }
        /// <summary>
        /// 获取或设置改列表项的 track ID
        /// </summary>
        public int TrackId = 0;
        /// <summary>
        /// 获取或设置该列表项的添加时间
        /// </summary>
        public int Timestamp;
        private List<CommonMhod> details = new List<CommonMhod>();

        /// <summary>
        /// 构造一个新的指定数据端字节序的播放列表项实例
        /// </summary>
        /// <param name="isbe">数据端字节序</param>
        public PlaylistItemDetail(bool isbe) :
            base(isbe)
        {
            Name = "mhip";
            // Built with the entry's own byte order and marked Misc before it is added, so the
            // position record is always the first detail.
            posrec = new CommonMhod(isbe);
            posrec.Type = DetailType.Misc;
            details.Add(posrec);
        }
    }
}

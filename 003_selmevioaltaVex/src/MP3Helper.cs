/*
 * Gathers static values for reading ID3 version 1 tags: the fixed field widths of title, artist,
 * album and year, and two comment widths. In ID3v1.1 the comment takes 28 bytes and the last two
 * of the 30 hold a zero byte and the track number. A nested enum selects general, video or audio
 * info. The private constructor means the class is used only through its static members.
 */
using Microsoft.Win32;

namespace selmevio.altaVex
{
    /// <summary>
    /// 自定义MP3类
    /// </summary>
    /// <remarks>通过此类实例可以获取mp3的ID3属性信息(目前只支持ID3版本为1.0的)</remarks>
    public class MP3Helper
    {
        #region Const
        /// <summary>
        /// 取得的标题长度
        /// </summary>
        public static int TITLE_LENGTH = 30;
        /// <summary>
        /// 取得的艺术家长度
        /// </summary>
        public static int ARTIST_LENGTH = 30;
        /// <summary>
        /// 取得的专辑名称长度
        /// </summary>
        public static int ALBUM_LENGTH = 30;
        /// <summary>
        /// 取得的年长度
        /// </summary>
        public static int YEAR_LENGTH = 4;
        /// <summary>
        /// 取得的28类型ID3Tag1.0备注长度
        /// </summary>
        public static int COMMENTS_LENGTH_28 = 28;
        /// <summary>
        /// 取得的30类型ID3Tag1.0备注长度
        /// </summary>
        public static int COMMENTS_LENGTH_30 = 30;
        /// <summary>
        /// 取得音频或视频信息
        ///  	General = 0,
        ///		Video = 1,
        ///		Audio = 2
        /// </summary>
        public enum InfoType
        {
            /// <summary>
            /// Nested enum, so outside code names it MP3Helper.InfoType.
            /// </summary>
            General,
            Video,
            Audio
        }
        /// <summary>
        /// 获取时长(时长不准，建议手工修改)
        /// </summary>
        public static int TRACK_LENGTH = -1;
        /// <summary>
        /// 从段数据中读取数据用的临时数据
        /// </summary>
        private static int StandWidth = 200;
        /// <summary>
        /// 从段数据中读取数据用的临时数据
        /// </summary>
        private static int StandHeight = 200;
        #endregion

        #region Method
        /// <summary>
        /// Private, so no instance can be created outside the class.
        /// </summary>
        private MP3Helper() { }
        #endregion
    }
}

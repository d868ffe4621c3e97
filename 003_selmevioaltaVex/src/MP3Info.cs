using System.Drawing;

namespace selmevio.altaVex
{
    /// <summary>
    /// MP3信息类
    /// </summary>
    public class MP3Info
    {
        /// <summary>
        /// 时长
        /// </summary>
        public int Duration;
        /// <summary>
        /// 视频比特率
        /// </summary>
        public int VideoBitrate;
        /// <summary>
        /// 音频比特率
        /// </summary>
        public int AudioBitrate;
        /// <summary>
        /// 文件大小
        /// </summary>
        public int FileSize;
        /// <summary>
        /// 高度
        /// </summary>
        public int Height;
        /// <summary>
        /// 宽度
        /// </summary>
        public int Width;
        /// <summary>
        /// 是否是音频
        /// </summary>
        public bool IsAudio;
        /// <summary>
        /// 是否是视频
        /// </summary>
        public bool IsVideo;
        /// <summary>
        /// 帧率
        /// </summary>
        public int FrameRate;
        /// <summary>
        /// 封面图片
        /// </summary>
        public Image CoverImg;
        /// <summary>
        /// ID3v1标志
        /// </summary>
        public string ID3v1TAG = string.Empty;
        /// <summary>
        /// 标题
        /// </summary>
        public string Title = string.Empty;
        /// <summary>
        /// 艺术家
        /// </summary>
        public string Artist = string.Empty;
        /// <summary>
        /// 专辑
        /// </summary>
        public string Album = string.Empty;
        /// <summary>
        /// 年代
        /// </summary>
        public string Year = string.Empty;
        /// <summary>
        /// 备注
        /// </summary>
        public string Comments = string.Empty;
        /// <summary>
        /// 曲风
        /// </summary>
        public string Genre = string.Empty;
        /// <summary>
        /// 保留
        /// </summary>
        public string Reserved = string.Empty;
        /// <summary>
        /// 曲目
        /// </summary>
        public string Track = string.Empty;
        /// <summary>
        /// 编码
        /// </summary>
        public string Codec = string.Empty;
    }
}

/*
 * Holds the state of one media conversion run by an external encoder. This covers the tool paths,
 * current and target file names, start time, quality, progress position, finish and fail flags,
 * and events for progress, completion, cancellation and failure. The constructor fixes the three
 * encoder paths and records the processor count. Two regular expressions each capture a seconds
 * value into a group named Position, one shaped for ffmpeg output and one for Mencoder output.
 */
using System;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;

namespace selmevio.altaVex
{
    public partial class ConvertHelper
    {
        #region 成员变量

        /// <summary>
        /// ffmpegpath
        /// </summary>
        string ffmpegPath = string.Empty;
        string mencoderPath = string.Empty;
        string mp4creatorPath = string.Empty;

        /// <summary>
        /// 当前转换进度
        /// </summary>
        ProgressEventHandler progressHandler;

        /// <summary>
        /// 当前进程
        /// </summary>
        ProcessCaller cProcessCaller;

        /// <summary>
        /// 当前转换文件名
        /// </summary>
        string currentFileName = string.Empty;
        string currentOutputPath = string.Empty;

        /// <summary>
        /// 开始转换的时间
        /// </summary>
        DateTime BeginTime;

        /// <summary>
        /// 转换的目标质量(汇编FFmpeg)
        /// </summary>
        Quility FileQuility;
        MP3Info Mp3info;

        /// <summary>
        /// 指示是否转换完成
        /// </summary>
        public bool IsFinishded = false;

        /// <summary>
        /// 是否转换失败
        /// </summary>
        public bool IsFailed = false;

        ConverterType CTType = ConverterType.FFmpeg;

        /// <summary>
        /// 当前转换的文件名
        /// </summary>
        string targetFileName = string.Empty;

        /// <summary>
        /// 进度Message
        /// </summary>
        private string Message = string.Empty;

        /// <summary>
        /// mdi进度提示接口
        /// </summary>
        private System.ComponentModel.ISynchronizeInvoke ISInvoke;

        /// <summary>
        /// 与该类对象关联的Progress对象
        /// </summary>
        private int UniqueID = 0;
        private string OldFileName = string.Empty;
        private string NewFileName = string.Empty;

        /// <summary>
        /// 转换的进度提示事件
        /// </summary>
        public event ProgressEventHandler ProgressEvent;

        /// <summary>
        /// Starts at -1, below any real time position.
        /// </summary>
        private double Position = -1;
        /// <summary>
        /// For text like "time=12.5 " it captures "12.5". The space after the number must be
        /// present or there is no match.
        /// </summary>
        private Regex regexForFFmpegPosition = new Regex(@"time=(?<Position>[\d|\.]{1,}) ", RegexOptions.IgnoreCase);
        /// <summary>
        /// For text like "Pos: 12.3s" it captures " 12.3". The capture includes the spaces before
        /// the number, because the class allows spaces.
        /// </summary>
        private Regex regexForMencoderPosition = new Regex(@"Pos:(?<Position>[\d|\.| ]{1,})s", RegexOptions.IgnoreCase);
        private int m_cpucount;
        private Match match;

        #endregion

        #region 构造函数
        /// <summary>
        /// 创建一个默认的转换类对象
        /// </summary>
        public ConvertHelper()
        {
            // Each path is built from the application's startup folder, so all three tools must
            // sit in its Codes subfolder.
            ffmpegPath = Application.StartupPath + "\\Codes\\ffmpeg.exe";
            mencoderPath = Application.StartupPath + "\\Codes\\Mencoder.exe";
            mp4creatorPath = Application.StartupPath + "\\Codes\\mp4creator.exe";
            // Read once here from Environment.ProcessorCount and kept for the object's lifetime.
            m_cpucount = this.CPUCount();
        }
        #endregion

        private int CPUCount()
        {
            return Environment.ProcessorCount;
        }

        #region 与完成，失败，取消相关的事件

        /// <summary>
        /// 转换完成事件
        /// </summary>
        public event EventHandler Completed;
        private EventHandler completedHandler;

        /// <summary>
        /// 转换取消事件
        /// </summary>
        public event EventHandler Canceled;
        private EventHandler canceledHandler;

        /// <summary>
        /// 转换失败事件
        /// </summary>
        public event ThreadExceptionEventHandler Failed;
        private ThreadExceptionEventHandler failedHandler;

        #endregion

    }
}

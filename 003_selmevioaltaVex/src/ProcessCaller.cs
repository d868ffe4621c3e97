/*
 * Describes an external command to be run as an asynchronous operation: the command, its
 * arguments, working directory, a single-CPU option and a sleep time in milliseconds (default
 * 500). Events deliver text from standard output and standard error separately. The
 * ISynchronizeInvoke given to the constructor is handed to the base AsyncOperation, so the object
 * that marshals calls is fixed when the caller is built.
 */
using System.Diagnostics;
using System.ComponentModel;

namespace selmevio.altaVex
{
    /// <summary>
    /// 使用异步通讯将进程执行反馈信息返回到 DataReceivedHandler/DataReceivedEventHandler中，这些数据从来源方 Stdout(标准输出流) 或者 Stderr(错误返回流) 中获得
    /// </summary>
    public class ProcessCaller : AsyncOperation
    {
        #region Variable
        /// <summary>
        /// Private, so the running process is reached only through this class's own members.
        /// </summary>
        private Process process;
        /// <summary>
        /// 获取windows进程的时候是否只只获取一个 CPU
        /// </summary>
        public bool EnableOneCPUOnly;
        #endregion
        #region Property
        /// <summary>
        /// 命令名
        /// </summary>
        public string FileName;
        /// <summary>
        /// 获取或设置一组由命令行参数组成的字符串
        /// </summary>
        public string Arguments;
        /// <summary>
        /// 获取或设置命令进程开始时使用的目录
        /// default:.(当前路径)
        /// </summary>
        public string WorkingDirectory;
        /// <summary>
        /// 获取或设置命令进程开始 nms 之内正确返回输出一定的数据后休眠的毫秒数(default:500)
        /// </summary>
        public int SleepTime = 500;
        #endregion
        #region event handler
        /// <summary>
        /// 当执行 run 命令时有正确的输出返回给命令调用者时激发
        /// </summary>
        public event DataReceivedHandler StdOutReceived;
        /// <summary>
        /// 当执行 run 命令时有错误的输出返回给命令调用者时激发
        /// </summary>
        public event DataReceivedHandler StdErrReceived;

        #endregion
        #region Method
        /// <summary>
        /// 构造 ProcessCaller
        /// </summary>
        /// <param name="isi"></param>
        public ProcessCaller(ISynchronizeInvoke isi)
            : base(isi)
        {
        }
        /// <summary>
        /// 运行命令，逐行发出其标准输出和错误输出；每 SleepTime 毫秒检查一次是否请求取消
        /// </summary>
        protected override void DoWork()
        {
            process = new Process();
            process.StartInfo = new ProcessStartInfo(FileName, Arguments);
            process.StartInfo.WorkingDirectory = WorkingDirectory;
            process.StartInfo.UseShellExecute = false;
            process.StartInfo.CreateNoWindow = true;
            process.StartInfo.RedirectStandardOutput = true;
            process.StartInfo.RedirectStandardError = true;
            process.OutputDataReceived += (s, e) => { if (e.Data != null) FireAsync(StdOutReceived, this, e.Data); };
            process.ErrorDataReceived += (s, e) => { if (e.Data != null) FireAsync(StdErrReceived, this, e.Data); };
            process.Start();
            if (EnableOneCPUOnly) process.ProcessorAffinity = (System.IntPtr)1;
            process.BeginOutputReadLine();
            process.BeginErrorReadLine();
            while (!process.WaitForExit(SleepTime))
            {
                if (CancelRequested) { process.Kill(); break; }
            }
            process.WaitForExit();
        }
        #endregion
    }
}

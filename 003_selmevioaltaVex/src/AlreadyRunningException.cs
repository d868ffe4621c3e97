using System;

namespace selmevio.altaVex
{
    /// <summary>
    /// Already Running异常类
    /// </summary>
    public class AlreadyRunningException : ApplicationException
    {
        /// <summary>
        /// 构造Already Running异常类
        /// </summary>
        public AlreadyRunningException()
            : base("Asynchronous operation already running")
        {
        }
    }
}

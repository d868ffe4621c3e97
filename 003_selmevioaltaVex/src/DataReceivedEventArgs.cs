/*
 * Carries one piece of text from a running command to event handlers; Text is a public field that
 * any handler can change.
 */
using System;

namespace selmevio.altaVex
{
    /// <summary>
    /// 执行DOS命名返回数据类
    /// </summary>
    public class DataReceivedEventArgs : EventArgs
    {
        /// <summary>
        /// 执行DOS命名返回数据
        /// </summary>
        public string Text;
        /// <summary>
        /// 执行DOS命名返回数据类构造函数
        /// </summary>
        /// <param name="text">执行DOS命名返回数据</param>
        public DataReceivedEventArgs(string text)
        {
            // Stored exactly as given, null included.
            Text = text;
        }
    }
}

/*
 * Event arguments that pair an event type with a MessageInfo progress report. Both are set once in
 * the constructor and exposed through read-only properties, so a handler can tell which kind of
 * event fired and read the percent, total time and file names from Message.
 */
using System;

namespace selmevio.altaVex
{
    /// <summary>
    /// 进度事件的参数
    /// </summary>
    public class ProgressEventArgs : EventArgs
    {
        private EventTypes eventType;

        private MessageInfo messageInfo;

        /// <summary>
        /// 基于转换类型和进度信息创建新的参数
        /// </summary>
        /// <param name="eventType">转换类型</param>
        /// <param name="messageInfo">进度信息</param>
        public ProgressEventArgs(EventTypes eventType, MessageInfo messageInfo)
        {
            this.eventType = eventType;
            this.messageInfo = messageInfo;
        }

        /// <summary>
        /// 获取转换类型
        /// </summary>
        public EventTypes EventType
        {
            get
            {
                return eventType;
            }
        }

        /// <summary>
        /// 获取进度信息
        /// </summary>
        public MessageInfo Message
        {
            get
            {
                return messageInfo;
            }
        }
    }
}

/*
 * Adds a signed number of seconds to a base DateTime; the calendar export uses it with a
 * 2001-01-01 base.
 */
using System;

namespace selmevio.dalleNo
{
    public class TimeManager
    {

        /// <summary>添加秒数
        /// </summary>
        /// <param name="dateInteger">秒数</param>
        /// <param name="standardTime">时间</param>
        /// <returns>目标时间</returns>
        public static DateTime getPcTime(int dateInteger, DateTime standardTime)
        {
            // A negative count moves the result backwards from standardTime.
            return standardTime.AddSeconds(dateInteger);
        }
    }
}

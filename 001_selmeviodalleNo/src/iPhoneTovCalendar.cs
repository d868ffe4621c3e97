using System.Data;
using Finisar.SQLite;

namespace selmevio.dalleNo
{
    public partial class iPhoneTovCalendar
    {
        SQLiteConnection mconAddress;

        string strError = "";//错误信息

        /// <summary>
        /// 地址簿
        /// </summary>
        public SQLiteConnection MconAddress
        {
            set { this.mconAddress = value; }

        }

        /// <summary>
        /// 构造函数
        /// </summary>
        public iPhoneTovCalendar()
        {


        }

        /// <summary>
        /// 构造函数
        /// </summary>
        public iPhoneTovCalendar(string connectionString)
        {
            mconAddress = new SQLiteConnection(connectionString);

        }

        #region 导出vcalendar

        /// <summary>
        /// 导出vcalendar
        /// </summary>
        /// <param name="savePath">导出路径</param>
        /// <param name="dt">communications表</param>
        public void ExportIphoneToVcalendar(string savePath, DataTable dt)
        {
            exportiPhoneToVcalendar(savePath, dt);
        }
        #endregion

    }
}

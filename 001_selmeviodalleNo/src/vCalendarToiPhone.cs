using selmevio.brataNo;
using Finisar.SQLite;

namespace selmevio.dalleNo
{
    public class vCalendarToiPhone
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

        public vCalendarToiPhone()
        {


        }

        public vCalendarToiPhone(string connectionString)
        {
            mconAddress = new SQLiteConnection(connectionString);

        }
    }
}

/*
 * Holds a SQLite connection built from a connection string and exposes it through a read-only
 * property. The connection is created closed.
 */
using Mono.Data.Sqlite;
using SQLiteConnection = Mono.Data.Sqlite.SqliteConnection;

namespace selmevio.dalleNo
{
    public class iPhoneTovCard
    {
        SQLiteConnection mconAddress;

        string strError = "";//错误信息

        /// <summary>
        /// 地址簿
        /// </summary>
        public SQLiteConnection MconAddress
        {
            get { return mconAddress; }
        }

        /// <summary>
        /// 构造函数
        /// </summary>
        public iPhoneTovCard(string connectionString)
        {
            mconAddress = new SQLiteConnection(connectionString);

        }
    }
}

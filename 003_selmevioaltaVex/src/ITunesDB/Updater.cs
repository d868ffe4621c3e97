/*
 * Holds the database file path and default playlist id used for updating the music database; the
 * private parameterless constructor makes callers supply both.
 */
namespace selmevio.altaVex.ITunesDB
{
    public class Updater
    {
        private string DbPath = "";
        /// <summary>
        /// -1 until the public constructor stores a value.
        /// </summary>
        private long DefaultPlayListID = -1;
        /// <summary>
        /// Updater构造函数
        /// </summary>
        private Updater() { }

        /// <summary>
        /// Updater构造函数
        /// </summary>
        /// <param name="dbpath">数据库文件路径</param>
        /// <param name="defaultplaylistid">默认播放单ID</param>
        public Updater(string dbpath, long defaultplaylistid)
        {
            DbPath = dbpath;
            DefaultPlayListID = defaultplaylistid;
        }
    }
}

/*
 * Models the top-level photo database header: a 132-byte default header length, the total size,
 * the section count, next_mhii_id and several unnamed values, all -1 until set.
 */
namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Mhfd类
    /// PhotoDataBase数据库组成模块
    /// </summary>
    public class Mhfd
    {
        #region Const
        /// <summary>
        /// 与文件中MHFD标志相匹配的字符串
        /// </summary>
        public const string MHFD = "mhfd";
        #endregion

        #region Variable
        private int header_size = 132;
        private int total_size = -1;
        private int unknown1 = -1;
        private int unknown2 = -1;
        private int num_of_mhsd = -1;
        private int unknown3 = -1;
        private int next_mhii_id = -1;
        private int unknown5 = -1;
        private int unknown6 = -1;
        private int unknown7 = -1;
        private int unknown8 = -1;
        private int unknown9 = -1;
        private int unknown10 = -1;
        private int unknown11 = -1;
        #endregion
    }
}

/*
 * Mhia holds an "mhia" record: a header size of 40 plus total size, an unknown value and the mhii
 * id, which all start at -1.
 */
using selmevio.altaVex.ITunesDB.Ext;
using System.Web;


namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Summary description for Mhia.
    /// </summary>
    public class Mhia
    {
        public const string MHIA = "mhia";

        int header_size = 40;
        int total_size = -1;
        int unknown = -1;
        int mhii_id = -1;

    }
}

/*
 * Mhod holds an "mhod" record: a header size of 24, then total size, type, unknown and padding
 * length starting at -1. MhodType defaults to MhodType.Default.
 */
using selmevio.altaVex.ITunesDB.Ext;
using System.Web;


namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Summary description for MHOD.
    /// </summary>
    public class Mhod
    {
        public const string MHOD = "mhod";
       
       
        int header_size = 24;
        int total_size = -1;
        int type = -1;
        int unknown = -1;
        int padding_length = -1;
        public MhodType MhodType = MhodType.Default;
       

        

    }
}

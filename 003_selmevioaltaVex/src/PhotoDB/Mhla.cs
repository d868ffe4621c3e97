/*
 * Mhla holds the "mhla" list header: a header size of 92 and an album count that starts at -1.
 */
using selmevio.altaVex.ITunesDB.Ext;
using System.Web;


namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Summary description for Mhla.
    /// </summary>
    public class Mhla
    {
        public const string MHLA = "mhla";

        int header_size = 92;
        int num_of_mhba = -1;  // # of albums
    }
}

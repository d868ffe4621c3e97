/*
 * Mhni holds an "mhni" record with a header size of 76. Its other fields, including the
 * correlation id, ithmb offset, sizes, paddings, height and width, start at -1.
 */
using selmevio.altaVex.ITunesDB.Ext;
using System.Web;


namespace selmevio.altaVex.PhotoDB
{
    public class Mhni
    {
        public const string MHNI = "mhni";

        int header_size = 76;
        int total_size = -1;
        int num_of_mhod = -1;
        int correlation_id = -1;
        int ithmb_offset = -1;
        int image_size = -1;
        int vertical_padding = -1;
        int horizontal_padding = -1;
        int image_height = -1;
        int image_width = -1;
        int unknown = -1;
        int image_size2 = -1;
        
    }
}

/*
 * StringMhod holds the fields of a string sub-record. Only isASCII comes from the constructor; the
 * other fields keep their initial values.
 */
using selmevio.altaVex.ITunesDB.Ext;
using System.Web;


namespace selmevio.altaVex.PhotoDB
{
    /// <summary>
    /// Summary description for StringMod.
    /// </summary>
    public class StringMhod
    {
        int string_length = -1;
        bool isASCII;
        int unknown1 = -1;
        int unknown2 = -1;
        int content;
        int padding = 0;
        public StringMhod(bool isASCII)
        {
            this.isASCII = isASCII;
        }
    }
}

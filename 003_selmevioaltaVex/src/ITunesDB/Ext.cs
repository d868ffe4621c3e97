/*
 * Enums shared by the music and photo database records and the media information reader.
 */
namespace selmevio.altaVex.ITunesDB.Ext
{
    /// <summary>
    /// MediaInfo's stream kinds.
    /// </summary>
    public enum StreamKind
    {
    }

    /// <summary>
    /// MediaInfo's kinds of information, in the library's order.
    /// </summary>
    public enum InfoKind
    {
        Name,
        Text
    }

    /// <summary>
    /// Type of a PhotoDB mhod record.
    /// </summary>
    public enum MhodType
    {
        Default = 0
    }
}

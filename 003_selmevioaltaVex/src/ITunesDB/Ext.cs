/*
 * Enums shared by the music and photo database records and the media information reader.
 */
namespace selmevio.altaVex.ITunesDB.Ext
{
    /// <summary>
    /// MediaInfo's stream kinds, in the library's order.
    /// </summary>
    public enum StreamKind
    {
        General,
        Video,
        Audio,
        Text,
        Chapters,
        Image,
        Menu
    }

    /// <summary>
    /// MediaInfo's kinds of information, in the library's order.
    /// </summary>
    public enum InfoKind
    {
        Name,
        Text,
        Measure,
        Options,
        NameText,
        MeasureText,
        Info,
        HowTo
    }

    /// <summary>
    /// Type of a PhotoDB mhod record.
    /// </summary>
    public enum MhodType
    {
        Default = 0,
        AlbumName = 1,
        ThumbnailContainer = 2,
        FileName = 3,
        FullResolutionContainer = 5
    }
}

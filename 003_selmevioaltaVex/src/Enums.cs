/*
 * Enums and delegates that the library's classes name.
 */
namespace selmevio.altaVex
{
    /// <summary>
    /// Pixel packing of a thumbnail format: 16-bit RGB565, little- or big-endian words.
    /// </summary>
    public enum PackFormat
    {
        RGB565_LE,
        RGB565_BE
    }

    /// <summary>
    /// Kind of a conversion progress event.
    /// </summary>
    public enum EventTypes
    {
        Progress,
        Completed,
        Canceled,
        Failed
    }

    /// <summary>
    /// Target quality of a conversion.
    /// </summary>
    public enum Quility
    {
        Low,
        Normal,
        High
    }

    /// <summary>
    /// The converter program (Codes\ffmpeg.exe, Codes\Mencoder.exe, Codes\mp4creator.exe).
    /// </summary>
    public enum ConverterType
    {
        FFmpeg,
        Mencoder,
        MP4Creator
    }

    /// <summary>
    /// Child type of a PhotoDB mhsd section: mhli, mhla or mhlf.
    /// </summary>
    public enum MhsdIndex
    {
        Default,
        ImageList,
        AlbumList,
        FileList
    }

    /// <summary>
    /// CoreFoundation's mutability options of a property list.
    /// </summary>
    public enum CFPropertyListMutabilityOptions
    {
        Immutable = 0,
        MutableContainers = 1,
        MutableContainersAndLeaves = 2
    }

    public delegate void ProgressEventHandler(object sender, ProgressEventArgs e);
}

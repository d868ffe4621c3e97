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
    }

    /// <summary>
    /// Kind of a conversion progress event.
    /// </summary>
    public enum EventTypes
    {
    }

    /// <summary>
    /// Target quality of a conversion.
    /// </summary>
    public enum Quility
    {
    }

    /// <summary>
    /// The converter program (Codes\ffmpeg.exe, Codes\Mencoder.exe, Codes\mp4creator.exe).
    /// </summary>
    public enum ConverterType
    {
        FFmpeg
    }

    /// <summary>
    /// Child type of a PhotoDB mhsd section: mhli, mhla or mhlf.
    /// </summary>
    public enum MhsdIndex
    {
        Default
    }

    /// <summary>
    /// CoreFoundation's mutability options of a property list.
    /// </summary>
    public enum CFPropertyListMutabilityOptions
    {
    }

    public delegate void ProgressEventHandler(object sender, ProgressEventArgs e);
}

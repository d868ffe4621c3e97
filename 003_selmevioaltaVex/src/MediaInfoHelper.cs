/*
 * Wraps the native MediaInfo library through P/Invoke to read technical details of a media file.
 * Each instance gets its own native handle and passes it to every call. A caller opens a file with
 * Open, reads stream counts and fields with Count_Get and Get, and ends with Close. Strings cross
 * to the library as UTF-16 (LPWStr), and enum arguments cross as 32-bit unsigned values.
 */
using System;
using selmevio.altaVex.ITunesDB.Ext;
using System.Runtime.InteropServices;

namespace selmevio.altaVex
{
	public partial class MediaInfoHelper
	{
		[DllImport("MediaInfo.dll")] public static extern void MediaInfo_Close(IntPtr Handle);
		[DllImport("MediaInfo.dll")][return: MarshalAs(UnmanagedType.U4)] public static extern int MediaInfo_Count_Get(IntPtr Handle, [MarshalAs(UnmanagedType.U4)] StreamKind StreamKind, int StreamNumber);
		[DllImport("MediaInfo.dll")] public static extern void MediaInfo_Delete(IntPtr Handle);
		/// <summary>
		/// The raw import returns a pointer to native text rather than a managed string. Parameter
		/// is the name of the field to look up.
		/// </summary>
		[DllImport("MediaInfo.dll")] public static extern IntPtr MediaInfo_Get(IntPtr Handle, [MarshalAs(UnmanagedType.U4)] StreamKind StreamKind, uint StreamNumber, [MarshalAs(UnmanagedType.LPWStr)] String Parameter, [MarshalAs(UnmanagedType.U4)] InfoKind KindOfInfo, [MarshalAs(UnmanagedType.U4)] InfoKind KindOfSearch); //Get most information
		[DllImport("MediaInfo.dll")] public static extern IntPtr MediaInfo_GetI(IntPtr Handle, [MarshalAs(UnmanagedType.U4)] StreamKind StreamKind, uint StreamNumber, uint Parameter, [MarshalAs(UnmanagedType.U4)] InfoKind KindOfInfo); //Get information
		[DllImport("MediaInfo.dll")] public static extern IntPtr MediaInfo_Inform(IntPtr Handle, [MarshalAs(UnmanagedType.U4)] uint Reserved);
		[DllImport("MediaInfo.dll")] public static extern IntPtr MediaInfo_New();
		[DllImport("MediaInfo.dll")][return: MarshalAs(UnmanagedType.U4)] public static extern int MediaInfo_Open(IntPtr Handle, [MarshalAs(UnmanagedType.LPWStr)] String FileName);
		[DllImport("MediaInfo.dll")] public static extern IntPtr MediaInfo_Option(IntPtr Handle, [MarshalAs(UnmanagedType.LPWStr)] String Option, [MarshalAs(UnmanagedType.LPWStr)] String Value);
		[DllImport("MediaInfo.dll")][return: MarshalAs(UnmanagedType.U4)] public static extern int MediaInfo_State_Get(IntPtr Handle);

        /// <summary>
        /// The field initializer runs MediaInfo_New once for each MediaInfoHelper. In the MediaInfo
        /// API, MediaInfo_Close closes the opened file, while MediaInfo_Delete is the call that
        /// frees the handle.
        /// </summary>
        IntPtr Handle = MediaInfo_New();
        public void Close()
        {
            MediaInfo_Close(Handle);
        }
        public int Count_Get(StreamKind StreamKind)
        {
            return Count_Get(StreamKind, -1);
        }
        public int Count_Get(StreamKind StreamKind, int StreamNumber)
        {
            return MediaInfo_Count_Get(Handle, StreamKind, StreamNumber);
        }
        public String Get(StreamKind StreamKind, uint StreamNumber, String Parameter, InfoKind KindOfInfo, InfoKind KindOfSearch)
        {
            return Marshal.PtrToStringUni(MediaInfo_Get(Handle, StreamKind, StreamNumber, Parameter, KindOfInfo, KindOfSearch));
        }
        public String Option(String Option_, String Value)
        {
            return Marshal.PtrToStringUni(MediaInfo_Option(Handle, Option_, Value));
        }
        public String Get(StreamKind StreamKind, uint StreamNumber, String Parameter)
        {
            // This shorthand matches Parameter against field names and asks for the text form of
            // the value.
            return Get(StreamKind, StreamNumber, Parameter, InfoKind.Text, InfoKind.Name);
        }
        public int Open(String FileName)
        {
            // The library's result is returned unchanged, so callers check it before they query
            // stream data.
            return MediaInfo_Open(Handle, FileName);
        }
        public String Option(String Option_)
        {
            // Sends the option with an empty value.
            return Option(Option_, "");
        }
        public int State_Get()
        {
            return MediaInfo_State_Get(Handle);
        }
	}
}

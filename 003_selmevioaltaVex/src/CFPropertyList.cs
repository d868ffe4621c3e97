/*
 * Reads a file's bytes, optionally cut to a given length, and declares CoreFoundation entry points
 * for turning property lists into XML data and back. The constructor is internal, so instances can
 * only be created inside the assembly.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace selmevio.altaVex
{
    public partial class CFPropertyList
    {
        internal CFPropertyList()
        {
        }

        private static IntPtr ptr = IntPtr.Zero;

        private static byte[] ReadFile(string inFile)
        {
            // A length of -1 means no limit, so the whole file comes back.
            return ReadFile(inFile, -1);
        }

        /// <summary>
        /// Reads the first length bytes of the file, or all of it when length is negative.
        /// </summary>
        private static byte[] ReadFile(string inFile, int length)
        {
            byte[] data = System.IO.File.ReadAllBytes(inFile);
            // Cuts only when length is non-negative and shorter than the file: a 10-byte file with
            // length 4 gives 4 bytes, but with length 20 or -1 it gives all 10.
            if (length >= 0 && length < data.Length) Array.Resize(ref data, length);
            return data;
        }

        [DllImport("CoreFoundation.dll", CallingConvention = CallingConvention.Cdecl)]
        private static extern byte[] CFPropertyListCreateFromXMLData(IntPtr allocator, string xmlData, CFPropertyListMutabilityOptions optionFlags, StringBuilder errorString);

        [DllImport("CoreFoundation.dll", CallingConvention = CallingConvention.Cdecl)]
        private static extern IntPtr CFDataGetTypeID(byte[] propertyList);

        [DllImport("CoreFoundation.dll", CallingConvention = CallingConvention.Cdecl)]
        private static extern IntPtr CFPropertyListCreateXMLData(IntPtr allocator, IntPtr propertyList);
    }
}

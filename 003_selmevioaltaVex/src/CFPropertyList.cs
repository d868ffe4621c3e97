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
            return ReadFile(inFile, -1);
        }

        [DllImport("CoreFoundation.dll", CallingConvention = CallingConvention.Cdecl)]
        private static extern byte[] CFPropertyListCreateFromXMLData(IntPtr allocator, string xmlData, CFPropertyListMutabilityOptions optionFlags, StringBuilder errorString);

        [DllImport("CoreFoundation.dll", CallingConvention = CallingConvention.Cdecl)]
        private static extern IntPtr CFDataGetTypeID(byte[] propertyList);

        [DllImport("CoreFoundation.dll", CallingConvention = CallingConvention.Cdecl)]
        private static extern IntPtr CFPropertyListCreateXMLData(IntPtr allocator, IntPtr propertyList);
    }
}

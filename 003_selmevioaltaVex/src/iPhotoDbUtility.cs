/*
 * ItemBase gives every record its Name, HeaderSize, TotalSize and IsBE fields, plus byte-order
 * helpers. The ToInt methods decode bytes with BitConverter at an offset and then pass the value
 * through MaybeSwap, which hands IsBE to Utility.MaybeSwap. Utility keeps a static table of
 * artwork formats by int key and a start date.
 */
using System;
using System.Collections.Generic;
using System.IO;

namespace selmevio.altaVex {
    internal abstract class ItemBase {
        public const int PadLength = 8;
        protected virtual void WritePadding(BinaryWriter writer) {
            // A new byte array is zero-filled, so this always writes 8 zero bytes.
            writer.Write(new byte[PadLength]);
        }
        public long ToInt64(byte[] buf, int offset) {
            // BitConverter reads in the machine's byte order, and MaybeSwap then adjusts for the
            // record's byte order.
            return MaybeSwap(BitConverter.ToInt64(buf, offset));
        }
        public int ToInt32(byte[] buf, int offset) {
            return MaybeSwap(BitConverter.ToInt32(buf, offset));
        }
        public uint ToUInt32(byte[] buf, int offset) {
            // The unsigned form reinterprets the signed result's bits, so -1 becomes 4294967295.
            return (uint)ToInt32(buf, offset);
        }
        public short ToInt16(byte[] buf, int offset) {
            return MaybeSwap(BitConverter.ToInt16(buf, offset));
        }
        public ushort ToUInt16(byte[] buf, int offset) {
            return (ushort)ToInt16(buf, offset);
        }
        public short MaybeSwap(short val) {
            return Utility.MaybeSwap(val, IsBE);
        }
        public int MaybeSwap(int val) {
            return Utility.MaybeSwap(val, IsBE);
        }
        public long MaybeSwap(long val) {
            return Utility.MaybeSwap(val, IsBE);
        }
        public byte[] MaybeSwap(byte[] val) {
            return Utility.MaybeSwap(val, IsBE);
        }
        public string Name;
        public int HeaderSize;
        public int TotalSize;
        public bool IsBE;

        public ItemBase(bool isbe) {
            IsBE = isbe;
        }
        /// <summary>
        /// Reads the record's tag, header size and total size; a tag other than Name is a read error.
        /// </summary>
        protected void ReadHeader(BinaryReader reader) {
            string tag = System.Text.Encoding.ASCII.GetString(MaybeSwap(reader.ReadBytes(4)));
            if (tag != Name) throw new DbReadException("Expected a {0} record, found {1}", Name, tag);
            HeaderSize = MaybeSwap(reader.ReadInt32());
            TotalSize = MaybeSwap(reader.ReadInt32());
        }
    }

    public class Utility {
        private static Dictionary<int, ThumbFormat> artwork_formats;
        private static DateTime startDate;

        /// <summary>
        /// Turns a value read or to be written in the machine's byte order into the record's order:
        /// the bytes are reversed when isbe differs from the machine's order. The byte[] form
        /// reverses the array in place and returns it.
        /// </summary>
        public static byte[] MaybeSwap(byte[] val, bool isbe) {
            if (isbe == BitConverter.IsLittleEndian) Array.Reverse(val);
            return val;
        }
        public static short MaybeSwap(short val, bool isbe) {
            return BitConverter.ToInt16(MaybeSwap(BitConverter.GetBytes(val), isbe), 0);
        }
        public static int MaybeSwap(int val, bool isbe) {
            return BitConverter.ToInt32(MaybeSwap(BitConverter.GetBytes(val), isbe), 0);
        }
        public static long MaybeSwap(long val, bool isbe) {
            return BitConverter.ToInt64(MaybeSwap(BitConverter.GetBytes(val), isbe), 0);
        }

    }
}

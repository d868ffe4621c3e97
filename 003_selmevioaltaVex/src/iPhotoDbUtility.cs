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
    }

    public class Utility {
        private static Dictionary<int, ThumbFormat> artwork_formats;
        private static DateTime startDate;

    }
}

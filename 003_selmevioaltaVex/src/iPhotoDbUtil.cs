/*
 * iPhotoDbBase is the base of every photo record. Subclasses must implement Save, and by default
 * Read reads only the header. recordPadding is 8 unless a subclass constructor changes it.
 */
using System.IO;

namespace selmevio.altaVex
{
    internal abstract partial class iPhotoDbBase : ItemBase
    {
        public abstract void Save(BinaryWriter writer);
        protected int recordPadding = 8;
        public iPhotoDbBase(bool isbe) : base(isbe) { }
        public virtual void Read(BinaryReader reader)
        {
            ReadHeader(reader);
        }
    }
    internal class EndianBinaryWriter : BinaryWriter
    {
        bool isbe;
        public EndianBinaryWriter(Stream stream, bool isbe)
                : base(stream)
        {
            this.isbe = isbe;
        }
        /// <summary>
        /// Casting to int keeps the bit pattern, so 0xFFFFFFFFu goes to the int overload as -1. The
        /// ushort overload does the same with short.
        /// </summary>
        public override void Write(uint val)
        {
            Write((int)val);
        }
        public override void Write(ushort val)
        {
            Write((short)val);
        }
        public override void Write(short val)
        {
            base.Write(Utility.MaybeSwap(val, isbe));
        }
        public override void Write(int val)
        {
            base.Write(Utility.MaybeSwap(val, isbe));
        }
        public override void Write(long val)
        {
            base.Write(Utility.MaybeSwap(val, isbe));
        }
    }
}

/*
 * Holds one mhod record of the track database: a detail type and string value, plus index, library
 * sort and chapter data. Both constructors name the record and set a 24-byte header; the
 * two-argument one chains to the first, then fills Type and Value.
 */
using System;
using System.IO.Compression;
using System.Text;

namespace selmevio.altaVex
{
	internal class CommonMhod : TrackDbBase
    {
        /// <summary>
        /// Big-endian UTF-16 without a byte-order mark, shared by every instance.
        /// </summary>
        private static UnicodeEncoding encoding = new UnicodeEncoding(true, false);

        public int Position = 1;
        private int unk1 = 0;
        private int unk2 = 0;
        private int unk3 = 0;

        private byte[] chapterData = null;
        public DetailType Type;
        public string Value = null;
        public IndexType IndexType = IndexType.Albums;
        public byte[] LibrarySortInfo = null;
        private byte[] genericData;

        public CommonMhod(bool isbe)
            : base(isbe)
        {
            Name = "mhod";
            HeaderSize = 24;
        }

        public CommonMhod(DetailType type, string value, bool isbe)
            : this(isbe)
        {
            Type = type;
            Value = value;
        }
    }
}

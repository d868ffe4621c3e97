/*
 * The root mhbd record of the track database. Its constructor creates two data sets in order,
 * Library then Playlist, and stores the helper passed in. Version defaults to 100, which equals
 * MaxSupportedVersion (0x64), and Hash starts as a zeroed 20-byte buffer.
 */
using System;
using System.Collections.Generic;
using System.Security.Cryptography;

namespace selmevio.altaVex
{
    internal class iPodDatabase : TrackDbBase
    {
        #region Useless

        private int unk1 = 1;
        private short unk2 = 2;
        private short unk3;
        private int unk4 = 1;
        private int unk5 = 8;
        private char[] lang = { 'e', 'n' };

        #endregion

        private const long DeviceUid = 0xdeadbeef;

        private List<iPodDataSet> datasets = new List<iPodDataSet>();
        private List<iPodDataSet> otherdatasets = new List<iPodDataSet>();

        public long Id;

        public int Version = 100;

        public byte[] Hash = new byte[20];

        public iPodDataSet this[DataSetType index]
        {
            // Linear scan that returns the first set of the requested type, or null when none
            // matches. With the two sets from the constructor, Library yields the first set and
            // Playlist the second.
            get { foreach (iPodDataSet set in datasets) if (set.Type == index) return set; else continue; return null; }
        }

        private const int MaxSupportedVersion = 0x64;
        private const int TrackIdStart = 0x3e8;

        public iPodDBHelper dbhelper;

        public iPodDatabase(bool isbe, iPodDBHelper dbhelper)
            : base(isbe)
        {
            datasets.Add(new iPodDataSet(DataSetType.Library, isbe));
            iPodDataSet set = new iPodDataSet(DataSetType.Playlist, isbe);
            datasets.Add(set);
            this.dbhelper = dbhelper;
            Name = "mhbd";
        }
    }
}

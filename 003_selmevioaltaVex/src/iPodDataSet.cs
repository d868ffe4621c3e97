/*
 * An mhsd data set that owns either a track list or a playlist collection, depending on its type.
 * The typed constructor creates exactly one of them: Library gets TrackList, and every other type
 * gets PlaylistList.
 */
using System;

namespace selmevio.altaVex
{
    internal class iPodDataSet : TrackDbBase
    {
        public DataSetType Type;
        public TrackList TrackList;
        public PlaylistCollection PlaylistList;
        public TrackAlbumListRecord AlbumList;
        public Playlist Library
        {
            get
            {
                // Works only on non-Library sets, where PlaylistList exists; index 0 is the master
                // playlist added by PlaylistCollection.
                return PlaylistList.Playlists[0];
            }
        }

        private byte[] data;
        public iPodDataSet(bool isbe)
            : base(isbe)
        {
            Name = "mhsd";
        }
        public iPodDataSet(DataSetType type, bool isbe)
            : this(isbe)
        {
            Type = type;
            if (Type == DataSetType.Library) TrackList = new TrackList(isbe); else PlaylistList = new PlaylistCollection(isbe);
        }
    }
}

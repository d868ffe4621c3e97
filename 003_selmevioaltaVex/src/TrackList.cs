using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace selmevio.altaVex
{
    internal partial class TrackList : TrackDbBase, IEnumerable
    {
        public ReadOnlyCollection<Track> Tracks
        {
            get { return new ReadOnlyCollection<Track>(tracks.Values); }
        }

        private SortedList<int, Track> tracks = new SortedList<int, Track>();

        public TrackList(bool isbe) : base(isbe)
        {
            Name = "mhlt";
        }

        public void Remove(int id)
        {
            tracks.Remove(id);
        }

        /// <summary>
        /// Gets Track List Index of give Track ID
        /// </summary>
        /// <param name="id">Track ID</param>
        /// <returns>Track List Index, -1 if track not found.</returns>
        public int IndexOf(int id)
        {
            return tracks.IndexOfKey(id);
        }
    }
}

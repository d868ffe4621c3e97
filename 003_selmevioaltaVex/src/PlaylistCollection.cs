/*
 * Holds the playlists of an mhlp record in insertion order. The constructor always puts a master
 * playlist named iPhone at index 0, and code that reads the first playlist relies on that.
 * Playlists wraps the live list as read-only, so it reflects later removals.
 */
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace selmevio.altaVex
{
    internal partial class PlaylistCollection : TrackDbBase, IEnumerable
    {
        public Playlist this[int index]
        {
            get { return playlists[index]; }
        }

        public ReadOnlyCollection<Playlist> Playlists
        {
            get
            {
                return new ReadOnlyCollection<Playlist>(playlists);
            }
        }

        private List<Playlist> playlists = new List<Playlist>();

        public PlaylistCollection(bool isbe) : base(isbe)
        {
            Playlist list = new Playlist(true, isbe);
            list.IsMaster = true;
            list.PlaylistName = "iPhone";

            playlists.Add(list);
            Name = "mhlp";
        }

        public void RemovePlaylist(Playlist record)
        {
            // Removes the first matching playlist. If the playlist is absent, nothing changes and
            // no error is raised.
            playlists.Remove(record);
        }
    }
}

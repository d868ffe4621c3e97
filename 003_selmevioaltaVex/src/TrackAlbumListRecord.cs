/*
 * An mhla record listing album records in insertion order. Add appends, Remove drops the first
 * equal entry and ignores absent ones, and Clear empties the list. Albums returns a read-only
 * wrapper over the same list, so callers see later changes but cannot modify it through it.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace selmevio.altaVex
{
    internal class TrackAlbumListRecord : TrackDbBase
    {
            public ReadOnlyCollection<TrackAlbumItemRecord> Albums
            {
                get
                {
                    return new ReadOnlyCollection<TrackAlbumItemRecord>(albums);
                }
            }

            private List<TrackAlbumItemRecord> albums = new List<TrackAlbumItemRecord>();

            public TrackAlbumListRecord(bool isbe)
                : base(isbe)
            {
                Name = "mhla";
            }

            public void Clear()
            {
                albums.Clear();
            }

            public void Remove(TrackAlbumItemRecord item)
            {
                albums.Remove(item);
            }

            public void Add(TrackAlbumItemRecord item)
            {
                albums.Add(item);
            }
        }
}

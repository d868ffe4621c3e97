/*
 * An mhia album record holding an ordered list of CommonMhod details. Add, Remove and Clear change
 * that list directly. Details wraps it read-only, so a view already handed out still shows later
 * changes.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace selmevio.altaVex
{
    internal class TrackAlbumItemRecord : TrackDbBase
    {
        public ReadOnlyCollection<CommonMhod> Details
        {
            get
            {
                return new ReadOnlyCollection<CommonMhod>(details);
            }
        }

        private List<CommonMhod> details = new List<CommonMhod>();

        public TrackAlbumItemRecord(bool isbe) : base(isbe)
        {
            Name = "mhia";
        }

        public void Clear()
        {
            details.Clear();
        }

        public void Remove(CommonMhod item)
        {
            details.Remove(item);
        }

        public void Add(CommonMhod item)
        {
            details.Add(item);
        }
    }
}

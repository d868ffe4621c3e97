/*
 * Presents a PhotoFolder record to callers. FolderID, Name and IsMaster read through to the
 * record, and setting Name writes the record's folder name.
 */
using System.Collections.ObjectModel;
using System.Collections.Generic;

namespace selmevio.altaVex {
    public class PhotoFolderHelper {
        PhotoFolder record;
        List<PhotoHelper> photos;

        /// <summary>
        /// The collection is a read-only view over the list built in the constructor.
        /// </summary>
        public ReadOnlyCollection<PhotoHelper> Photos
        {
            get { return new ReadOnlyCollection<PhotoHelper>(photos); }
        }
        public int FolderID
        {
            get { return record.PlaylistId; }
        }
        public string Name
        {
            get { return record.FolderName; }
            set { record.FolderName = value; }
        }
        public bool IsMaster
        {
            get { return record.IsMaster; }
        }
        internal PhotoFolder Record
        {
            get { return record; }
        }
        internal PhotoFolderHelper(PhotoFolder record, iPhotoDBHelper dbhelper)
        {
            this.record = record;
            photos = new List<PhotoHelper>();
            // Each item id is resolved through LookupPhotoById once, in item order. Items added to
            // the record later do not appear in Photos.
            foreach (FolderItem item in record.Items)
            {
                photos.Add(dbhelper.LookupPhotoById(item.Id));
            }
        }
    }
}

/*
 * In-memory model of photo-database records. Each record derives from iPhotoDbBase and carries a
 * four-letter Name tag and a recordPadding. The file record mhfd owns three mhsd sets, which wrap
 * the image list mhli, the folder list mhla and the file list mhlf. Folders (mhba) hold mhia items
 * and a name mhod. Images (mhii) hold mhni names, and mhif records describe thumbnail files. Every
 * constructor passes isbe on to its children.
 */
using System;
using System.IO;
using System.Collections.ObjectModel;
using System.Collections.Generic;
using selmevio.altaVex;
namespace selmevio.altaVex {
    /// <summary>
    /// FolderList and FileList take implicit values, so the values are ImageList 1, FolderList 2,
    /// Unknown 3 and FileList 4.
    /// </summary>
    public enum PhotoDataSetIndex {
        ImageList = 1,
        FolderList,
        Unknown,
        FileList
    }

    internal partial class DataFile : iPhotoDbBase {
        int unk1;
        int unk2;
        int unk3;
        int unk7 = 2;
        long unk5;
        long unk6;
        int unk8;
        int unk9;
        int unk10;
        int unk11;
        public int NextId;
        List<PhotoDataSet> children = new List<PhotoDataSet>();
        /// <summary>
        /// The children are always created in the order image list, folder list, file list. Their
        /// indexes are 1, 2 and 4, so no set uses Unknown.
        /// </summary>
        public DataFile(bool isbe) : base(isbe) {
            Name = "mhfd";
            recordPadding = 64;
            children.Add(new PhotoDataSet(isbe, new ImageList(isbe), PhotoDataSetIndex.ImageList));
            children.Add(new PhotoDataSet(isbe, new FolderList(isbe), PhotoDataSetIndex.FolderList));
            children.Add(new PhotoDataSet(isbe, new FileList(isbe), PhotoDataSetIndex.FileList));
        }
    }
    internal partial class PhotoDataSet : iPhotoDbBase {
        public PhotoDataSetIndex Index;
        public iPhotoDbBase Data;

        /// <summary>
        /// This constructor leaves Data null and Index 0, which matches none of the named values.
        /// </summary>
        public PhotoDataSet(bool isbe) : this(isbe, null, 0) { }
        public PhotoDataSet(bool isbe, iPhotoDbBase data, PhotoDataSetIndex index) : base(isbe) {
            Name = "mhsd";
            recordPadding = 80;
            Data = data;
            Index = index;
        }
    }
    internal partial class ImageList : iPhotoDbBase {
        List<ImageItem> items = new List<ImageItem>();
        /// <summary>
        /// Removed images are kept apart from items so they can be reported separately.
        /// </summary>
        List<ImageItem> removedItems = new List<ImageItem>();
        /// <summary>
        /// Items and RemovedItems wrap the live lists, so callers see later changes but cannot
        /// modify the lists.
        /// </summary>
        public IList<ImageItem> Items {
            get { return new ReadOnlyCollection<ImageItem>(items); }
        }
        public IList<ImageItem> RemovedItems {
            get { return new ReadOnlyCollection<ImageItem>(removedItems); }
        }
        public ImageList(bool isbe) : base(isbe) {
            Name = "mhli";
            recordPadding = 80;
        }
    }
    internal partial class FolderList : iPhotoDbBase {
        List<PhotoFolder> folders = new List<PhotoFolder>();
        /// <summary>
        /// Folders can only be changed through AddFolder and RemoveFolder.
        /// </summary>
        public IList<PhotoFolder> Folders {
            get { return new ReadOnlyCollection<PhotoFolder>(folders); }
        }
        public void AddFolder(PhotoFolder Folder) {
            folders.Add(Folder);
        }
        public void RemoveFolder(PhotoFolder Folder) {
            // List.Remove deletes only the first equal entry and does nothing if the folder is
            // absent.
            folders.Remove(Folder);
        }
        public FolderList(bool isbe) : base(isbe) {
            Name = "mhla";
            recordPadding = 80;
        }
    }
    internal partial class FileList : iPhotoDbBase {
        /// <summary>
        /// Files are keyed by CorrelationId, so two records with the same id cannot both be stored.
        /// </summary>
        Dictionary<int, FileRecord> files = new Dictionary<int, FileRecord>();
        public FileList(bool isbe) : base(isbe) {
            Name = "mhlf";
            recordPadding = 80;
        }

        public void RemoveFile(int correlationId) {
            // Dictionary.Remove returns false and leaves the dictionary unchanged when the id is
            // missing.
            files.Remove(correlationId);
        }
        public void RemoveFile(FileRecord file) {
            // Removal goes by id, so whatever record is stored under this CorrelationId is
            // dropped, even if it is a different instance.
            RemoveFile(file.CorrelationId);
        }
    }

    internal partial class PhotoFolder : iPhotoDbBase {
        int unk1;
        short unk2;
        int unk3;
        int unk4;
        PhotoDetail nameRecord;
        /// <summary>
        /// Items are keyed by their int id, and RemoveItem with an unknown id changes nothing.
        /// </summary>
        Dictionary<int, FolderItem> items = new Dictionary<int, FolderItem>();
        public int PlaylistId;
        public bool IsMaster;
        public bool PlayMusic;
        public bool Repeat;
        public bool Random;
        public bool ShowTitles;
        public byte TransitionDirection;
        public int SlideDuration;
        public int TransitionDuration;
        public long TrackId;
        public int PreviousPlaylistId;
        /// <summary>
        /// The folder name lives in the mhod sub-record nameRecord rather than in a field of this
        /// class.
        /// </summary>
        public string FolderName {
            get { return nameRecord.Value; }
            set { nameRecord.Value = value; }
        }
        public PhotoFolder(bool isbe) : base(isbe) {
            Name = "mhba";
            // IsBE is already set here because the base constructor runs first, so the name record
            // gets the same byte order.
            nameRecord = new PhotoDetail(IsBE);
            nameRecord.Type = PhotoDetailType.String;
            nameRecord.BrokenChildPadding = true;
            recordPadding = 84;
        }

        public void RemoveItem(int id) {
            items.Remove(id);
        }
    }

    internal partial class PhotoDetail : iPhotoDbBase {
        public PhotoDetailType Type;
        public ImageName ImageName;
        public string Value;
        public bool BrokenChildPadding;
        public PhotoDetail(bool isbe) : base(isbe) {
            Name = "mhod";
        }
        public PhotoDetail(bool isbe, ImageName name, PhotoDetailType type) : this(isbe) {
            Type = PhotoDetailType.ThumbnailContainer;
            ImageName = name;
            Type = type;
        }
        /// <summary>
        /// This constructor sets no ImageName.
        /// </summary>
        public PhotoDetail(bool isbe, PhotoDetailType type) : this(isbe, null, type) { }
    }

    internal partial class FolderItem : iPhotoDbBase {
        int unk1;
        public int Id;
        /// <summary>
        /// The default id is 0.
        /// </summary>
        public FolderItem(bool isbe) : this(isbe, 0) { }
        public FolderItem(bool isbe, int id) : base(isbe) {
            Name = "mhia";
            Id = id;
            recordPadding = 20;
        }
    }
    internal partial class ImageItem : iPhotoDbBase {
        int unk1;
        int unk2;
        List<ImageName> names = new List<ImageName>();
        List<ImageName> newNames = new List<ImageName>();
        /// <summary>
        /// names, newNames and removedNames are separate lists. Each property returns a read-only
        /// view of its own list.
        /// </summary>
        List<ImageName> removedNames = new List<ImageName>();
        public int Id;
        public long TrackId;
        public int Rating;
        public int SourceImageSize;
        public ImageName FullName;
        public IList<ImageName> Names {
            get { return new ReadOnlyCollection<ImageName>(names); }
        }
        public void Clear() {
            // Only names is emptied; newNames and removedNames keep their entries.
            names.Clear();
        }
        public IList<ImageName> NewNames {
            get { return new ReadOnlyCollection<ImageName>(newNames); }
        }
        public IList<ImageName> RemovedNames {
            get { return new ReadOnlyCollection<ImageName>(removedNames); }
        }
        /// <summary>
        /// Both dates default to the local time at construction.
        /// </summary>
        public DateTime OriginalDate = DateTime.Now;
        public DateTime DigitizedDate = DateTime.Now;

        public ImageItem(bool isbe) : base(isbe) {
            Name = "mhii";
            recordPadding = 100;
            FullName = new ImageName(isbe);
        }
    }
    internal partial class ImageName : iPhotoDbBase {
        PhotoDetail fileDetail;
        public int CorrelationId;
        public int ImageSize;
        public short VerticalPadding;
        public short HorizontalPadding;
        public short ImageHeight;
        public short ImageWidth;
        public int unknown;
        public int OccupySpace;
        public bool Dirty;
        /// <summary>
        /// The file name is stored in the fileDetail sub-record, which the constructor creates with
        /// type FileName.
        /// </summary>
        public string FileName {
            get { return fileDetail.Value; }
            set { fileDetail.Value = value; }
        }
        /// <summary>
        /// ThumbnailOffset stays -1 until something assigns it.
        /// </summary>
        public int ThumbnailOffset = -1;

        public ImageName(bool isbe) : base(isbe) {
            Name = "mhni";
            recordPadding = 40;
            fileDetail = new PhotoDetail(IsBE);
            fileDetail.Type = PhotoDetailType.FileName;
        }
        public void SetData(Stream stream, byte[] data) {
            // This overload passes the current ThumbnailOffset, so the offset must already hold
            // the target position.
            SetData(stream, data, ThumbnailOffset);
        }
    }
    internal partial class ImageNameSorter : IComparer<ImageName> {

    }
    internal partial class FileRecord : iPhotoDbBase {
        int unk1;
        public int CorrelationId;
        public int ImageSize;
        public FileRecord(bool isbe) : base(isbe) {
            Name = "mhif";
            recordPadding = 100;
        }
    }
}

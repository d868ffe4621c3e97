/*
 * Manages a photo or artwork database kept under a temp path. It indexes photos by id and by track
 * id, and keeps the folder list. It also tracks photos added or removed since loading and the
 * thumbnail file paths that need updating. Construction records the mode and path, backs up the
 * current database when a fresh start is requested, then calls Reload.
 */
using System;
using System.IO;
using System.Collections.ObjectModel;
using System.Collections.Generic;
using selmevio.altaVex;

namespace selmevio.altaVex {

    public partial class iPhotoDBHelper {
        DataFile dfr;
        bool isPhoto;
        string TempPath = String.Empty;
        Stream tempStream;
        PhotoFolderHelper masterFolder;


        Dictionary<int, PhotoHelper> photos = new Dictionary<int, PhotoHelper>();
        Dictionary<long, PhotoHelper> trackPhotos = new Dictionary<long, PhotoHelper>();
        List<PhotoFolderHelper> folders = new List<PhotoFolderHelper>();

        List<PhotoHelper> addedPhotos = new List<PhotoHelper>();
        List<PhotoHelper> removedPhotos = new List<PhotoHelper>();

        List<string> iThumbPathList = new List<string>();//store the thumb file path needed to update

        /// <summary>
        /// This returns the live list itself, so callers can add or remove paths directly.
        /// </summary>
        public List<string> iThumbToUpdate
        {
            get { return iThumbPathList; }
        }
        public event EventHandler SaveStarted,SaveEnded;
        public event DownloadEventHandler DownEvent;
        
        private const ulong MapSize = 0x2000000; // 32MB
        
        bool IsBE;

        internal bool IsPhotoDatabase
        {
            get { return isPhoto; }
        }
        
        //public listof folders
        public PhotoFolderHelper MasterFolder
        {
            get { return masterFolder; }
        }
        public IList<PhotoFolderHelper> Folders
        {
            // The wrapper is a read-only view of the live list, not a copy, so later folder
            // changes show through it.
            get { return new ReadOnlyCollection<PhotoFolderHelper>(folders); }
        }
        public iPhotoDBHelper(string tempPath, bool isPhoto, bool createFresh)
        {
            this.isPhoto = isPhoto;
            TempPath = tempPath;
            // Back ufp current DB
            if (createFresh && File.Exists(PhotoDbPath))
            {
                // The copy overwrites any earlier backup and happens before Reload runs, so it
                // holds the file as it was before this helper was built.
                File.Copy(PhotoDbPath, PhotoDbBackupPath, true);
            }

            Reload(createFresh);
        }
    }
}

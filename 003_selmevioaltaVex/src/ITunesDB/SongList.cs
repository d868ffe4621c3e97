/*
 * Builds an empty DataTable with columns for song identity, file details, audio details and tag
 * text. Most column names come from public string fields, so code reading rows can use those
 * fields instead of literals. The table is created once in the constructor and exposed through
 * CurrentTable.
 */
using System;
using System.Data;

namespace selmevio.altaVex.ITunesDB
{
    /// <summary>
    /// 歌曲清单类
    /// </summary>
    public class SongList
    {
        #region Variable
        /// <summary>
        /// Assigned only in the constructor, so CurrentTable is non-null once an instance exists.
        /// </summary>
        private DataTable songlisttable = null;
        #endregion

        #region Property
        /// <summary>
        /// 歌曲信息
        /// </summary>
        public DataTable CurrentTable { get { return songlisttable; } }

        /// <summary>
        /// 歌曲编号列名
        /// </summary>
        public string SongID = "SongID";
        /// <summary>
        /// 歌曲名称列名
        /// </summary>
        public string FileName = "FileName";
        /// <summary>
        /// 文件大小列名
        /// </summary>
        public string FileSize = "FileSize";
        /// <summary>
        /// 连接文件信息列名
        /// </summary>
        public string FilePath = "FilePath";

        /// <summary>
        /// 比特率列名
        /// </summary>
        public string Bitrate = "Bitrate";
        /// <summary>
        /// 时长列名
        /// </summary>
        public string Song_Length = "Song_Length";
        /// <summary>
        /// 影片标志列名
        /// </summary>
        public string MovieFileFlag = "MovieFileFlag";
        /// <summary>
        /// 专辑列名
        /// </summary>
        public string Album = "Album";

        /// <summary>
        /// 艺术家列名
        /// </summary>
        public string Artist = "Artist";
        /// <summary>
        /// 文件类型
        /// 对应于 AddMusic_POST 或 AddMusic_DELETE 中 type 参数的值,参考\.net\iPhonePlus.NET\iPhonePlus.NET\ITunesDB\MusicHelper.cs
        /// </summary>
        public string Filetype = "Filetype";
        /// <summary>
        /// 作曲家列名
        /// </summary>
        public string Composer = "Composer";
        #endregion

        #region Method
        /// <summary>
        /// 构造函数
        /// </summary>
        public SongList()
        {
            songlisttable = new DataTable();
            // Field initializers run before the constructor body, so the name fields already hold
            // their default strings here. Changing one of those fields later renames nothing in
            // the table.
            songlisttable.Columns.Add(new DataColumn(SongID, Type.GetType("System.Int32")));
            songlisttable.Columns.Add(new DataColumn(FileName, Type.GetType("System.String")));
            // TitleForSort is the only column named by a literal rather than a field, so no public
            // field gives its name.
            songlisttable.Columns.Add(new DataColumn("TitleForSort", Type.GetType("System.String")));
            songlisttable.Columns.Add(new DataColumn(FileSize, Type.GetType("System.Int32")));
            songlisttable.Columns.Add(new DataColumn(FilePath, Type.GetType("System.String")));

            // Bitrate, length and movie flag are Int32 columns, so rows must hold integers or
            // DBNull there; a string value is rejected when stored.
            songlisttable.Columns.Add(new DataColumn(Bitrate, Type.GetType("System.Int32")));
            songlisttable.Columns.Add(new DataColumn(Song_Length, Type.GetType("System.Int32")));
            songlisttable.Columns.Add(new DataColumn(MovieFileFlag, Type.GetType("System.Int32")));
            songlisttable.Columns.Add(new DataColumn(Album, Type.GetType("System.String")));
            songlisttable.Columns.Add(new DataColumn(Artist, Type.GetType("System.String")));
            songlisttable.Columns.Add(new DataColumn(Filetype, Type.GetType("System.String")));
            songlisttable.Columns.Add(new DataColumn(Composer, Type.GetType("System.String")));
        }
        #endregion
    }
}

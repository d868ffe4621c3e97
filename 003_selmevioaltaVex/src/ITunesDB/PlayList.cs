/*
 * Builds an empty playlist DataTable with four columns: a 64-bit ID, a name, a 32-bit song count
 * and a string song list.
 */
using System;
using System.Data;
using selmevio.altaVex.ITunesDB.Ext;
using selmevio.altaVex.ITunesDB;

namespace selmevio.altaVex.ITunesDB
{
    public class PlayList
    {
        DataTable playlisttable;
        /// <summary>
        /// The constructor reads these public name fields when it creates the columns. Reassigning
        /// a field later leaves the column unchanged, and lookups by the new name will then fail.
        /// </summary>
        public string ListName = "ListName";
        public string SongNum = "SongNum";
        public string SongList = "SongList";
        public string PlayListID = "PlayListID";

        public PlayList()
        {
            playlisttable = new DataTable();
            playlisttable.Columns.Add(new DataColumn(this.PlayListID, Type.GetType("System.Int64")));
            playlisttable.Columns.Add(new DataColumn(this.ListName, Type.GetType("System.String")));
            playlisttable.Columns.Add(new DataColumn(this.SongNum, Type.GetType("System.Int32")));
            playlisttable.Columns.Add(new DataColumn(this.SongList, Type.GetType("System.String")));           
        }
        public DataTable CurrentTable
        {
            get
            { return playlisttable; }
        }
    }
}

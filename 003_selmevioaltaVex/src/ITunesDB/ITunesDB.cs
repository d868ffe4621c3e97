/*
 * The public constructor hands the database path to load. SongListTable and PlayListTable return
 * the SongList and PlayList fields as they currently stand.
 */
using System;
using System.Data;
using selmevio.altaVex.ITunesDB.Ext;
using System.Security.Cryptography;
namespace selmevio.altaVex.ITunesDB
{
	public partial class ITunesDB
	{
        Mhbd mhbd;
		DataSet ListDataSet;
		DataTable SongList,PlayList;

		ITunesDB()
		{
		}
		public ITunesDB(String dbpath)
		{
			this.load(dbpath);
		}
		public DataTable SongListTable
		{
			get
			{
				return this.SongList;
			}
		}
        public DataTable PlayListTable
		{
			get
			{
				return this.PlayList;
			}
		}
	}
}

/*
 * Mhbd keeps the "mhbd" header fields. header_size starts at 104 and the other numeric fields at
 * -1. The constructor creates an empty DataSet.
 */
using System.Data;
using selmevio.altaVex.ITunesDB.Ext;

namespace selmevio.altaVex.ITunesDB
{
	public class Mhbd
	{
		public const string MHBD="mhbd";
		DataTable SongList,PlayList;
		DataSet ListDataSet;

		int header_size=104; 
		int record_size=-1;
		int unknown1=-1;
		int unknown2=-1;
		int num_mhsd=-1;

		public Mhbd()
		{
			ListDataSet=new DataSet();
		}
		
		

	}
}

/*
 * Mhit holds one "mhit" track record. It keeps header counts, song id, file size, length and
 * bitrate, and the Title, Path, Album, Artist, Filetype and Composer text. Most numeric fields
 * start at -1 and strings start empty.
 */
using System;
using System.IO;
using selmevio.altaVex.ITunesDB.Ext;
using System.Collections;
using System.Security.Cryptography;

namespace selmevio.altaVex.ITunesDB
{
	internal class Mhit
	{
		
		public static string MHIT = "mhit";
		int header_size=156; 
		int record_size=-1;
		int num_mhod=-1;
		public int songid=-1;
		int unknown1=1;
		int last_mod=-1;
		public int file_size=-1;
		public  int song_length=-1;
		int track_num=-1;
		int year=-1;
		public int bitrate=-1;
		public string Title=String.Empty;
		public string Path=String.Empty;
		public string Album=String.Empty;
		public string Artist=String.Empty;
		public string Filetype=String.Empty;
		public string Composer=String.Empty;
        /// <summary>
        /// The ArrayList is untyped, so entries need a cast when they are read back.
        /// </summary>
        ArrayList mhod_list = new ArrayList();    //store the Mhod    
       
		
		int unknown2;   // 0x70 length = 32 00000000000000000000000000000000
		int unknown3;   // 0			--0x90
		int unknown4;   // 0			--0xac
		public int moviefileflag=0;
	}
}

/*
 * Part of the music-database Mhod record. It exposes the type field as FieldType and keeps header
 * values and the decoded FieldContent text.
 */
using System;
using System.IO;
using selmevio.altaVex.ITunesDB.Ext;

namespace selmevio.altaVex.ITunesDB
{
    internal partial class Mhod
    {
        public int FieldType
        {
            get { return type; }
        }
       
        /// <summary>
        /// MHOD and PLINDEX are static and have no initializer, so every Mhod shares them.
        /// </summary>
        public static string MHOD;
       public static int PLINDEX;
        //mhod member

        int header_size = 24;
        int index;
        int record_size;
        int type;
        int unknown1;
        int unknown2;
        public String FieldContent = String.Empty;
        public ReturnInfoHelper load(FileStream stream)
        {
            // The one-argument overload always passes true as the second argument.
            return load(stream, true);
        }
        
        
        
    }
}

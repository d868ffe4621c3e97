/*
 * Mhba lists the fields of an "mhba" album record. These are the header size of 148, child and
 * mhia counts, playlist ids and slideshow settings: play music, repeat, random, show titles,
 * transition direction, slide duration and transition duration. Every other field starts at -1.
 */
using selmevio.altaVex.ITunesDB.Ext;
using System.Web;
using selmevio.altaVex;

namespace selmevio.altaVex.PhotoDB
{
    public class Mhba
    {
        public const string MHBA = "mhba";

        int header_size = 148;
        int total_size = -1;
        int data_object_child_Count = -1;
        int num_of_mhia = -1;
        int playlist_id = -1;
        int unknown1 = -1;
        int unknown2 = -1;
        int album_type = -1;
        int play_music = -1;
        int repeat = -1;
        int random = -1;
        int show_titles = -1;
        int transition_direction = -1;
        int slide_duration = -1;
        int transition_duration = -1;
        int unknown3 = -1;
        int unknown4 = -1;
        int dbid2 = -1;
        int prev_playlist_id = -1;
        
         }
}

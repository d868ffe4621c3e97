/*
 * Keeps five private hashtables, one each for tracks, artists, albums, genres and composers, and
 * the constructor creates them all empty.
 */
using System.Collections;

namespace selmevio.altaVex
{
    internal class FirstLetterCollection
    {
        public FirstLetterCollection()
        {
            TrackHashtable = new Hashtable();
            ArtistHashtable = new Hashtable();
            AlbumHashtable = new Hashtable();

            GenreHashtable = new Hashtable();
            ComposerHashtable = new Hashtable();
        }

        private Hashtable TrackHashtable;
        private Hashtable ArtistHashtable;
        private Hashtable AlbumHashtable;
        private Hashtable GenreHashtable;
        private Hashtable ComposerHashtable;
    }
}

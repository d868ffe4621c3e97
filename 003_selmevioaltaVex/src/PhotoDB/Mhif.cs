/*
 * Describes an mhif image list item: a 124-byte header, with the size and correlation ID fields
 * starting at -1.
 */
using System.Collections.Generic;

namespace selmevio.altaVex.PhotoDB
{
    public class Mhif //Image List Item
    {
        public const string MHIF = "mhif";

        private int header_size = 124;
        private int total_size = -1;
        private int unknown = -1;
        private int correlation_id = -1;
        private int image_size = -1;
    }
}

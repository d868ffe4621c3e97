/*
 * Base for track-database records: loading reads the header by default, and each subclass must
 * supply its own writing.
 */
using System.IO;

namespace selmevio.altaVex
{
    internal abstract class TrackDbBase : ItemBase
    {
        public TrackDbBase(bool isbe)
            : base(isbe)
        {

        }

        public virtual void LoadItem(iPodDatabase db, BinaryReader reader)
        {
            ReadHeader(reader);
        }

        public abstract void WriteItem(iPodDatabase db, BinaryWriter writer);
    }
}

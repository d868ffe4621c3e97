/*
 * A record type with one private byte-array field and no behavior of its own.
 */
namespace selmevio.altaVex
{
    internal class UnknownMhod : TrackDbBase
    {
        private byte[] data;
        public UnknownMhod(bool isbe) : base(isbe){ }
    }
}

/*
 * Wraps one ImageName record together with its owning PhotoHelper and, when one can be found, its
 * ThumbFormat. Every size, padding and dimension property reads and writes straight through to the
 * wrapped record. Any other holder of that same record therefore sees a change made here at once.
 */
namespace selmevio.altaVex
{    
    /// <summary>
    /// Thumbnail
    /// </summary>
    public class Thumbnail
    {
        private PhotoHelper photo;
        private ImageName record;
        /// <summary>
        /// Stays null when the record's CorrelationId is zero or negative, because the constructor
        /// skips the lookup then; code reading Format must allow for null.
        /// </summary>
        private ThumbFormat format;

        /// <summary>
        /// PhotoHelper
        /// </summary>
        public PhotoHelper PhotoHelper
        {
            get
            {
                return photo;
            }
        }
        /// <summary>
        /// ThumbnailOffset
        /// </summary>
        public int ThumbnailOffset
        {
            // Read-only here: the offset comes from the record, and this wrapper gives no way to
            // move it.
            get
            {
                return record.ThumbnailOffset;
            }
        }
        /// <summary>
        /// Size
        /// </summary>
        public int Size
        {
            get
            {
                return record.ImageSize;
            }
            set
            {
                record.ImageSize = value;
            }
        }

        /// <summary>
        /// VerticalPadding
        /// </summary>
        public short VerticalPadding
        {
            get
            {
                return record.VerticalPadding;
            }
            set
            {
                record.VerticalPadding = value;
            }
        }
        /// <summary>
        /// HorizontalPadding
        /// </summary>
        public short HorizontalPadding
        {
            get
            {
                return record.HorizontalPadding;
            }
            set
            {
                record.HorizontalPadding = value;
            }
        }
        /// <summary>
        /// Height
        /// </summary>
        public short Height
        {
            get
            {
                return record.ImageHeight;
            }
            set
            {
                record.ImageHeight = value;
            }
        }

        /// <summary>
        /// Width
        /// </summary>
        public short Width
        {
            get
            {
                return record.ImageWidth;
            }
            set
            {
                record.ImageWidth = value;
            }
        }
        /// <summary>
        /// OccupySpace
        /// </summary>
        public int OccupySpace
        {
            get
            {
                return record.OccupySpace;
            }
            set
            {
                record.OccupySpace = value;
            }
        }
        /// <summary>
        /// ThumbFormat
        /// </summary>
        public ThumbFormat Format
        {
            get
            {
                return this.format;
            }
        }
        internal ImageName Record
        {
            get
            {
                return record;
            }
        }        
        /// <summary>
        /// Internal, so only code in this assembly can pair a record with a photo.
        /// </summary>
        internal Thumbnail(PhotoHelper photo,ImageName record)
        {
            this.photo = photo;
            this.record = record;

            // Only positive ids are looked up. For example, a record with CorrelationId 0 leaves
            // format null instead of calling Utility.LookupThumbFormat.
            if (record.CorrelationId > 0)
            {
                this.format = Utility.LookupThumbFormat(record.CorrelationId);
            }
        }

    }
}

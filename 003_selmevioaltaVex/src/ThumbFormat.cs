/*
 * Holds the fixed description of one thumbnail format. That covers its pixel dimensions as stored
 * and as reported to iTunes, its byte sizes, a pack format, a rotation code and the correlation id
 * that names it. Every value is set once through the constructor and exposed only through getters,
 * so an instance never changes after it is built.
 */
namespace selmevio.altaVex
{
	/// <summary>
	/// ThumbFormat 的摘要说明。
	/// </summary>
	public class ThumbFormat
	{
		#region private variables
		/// <summary>
		/// The stored pixel size and the size iTunes handles are separate fields, and nothing here
		/// checks that the two pairs agree.
		/// </summary>
		private short realwidth;		//the real width,pixel
		private short applewidth;		//the width iTunes handle,pixel
		private short realheight;		//the real height,pixel
		private short appleheight;		//the height iTunes handle,pixel
		private int correlationId;		//correlationId
		private int size ;				//thumb size
		private PackFormat pformat;		//PackFormat
		private int rotation;			//rotation
		/// <summary>
		/// Byte count exposed as OccupySpace, kept apart from size; the constructor takes it right
		/// after size.
		/// </summary>
		private int occupyspace;
		#endregion
		#region public properties	
		/// <summary>
		/// the occupy space,byte
		/// </summary>
		public int OccupySpace
		{
			get
			{
				return occupyspace;
			}
		}
		/// <summary>
		/// the width,pixel
		/// </summary>
		public short RealWidth
		{
			get
			{
				return realwidth;
			}
		}
		/// <summary>
		/// the width displayed in iTunes,pixel 
		/// </summary>
		public short AppleWidth
		{
			get
			{
				return applewidth;
			}
		}
		/// <summary>
		/// the height,pixel
		/// </summary>
		public short RealHeight
		{
			get
			{
				return realheight;
			}
		}
		/// <summary>
		/// the height displayed in iTunes,pixel
		/// </summary>
		public short AppleHeight
		{
			get
			{
				return appleheight;
			}
		}
		/// <summary>
		/// Thumb Size,byte
		/// </summary>
		public int Size
		{
			get
			{
				return size;
			}
		}
		/// <summary>
		/// PackFormat
		/// </summary>
		public PackFormat PackFormat
		{
			get
			{
				return pformat;
			}
		}
		/// <summary>
        /// Rotation
		/// 0:Don't Rotate
        /// 1:90 Degree
        /// 2:180 Degree
        /// 3:270 Degree
		/// </summary>
		public int Rotation
		{
			get
			{
				return rotation;
			}
		}

		/// <summary>
		/// CorrelationId
		/// </summary>
		public int CorrelationId
		{
			get
			{
				return correlationId;
			}
		}
		#endregion
		#region constructor
		/// <summary>
		/// ThumbFormat
		/// </summary>
		/// <param name="correlationId">correlationId</param>
		/// <param name="realwidth">real width</param>
		/// <param name="realheight">real height</param>
		/// <param name="applewidth">width displayed in iTunes</param>
		/// <param name="appleheight">height displayed in iTunes</param>
		/// <param name="size">thumb size</param>
		/// <param name="pformat">PackFormat</param>
		/// <param name="rotation">Rotation</param>
		public ThumbFormat(int correlationId,short realwidth,short realheight,short applewidth,short appleheight,int size,int occupyspace,PackFormat pformat ,int rotation)
		{
			// Callers must pass arguments in the constructor's order: width before height for both
			// pairs, then size, occupyspace, pformat and rotation. Swapping two shorts or two ints
			// still compiles, so a mix-up shows only as wrong values.
			this.realwidth = realwidth;
			this.realheight = realheight;
			this.applewidth = applewidth;
			this.appleheight = appleheight;
			this.correlationId = correlationId;
			this.size = size;
			this.pformat = pformat;
			this.rotation = rotation;
			this.occupyspace = occupyspace;
		}
		#endregion
	}

}

/*
 * Util has only a private constructor, so outside code cannot create one.
 */
using System.Security.Cryptography;
namespace selmevio.altaVex.ITunesDB
{
	/// <summary>
	/// Summary description for Util.
	/// </summary>
	public class Util
	{
		private Util()
		{

		}
	}
}

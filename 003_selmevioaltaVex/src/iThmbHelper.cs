/*
 * Gives short overloads for iThmb conversion that forward to the fuller overloads with the final
 * flag fixed to false.
 */
using System.Drawing;


namespace selmevio.altaVex
{
    public partial class iThmbHelper
    {
        public static byte[] Img2iThmb(Image img)
        {
            return Img2iThmb(img, false);
        }
        public static Image iThmb2Img(byte[] src, int width, int height)
        {
            return iThmb2Img(src, width, height, false);
        }
    }
}

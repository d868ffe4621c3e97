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
        /// <summary>
        /// Packs the image row by row as 16-bit RGB565 pixels; isbe stores each pixel big-endian.
        /// </summary>
        public static byte[] Img2iThmb(Image img, bool isbe)
        {
            using (Bitmap bmp = new Bitmap(img))
            {
                byte[] data = new byte[bmp.Width * bmp.Height * 2];
                int i = 0;
                for (int y = 0; y < bmp.Height; y++)
                    for (int x = 0; x < bmp.Width; x++, i += 2)
                    {
                        Color c = bmp.GetPixel(x, y);
                        int v = ((c.R >> 3) << 11) | ((c.G >> 2) << 5) | (c.B >> 3);
                        data[i] = (byte)(isbe ? v >> 8 : v);
                        data[i + 1] = (byte)(isbe ? v : v >> 8);
                    }
                return data;
            }
        }
        /// <summary>
        /// Unpacks width x height RGB565 pixels (big-endian when isbe) into a bitmap.
        /// </summary>
        public static Image iThmb2Img(byte[] src, int width, int height, bool isbe)
        {
            Bitmap bmp = new Bitmap(width, height);
            int i = 0;
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++, i += 2)
                {
                    int v = isbe ? (src[i] << 8) | src[i + 1] : (src[i + 1] << 8) | src[i];
                    int r = v >> 11, g = (v >> 5) & 0x3F, b = v & 0x1F;
                    bmp.SetPixel(x, y, Color.FromArgb((r << 3) | (r >> 2), (g << 2) | (g >> 4), (b << 3) | (b >> 2)));
                }
            return bmp;
        }
    }
}

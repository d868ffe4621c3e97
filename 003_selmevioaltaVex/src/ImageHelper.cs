/*
 * Declares a class with only a public parameterless constructor; it holds no state and converts
 * nothing itself.
 */
using System;
using System.Drawing;


namespace selmevio.altaVex
{
    /// <summary>
    /// ImageHelper类，主要用于处理图片格式的转换。
    /// 支持的格式
    /// 转格式：
    /// 	1.iThmb ├ Image
    /// 	2.iThmb ├ Byte[]
    /// </summary>
    public class ImageHelper
    {
        public ImageHelper()
        {
        }
    }
}

/*
 * Wraps a BinaryReader over an open FileStream and reads single bytes from it. Close closes the
 * reader and, with it, the underlying stream.
 */
using System.IO;

namespace selmevio.altaVex
{
    class BinaryDataReader
    {
        BinaryReader br;//二进制读
        char EndLine = '\n';
        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="fs">文件流</param>
        public BinaryDataReader(FileStream fs)
        {
            br = new BinaryReader(fs);
        }

        public byte ReadByte()
        {
            return br.ReadByte();
        }

        public void Close()
        {
            /// <summary> 
            /// 关闭读取对象
            /// </summary> 
            br.Close();
        }
    }
}

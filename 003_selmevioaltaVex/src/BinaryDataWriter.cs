/*
 * Wraps a BinaryWriter over an open FileStream to write single bytes, flush them and close.
 */
using System.IO;

namespace selmevio.altaVex
{
    class BinaryDataWriter
    {
        BinaryWriter bw;//二进制写

        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="fs">文件流</param>
        public BinaryDataWriter(FileStream fs)
        {
            bw = new BinaryWriter(fs);
        }

        /// <summary>
        /// Writes one byte at the stream's current position and advances it by one.
        /// </summary>
        public void WriteByte(byte data)
        {
            /// <summary> 
            /// 向文件写入一个字节
            /// </summary> 
            /// <param name="data">字节</param>  
            bw.Write(data);
        }
        /// <summary>
        /// Pushes bytes buffered in the writer down to the FileStream.
        /// </summary>
        public void Flush()
        {
            /// <summary> 
            /// 向文件书写
            /// </summary> 
            bw.Flush();
        }
        /// <summary>
        /// Closing the writer also closes the FileStream passed to the constructor, so the caller
        /// cannot use that stream afterwards.
        /// </summary>
        public void Close()
        {
            /// <summary> 
            /// 关闭串写入对象
            /// </summary> 
            bw.Close();
        }
    }
}

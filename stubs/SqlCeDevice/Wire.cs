// Stand-in for the handheld SQL CE device API: writes the little-endian message layouts the pipe carries.
using System;
using System.IO;
using System.Text;

namespace SqlCeDevice
{
    /// <summary>
    /// Int32/Int16/byte values as they are; a string as an Int32 byte count and UTF-16 bytes,
    /// padded to the next 4-byte boundary.
    /// </summary>
    internal class Wire
    {
        readonly MemoryStream m_stream = new MemoryStream();

        public void Int32(int n) { Bytes(BitConverter.GetBytes(n)); }
        public void Int16(short n) { Bytes(BitConverter.GetBytes(n)); }
        public void Int8(byte b) { m_stream.WriteByte(b); }
        public void Bytes(byte[] b) { m_stream.Write(b, 0, b.Length); }

        public void String(string s)
        {
            byte[] b = Encoding.Unicode.GetBytes(s ?? "");
            Int32(b.Length);
            Bytes(b);
            Align();
        }

        /// <summary>A fixed field of nBytes bytes: UTF-16 text cut or padded with NULs.</summary>
        public void Fixed(string s, int nBytes)
        {
            byte[] field = new byte[nBytes];
            byte[] b = Encoding.Unicode.GetBytes(s ?? "");
            Array.Copy(b, field, Math.Min(b.Length, nBytes - 2));
            Bytes(field);
        }

        public void Align()
        {
            while (m_stream.Length % 4 != 0)
                m_stream.WriteByte(0);
        }

        public byte[] ToArray() { return m_stream.ToArray(); }
    }
}

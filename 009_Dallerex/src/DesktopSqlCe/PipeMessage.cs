using System;
using System.Text;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// One message (or error) popped from the pipe: its code and bytes, read in order from Position.
	/// A string is an Int32 byte count and UTF-16 bytes, padded to the next 4-byte boundary.
	/// </summary>
	public class PipeMessage
	{
		int m_nCode;
		byte[] m_data;
		int m_iPosition;

		public PipeMessage(int nCode, byte[] data)
		{
			m_nCode = nCode;
			m_data = data;
		}
		public int Code
		{
			get { return m_nCode; }
		}
		public byte[] Data
		{
			get { return m_data; }
		}
		public int Position
		{
			get { return m_iPosition; }
			set { m_iPosition = value; }
		}
		public int ReadInt32()
		{
			int n = BitConverter.ToInt32(m_data, m_iPosition);
			m_iPosition += 4;
			return n;
		}
		public short ReadInt16()
		{
			short n = BitConverter.ToInt16(m_data, m_iPosition);
			m_iPosition += 2;
			return n;
		}
		public byte ReadInt8()
		{
			return m_data[m_iPosition++];
		}
		public string ReadString()
		{
			int nBytes = ReadInt32();
			string s = Encoding.Unicode.GetString(m_data, m_iPosition, nBytes);
			m_iPosition = SqlCeConvert.AddOffset(m_iPosition, nBytes);
			return s;
		}
	}
}

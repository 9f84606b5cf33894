/*
 * Converts .NET values into OLE DB style byte layouts for column data and decodes UTF-16 name
 * fields from raw buffers. The typed GetBytes and GetDbNumeric overloads each build one fixed
 * layout, and the overload taking a DbColumnType dispatches on its OleDbType to them or to
 * BitConverter and Encoding.Unicode. AddOffset rounds offsets up to a 4-byte boundary.
 */
using System;
using System.Text;
using System.Data.SqlTypes;
using System.Runtime.InteropServices;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeConvert
	{
		/// <summary>
		/// Builds a 16-byte DBTIMESTAMP: six Int16 fields from year through second at offsets 0 to
		/// 10 in host byte order, then a 4-byte fraction of 0 at offset 12, so milliseconds are
		/// dropped.
		/// </summary>
		public static byte[] GetBytes(DateTime dt)
		{
			byte[] bytes = new byte[16];
			byte[] b1 = BitConverter.GetBytes((Int16)dt.Year);
			byte[] b2 = BitConverter.GetBytes((Int16)dt.Month);
			byte[] b3 = BitConverter.GetBytes((Int16)dt.Day);
			byte[] b4 = BitConverter.GetBytes((Int16)dt.Hour);
			byte[] b5 = BitConverter.GetBytes((Int16)dt.Minute);
			byte[] b6 = BitConverter.GetBytes((Int16)dt.Second);
			byte[] b7 = BitConverter.GetBytes(0);
			b1.CopyTo(bytes, 0);
			b2.CopyTo(bytes, 2);
			b3.CopyTo(bytes, 4);
			b4.CopyTo(bytes, 6);
			b5.CopyTo(bytes, 8);
			b6.CopyTo(bytes, 10);
			b7.CopyTo(bytes, 12);
			return bytes;
		}
		public static byte[] GetBytes(Guid guid)
		{
			return guid.ToByteArray();
		}
		public static byte[] GetBytes(decimal d)
		{
			// DECIMAL layout: reserved(2), scale(1), sign(1), Hi32, then Lo64 as low and mid words.
			int[] bits = decimal.GetBits(d);
			byte[] bytes = new byte[16];
			BitConverter.GetBytes(bits[3]).CopyTo(bytes, 0);
			BitConverter.GetBytes(bits[2]).CopyTo(bytes, 4);
			BitConverter.GetBytes(bits[0]).CopyTo(bytes, 8);
			BitConverter.GetBytes(bits[1]).CopyTo(bytes, 12);
			return bytes;
		}
		/// <summary>
		/// Produces a 19-byte numeric layout of precision, scale, a sign byte (1 for positive, 0
		/// for negative) and the 16-byte magnitude from SqlDecimal.BinData; the double overload
		/// below fills the same layout.
		/// </summary>
		public static byte[] GetDbNumeric(decimal d)
		{
			SqlDecimal dec = new SqlDecimal(d);
			byte[] bytes = new byte[19];
			bytes[0] = dec.Precision;
			bytes[1] = dec.Scale;
			bytes[2] = (byte)(dec.IsPositive ? 1 : 0);
			dec.BinData.CopyTo(bytes, 3);
			return bytes;
		}
		public static byte[] GetDbNumeric(System.Double d)
		{
			SqlDecimal dec = new SqlDecimal(d);
			byte[] bytes = new byte[19];
			bytes[0] = dec.Precision;
			bytes[1] = dec.Scale;
			bytes[2] = (byte)(dec.IsPositive ? 1 : 0);
			dec.BinData.CopyTo(bytes, 3);
			return bytes;
		}
		/// <summary>
		/// Decodes nCount bytes as UTF-16 and drops trailing NUL characters, so a zero-padded
		/// fixed-width name field yields just the name.
		/// </summary>
		public static string GetString(byte[] data, int iIndex, int nCount)
		{
			string s = Encoding.Unicode.GetString(data, iIndex, nCount);
			return s.TrimEnd(new char[] { (char)0 });
		}
		/// <summary>
		/// Each case unboxes objVal with a cast, so the boxed value must be exactly that type; an
		/// Int32 in an I2 column throws InvalidCastException. Fixed WSTR pads to nLength
		/// characters, CY stores the value times 10000 truncated to long (12.34567 becomes 123456),
		/// and BOOL writes -1 or 0 as two bytes.
		/// </summary>
		public static byte[] GetBytes(Object objVal, Dallerex.Data.DbColumnType type, int nLength)
		{
			byte[] bytes;
			switch (type.OleDbType)
			{
				case Dallerex.Data.OleDbType.UI1:
					bytes = new byte[1];
					bytes[0] = (byte)objVal;
					break;
				case Dallerex.Data.OleDbType.I2:
					bytes = BitConverter.GetBytes((short)objVal);
					break;
				case Dallerex.Data.OleDbType.I4:
					bytes = BitConverter.GetBytes((int)objVal);
					break;
				case Dallerex.Data.OleDbType.I8:
					bytes = BitConverter.GetBytes((long)objVal);
					break;
				case Dallerex.Data.OleDbType.R4:
					bytes = BitConverter.GetBytes((float)objVal);
					break;
				case Dallerex.Data.OleDbType.R8:
					bytes = BitConverter.GetBytes((double)objVal);
					break;
				case Dallerex.Data.OleDbType.WSTR:
					if (type.IsFixed)
					{
						string s = (string)objVal;
						s = s.PadRight(nLength, ' ');
						bytes = Encoding.Unicode.GetBytes(s);
					}
					else
					{
						bytes = Encoding.Unicode.GetBytes((string)objVal);
					}
					break;
				case Dallerex.Data.OleDbType.CY:
					if (objVal is decimal)
					{
						bytes = BitConverter.GetBytes(
							(long)((decimal)objVal * 10000)
						);
					}
					else
					{
						bytes = BitConverter.GetBytes(
							(long)((double)objVal * 10000.0)
						);
					}
					break;
				case Dallerex.Data.OleDbType.GUID:
					bytes = SqlCeConvert.GetBytes((Guid)objVal);
					break;
				case Dallerex.Data.OleDbType.DBTIMESTAMP:
					bytes = SqlCeConvert.GetBytes((DateTime)objVal);
					break;
				case Dallerex.Data.OleDbType.BYTES:
					bytes = objVal as byte[];
					break;
				case Dallerex.Data.OleDbType.NUMERIC:
					if (objVal is decimal)
					{
						bytes = SqlCeConvert.GetDbNumeric((decimal)objVal);
					}
					else
					{
						bytes = SqlCeConvert.GetDbNumeric((double)objVal);
					}
					break;
				case Dallerex.Data.OleDbType.DECIMAL:
					bytes = SqlCeConvert.GetBytes((decimal)objVal);
					break;
				case Dallerex.Data.OleDbType.BOOL:
					if ((bool)objVal == true)
					{
						bytes = BitConverter.GetBytes((Int16)(-1));
					}
					else
					{
						bytes = BitConverter.GetBytes((Int16)0);
					}
					break;
				default:
					throw new InvalidCastException("Cannot convert type " + type.ToString());
			}
			return bytes;
		}
		/// <summary>
		/// Adds nAdd and rounds the sum up to the next multiple of 4: 10 + 3 = 13 becomes 16, while
		/// 8 + 4 = 12 stays 12.
		/// </summary>
		public static int AddOffset(int nCurrent, int nAdd)
		{
			int nRecAlign = 4;
			int nNewOffset = nCurrent + nAdd;
			int nRem = nNewOffset % nRecAlign;
			if (nRem != 0)
			{
				nNewOffset += nRecAlign - nRem;
			}
			return nNewOffset;
		}
	}
}

using System;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A column of a table or rowset. Size is the maximum length in characters (strings) or bytes.
	/// </summary>
	public class SqlCeColumn
	{
		string m_strName;
		int m_iOrdinal;
		SqlCeColumnType m_type;
		int m_nSize;

		public SqlCeColumn(string strName, int iOrdinal, SqlCeColumnType type, int nSize)
		{
			m_strName = strName;
			m_iOrdinal = iOrdinal;
			m_type = type;
			m_nSize = nSize;
		}
		public string Name
		{
			get { return m_strName; }
		}
		public int Ordinal
		{
			get { return m_iOrdinal; }
		}
		public SqlCeColumnType ColumnType
		{
			get { return m_type; }
		}
		public int Size
		{
			get { return m_nSize; }
		}
		public override string ToString()
		{
			return m_strName;
		}
	}
}

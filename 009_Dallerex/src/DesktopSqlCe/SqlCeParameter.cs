using System;
using System.Collections;
using System.Collections.Generic;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A command parameter: its type on the device, maximum size and value.
	/// </summary>
	public class SqlCeParameter
	{
		string m_strName;
		SqlCeColumnType m_type;
		int m_nSize;
		object m_value;

		public SqlCeParameter(string strName, SqlCeColumnType type, int nSize)
		{
			m_strName = strName;
			m_type = type;
			m_nSize = nSize;
		}
		public string ParameterName
		{
			get { return m_strName; }
		}
		public SqlCeColumnType SqlCeColumnType
		{
			get { return m_type; }
		}
		public int Size
		{
			get { return m_nSize; }
		}
		public object Value
		{
			get { return m_value; }
			set { m_value = value; }
		}
		/// <summary>
		/// The value in its OLE DB form for the parameter's type.
		/// </summary>
		public byte[] GetBytes()
		{
			return SqlCeConvert.GetBytes(m_value, m_type, m_nSize);
		}
	}
}

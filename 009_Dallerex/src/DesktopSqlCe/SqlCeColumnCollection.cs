using System;
using System.Collections;
using System.Collections.Generic;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeColumnCollection : IEnumerable
	{
		List<SqlCeColumn> m_columns = new List<SqlCeColumn>();

		public void Add(SqlCeColumn column)
		{
			m_columns.Add(column);
		}
		public void Clear()
		{
			m_columns.Clear();
		}
		public int Count
		{
			get { return m_columns.Count; }
		}
		public SqlCeColumn this[int iIndex]
		{
			get { return m_columns[iIndex]; }
		}
		/// <summary>
		/// Names are matched without regard to case, as the engine does; null when there is none.
		/// </summary>
		public SqlCeColumn this[string strName]
		{
			get
			{
				foreach (SqlCeColumn column in m_columns)
				{
					if (string.Compare(column.Name, strName, StringComparison.OrdinalIgnoreCase) == 0)
						return column;
				}
				return null;
			}
		}
		public IEnumerator GetEnumerator()
		{
			return m_columns.GetEnumerator();
		}
	}
}

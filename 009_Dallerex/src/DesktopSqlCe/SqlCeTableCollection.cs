using System;
using System.Collections;
using Dallerex.Data;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// The database's tables as SqlCeTable objects, kept in the database's DbTables.
	/// </summary>
	public class SqlCeTableCollection : IEnumerable
	{
		DbTableCollection m_tables;

		public SqlCeTableCollection(DbTableCollection tables)
		{
			m_tables = tables;
		}
		public void Add(SqlCeTable table)
		{
			m_tables.Add(table);
		}
		public void Clear()
		{
			m_tables.Clear();
		}
		public int Count
		{
			get { return m_tables.Count; }
		}
		public SqlCeTable this[int iIndex]
		{
			get { return (SqlCeTable)m_tables[iIndex]; }
		}
		/// <summary>
		/// Matched without regard to case; null when there is no such table.
		/// </summary>
		public SqlCeTable this[string strName]
		{
			get
			{
				foreach (SqlCeTable table in m_tables)
				{
					if (string.Compare(table.Name, strName, StringComparison.OrdinalIgnoreCase) == 0)
						return table;
				}
				return null;
			}
		}
		public bool Contains(string strName)
		{
			return this[strName] != null;
		}
		public IEnumerator GetEnumerator()
		{
			return m_tables.GetEnumerator();
		}
	}
}

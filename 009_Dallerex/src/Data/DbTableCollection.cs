using System.Collections;
using System.Collections.Generic;

namespace Dallerex.Data
{
	/// <summary>
	/// The tables of a DbDatabase, in the order they were added. Typed views (SqlCeTableCollection)
	/// share one instance with the database.
	/// </summary>
	public class DbTableCollection : IEnumerable
	{
		List<object> m_tables = new List<object>();

		public void Add(object table)
		{
			m_tables.Add(table);
		}
		public void Clear()
		{
			m_tables.Clear();
		}
		public object this[int iIndex]
		{
			get
			{
				return m_tables[iIndex];
			}
		}
		public int Count
		{
			get
			{
				return m_tables.Count;
			}
		}
		public IEnumerator GetEnumerator()
		{
			return m_tables.GetEnumerator();
		}
	}
}

/*
 * Keeps command parameters in the order they are added, with no check for duplicate names or null
 * entries. Position indexing throws when out of range, as List does.
 */
using System.Collections;
using System.Collections.Generic;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeParameterCollection : IEnumerable
	{
		List<SqlCeParameter> m_params = new List<SqlCeParameter>();

		public void Add(SqlCeParameter param)
		{
			m_params.Add(param);
		}
		public void Clear()
		{
			m_params.Clear();
		}
		public int Count
		{
			get { return m_params.Count; }
		}
		public SqlCeParameter this[int iIndex]
		{
			get { return m_params[iIndex]; }
		}
		public IEnumerator GetEnumerator()
		{
			return m_params.GetEnumerator();
		}
	}
}

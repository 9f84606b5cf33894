/*
 * Stores DbError objects in insertion order in a List and exposes them through the non-generic
 * ICollection interface, with an indexer and enumeration over that list.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace Dallerex.Data
{
	public class DbErrorCollection : ICollection
	{
		List<DbError> m_errors = new List<DbError>(16);

		public void Add(DbError error)
		{
			m_errors.Add(error);
		}
		public DbError this[Int32 iIndex]
		{
			get
			{
				return m_errors[iIndex];
			}
		}

		/// <summary>
		/// Copies only into a DbError[] target; for any other array type it returns without copying
		/// or throwing.
		/// </summary>
		public void CopyTo(Array array, Int32 index)
		{
			if (array is DbError[])
			{
				DbError[] arrError = array as DbError[];
				m_errors.CopyTo(arrError, index);
			}
		}
		public Int32 Count
		{
			get
			{
				return m_errors.Count;
			}
		}
		public bool IsSynchronized
		{
			get
			{
				return false;
			}
		}
		public object SyncRoot
		{
			get
			{
				return null;
			}
		}
		public IEnumerator GetEnumerator()
		{
			return m_errors.GetEnumerator();
		}
	}
}

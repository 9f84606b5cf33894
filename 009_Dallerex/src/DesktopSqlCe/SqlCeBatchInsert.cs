using System;
using System.Data;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// Copies every row of a data reader into a device table, column by column of the same name.
	/// </summary>
	public class SqlCeBatchInsert : IDisposable
	{
		SqlCeInsert m_insert;

		public SqlCeBatchInsert(SqlCeDatabase db)
		{
			m_insert = new SqlCeInsert(db);
		}

		public void Open(string strTable)
		{
			m_insert.Open(strTable);
		}

		/// <summary>
		/// Returns the number of rows inserted; a refused row throws SqlCeException and the rows
		/// before it stay.
		/// </summary>
		public int Execute(IDataReader reader)
		{
			int nRows = 0;
			while (reader.Read())
			{
				for (int i = 0; i < reader.FieldCount; i++)
				{
					m_insert.SetValue(reader.GetName(i), reader.GetValue(i));
				}
				m_insert.Insert();
				nRows++;
			}
			return nRows;
		}

		public void Dispose()
		{
			m_insert.Dispose();
		}
	}
}

using System.Data;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// Fills a DataSet table with the rows of a query on the device.
	/// </summary>
	public class SqlCeDataAdapter
	{
		string m_strSelect;
		SqlCeConnection m_connection;

		public SqlCeDataAdapter(string strSelect, SqlCeConnection connection)
		{
			m_strSelect = strSelect;
			m_connection = connection;
		}

		/// <summary>
		/// Adds the rows to the named table (made, with the query's columns, when the DataSet lacks
		/// it) and returns how many were added.
		/// </summary>
		public int Fill(DataSet ds, string strTable)
		{
			DataTable table = ds.Tables.Contains(strTable) ? ds.Tables[strTable] : ds.Tables.Add(strTable);
			int nRows = 0;

			using (SqlCeCmd2 cmd = new SqlCeCmd2(m_connection.SqlCeDatabase, m_strSelect))
			using (SqlCeRowset rowset = cmd.ExecuteQuery())
			{
				foreach (SqlCeColumn column in rowset.Columns)
				{
					if (!table.Columns.Contains(column.Name))
						table.Columns.Add(column.Name, column.ColumnType.ClrType);
				}
				while (rowset.Read())
				{
					DataRow row = table.NewRow();
					for (int i = 0; i < rowset.FieldCount; i++)
						row[rowset.Columns[i].Name] = rowset.GetValue(i);
					table.Rows.Add(row);
					nRows++;
				}
			}
			return nRows;
		}
	}
}

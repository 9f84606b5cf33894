using System;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A SQL statement run on a SqlCeConnection's database. Each Execute runs a device command
	/// (SqlCeCmd2) and releases it.
	/// </summary>
	public class SqlCeCommand : IDisposable
	{
		string m_strCommandText = "";
		SqlCeConnection m_connection;

		public SqlCeCommand()
		{
		}

		public SqlCeCommand(string strCommandText, SqlCeConnection connection)
		{
			m_strCommandText = strCommandText;
			m_connection = connection;
		}

		public string CommandText
		{
			get { return m_strCommandText; }
			set { m_strCommandText = value; }
		}

		public SqlCeConnection Connection
		{
			get { return m_connection; }
			set { m_connection = value; }
		}

		SqlCeCmd2 CreateCmd()
		{
			if (m_connection == null || m_connection.SqlCeDatabase == null)
				throw new InvalidOperationException("Connection not open.");
			return new SqlCeCmd2(m_connection.SqlCeDatabase, m_strCommandText);
		}

		/// <summary>
		/// Returns the number of rows affected.
		/// </summary>
		public int ExecuteNonQuery()
		{
			using (SqlCeCmd2 cmd = CreateCmd())
			{
				return cmd.Execute();
			}
		}

		/// <summary>
		/// The first column of the first row, or null when there are no rows.
		/// </summary>
		public object ExecuteScalar()
		{
			using (SqlCeCmd2 cmd = CreateCmd())
			using (SqlCeRowset rowset = cmd.ExecuteQuery())
			{
				if (rowset.FieldCount > 0 && rowset.Read())
					return rowset.GetValue(0);
				return null;
			}
		}

		public void Dispose()
		{
		}
	}
}

using System;
using System.Data;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A connection to a database on the handheld in the ADO.NET manner: Open makes a Pipe over
	/// ActiveSync (RAPI), with the License when one is set, and opens the database that the
	/// connection string ("data source = ...; password = ...") names.
	/// </summary>
	public class SqlCeConnection : IDisposable
	{
		string m_strConnection;
		License m_license;
		Pipe m_pipe;
		SqlCeDatabase m_db;

		public SqlCeConnection(string strConnection)
		{
			m_strConnection = strConnection;
		}

		public License License
		{
			get { return m_license; }
			set { m_license = value; }
		}

		/// <summary>
		/// The database opened by Open; null before Open and after Close.
		/// </summary>
		public SqlCeDatabase SqlCeDatabase
		{
			get { return m_db; }
		}

		/// <summary>
		/// Throws PipeException when the pipe cannot be opened (for example an invalid licence),
		/// ArgumentException for a bad connection string, SqlCeException when the database will not open.
		/// </summary>
		public void Open()
		{
			Close();

			m_pipe = m_license != null ? new Pipe(m_license) : new Pipe();
			try
			{
				m_pipe.OpenRAPI();
				m_db = new SqlCeDatabase(m_pipe);
				new SqlCeConnectionString().Parse(m_strConnection, m_db);
				if (!m_db.Open())
					throw SqlCeException.FromDevice(m_pipe);
			}
			catch
			{
				Close();
				throw;
			}
		}

		public void Close()
		{
			if (m_db != null)
			{
				m_db.Dispose();
				m_db = null;
			}
			if (m_pipe != null)
			{
				m_pipe.Dispose();
				m_pipe = null;
			}
		}

		public void Dispose()
		{
			Close();
		}
	}
}


namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A transaction on the database, as SqlCeDatabase.BeginTransaction hands it out.
	/// </summary>
	public class SqlCeTransaction
	{
		SqlCeDatabase m_db;

		public SqlCeTransaction(SqlCeDatabase db)
		{
			m_db = db;
		}
		public SqlCeDatabase Database
		{
			get { return m_db; }
		}
	}
}

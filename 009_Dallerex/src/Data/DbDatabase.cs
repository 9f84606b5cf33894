/*
 * Wraps an initially empty table collection with an overridable, empty schema-loading hook.
 */
namespace Dallerex.Data
{
	public class DbDatabase
	{
		protected DbTableCollection m_dbTables = new DbTableCollection();

		public DbTableCollection DbTables
		{
			get { return m_dbTables; }
		}

        public virtual void LoadSchema()
        {
        }
	}
}

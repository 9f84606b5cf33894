
/*
 * The two kind flags choose constraint or index syntax in both commands. CreateCommand lists the
 * columns in the order they sit in Columns, which the caller fills after construction. The table
 * name is read from the owning table each time a command is built.
 */
namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// An index, unique constraint or primary key of a table, with the SQL that drops and recreates it.
	/// </summary>
	public class SqlCeIndex
	{
		SqlCeTable m_table;
		string m_strName;
		bool m_bPrimaryKey;
		bool m_bUniqueConstraint;
		SqlCeColumnCollection m_columns = new SqlCeColumnCollection();

		public SqlCeIndex(SqlCeTable table, string strName, bool bPrimaryKey, bool bUniqueConstraint)
		{
			m_table = table;
			m_strName = strName;
			m_bPrimaryKey = bPrimaryKey;
			m_bUniqueConstraint = bUniqueConstraint;
		}
		public string Name
		{
			get { return m_strName; }
		}
		public SqlCeColumnCollection Columns
		{
			get { return m_columns; }
		}
		public string DropCommand
		{
			get
			{
				// Primary keys and unique constraints are dropped through ALTER TABLE on the
				// table, while plain indexes use DROP INDEX with the table-qualified index name.
				if (m_bPrimaryKey || m_bUniqueConstraint)
					return "ALTER TABLE \"" + m_table.Name + "\" DROP CONSTRAINT \"" + m_strName + "\"";
				return "DROP INDEX \"" + m_table.Name + "\".\"" + m_strName + "\"";
			}
		}
		public string CreateCommand
		{
			get
			{
				System.Text.StringBuilder sb = new System.Text.StringBuilder(1024);
				if (m_bPrimaryKey || m_bUniqueConstraint)
				{
					sb.Append("ALTER TABLE \"").Append(m_table.Name).Append("\" ADD CONSTRAINT \"");
					sb.Append(m_strName).Append(m_bPrimaryKey ? "\" PRIMARY KEY (" : "\" UNIQUE (");
				}
				else
				{
					sb.Append("CREATE INDEX \"").Append(m_strName).Append("\" ON \"");
					sb.Append(m_table.Name).Append("\" (");
				}
				// Example: a primary key PK_Asset on table Asset over column AssetID gives ALTER
				// TABLE "Asset" ADD CONSTRAINT "PK_Asset" PRIMARY KEY ("AssetID"). An empty
				// Columns gives "()".
				for (int i = 0; i < m_columns.Count; i++)
				{
					if (i > 0)
						sb.Append(", ");
					sb.Append("\"").Append(m_columns[i].Name).Append("\"");
				}
				sb.Append(")");
				return sb.ToString();
			}
		}
		public override string ToString()
		{
			return m_strName;
		}
	}
}

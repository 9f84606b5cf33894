/*
 * Describes one foreign-key constraint of a table, decoded from a raw buffer, and renders SQL to
 * drop or recreate it. The constructor reads the constraint name, the referenced table name, an
 * index name and the update and delete rules, then resolves the referenced table through the
 * owning database's table collection. The two column collections start empty and are read by
 * GetCreateCommand, which together with CreateCommand and DropCommand produces ALTER TABLE text.
 */
using System;
using System.Text;
using System.Windows.Forms;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeForeignKey
	{
		SqlCeTable m_tableFk;
		SqlCeTable m_tablePk;

		string m_strName;
		string m_strUpdate;
		string m_strDelete;
		SqlCeColumnCollection m_arrFkColumns = new SqlCeColumnCollection();
		SqlCeColumnCollection m_arrPkColumns = new SqlCeColumnCollection();
		/// <summary>
		/// Each of the five fields is decoded from the first 256 bytes of a 258-byte slot, with
		/// trailing NULs removed by GetString. The referenced table is looked up by name only if
		/// the database already contains it; otherwise RefTable stays null.
		/// </summary>
		public SqlCeForeignKey(SqlCeTable table, byte[] data, int iIndex)
		{
			int nFkIndex = iIndex;
			SqlCeDatabase db = table.Database;
			m_tableFk = table;

			m_strName = SqlCeConvert.GetString(data, nFkIndex, 256);
			nFkIndex += 258;
			string strPkTable = SqlCeConvert.GetString(data, nFkIndex, 256);
			nFkIndex += 258;
			string strPkIndex = SqlCeConvert.GetString(data, nFkIndex, 256);
			nFkIndex += 258;
			m_strUpdate = SqlCeConvert.GetString(data, nFkIndex, 256);
			nFkIndex += 258;
			m_strDelete = SqlCeConvert.GetString(data, nFkIndex, 256);
			nFkIndex += 258;

			if (db.Tables.Contains(strPkTable))
			{
				m_tablePk = db.Tables[strPkTable];
			}
		}
		public string Name
		{
			get
			{
				return m_strName;
			}
		}
		public SqlCeTable Table
		{
			get
			{
				return m_tableFk;
			}
		}
		public SqlCeTable RefTable
		{
			get
			{
				return m_tablePk;
			}
		}
		public string OnDelete
		{
			get
			{
				return m_strDelete;
			}
		}
		public string OnUpdate
		{
			get
			{
				return m_strUpdate;
			}
		}
		public SqlCeColumnCollection FKColumns
		{
			get
			{
				return m_arrFkColumns;
			}
		}
		public SqlCeColumnCollection PKColumns
		{
			get
			{
				return m_arrPkColumns;
			}
		}
		public override string ToString()
		{
			return m_strName;
		}
		/// <summary>
		/// Always uses double-quote delimiters, unlike GetCreateCommand.
		/// </summary>
		public string DropCommand
		{
			get
			{
				StringBuilder sb = new StringBuilder(1024);

				sb.Append("ALTER TABLE \"");
				sb.Append(m_tableFk.Name);
				sb.Append("\" DROP CONSTRAINT \"");
				sb.Append(m_strName);
				sb.Append("\"");

				return sb.ToString();
			}
		}
		/// <summary>
		/// Any delimiter other than DoubleQuote selects square brackets, giving for example ALTER
		/// TABLE [Orders] ADD CONSTRAINT [FK_1] FOREIGN KEY ([CustId]) REFERENCES [Customers]
		/// ([Id]). The referenced table is dereferenced, so RefTable must be set; the update and
		/// delete rules are appended verbatim and unquoted.
		/// </summary>
		public string GetCreateCommand(ColumnDelimiter delim)
		{
			StringBuilder sb = new StringBuilder(1024 * 4);
			int i;
			string strL, strR;
			if (delim == ColumnDelimiter.DoubleQuote)
			{
				strL = "\"";
				strR = "\"";
			}
			else
			{
				strL = "[";
				strR = "]";
			}

			sb.Append("ALTER TABLE ").Append(strL);
			sb.Append(m_tableFk.Name).Append(strR);
			sb.Append(" ADD CONSTRAINT ").Append(strL);
			sb.Append(m_strName).Append(strR);
			sb.Append(" FOREIGN KEY (");

			for (i = 0; i < m_arrFkColumns.Count; i++)
			{
				SqlCeColumn col = m_arrFkColumns[i];
				if (i > 0)
				{
					sb.Append(", ");
				}
				sb.Append(strL);
				sb.Append(col.Name);
				sb.Append(strR);
			}
			sb.Append(") REFERENCES ").Append(strL);
			sb.Append(m_tablePk.Name).Append(strR);
			sb.Append(" (");

			for (i = 0; i < m_arrPkColumns.Count; i++)
			{
				SqlCeColumn col = m_arrPkColumns[i];
				if (i > 0)
				{
					sb.Append(", ");
				}
				sb.Append(strL);
				sb.Append(col.Name);
				sb.Append(strR);
			}
			sb.Append(") ON UPDATE ");
			sb.Append(m_strUpdate);
			sb.Append(" ON DELETE ");
			sb.Append(m_strDelete);

			return sb.ToString();
		}
		public string CreateCommand
		{
			get
			{
				return GetCreateCommand(ColumnDelimiter.DoubleQuote);
			}
		}
	}
}

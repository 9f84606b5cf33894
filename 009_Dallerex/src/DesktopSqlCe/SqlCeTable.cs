using System;
using System.Collections;
using System.Collections.Generic;
using Dallerex.Data;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A table of the device database. Its schema (columns, keys, indexes) is empty until LoadSchema.
	/// </summary>
	public class SqlCeTable
	{
		SqlCeDatabase m_db;
		string m_strName;
		SqlCeColumnCollection m_columns = new SqlCeColumnCollection();
		List<SqlCeForeignKey> m_foreignKeys = new List<SqlCeForeignKey>();
		List<SqlCeIndex> m_indexes = new List<SqlCeIndex>();
		List<SqlCeIndex> m_uniqueConstraints = new List<SqlCeIndex>();
		SqlCeIndex m_primaryKey;

		public SqlCeTable(SqlCeDatabase db, string strName)
		{
			m_db = db;
			m_strName = strName;
		}
		public string Name
		{
			get { return m_strName; }
		}
		public SqlCeDatabase Database
		{
			get { return m_db; }
		}
		public SqlCeColumnCollection Columns
		{
			get { return m_columns; }
		}
		public List<SqlCeForeignKey> ForeignKeys
		{
			get { return m_foreignKeys; }
		}
		public List<SqlCeIndex> Indexes
		{
			get { return m_indexes; }
		}
		public List<SqlCeIndex> UniqueConstraints
		{
			get { return m_uniqueConstraints; }
		}
		/// <summary>
		/// Null when the table has no primary key.
		/// </summary>
		public SqlCeIndex PrimaryKey
		{
			get { return m_primaryKey; }
		}

		/// <summary>
		/// Opens the table on the device as a rowset that rows can be inserted through.
		/// </summary>
		public SqlCeRowset Open()
		{
			IntPtr pRowset = SqlCeApi.TableOpen(m_db.GetPipePtr(), m_strName);
			if (pRowset == IntPtr.Zero)
				throw new PipeException("Pipe not open.");

			SqlCeRowset rowset = new SqlCeRowset(m_db, pRowset);
			if (rowset.HResult < 0)
			{
				HResult hr = new HResult(rowset.HResult);
				rowset.Dispose();
				throw SqlCeException.FromDevice(hr, m_db.GetPipe());
			}
			return rowset;
		}

		/// <summary>
		/// Sends a request naming this table and returns the reply with the given code.
		/// </summary>
		PipeMessage Request(CommandCode code, CommandCode reply)
		{
			Pipe pipe = m_db.GetPipe();
			if (!pipe.IsOpen)
				throw new PipeException("Pipe not open.");
			if (!SqlCeApi.PipeWriteText(pipe.PipePtr, (int)code, m_strName))
				throw new PipeException("Pipe write failed.");

			if (pipe.WaitFor(reply))
				return pipe.GetMessage();

			PipeMessage msg = pipe.GetMessage();
			// Message code 11 carries a device error description.
			if (msg.Code == 11)
				throw SqlCeException.FromDevice(pipe);
			throw new PipeException("Unexpected message on Pipe.");
		}

		/// <summary>
		/// Reads the columns, indexes, unique constraints, primary key and foreign keys from the
		/// device. A foreign key's RefTable is found only when that table is in Database.Tables.
		/// </summary>
		public void LoadSchema()
		{
			m_columns.Clear();
			m_foreignKeys.Clear();
			m_indexes.Clear();
			m_uniqueConstraints.Clear();
			m_primaryKey = null;

			PipeMessage msg = Request(CommandCode.SchemaGetColumns, CommandCode.SchemaColumnList);
			int nColumns = msg.ReadInt32();
			for (int i = 0; i < nColumns; i++)
			{
				int iFlags = msg.ReadInt32();
				msg.ReadInt32();                    // maximum length in bytes
				msg.ReadInt32();                    // precision
				msg.ReadInt32();                    // scale
				int nSize = msg.ReadInt32();
				short wType = msg.ReadInt16();
				msg.ReadInt8();
				msg.ReadInt8();
				string strName = msg.ReadString();
				SqlCeColumnType type = new SqlCeColumnType((OleDbType)(ushort)wType,
					(iFlags & (int)ColumnFlags.Long) != 0,
					(iFlags & (int)ColumnFlags.IsNullable) != 0,
					(iFlags & (int)ColumnFlags.IsFixedLength) != 0);
				m_columns.Add(new SqlCeColumn(strName, i, type, nSize));
			}

			// kind 1 primary key, 2 unique constraint, 0 index; then the index's column names
			msg = Request(CommandCode.SchemaGetIndexes, CommandCode.SchemaIndexList);
			int nIndexes = msg.ReadInt32();
			for (int i = 0; i < nIndexes; i++)
			{
				int nKind = msg.ReadInt32();
				SqlCeIndex index = new SqlCeIndex(this, msg.ReadString(), nKind == 1, nKind == 2);
				int nIndexColumns = msg.ReadInt32();
				for (int c = 0; c < nIndexColumns; c++)
					index.Columns.Add(Column(this, msg.ReadString()));

				if (nKind == 1)
					m_primaryKey = index;
				else if (nKind == 2)
					m_uniqueConstraints.Add(index);
				else
					m_indexes.Add(index);
			}

			// per key a 5 x 258-byte record (see SqlCeForeignKey), then its column pairs
			msg = Request(CommandCode.SchemaGetForeignKeys, CommandCode.SchemaForeignKeyList);
			int nKeys = msg.ReadInt32();
			for (int i = 0; i < nKeys; i++)
			{
				SqlCeForeignKey key = new SqlCeForeignKey(this, msg.Data, msg.Position);
				msg.Position = SqlCeConvert.AddOffset(msg.Position, 5 * 258);
				int nPairs = msg.ReadInt32();
				for (int c = 0; c < nPairs; c++)
				{
					key.FKColumns.Add(Column(this, msg.ReadString()));
					key.PKColumns.Add(Column(key.RefTable, msg.ReadString()));
				}
				m_foreignKeys.Add(key);
			}
		}

		/// <summary>
		/// The named column of the table, or a column that carries only the name when the table's
		/// schema is not loaded (or the table is unknown).
		/// </summary>
		static SqlCeColumn Column(SqlCeTable table, string strName)
		{
			SqlCeColumn column = table == null ? null : table.Columns[strName];
			return column ?? new SqlCeColumn(strName, -1, null, 0);
		}

		public override string ToString()
		{
			return m_strName;
		}
	}
}

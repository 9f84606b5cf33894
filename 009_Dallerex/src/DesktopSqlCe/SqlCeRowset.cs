using System;
using Dallerex.Data;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// A native rowset: the result of a command (read forward with Read and GetValue) or a table
	/// opened for inserting (PrepareRow, SetValue, Insert). Dispose releases the native object.
	/// </summary>
	public class SqlCeRowset : IDisposable
	{
		SqlCeDatabase m_db;
		IntPtr m_pRowset;
		SqlCeColumnCollection m_columns = new SqlCeColumnCollection();

		public SqlCeRowset(SqlCeDatabase db, IntPtr pRowset)
		{
			m_db = db;
			m_pRowset = pRowset;

			RowsetInfo info;
			SqlCeApi.RowsetGetInfo(m_pRowset, out info);
			for (int i = 0; i < info.nColumns; i++)
			{
				string strName;
				OleDbType type;
				ColumnFlags flags;
				int nSize;
				SqlCeApi.RowsetGetColumn(m_pRowset, i, out strName, out type, out flags, out nSize);
				SqlCeColumnType colType = new SqlCeColumnType(type,
					(flags & ColumnFlags.Long) != 0,
					(flags & ColumnFlags.IsNullable) != 0,
					(flags & ColumnFlags.IsFixedLength) != 0);
				m_columns.Add(new SqlCeColumn(strName, i, colType, nSize));
			}
		}

		~SqlCeRowset()
		{
			Dispose(false);
		}

		/// <summary>
		/// The device's result for the command or table open; negative is an error.
		/// </summary>
		public int HResult
		{
			get { return SqlCeApi.RowsetGetResult(m_pRowset); }
		}

		/// <summary>
		/// Index of the command kept on the device that made this rowset, -1 for none.
		/// </summary>
		public int InternalIndex
		{
			get
			{
				RowsetInfo info;
				SqlCeApi.RowsetGetInfo(m_pRowset, out info);
				return info.iIndex;
			}
		}

		public SqlCeColumnCollection Columns
		{
			get { return m_columns; }
		}

		public int FieldCount
		{
			get { return m_columns.Count; }
		}

		/// <summary>
		/// Moves to the next row; false after the last one.
		/// </summary>
		public bool Read()
		{
			return SqlCeApi.RowsetNext(m_pRowset) != 0;
		}

		/// <summary>
		/// The current row's value in the column's .NET type, DBNull.Value for NULL.
		/// </summary>
		public object GetValue(int iColumn)
		{
			return SqlCeApi.RowsetGetValue(m_pRowset, iColumn);
		}

		/// <summary>
		/// Clears the values of the row to insert; columns left unset take their defaults.
		/// </summary>
		public void PrepareRow()
		{
			SqlCeApi.RowsetPrepareRow(m_pRowset);
		}

		/// <summary>
		/// Sets a column of the row to insert. The value is converted to the column's type and sent
		/// in its OLE DB form; null and DBNull send NULL.
		/// </summary>
		public void SetValue(int iColumn, object value)
		{
			SqlCeColumn column = m_columns[iColumn];
			if (value == null || value == DBNull.Value)
			{
				SqlCeApi.RowsetSetData(m_pRowset, iColumn, new byte[1], 0, ColumnStatus.IsNull);
				return;
			}

			Type clrType = column.ColumnType.ClrType;
			if (value.GetType() != clrType && value is IConvertible && typeof(IConvertible).IsAssignableFrom(clrType))
				value = Convert.ChangeType(value, clrType, System.Globalization.CultureInfo.InvariantCulture);

			byte[] data = SqlCeConvert.GetBytes(value, column.ColumnType, column.Size);
			SqlCeApi.RowsetSetData(m_pRowset, iColumn, data, data.Length, ColumnStatus.Ok);
		}

		public void SetValue(string strColumn, object value)
		{
			SqlCeColumn column = m_columns[strColumn];
			if (column == null)
				throw new ArgumentException("Unknown column: " + strColumn);
			SetValue(column.Ordinal, value);
		}

		/// <summary>
		/// Inserts the prepared row; false when the device refused it (its error is on the pipe).
		/// </summary>
		public bool Insert()
		{
			return SqlCeApi.RowsetInsert(m_db.GetPipePtr(), m_pRowset);
		}

		protected virtual void Dispose(bool bDisposing)
		{
			if (m_pRowset == IntPtr.Zero)
				return;
			SqlCeApi.RowsetDelete(m_pRowset);
			m_pRowset = IntPtr.Zero;
		}

		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}
	}
}

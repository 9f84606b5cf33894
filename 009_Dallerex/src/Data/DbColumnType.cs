using System;

namespace Dallerex.Data
{
	/// <summary>
	/// OLE DB type numbers (DBTYPE) of the values sent to and read from the engine.
	/// </summary>
	public enum OleDbType
	{
		I2 = 2,
		I4 = 3,
		R4 = 4,
		R8 = 5,
		CY = 6,
		BOOL = 11,
		DECIMAL = 14,
		UI1 = 17,
		I8 = 20,
		GUID = 72,
		BYTES = 128,
		WSTR = 130,
		NUMERIC = 131,
		DBTIMESTAMP = 135
	}

	/// <summary>
	/// OLE DB column flags (DBCOLUMNFLAGS) as the engine reports them.
	/// </summary>
	[Flags]
	public enum ColumnFlags
	{
		IsFixedLength = 0x10,
		IsNullable = 0x20,
		Long = 0x80
	}

	/// <summary>
	/// OLE DB status (DBSTATUS) sent with each value.
	/// </summary>
	public enum ColumnStatus
	{
		Ok = 0,
		IsNull = 3
	}

	/// <summary>
	/// A column's engine type: the OLE DB type and whether it is long (BLOB), nullable or of fixed length.
	/// </summary>
	public class DbColumnType
	{
		OleDbType m_type;
		bool m_bLong;
		bool m_bNullable;
		bool m_bFixed;

		public DbColumnType(OleDbType type, bool bLong, bool bIsNullable, bool bFixed)
		{
			m_type = type;
			m_bLong = bLong;
			m_bNullable = bIsNullable;
			m_bFixed = bFixed;
		}
		public OleDbType OleDbType
		{
			get
			{
				return m_type;
			}
		}
		public bool IsLong
		{
			get
			{
				return m_bLong;
			}
		}
		public bool IsNullable
		{
			get
			{
				return m_bNullable;
			}
		}
		public bool IsFixed
		{
			get
			{
				return m_bFixed;
			}
		}
		/// <summary>
		/// The .NET type a value of this column is read as.
		/// </summary>
		public Type ClrType
		{
			get
			{
				switch (m_type)
				{
					case OleDbType.UI1: return typeof(byte);
					case OleDbType.I2: return typeof(short);
					case OleDbType.I4: return typeof(int);
					case OleDbType.I8: return typeof(long);
					case OleDbType.R4: return typeof(float);
					case OleDbType.R8: return typeof(double);
					case OleDbType.CY:
					case OleDbType.NUMERIC:
					case OleDbType.DECIMAL: return typeof(decimal);
					case OleDbType.BOOL: return typeof(bool);
					case OleDbType.GUID: return typeof(Guid);
					case OleDbType.DBTIMESTAMP: return typeof(DateTime);
					case OleDbType.BYTES: return typeof(byte[]);
					default: return typeof(string);
				}
			}
		}
		public override string ToString()
		{
			return m_type.ToString();
		}
	}
}

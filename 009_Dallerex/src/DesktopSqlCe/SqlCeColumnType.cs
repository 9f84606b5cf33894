/*
 * A column type for device tables; its three-argument constructor always sets IsFixed to false.
 */
using Dallerex.Data;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeColumnType : DbColumnType
	{
		public SqlCeColumnType(OleDbType type, bool bLong, bool bIsNullable)
			: base(type, bLong, bIsNullable, false)
		{
		}

		public SqlCeColumnType(OleDbType type, bool bLong, bool bIsNullable, bool bFixed)
			: base(type, bLong, bIsNullable, bFixed)
		{
		}
	}
}

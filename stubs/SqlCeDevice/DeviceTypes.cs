// Stand-in for the handheld SQL CE device API: SQL CE column types over SQLite's declared types and values.
using System;
using System.Globalization;
using System.Text;

namespace SqlCeDevice
{
    internal class DeviceColumn
    {
        public string Name;
        public int Type;
        public int Flags;
        public int Size;
        public int Precision;
        public int Scale;
    }

    /// <summary>
    /// SQLite keeps a column's declared type as written (nvarchar(50), datetime, money...), so the
    /// SQL CE type is read back from it. Dates are stored as text, GUIDs as text, bits as 0/1.
    /// </summary>
    internal static class DeviceTypes
    {
        public static DeviceColumn FromDeclared(string strName, string strDecl, bool bNullable)
        {
            DeviceColumn col = new DeviceColumn();
            col.Name = strName;
            string decl = (strDecl ?? "").Trim().ToLowerInvariant();
            int nArg = 0, nArg2 = 0;
            int iParen = decl.IndexOf('(');
            if (iParen >= 0)
            {
                string[] args = decl.Substring(iParen + 1).TrimEnd(')', ' ').Split(',');
                int.TryParse(args[0].Trim(), out nArg);
                if (args.Length > 1)
                    int.TryParse(args[1].Trim(), out nArg2);
                decl = decl.Substring(0, iParen).Trim();
            }
            switch (decl)
            {
                case "tinyint": Set(col, Codes.UI1, 1, true); break;
                case "smallint": Set(col, Codes.I2, 2, true); break;
                case "int":
                case "integer": Set(col, Codes.I4, 4, true); break;
                case "bigint": Set(col, Codes.I8, 8, true); break;
                case "bit": Set(col, Codes.BOOL, 2, true); break;
                case "real": Set(col, Codes.R4, 4, true); break;
                case "float":
                case "double": Set(col, Codes.R8, 8, true); break;
                case "money": Set(col, Codes.CY, 8, true); break;
                case "numeric":
                case "decimal":
                    Set(col, Codes.NUMERIC, 19, true);
                    col.Precision = nArg > 0 ? nArg : 18;
                    col.Scale = nArg2;
                    break;
                case "datetime": Set(col, Codes.DBTIMESTAMP, 16, true); break;
                case "uniqueidentifier": Set(col, Codes.GUID, 16, true); break;
                case "nchar":
                case "char": Set(col, Codes.WSTR, nArg > 0 ? nArg : 1, true); break;
                case "binary": Set(col, Codes.BYTES, nArg > 0 ? nArg : 1, true); break;
                case "varbinary": Set(col, Codes.BYTES, nArg > 0 ? nArg : 8000, false); break;
                case "image":
                case "blob": Set(col, Codes.BYTES, int.MaxValue, false); col.Flags |= Codes.FlagLong; break;
                case "ntext":
                case "text": Set(col, Codes.WSTR, 536870911, false); col.Flags |= Codes.FlagLong; break;
                default: Set(col, Codes.WSTR, nArg > 0 ? nArg : 4000, false); break;
            }
            if (bNullable)
                col.Flags |= Codes.FlagNullable;
            return col;
        }

        static void Set(DeviceColumn col, int nType, int nSize, bool bFixed)
        {
            col.Type = nType;
            col.Size = nSize;
            col.Flags = bFixed ? Codes.FlagFixedLength : 0;
        }

        /// <summary>A stored SQLite value as the column's SQL CE type.</summary>
        public static object Read(object value, int nType)
        {
            if (value == null || value is DBNull)
                return DBNull.Value;
            CultureInfo inv = CultureInfo.InvariantCulture;
            switch (nType)
            {
                case Codes.UI1: return Convert.ToByte(value, inv);
                case Codes.I2: return Convert.ToInt16(value, inv);
                case Codes.I4: return Convert.ToInt32(value, inv);
                case Codes.I8: return Convert.ToInt64(value, inv);
                case Codes.BOOL: return Convert.ToInt64(value, inv) != 0;
                case Codes.R4: return Convert.ToSingle(value, inv);
                case Codes.R8: return Convert.ToDouble(value, inv);
                case Codes.CY:
                case Codes.NUMERIC: return Convert.ToDecimal(value, inv);
                case Codes.DBTIMESTAMP:
                    return value is string ? DateTime.Parse((string)value, inv) : Convert.ToDateTime(value, inv);
                case Codes.GUID:
                    return value is byte[] ? new Guid((byte[])value) : new Guid(Convert.ToString(value, inv));
                case Codes.BYTES:
                    return value is byte[] ? value : Encoding.UTF8.GetBytes(Convert.ToString(value, inv));
                default:
                    return value is byte[] ? value : Convert.ToString(value, inv);
            }
        }

        /// <summary>
        /// An OLE DB encoded value (as the desktop sends it) to the value SQLite stores.
        /// </summary>
        public static object Decode(byte[] data, int nLength, int nType)
        {
            switch (nType)
            {
                case Codes.UI1: return (long)data[0];
                case Codes.I2: return (long)BitConverter.ToInt16(data, 0);
                case Codes.I4: return (long)BitConverter.ToInt32(data, 0);
                case Codes.I8: return BitConverter.ToInt64(data, 0);
                case Codes.BOOL: return BitConverter.ToInt16(data, 0) != 0 ? 1L : 0L;
                case Codes.R4: return (double)BitConverter.ToSingle(data, 0);
                case Codes.R8: return BitConverter.ToDouble(data, 0);
                case Codes.CY: return BitConverter.ToInt64(data, 0) / 10000m;
                case Codes.GUID:
                    byte[] g = new byte[16];
                    Array.Copy(data, g, 16);
                    return new Guid(g).ToString();
                case Codes.DBTIMESTAMP:
                    // An OLE DB DBTIMESTAMP also holds a fraction of a second as a UInt32 of
                    // nanoseconds after the six shorts; this stub ignores it, so stored times keep
                    // whole seconds only.
                    DateTime dt = new DateTime(BitConverter.ToInt16(data, 0), BitConverter.ToInt16(data, 2),
                        BitConverter.ToInt16(data, 4), BitConverter.ToInt16(data, 6),
                        BitConverter.ToInt16(data, 8), BitConverter.ToInt16(data, 10));
                    return dt.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
                case Codes.NUMERIC:
                    // precision, scale, sign (1 positive), then the magnitude as four little-endian UInt32
                    return new decimal(BitConverter.ToInt32(data, 3), BitConverter.ToInt32(data, 7),
                        BitConverter.ToInt32(data, 11), data[2] == 0, data[1]);
                case Codes.BYTES:
                    byte[] b = new byte[nLength];
                    Array.Copy(data, b, nLength);
                    return b;
                default:
                    return Encoding.Unicode.GetString(data, 0, nLength);
            }
        }
    }
}

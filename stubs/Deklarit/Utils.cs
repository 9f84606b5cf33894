// Stand-in for the Deklarit runtime's helpers (Deklarit.Utils): strings, dates, row modes, row copies and messages.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Resources;

namespace Deklarit.Utils
{
    public static class StringUtil
    {
        public static string RTrim(string s)
        {
            return s == null ? "" : s.TrimEnd(' ');
        }

        /// <summary>s padded on the right with the first character of pad up to length (a LIKE pattern: "ab%%%...").</summary>
        public static string PadRight(string s, int length, string pad)
        {
            if (s == null) s = "";
            char c = string.IsNullOrEmpty(pad) ? ' ' : pad[0];
            return s.Length >= length ? s : s.PadRight(length, c);
        }

        /// <summary>Two values compared as text, trailing blanks ignored; DBNull/Nothing equal only each other.</summary>
        public static bool ObjectStringEquals(object a, object b)
        {
            bool aNull = a == null || a is DBNull, bNull = b == null || b is DBNull;
            if (aNull || bNull) return aNull && bNull;
            return RTrim(Convert.ToString(a, CultureInfo.InvariantCulture)) == RTrim(Convert.ToString(b, CultureInfo.InvariantCulture));
        }
    }

    public static class DateTimeUtil
    {
        public static DateTime ResetTime(DateTime d)
        {
            return d.Date;
        }

        internal static DateTime ResetMilliseconds(DateTime d)
        {
            return new DateTime(d.Year, d.Month, d.Day, d.Hour, d.Minute, d.Second, d.Kind);
        }

        public static object ResetTimeObject(object d)
        {
            return d is DateTime ? ((DateTime)d).Date : d;
        }

        public static object ResetMillisecondsObject(object d)
        {
            return d is DateTime ? ResetMilliseconds((DateTime)d) : d;
        }

        private static bool BothNull(object a, object b, out bool equal)
        {
            bool aNull = a == null || a is DBNull, bNull = b == null || b is DBNull;
            equal = aNull && bNull;
            return aNull || bNull;
        }

        /// <summary>Equal as dates (time of day ignored).</summary>
        public static bool ObjectDateEquals(object a, object b)
        {
            bool eq;
            if (BothNull(a, b, out eq)) return eq;
            return Convert.ToDateTime(a).Date == Convert.ToDateTime(b).Date;
        }

        /// <summary>Equal as date-times to the second.</summary>
        public static bool ObjectDateTimeEquals(object a, object b)
        {
            bool eq;
            if (BothNull(a, b, out eq)) return eq;
            return ResetMilliseconds(Convert.ToDateTime(a)) == ResetMilliseconds(Convert.ToDateTime(b));
        }
    }

    public static class Mode
    {
        /// <summary>The statement a row's state asks for.</summary>
        public static StatementType FromRowState(DataRowState state)
        {
            switch (state)
            {
                case DataRowState.Added: return StatementType.Insert;
                case DataRowState.Deleted: return StatementType.Delete;
                case DataRowState.Modified: return StatementType.Update;
                default: return StatementType.Select;
            }
        }
    }

    public static class DataSetUtil
    {
        /// <summary>
        /// A detached row of the same table holding the row's original values, so a deleted row's key
        /// and values can be read.
        /// </summary>
        public static DataRow CloneOriginalDataRow(DataRow row)
        {
            DataTable table = row.Table;
            DataRow copy = table.NewRow();
            DataRowVersion version = row.HasVersion(DataRowVersion.Original) ? DataRowVersion.Original : DataRowVersion.Current;
            bool ro;
            foreach (DataColumn col in table.Columns)
            {
                if (col.Expression.Length > 0) continue;
                ro = col.ReadOnly;
                col.ReadOnly = false;
                copy[col] = row[col, version];
                col.ReadOnly = ro;
            }
            return copy;
        }
    }

    /// <summary>The runtime's messages, looked up by key (the adapters format them with a table name).</summary>
    public class ResourceManager : System.Resources.ResourceManager
    {
        private static readonly ResourceManager instance = new ResourceManager();

        private static readonly Dictionary<string, string> messages = new Dictionary<string, string>
        {
            { "inex", "{0} was not found." },
            { "lock", "{0} is being changed by another user and is locked." },
            { "waschg", "{0} was changed or deleted by another user since it was read." },
            { "nulldset", "The DataSet to update is Nothing." },
            { "del", "{0} cannot be deleted: other records refer to it." },
            { "refinterror", "{0} refers to a record that does not exist." },
        };

        public static ResourceManager Instance { get { return instance; } }

        public override string GetString(string name)
        {
            return GetString(name, null);
        }

        public override string GetString(string name, CultureInfo culture)
        {
            string s;
            return messages.TryGetValue(name, out s) ? s : name;
        }
    }
}

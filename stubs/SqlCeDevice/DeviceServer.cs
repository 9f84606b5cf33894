// Stand-in for the handheld SQL CE device API: the device server of one open database, kept in SQLite.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using Microsoft.Data.Sqlite;

namespace SqlCeDevice
{
    internal class DeviceParam
    {
        public byte[] Data;
        public int Length;
        public int Status;
        public int Size;
    }

    internal class DeviceCommand
    {
        public int Index = -1;
        public string Text = "";
        public List<DeviceParam> Params = new List<DeviceParam>();
    }

    /// <summary>The desktop's database structure (SqlCeDbNew): open while it has a server.</summary>
    internal class DeviceDb
    {
        public DeviceServer Server;
    }

    /// <summary>
    /// Results of a command or a table opened for inserting. Query rows are read in full when the
    /// command runs, so the SQLite reader is closed before the desktop reads them.
    /// </summary>
    internal class DeviceRowset
    {
        public int Result;
        public int Index = -1;
        public int RowCount;
        public List<DeviceColumn> Columns = new List<DeviceColumn>();
        public List<object[]> Rows = new List<object[]>();
        public int Current = -1;
        public DeviceServer Server;
        public string Table;
        public object[] Staged;

        public void Fill(SqliteDataReader r)
        {
            bool bHas = r.Read();
            for (int i = 0; i < r.FieldCount; i++)
            {
                string decl;
                try { decl = r.GetDataTypeName(i); }
                catch (InvalidOperationException) { decl = ""; }
                Columns.Add(DeviceTypes.FromDeclared(r.GetName(i), decl, true));
            }
            while (bHas)
            {
                object[] row = new object[r.FieldCount];
                for (int i = 0; i < row.Length; i++)
                    row[i] = DeviceTypes.Read(r.GetValue(i), Columns[i].Type);
                Rows.Add(row);
                bHas = r.Read();
            }
            RowCount = Rows.Count;
        }
    }

    internal class DeviceServer
    {
        public int Index;
        public int Version;
        public DevicePipe Pipe;
        public DeviceDb Owner;
        public SqliteConnection Connection;
        public readonly Dictionary<int, DeviceCommand> Commands = new Dictionary<int, DeviceCommand>();

        public void Close()
        {
            Connection.Dispose();
            Owner.Server = null;
        }

        /// <summary>Posts the error to the pipe and returns its HRESULT.</summary>
        public int Fail(Exception ex)
        {
            int hr = Codes.E_FAIL;
            int nNative = 0;
            SqliteException sx = ex as SqliteException;
            if (sx != null)
            {
                nNative = sx.SqliteErrorCode;
                if (nNative == 19)
                    hr = Codes.DB_E_INTEGRITYVIOLATION;
                else if (sx.Message.IndexOf("no such table", StringComparison.OrdinalIgnoreCase) >= 0)
                    hr = Codes.DB_E_NOTABLE;
                else
                    hr = Codes.DB_E_ERRORSINCOMMAND;
            }
            Pipe.PostError(hr, nNative, ex.Message);
            return hr;
        }

        public DeviceRowset Execute(DeviceCommand cmd, bool bRowset)
        {
            DeviceRowset rs = new DeviceRowset();
            rs.Index = cmd.Index;
            rs.Server = this;
            try
            {
                using (SqliteCommand sc = Connection.CreateCommand())
                {
                    List<string> names;
                    sc.CommandText = Placeholders(cmd.Text, out names);
                    for (int i = 0; i < names.Count && i < cmd.Params.Count; i++)
                    {
                        // SQLite gives no parameter types, so the server describes (and reads) each as text.
                        DeviceParam p = cmd.Params[i];
                        object value = p.Status == Codes.StatusIsNull
                            ? (object)DBNull.Value : DeviceTypes.Decode(p.Data, p.Length, Codes.WSTR);
                        sc.Parameters.AddWithValue(names[i], value);
                    }
                    if (bRowset)
                    {
                        using (SqliteDataReader r = sc.ExecuteReader())
                            rs.Fill(r);
                    }
                    else
                    {
                        rs.RowCount = sc.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                rs.Columns.Clear();
                rs.Rows.Clear();
                rs.Result = Fail(ex);
            }
            return rs;
        }

        /// <summary>Compiles the text without running it; false (error posted) when SQLite rejects it.</summary>
        public bool Prepare(DeviceCommand cmd)
        {
            try
            {
                using (SqliteCommand sc = Connection.CreateCommand())
                {
                    List<string> names;
                    sc.CommandText = Placeholders(cmd.Text, out names);
                    foreach (string name in names)
                        sc.Parameters.AddWithValue(name, DBNull.Value);
                    sc.Prepare();
                }
                return true;
            }
            catch (Exception ex)
            {
                Fail(ex);
                return false;
            }
        }

        /// <summary>
        /// Numbers the OLE DB '?' markers (?1, ?2 ...) and lists every marker's name in order,
        /// skipping quoted text, bracketed names and comments.
        /// </summary>
        public static string Placeholders(string strSql, out List<string> names)
        {
            names = new List<string>();
            StringBuilder sb = new StringBuilder(strSql.Length + 16);
            int nUnnamed = 0;
            for (int i = 0; i < strSql.Length; i++)
            {
                char c = strSql[i];
                if (c == '\'' || c == '"' || c == '[')
                {
                    char close = c == '[' ? ']' : c;
                    int j = strSql.IndexOf(close, i + 1);
                    if (j < 0) j = strSql.Length - 1;
                    sb.Append(strSql, i, j - i + 1);
                    i = j;
                }
                else if (c == '-' && i + 1 < strSql.Length && strSql[i + 1] == '-')
                {
                    int j = strSql.IndexOf('\n', i);
                    if (j < 0) j = strSql.Length - 1;
                    sb.Append(strSql, i, j - i + 1);
                    i = j;
                }
                else if (c == '?' || c == '@' || c == ':' || c == '$')
                {
                    int j = i + 1;
                    while (j < strSql.Length && (char.IsLetterOrDigit(strSql[j]) || strSql[j] == '_'))
                        j++;
                    string name = strSql.Substring(i, j - i);
                    if (name == "?")
                        name = "?" + (++nUnnamed).ToString(CultureInfo.InvariantCulture);
                    else if (name.Length == 1)
                    {
                        sb.Append(c);
                        continue;
                    }
                    if (!names.Contains(name))
                        names.Add(name);
                    sb.Append(name);
                    i = j - 1;
                }
                else
                {
                    sb.Append(c);
                }
            }
            return sb.ToString();
        }

        public static string Quote(string strName)
        {
            return "\"" + strName.Replace("\"", "\"\"") + "\"";
        }

        List<object[]> Query(string strSql, params object[] args)
        {
            List<object[]> rows = new List<object[]>();
            using (SqliteCommand sc = Connection.CreateCommand())
            {
                sc.CommandText = strSql;
                for (int i = 0; i < args.Length; i++)
                    sc.Parameters.AddWithValue("@p" + i.ToString(CultureInfo.InvariantCulture), args[i]);
                using (SqliteDataReader r = sc.ExecuteReader())
                {
                    while (r.Read())
                    {
                        object[] row = new object[r.FieldCount];
                        r.GetValues(row);
                        rows.Add(row);
                    }
                }
            }
            return rows;
        }

        public List<string> Tables()
        {
            List<string> list = new List<string>();
            foreach (object[] row in Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite_%' ORDER BY name"))
                list.Add((string)row[0]);
            return list;
        }

        /// <summary>The table's columns; none when there is no such table.</summary>
        public List<DeviceColumn> Columns(string strTable)
        {
            List<DeviceColumn> list = new List<DeviceColumn>();
            foreach (object[] row in Query("SELECT name, type, \"notnull\", pk FROM pragma_table_info(@p0)", strTable))
            {
                bool bNullable = Convert.ToInt64(row[2]) == 0 && Convert.ToInt64(row[3]) == 0;
                list.Add(DeviceTypes.FromDeclared((string)row[0], row[1] as string, bNullable));
            }
            return list;
        }

        /// <summary>
        /// Indexes as (name, kind, columns): kind 1 primary key, 2 unique constraint, 0 index. A
        /// rowid primary key has no index of its own and is reported from the table's columns.
        /// </summary>
        public List<KeyValuePair<string, KeyValuePair<int, List<string>>>> Indexes(string strTable)
        {
            var list = new List<KeyValuePair<string, KeyValuePair<int, List<string>>>>();
            bool bHasPk = false;
            foreach (object[] row in Query("SELECT name, \"unique\", origin FROM pragma_index_list(@p0)", strTable))
            {
                string origin = (string)row[2];
                int nKind = origin == "pk" ? 1 : (origin == "u" ? 2 : 0);
                bHasPk |= nKind == 1;
                List<string> cols = new List<string>();
                foreach (object[] c in Query("SELECT name FROM pragma_index_info(@p0) ORDER BY seqno", row[0]))
                    cols.Add(c[0] as string);
                list.Add(new KeyValuePair<string, KeyValuePair<int, List<string>>>((string)row[0], new KeyValuePair<int, List<string>>(nKind, cols)));
            }
            if (!bHasPk)
            {
                List<string> pk = new List<string>();
                foreach (object[] row in Query("SELECT name FROM pragma_table_info(@p0) WHERE pk > 0 ORDER BY pk", strTable))
                    pk.Add((string)row[0]);
                if (pk.Count > 0)
                    list.Add(new KeyValuePair<string, KeyValuePair<int, List<string>>>("PK_" + strTable, new KeyValuePair<int, List<string>>(1, pk)));
            }
            return list;
        }

        /// <summary>Foreign keys as rows of (id, referenced table, from column, to column, on update, on delete).</summary>
        public List<object[]> ForeignKeys(string strTable)
        {
            return Query("SELECT id, \"table\", \"from\", \"to\", on_update, on_delete FROM pragma_foreign_key_list(@p0) ORDER BY id, seq", strTable);
        }

        public DeviceRowset OpenTable(string strTable)
        {
            DeviceRowset rs = new DeviceRowset();
            rs.Server = this;
            rs.Table = strTable;
            try
            {
                rs.Columns = Columns(strTable);
                if (rs.Columns.Count == 0)
                {
                    rs.Result = Codes.DB_E_NOTABLE;
                    Pipe.PostError(rs.Result, 0, "The specified table does not exist. [ " + strTable + " ]");
                }
            }
            catch (Exception ex)
            {
                rs.Result = Fail(ex);
            }
            rs.Staged = new object[rs.Columns.Count];
            return rs;
        }

        /// <summary>Inserts the staged row; columns never set take their defaults.</summary>
        public bool Insert(DeviceRowset rs)
        {
            StringBuilder cols = new StringBuilder();
            StringBuilder vals = new StringBuilder();
            try
            {
                using (SqliteCommand sc = Connection.CreateCommand())
                {
                    for (int i = 0; i < rs.Columns.Count; i++)
                    {
                        if (rs.Staged[i] == null)
                            continue;
                        string p = "@c" + i.ToString(CultureInfo.InvariantCulture);
                        cols.Append(cols.Length > 0 ? ", " : "").Append(Quote(rs.Columns[i].Name));
                        vals.Append(vals.Length > 0 ? ", " : "").Append(p);
                        sc.Parameters.AddWithValue(p, rs.Staged[i]);
                    }
                    sc.CommandText = cols.Length == 0
                        ? "INSERT INTO " + Quote(rs.Table) + " DEFAULT VALUES"
                        : "INSERT INTO " + Quote(rs.Table) + " (" + cols + ") VALUES (" + vals + ")";
                    rs.RowCount += sc.ExecuteNonQuery();
                }
                return true;
            }
            catch (Exception ex)
            {
                Fail(ex);
                return false;
            }
        }

        /// <summary>
        /// Sets the next value of an AUTOINCREMENT rowid column; SQLite steps it by one only.
        /// </summary>
        public bool SetIdentity(string strTable, string strColumn, int nSeed, int nIncr)
        {
            try
            {
                List<object[]> sql = Query("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @p0", strTable);
                // SQL Server Compact accepts an identity with any increment, but this stub accepts
                // only an increment of 1, and only on a table whose SQL declares AUTOINCREMENT; it
                // stores seed minus one as the sequence, so a seed of 100 gives the next inserted
                // row the value 100.
                if (nIncr != 1 || sql.Count == 0 || ((string)sql[0][0]).IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) < 0)
                {
                    Pipe.PostError(Codes.DB_E_NOTSUPPORTED, 0, "The column cannot be given this identity. [ " + strTable + "." + strColumn + " ]");
                    return false;
                }
                Query("DELETE FROM sqlite_sequence WHERE name = @p0", strTable);
                Query("INSERT INTO sqlite_sequence (name, seq) VALUES (@p0, @p1)", strTable, (long)nSeed - 1);
                return true;
            }
            catch (Exception ex)
            {
                Fail(ex);
                return false;
            }
        }
    }
}

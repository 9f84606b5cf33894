// Stand-in for the Deklarit runtime's data access (Deklarit.Data): stores, connections and commands over an ADO.NET provider.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;

namespace Deklarit.Data
{
    /// <summary>Makes the provider objects for SQL Server.</summary>
    public class SqlServer2005Handler
    {
        internal static DbProviderFactory GetFactory(string providerName)
        {
            if (string.IsNullOrEmpty(providerName) || providerName == "System.Data.SqlClient")
                return SqlClientFactory.Instance;
            return DbProviderFactories.GetFactory(providerName);
        }

        /// <summary>A new, closed connection of the named provider.</summary>
        public IDbConnection NewConnection(string connectionString, string providerName)
        {
            DbConnection conn = GetFactory(providerName).CreateConnection();
            conn.ConnectionString = connectionString;
            return conn;
        }
    }

    /// <summary>
    /// One unit of database work of an adapter or reader: hands out connections (the ambient
    /// transaction's, or new ones it owns), parameters and typed reads. Dispose closes what it opened.
    /// </summary>
    public class DataStore : IDisposable
    {
        private readonly SqlServer2005Handler handler;
        private readonly string providerName;
        private readonly string connectionString;
        private readonly string transactionSlotName;
        private readonly List<ReadWriteConnection> connections = new List<ReadWriteConnection>();
        private readonly DbAccess db = new DbAccess();

        public DataStore(SqlServer2005Handler handler, string providerName, string connectionString, string transactionSlotName)
        {
            this.handler = handler ?? new SqlServer2005Handler();
            this.providerName = providerName;
            this.connectionString = connectionString;
            this.transactionSlotName = transactionSlotName;
        }

        /// <summary>Typed reads of reader columns.</summary>
        public DbAccess Db { get { return db; } }

        /// <summary>
        /// A connection for the caller's statements. With a transaction (the one given, else the one
        /// left in the thread's named data slot), its connection is used and the statements run in it;
        /// else a new connection is opened, which Dispose closes.
        /// </summary>
        public ReadWriteConnection GetReadWriteConnection(IDbTransaction transaction)
        {
            if (transaction == null && !string.IsNullOrEmpty(transactionSlotName))
                transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(transactionSlotName)) as IDbTransaction;
            ReadWriteConnection rw;
            if (transaction != null && transaction.Connection != null)
            {
                rw = new ReadWriteConnection(transaction.Connection, transaction, false);
            }
            else
            {
                IDbConnection conn = handler.NewConnection(connectionString, providerName);
                conn.Open();
                rw = new ReadWriteConnection(conn, null, true);
            }
            connections.Add(rw);
            return rw;
        }

        public DbParameter GetDbParameter(string name, DbType dbType)
        {
            DbParameter p = SqlServer2005Handler.GetFactory(providerName).CreateParameter();
            p.ParameterName = name;
            p.DbType = dbType;
            return p;
        }

        public DbParameter GetDbParameter(string name, DbType dbType, int size)
        {
            DbParameter p = GetDbParameter(name, dbType);
            p.Size = size;
            return p;
        }

        public void Dispose()
        {
            foreach (ReadWriteConnection c in connections) c.Close();
            connections.Clear();
        }
    }

    /// <summary>Column reads that give DBNull for a NULL column, so the value can go straight into a DataRow.</summary>
    public class DbAccess
    {
        private static object Read(IDataReader reader, int i, Func<object, object> convert)
        {
            if (reader.IsDBNull(i)) return DBNull.Value;
            return convert(reader.GetValue(i));
        }

        public object GetString(IDataReader reader, int i) { return Read(reader, i, v => Convert.ToString(v)); }
        public object GetInt32(IDataReader reader, int i) { return Read(reader, i, v => Convert.ToInt32(v)); }
        public object GetInt64(IDataReader reader, int i) { return Read(reader, i, v => Convert.ToInt64(v)); }
        public object GetBoolean(IDataReader reader, int i) { return Read(reader, i, v => Convert.ToBoolean(v)); }
        public object GetDateTime(IDataReader reader, int i) { return Read(reader, i, v => Convert.ToDateTime(v)); }
        public object GetBinary(IDataReader reader, int i) { return Read(reader, i, v => v is byte[] ? v : DBNull.Value); }

        // The same reads typed: a NULL column gives the type's empty value and sets isNull.
        private static T Read<T>(IDataReader reader, int i, ref bool isNull, Func<object, T> convert)
        {
            isNull = reader.IsDBNull(i);
            return isNull ? default(T) : convert(reader.GetValue(i));
        }

        public string GetString(IDataReader reader, int i, ref bool isNull) { return Read(reader, i, ref isNull, v => Convert.ToString(v)) ?? ""; }
        public int GetInt32(IDataReader reader, int i, ref bool isNull) { return Read(reader, i, ref isNull, v => Convert.ToInt32(v)); }
        public long GetInt64(IDataReader reader, int i, ref bool isNull) { return Read(reader, i, ref isNull, v => Convert.ToInt64(v)); }
        public bool GetBoolean(IDataReader reader, int i, ref bool isNull) { return Read(reader, i, ref isNull, v => Convert.ToBoolean(v)); }
        public DateTime GetDateTime(IDataReader reader, int i, ref bool isNull) { return Read(reader, i, ref isNull, v => Convert.ToDateTime(v)); }
        public decimal GetDecimal(IDataReader reader, int i, ref bool isNull) { return Read(reader, i, ref isNull, v => Convert.ToDecimal(v)); }
        public byte[] GetBinary(IDataReader reader, int i, ref bool isNull) { return Read(reader, i, ref isNull, v => v as byte[]); }
    }

    /// <summary>A connection of the store (the runtime's base of ReadWriteConnection).</summary>
    public abstract class Connection
    {
        /// <summary>Closes the connection if the store opened it (not one that belongs to a caller's transaction).</summary>
        public abstract void Close();
    }

    /// <summary>
    /// A connection as the adapters see it. Commands are kept per statement text, so an adapter
    /// adds a command's parameters once. BeginTransaction/Commit/Rollback act on a transaction of its
    /// own; on a connection that runs in a caller's transaction they leave that transaction to its owner.
    /// </summary>

    public class ReadWriteConnection : Connection
    {
        private readonly IDbConnection connection;
        private readonly bool owned;
        private readonly IDbTransaction outerTransaction;
        private IDbTransaction ownTransaction;
        private readonly Dictionary<string, ReadWriteCommand> commands = new Dictionary<string, ReadWriteCommand>();

        internal ReadWriteConnection(IDbConnection connection, IDbTransaction transaction, bool owned)
        {
            this.connection = connection;
            this.outerTransaction = transaction;
            this.owned = owned;
        }

        internal IDbTransaction CurrentTransaction { get { return ownTransaction ?? outerTransaction; } }

        public ReadWriteCommand GetCommand(string sql, bool cursor)
        {
            ReadWriteCommand cmd;
            if (!commands.TryGetValue(sql, out cmd))
            {
                IDbCommand dbCommand = connection.CreateCommand();
                dbCommand.CommandText = sql;
                cmd = new ReadWriteCommand(this, dbCommand);
                commands.Add(sql, cmd);
            }
            cmd.ErrorMask = 0;
            return cmd;
        }

        public void BeginTransaction()
        {
            if (outerTransaction == null && ownTransaction == null)
                ownTransaction = connection.BeginTransaction();
        }

        public void Commit()
        {
            if (ownTransaction != null)
            {
                ownTransaction.Commit();
                ownTransaction = null;
            }
        }

        public void Rollback()
        {
            if (ownTransaction != null)
            {
                try { ownTransaction.Rollback(); }
                finally { ownTransaction = null; }
            }
        }

        public override void Close()
        {
            if (!owned) return;
            if (ownTransaction != null) Rollback();
            foreach (ReadWriteCommand c in commands.Values) c.IDbCommand.Dispose();
            commands.Clear();
            connection.Close();
        }
    }

    /// <summary>A statement with its parameters and the outcome flags of its last run.</summary>
    public class Command
    {
        private readonly IDbCommand command;

        internal Command(IDbCommand command)
        {
            this.command = command;
        }

        public IDbCommand IDbCommand { get { return command; } }

        public ErrorMask ErrorMask { get; set; }

        /// <summary>Whether the reader of the last FetchData stands on a row; the adapters set it after each Read.</summary>
        public bool HasMoreRows { get; set; }

        public void SetParameter(int index, object value)
        {
            ((IDataParameter)command.Parameters[index]).Value = value ?? DBNull.Value;
        }

        /// <summary>A date parameter: the time of day is dropped.</summary>
        public void SetParameterDateObject(int index, object value)
        {
            if (value is DateTime) value = ((DateTime)value).Date;
            SetParameter(index, value);
        }

        /// <summary>A date-time parameter, to whole seconds.</summary>
        public void SetParameterDateTimeObject(int index, object value)
        {
            if (value is DateTime) value = Utils.DateTimeUtil.ResetMilliseconds((DateTime)value);
            SetParameter(index, value);
        }
    }

    public class ReadWriteCommand : Command
    {
        private readonly ReadWriteConnection connection;

        internal ReadWriteCommand(ReadWriteConnection connection, IDbCommand command) : base(command)
        {
            this.connection = connection;
        }

        /// <summary>The last run hit a duplicate key (reported so when ErrorMask has DuplicateKey).</summary>
        public bool DupKey { get; private set; }

        /// <summary>The last run hit a foreign key violation (reported so when ErrorMask has ForeignKey).</summary>
        public bool ForeignKeyError { get; private set; }

        /// <summary>The last fetch could not get its lock in time (SQL Server 1222).</summary>
        public bool Locked { get; private set; }

        private void Prepare()
        {
            DupKey = false;
            ForeignKeyError = false;
            Locked = false;
            HasMoreRows = false;
            IDbCommand.Transaction = connection.CurrentTransaction;
        }

        /// <summary>
        /// Sets the flag for a reported error; false when the error is to be thrown. A lock timeout is
        /// reported on a fetch (the adapters read Locked after their UPDLOCK reads) or when ErrorMask has Lock.
        /// </summary>
        private bool Report(DbException ex, bool fetching)
        {
            SqlException sql = ex as SqlException;
            if (sql == null) return false;
            foreach (SqlError err in sql.Errors)
            {
                switch (err.Number)
                {
                    case 2627:
                    case 2601:
                        if ((ErrorMask & ErrorMask.DuplicateKey) == 0) return false;
                        DupKey = true;
                        return true;
                    case 547:
                        if ((ErrorMask & ErrorMask.ForeignKey) == 0) return false;
                        ForeignKeyError = true;
                        return true;
                    case 1222:
                        if (!fetching && (ErrorMask & ErrorMask.Lock) == 0) return false;
                        Locked = true;
                        return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Runs the statement and reads its results at once, standing on the first row (HasMoreRows).
        /// The rows are held apart from the connection, so further statements can run while they are read.
        /// </summary>
        public IDataReader FetchData()
        {
            Prepare();
            var tables = new List<DataTable>();
            try
            {
                using (IDataReader reader = IDbCommand.ExecuteReader())
                {
                    do
                    {
                        if (reader.FieldCount == 0) continue;
                        var table = new DataTable();
                        for (int i = 0; i < reader.FieldCount; i++)
                        {
                            string name = reader.GetName(i);
                            if (string.IsNullOrEmpty(name) || table.Columns.Contains(name)) name = "Column" + (i + 1);
                            table.Columns.Add(name, reader.GetFieldType(i));
                        }
                        var values = new object[reader.FieldCount];
                        while (reader.Read())
                        {
                            reader.GetValues(values);
                            table.Rows.Add(values);
                        }
                        tables.Add(table);
                    } while (reader.NextResult());
                }
            }
            catch (DbException ex)
            {
                if (!Report(ex, true)) throw;
            }
            if (tables.Count == 0) tables.Add(new DataTable());
            DataTableReader result = new DataTableReader(tables.ToArray());
            HasMoreRows = result.Read();
            return result;
        }

        /// <summary>Runs the statement and hands back its live reader, not yet on a row.</summary>
        public IDataReader ExecuteReader(CommandBehavior behavior)
        {
            Prepare();
            return IDbCommand.ExecuteReader(behavior);
        }

        /// <summary>Runs a statement that returns no rows; gives the number of rows it changed (0 after a reported error).</summary>
        public int ExecuteStmt()
        {
            Prepare();
            try
            {
                return IDbCommand.ExecuteNonQuery();
            }
            catch (DbException ex)
            {
                if (!Report(ex, false)) throw;
                return 0;
            }
        }
    }

    /// <summary>Builds the WHERE pieces of a caller's filter condition.</summary>
    public static class QueryHelper
    {
        /// <summary>The condition as the first part of a WHERE that goes on: "(cond) AND ", or "" for none.</summary>
        public static string AddFilterString(string filterCondition)
        {
            if (string.IsNullOrEmpty(filterCondition) || filterCondition.Trim().Length == 0) return "";
            return "(" + filterCondition + ") AND ";
        }

        /// <summary>The condition as a whole WHERE clause: " WHERE (cond)", or "" for none.</summary>
        public static string GetFilterString(string filterCondition)
        {
            if (string.IsNullOrEmpty(filterCondition) || filterCondition.Trim().Length == 0) return "";
            return " WHERE (" + filterCondition + ")";
        }
    }

    public static class Helpers
    {
        /// <summary>Whether the row has a change to save (added, modified or deleted).</summary>
        public static bool IsRowChanged(DataRow row)
        {
            return row.RowState == DataRowState.Added || row.RowState == DataRowState.Modified || row.RowState == DataRowState.Deleted;
        }
    }
}

/*
 * Represents one database reached through a Pipe. Connection settings live in an RSQL_DATABASE
 * struct passed by reference to the native open and create calls. m_pDb is a native handle
 * allocated in the constructors and freed in Dispose. After Open or Create succeeds, the server
 * index is kept in m_iIndex, and Select uses it to point the shared pipe at this database before
 * requests. Schema methods write a request on the pipe and parse the reply's byte layout into
 * table names. DisconnectTable and ReconnectTable drive a SqlCeCmd to drop and recreate keys and
 * indexes around a table. GetConnectionString renders the settings, emitting only values that
 * differ from PropDefaults.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Dallerex.Data;

namespace Dallerex.DesktopSqlCe
{
    public class SqlCeDatabase : DbDatabase, IDisposable
    {
        #region State variables

        protected Pipe m_pipe;
        protected bool m_bIsDisposed;
        protected SqlCeTableCollection m_arrTables;
        /// <summary>
        /// Backing delegates for Closed and TableCreated. They stay null until a handler is added,
        /// which OnClose and OnNewTable check before invoking.
        /// </summary>
        protected SqlCeDatabaseClosedEventHandler m_closedEvent;
        protected SqlCeTableCreatedEventHandler m_newTableEvent;
        /// <summary>
        /// Native database handle, allocated by both constructors and zeroed by Dispose after it is
        /// freed. IsOpen, Open, Create and Close all go through it.
        /// </summary>
        protected IntPtr m_pDb = IntPtr.Zero;
        /// <summary>
        /// Server index of the open database, or -1 when none has been opened. Select treats -1 as
        /// having nothing to select.
        /// </summary>
        protected int m_iIndex = -1;
        /// <summary>
        /// Passed by reference to the native open and create calls. Every settings property below
        /// reads or writes a field of it.
        /// </summary>
        protected RSQL_DATABASE m_dbProps = default(RSQL_DATABASE);

        #endregion

        #region Constructors

        //
        // constructors
        //
        public SqlCeDatabase(Pipe pipe)
        {
            // Defaults are set first, so a new object starts from exactly the values that
            // GetConnectionString leaves out.
            PropDefaults();            
            m_pipe = pipe;
            m_pDb = SqlCeApi.SqlCeDbNew();
            m_arrTables = new SqlCeTableCollection(m_dbTables);
        }

        // constructor
        public SqlCeDatabase(
            Pipe pipe,
            string strFileName
            )
        {
            PropDefaults();
            m_pipe = pipe;
            m_dbProps.strFileName = strFileName;
            m_pDb = SqlCeApi.SqlCeDbNew();
            m_arrTables = new SqlCeTableCollection(m_dbTables);
        }

        /// <summary>
        /// GetConnectionString compares against these same numbers (640, 128, 2000, 100, 10, 60, 0
        /// and ReadWrite). Changing a default here without changing it there makes the string
        /// include or drop that setting.
        /// </summary>
        private void PropDefaults()
        {
            m_dbProps.nEncryptMode = 0;
            m_dbProps.nAutoShrink = 60;
            m_dbProps.nBufferMax = 640;
            m_dbProps.nCommitMode = 0;
            m_dbProps.nDatabaseMax = 128;
            m_dbProps.nFlushInterval = 10;
            m_dbProps.nLocale = 0;
            m_dbProps.nLockEscalation = 100;
            m_dbProps.nLockTimeout = 2000;
            m_dbProps.nTempFileMax = 128;
            m_dbProps.nVersion = 0;
            m_dbProps.nInitMode = (int)SqlCeDatabaseInitMode.ReadWrite;
            m_dbProps.strFileName = "";
            m_dbProps.strPassword = "";
            m_dbProps.strTempPath = "";
        }


        #endregion

        #region Privates

        /// <summary>
        /// Closes first, because Close needs m_pDb both to check IsOpen and to close on the server,
        /// and only then frees the handle. The flag makes any later call return early.
        /// </summary>
        protected virtual void Dispose(bool bDisposing)
        {
            if(m_bIsDisposed)
                return;

            //
            // first, close the database
            //
            Close();

            //
            // free the SQLDB structure
            //
            SqlCeApi.SqlCeDbDelete(m_pDb);
            m_pDb = IntPtr.Zero;

            //
            // we're disposed
            //
            m_bIsDisposed = true;
        }

        #endregion
        #region destructor


        ~SqlCeDatabase()
        {
            Dispose(false);
        }

        #endregion

        #region Open and close methods
        /// <summary>
        /// Closing first means that even a failed Open leaves any earlier database closed. On
        /// success, the server index is read back from the native handle.
        /// </summary>
        public bool Open()
        {
            //
            // close any existing databases
            //
            Close();

            if(SqlCeApi.SqlCeDbOpenEx(m_pipe.PipePtr, m_pDb, ref m_dbProps) != 0)
            {
                //
                // on success, store the index
                //
                m_iIndex = SqlCeApi.SqlCeDbGetIndex(m_pDb);
                return true;
            }
            else
                return false;
        }
        /// <summary>
        /// Follows the same sequence as Open, but uses the native create call with the same
        /// settings struct.
        /// </summary>
        public bool Create(bool bOverwrite)
        {
            //
            // close any existing databases
            //
            Close();

            if(SqlCeApi.SqlCeDbCreateEx(m_pipe.PipePtr, m_pDb, ref m_dbProps) != 0)
            {
                //
                // on success, store the index
                //
                m_iIndex = SqlCeApi.SqlCeDbGetIndex(m_pDb);
                return true;
            }
            else
                return false;
        }
        public event SqlCeDatabaseClosedEventHandler Closed
        {
            add
            {
                m_closedEvent += value;
            }
            remove
            {
                m_closedEvent -= value;
            }
        }

        public event SqlCeTableCreatedEventHandler TableCreated
        {
            add
            {
                m_newTableEvent += value;
            }
            remove
            {
                m_newTableEvent -= value;
            }
        }


        public void OnNewTable(string strTableName)
        {
            if(m_newTableEvent != null)
            {
                SqlCeTable table = new SqlCeTable(this, strTableName);
                Tables.Add(table);

                m_newTableEvent(this, new SqlCeTableCreatedEventArgs(strTableName));
            }
        }
        protected void OnClose()
        {
            if(m_closedEvent != null)
            {
                EventArgs e = new EventArgs();
                m_closedEvent(this, e);
            }
        }
        /// <summary>
        /// Returns true only when a database was open and the native close succeeded. Only then are
        /// the index reset and Closed raised.
        /// </summary>
        public bool Close()
        {
            if(IsOpen)
            {
                //
                // select the server.  If this fails, ignore the error.  The server may
                // already be dead
                //
                Select();


                if(SqlCeApi.SqlCeDbClose(m_pipe.PipePtr, m_pDb) != 0)
                {
                    m_iIndex = -1;
                    OnClose();
                    return true;
                }
            }
            return false;
        }
        #endregion

        #region Database connection properties


        /// <summary>
        /// Asks the native handle on each read rather than checking m_iIndex.
        /// </summary>
        public bool IsOpen
        {
            get 
            {
                return SqlCeApi.SqlCeDbIsOpen(m_pDb) != 0;
            }
        }
        public string FileName
        {
            get{return m_dbProps.strFileName;}
            set{m_dbProps.strFileName = value;}
        }
        public string Password
        {
            get{return m_dbProps.strPassword;}
            set{m_dbProps.strPassword = value;}
        }
        /// <summary>
        /// Encrypted and EncryptionMode both write nEncryptMode, so setting either changes the
        /// encryption section of the connection string.
        /// </summary>
        public bool Encrypted
        {
            get{return m_dbProps.nEncryptMode != 0;}
            set{m_dbProps.nEncryptMode = value ? 1 : 0;}
        }
        public SqlCeEncryptionMode EncryptionMode
        {
            get{return (SqlCeEncryptionMode)m_dbProps.nEncryptMode;}
            set{m_dbProps.nEncryptMode = (int)value;}
        }
        public string TempPath
        {
            get{return m_dbProps.strTempPath;}
            set{m_dbProps.strTempPath = value;}
        }
        public SqlCeTransactionCommitMode CommitMode
        {
            get{return (SqlCeTransactionCommitMode)m_dbProps.nCommitMode;}
            set{m_dbProps.nCommitMode = (int)value;}
        }
        public int Locale
        {
            get{return m_dbProps.nLocale;}
            set{m_dbProps.nLocale = value;}
        }
        public int FlushInterval
        {
            get{return m_dbProps.nFlushInterval;}
            set{m_dbProps.nFlushInterval = value;}
        }
        public int LockTimeout
        {
            get{return m_dbProps.nLockTimeout;}
            set{m_dbProps.nLockTimeout = value;}
        }
        public int LockEscalation
        {
            get{return m_dbProps.nLockEscalation;}
            set{m_dbProps.nLockEscalation = value;}
        }
        public int AutoShrinkThreshold
        {
            get{return m_dbProps.nAutoShrink;}
            set{m_dbProps.nAutoShrink = value;}
        }
        public SqlCeDatabaseInitMode InitMode
        {
            get{return (SqlCeDatabaseInitMode)m_dbProps.nInitMode;}
            set{m_dbProps.nInitMode = (int)value;}
        }
        public int MaximumSize
        {
            get{return m_dbProps.nDatabaseMax;}
            set{m_dbProps.nDatabaseMax = value;}
        }
        public int MaximumBuffer
        {
            get{return m_dbProps.nBufferMax;}
            set{m_dbProps.nBufferMax = value;}
        }
        public int MaximumTemp
        {
            get{return m_dbProps.nTempFileMax;}
            set{m_dbProps.nTempFileMax = value;}
        }    
        # region wrapped properties
        public SqlCeTableCollection Tables
        {
            get{return m_arrTables;}
        }
        /// <summary>
        /// Selects this database first so that callers such as SqlCeCmd send with the right server
        /// active. The select result is ignored here, whereas GetPipePtr throws when selecting
        /// fails.
        /// </summary>
        public Pipe GetPipe()
        {
            Select();
            return m_pipe;
        }

        internal IntPtr GetPipePtr()
        {
            if(!Select())
                throw new InvalidOperationException("Failed to select the database.");
            return m_pipe.PipePtr;
        }
        public int MajorVersion
        {
            get
            {
                // Drops the low 8 bits of the native version value. For example, 0x0302 yields 3.
                return SqlCeApi.SqlCeDbGetVersion(m_pDb) >> 8;
            }
        }
        public SqlCeVersion Version
        {
            get
            {
                // A value of 0 means not yet read. The native value is then fetched once and
                // cached in the settings struct, which is also passed to Open and Create. A value
                // set through the setter is returned as is.
                if(m_dbProps.nVersion == 0)
                    m_dbProps.nVersion = SqlCeApi.SqlCeDbGetVersion(m_pDb);
                return (SqlCeVersion)m_dbProps.nVersion;
            }
            set
            {
                m_dbProps.nVersion = (int)value;            
            }
        }
        #endregion

        #endregion

        #region Methods

        public int ServerIndex
        {
            get{return m_iIndex;}
        }

        /// <summary>
        /// With no open database (index -1), it reports success without touching the pipe.
        /// </summary>
        public bool Select()
        {
            if(m_iIndex == -1)
                return true;
            else
                return m_pipe.SelectServer(m_iIndex);
        }

        public SqlCeTransaction BeginTransaction()
        {
            return new SqlCeTransaction(this);
        }

        /// <summary>
        /// Uses the same request and reply parsing as LoadSchema but only returns names, leaving
        /// Tables untouched. It returns null, not an empty array, when the server lists no tables.
        /// </summary>
        public string[] GetTableNames()
        {
            List<string> list = new List<string>();
            string[] strArray = null;
            Select();
            m_pipe.Write(CommandCode.SchemaGetTables);

            if(m_pipe.WaitFor(CommandCode.SchemaTableList))
            {                
                PipeMessage message = m_pipe.GetMessage();
                
                //
                // get the number of tables from the data.
                //
                int nNumTables = BitConverter.ToInt32(message.Data, 0);

                //
                // loop through the tables and collect their names.
                //
                char [] c = new char[1];
                c[0] = (char)0;
                for(int nCount = 0; nCount < nNumTables; nCount++)
                {
                    // Entry n starts at byte 8 + n*264, and its name takes the first 256 bytes,
                    // which is 128 UTF-16 chars padded with NULs that TrimEnd removes. For
                    // example, entry 2 starts at byte 536. The count read from offset 0 drives the
                    // loop, so the reply must hold that many entries.
                    string strTable = Encoding.Unicode.GetString(message.Data, 8 + (nCount * 264), 256);                                        
                    list.Add(strTable.TrimEnd(c));
                }
            }
            else
            {
                // protocol error
                throw new ApplicationException("Failed to receive the database schema.");
            }

            if(list.Count > 0)
            {
                strArray = new string[list.Count];
                list.CopyTo(strArray);
            }

            return strArray;
        }

        //
        // load the schema from the server
        //
        public override void LoadSchema()
        {        
            // Requires an open database. Tables is cleared before the request, so after a protocol
            // error the collection is left empty.
            if(!IsOpen)
                throw new SqlCeException("Database not open on LoadSchema.");

            m_arrTables.Clear();
                    
            // make sure our database is open.
            Select();

            //
            // Request the list of tables on the server.
            // 
            m_pipe.Write(CommandCode.SchemaGetTables);

            if(m_pipe.WaitFor(CommandCode.SchemaTableList))
            {                
                PipeMessage message = m_pipe.GetMessage();

                //
                // get the number of tables from the data.
                //
                int nNumTables = BitConverter.ToInt32(message.Data, 0);

                //
                // loop through the tables and create new SqlCeTable objects.
                //
                char [] c = new char[1];
                c[0] = (char)0;
                for(int nCount = 0; nCount < nNumTables; nCount++)
                {
                    // Uses the same entry layout as GetTableNames.
                    string strTable = Encoding.Unicode.GetString(message.Data, 8 + (nCount * 264), 256);                    
                    
                    SqlCeTable table = new SqlCeTable(this, strTable.TrimEnd(c));

                    m_arrTables.Add(table);
                }
            }
            else
            {
                // protocol error
                throw new ApplicationException("Failed to receive the database schema.");
            }                    
        }

        /// <summary>
        /// Order matters: foreign keys in other tables that point at this table are dropped first,
        /// then this table's own foreign keys, indexes, unique constraints and primary key. Only
        /// tables already in Tables are scanned, so LoadSchema should have run. Other tables with
        /// no columns loaded get their schema loaded here so that their ForeignKeys is filled. Any
        /// failing Execute throws and stops the sequence part way.
        /// </summary>
        public void DisconnectTable(SqlCeTable table)
        {
            SqlCeCmd cmd = new SqlCeCmd(this);

            //
            // drop constraints on other tables
            //
            foreach(SqlCeTable current in m_arrTables)
            {
                if(current != table)
                {
                    if(current.Columns.Count == 0)
                        current.LoadSchema();

                    foreach(SqlCeForeignKey key in current.ForeignKeys)
                    {
                        if(key.RefTable == table)
                        {
                            // Setting CommandText marks it as new, so the reused command sends
                            // this text instead of re-running the previous server command by its
                            // index.
                            cmd.CommandText = key.DropCommand;
                            cmd.Execute();
                        }
                    }
                }
            }

            //
            // Drop our own constraints, indexes, and primary keys.
            //
            foreach(SqlCeForeignKey key in table.ForeignKeys)
            {
                cmd.CommandText = key.DropCommand;
                cmd.Execute();
            }

            foreach(SqlCeIndex index in table.Indexes)
            {
                cmd.CommandText = index.DropCommand;
                cmd.Execute();
            }

            foreach(SqlCeIndex index in table.UniqueConstraints)
            {
                cmd.CommandText = index.DropCommand;
                cmd.Execute();
            }

            if(table.PrimaryKey != null)
            {
                cmd.CommandText = table.PrimaryKey.DropCommand;
                cmd.Execute();
            }

            cmd.Dispose();
        }

        /// <summary>
        /// Reverses DisconnectTable. The primary key, indexes and unique constraints are restored
        /// before any foreign key, because a foreign key needs the key it references to exist.
        /// Unlike DisconnectTable, it loads no missing schema for other tables and relies on what
        /// is already loaded.
        /// </summary>
        public void ReconnectTable(SqlCeTable table)
        {
            SqlCeCmd cmd = new SqlCeCmd(this);

            //
            // Put back primary key, indexes, and unique constraints
            //
            if(table.PrimaryKey != null)
            {
                cmd.CommandText = table.PrimaryKey.CreateCommand;
                cmd.Execute();
            }

            foreach(SqlCeIndex index in table.Indexes)
            {
                cmd.CommandText = index.CreateCommand;
                cmd.Execute();
            }

            foreach(SqlCeIndex index in table.UniqueConstraints)
            {
                cmd.CommandText = index.CreateCommand;
                cmd.Execute();
            }

            //
            // recreate constraints on other tables
            //
            foreach(SqlCeTable current in m_arrTables)
            {
                if(current != table)
                {
                    foreach(SqlCeForeignKey key in current.ForeignKeys)
                    {
                        if(key.RefTable == table)
                        {
                            cmd.CommandText = key.CreateCommand;
                            cmd.Execute();
                        }
                    }
                }
            }

            //
            // recreate our own foreign keys
            //
            foreach(SqlCeForeignKey key in table.ForeignKeys)
            {
                cmd.CommandText = key.CreateCommand;
                cmd.Execute();
            }

            cmd.Dispose();
        }

        public bool TrackChanges(int nGeneration)
        {
            return SqlCeApi.SqlCeDbTrack(m_pipe.PipePtr, m_pDb, nGeneration) != 0;
        }

        public bool TrackMarkedChanges(int nGeneration)
        {
            return SqlCeApi.SqlCeDbTrackMarked(m_pipe.PipePtr, m_pDb, nGeneration) != 0;
        }
        /// <summary>
        /// Selects this database before the call so the identity change goes to its server. The
        /// native bool result is returned unchanged.
        /// </summary>
        public bool AlterIdentity(string strTable, string strColumn, int nSeed, int nIncrement)
        {
            ALTERIDENTITY alter = new ALTERIDENTITY();

            // don't use a rowset
            alter.iIndex = -1;
            alter.nType = 0;
            alter.strTableName = strTable;
            alter.strColumnName = strColumn;
            alter.nSeed = nSeed;
            alter.nIncr = nIncrement;

            Select();
            return SqlCeApi.TableSetIdentity(m_pipe.PipePtr, ref alter);            
        }

        /// <summary>
        /// Builds "key = value;" pairs in a fixed order, leaving out empty strings and settings
        /// equal to their PropDefaults values, so a default database with no file name yields an
        /// empty string. For example, FileName "a.sdf" with LockTimeout 5000 gives "data source =
        /// a.sdf;default lock timeout = 5000;".
        /// </summary>
        public string GetConnectionString()
        {
            StringBuilder conn = new StringBuilder();

            if(FileName.Length > 0)
                conn.Append("data source = ").Append(FileName).Append(";");
                
            if(m_dbProps.strPassword.Length > 0)
                conn.Append("password = ").Append(m_dbProps.strPassword).Append(";");

            if(TempPath.Length > 0)
                conn.Append("temp path = ").Append(TempPath).Append(";");

			if (MaximumBuffer != 640)
				conn.Append("max buffer size = ").Append(MaximumBuffer).Append(";");

			if (InitMode != SqlCeDatabaseInitMode.ReadWrite)
			{
				conn.Append("mode = ");
				switch (InitMode)
				{
					case SqlCeDatabaseInitMode.Read:
						conn.Append("read only");
						break;

					case SqlCeDatabaseInitMode.ReadWrite:
						conn.Append("read write");
						break;

					case SqlCeDatabaseInitMode.ShareExclusive:
						conn.Append("exclusive");
						break;

					case SqlCeDatabaseInitMode.ShareDenyWrite:
						conn.Append("shared read");
						break;

					case SqlCeDatabaseInitMode.Write:						
						break;
				}
				conn.Append(";");
			}

			if (MaximumSize != 128)
				conn.Append("max database size = ").Append(MaximumSize).Append(";");

            if(MaximumTemp != 128)
                conn.Append("temp file max size = ").Append(MaximumTemp).Append(";");

			if (LockTimeout != 2000)
				conn.Append("default lock timeout = ").Append(LockTimeout).Append(";");

			if (LockEscalation != 100)
				conn.Append("default lock escalation = ").Append(LockEscalation).Append(";");

			if (FlushInterval != 10)
				conn.Append("flush interval = ").Append(FlushInterval).Append(";");

			if (AutoShrinkThreshold != 60)
				conn.Append("autoshrink threshold = ").Append(AutoShrinkThreshold).Append(";");

			if (Locale != 0)
				conn.Append("locale identifier = ").Append(Locale).Append(";");
			
			if(EncryptionMode != SqlCeEncryptionMode.None)
			{
				conn.Append("encryption mode = ");
				switch (EncryptionMode)
				{
					case SqlCeEncryptionMode.EngineDefault:
						conn.Append("engine default");
						break;

					case SqlCeEncryptionMode.PlatformDefault:
						conn.Append("platform default");
						break;

					case SqlCeEncryptionMode.PPC2003Compatible:
						conn.Append("ppc2003 compatibility");
						break;
				}
				conn.Append(";");
			}

            return conn.ToString();
        }

        /// <summary>
        /// Suppressing finalization after an explicit Dispose keeps the finalizer from running the
        /// close path again.
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        #endregion
    }
}

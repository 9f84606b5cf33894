// Stand-in for the handheld SQL CE device API (the native pipe library and its device server).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using Microsoft.Data.Sqlite;

namespace SqlCeDevice
{
    /// <summary>
    /// The entry points the desktop binding calls. The device is in this process: its files live
    /// under <see cref="Root"/> (SQLCEDEVICE_ROOT, else a folder in the temp directory), its
    /// databases are SQLite files. Every kind of open (local, serial, RAPI, socket) reaches it.
    /// </summary>
    public static partial class Device
    {
        public const int EngineVersion = 0x0305;

        static readonly object s_lock = new object();

        static Device()
        {
            SQLitePCL.Batteries_V2.Init();
        }

        public static string Root
        {
            get
            {
                string root = Environment.GetEnvironmentVariable("SQLCEDEVICE_ROOT");
                if (string.IsNullOrEmpty(root))
                    root = Path.Combine(Path.GetTempPath(), "SqlCeDevice");
                return root;
            }
        }

        public static string DeviceName
        {
            get
            {
                string name = Environment.GetEnvironmentVariable("SQLCEDEVICE_NAME");
                return string.IsNullOrEmpty(name) ? "SqlCeDevice" : name;
            }
        }

        static DevicePipe OpenPipe(IntPtr pPipe)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            return pipe != null && pipe.IsOpen ? pipe : null;
        }

        /// <summary>
        /// The open pipe for a call that may fail: the error queue then holds only this call's errors.
        /// </summary>
        static DevicePipe Call(IntPtr pPipe)
        {
            DevicePipe pipe = OpenPipe(pPipe);
            if (pipe != null)
                pipe.Errors.Clear();
            return pipe;
        }

        #region pipe

        public static IntPtr PipeNew() { return Handles.Add(new DevicePipe()); }

        public static void PipeDelete(IntPtr pPipe)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe != null)
                pipe.Close();
            Handles.Remove(pPipe);
        }

        public static void PipeSetTimeoutCallback(IntPtr pPipe, PipeTimeoutHandler handler)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe != null) pipe.TimeoutCallback = handler;
        }

        public static void PipeSetAbortCallback(IntPtr pPipe, PipeAbortHandler handler)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe != null) pipe.AbortCallback = handler;
        }

        public static void PipeEnableInstall(IntPtr pPipe, bool bEnable)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe != null) pipe.EnableInstall = bEnable;
        }

        public static void PipeSetDllPath(IntPtr pPipe, string strPath)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe != null) pipe.DllPath = strPath ?? "";
        }

        public static bool PipeSetMaxInputSize(IntPtr pPipe, int nSize)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe == null || nSize <= 0)
                return false;
            pipe.MaxInputSize = nSize;
            return true;
        }

        public static void PipeSetTimeout(IntPtr pPipe, int nTimeout)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe != null) pipe.Timeout = nTimeout;
        }

        /// <summary>
        /// Returns a PipeStatus. A licence handed over is checked here, and the stand-in holds no
        /// vendor key data, so it can confirm none: every licence it is given is refused as
        /// invalid. A pipe made without a licence passes IntPtr.Zero and is not checked.
        /// </summary>
        public static int PipeOpen(IntPtr pPipe, IntPtr pLicense, int nConnectionType)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe == null)
                return Codes.InvalidPointer;
            if (pipe.IsOpen)
                return Codes.AlreadyConnected;
            if (pLicense != IntPtr.Zero)
                return Codes.InvalidLicense;
            if (nConnectionType != Codes.Local)
                Directory.CreateDirectory(Root);
            pipe.ConnectionType = nConnectionType;
            return Codes.Success;
        }

        public static bool PipeClose(IntPtr pPipe)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe == null)
                return false;
            pipe.Close();
            return true;
        }

        public static bool PipeIsOpen(IntPtr pPipe) { return OpenPipe(pPipe) != null; }

        /// <summary>The device server runs while the pipe is open.</summary>
        public static bool PipeIsRunning(IntPtr pPipe) { return OpenPipe(pPipe) != null; }

        /// <summary>The in-process device never drops the link.</summary>
        public static bool PipeIsAborted(IntPtr pPipe) { return false; }

        public static int PipeCountErrors(IntPtr pPipe)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            return pipe == null ? 0 : pipe.Errors.Count;
        }

        public static int PipeCountCommands(IntPtr pPipe)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            return pipe == null ? 0 : pipe.Messages.Count;
        }

        public static bool PipeEcho(IntPtr pPipe) { return OpenPipe(pPipe) != null; }

        /// <summary>
        /// Sends a request (with an optional table name) that the device answers at once with a
        /// reply message, or with message 11 and an error.
        /// </summary>
        public static bool PipeWrite(IntPtr pPipe, int nCode, string strText)
        {
            DevicePipe pipe = Call(pPipe);
            if (pipe == null)
                return false;
            lock (s_lock)
            {
                if (nCode == Codes.GetDeviceName)
                {
                    byte[] name = Encoding.Unicode.GetBytes(DeviceName + "\0");
                    Wire w = new Wire();
                    w.Int32(name.Length);
                    w.Bytes(name);
                    pipe.PostMessage(nCode, w.ToArray());
                    return true;
                }
                DeviceServer server = pipe.Current;
                if (server == null)
                {
                    pipe.PostFailure(Codes.E_FAIL, 0, "No database is open on the device.");
                    return true;
                }
                try
                {
                    Schema(pipe, server, nCode, strText);
                }
                catch (Exception ex)
                {
                    pipe.Messages.Enqueue(new KeyValuePair<int, byte[]>(Codes.ErrorMessage, BitConverter.GetBytes(server.Fail(ex))));
                }
            }
            return true;
        }

        static void Schema(DevicePipe pipe, DeviceServer server, int nCode, string strTable)
        {
            Wire w = new Wire();
            switch (nCode)
            {
                case Codes.SchemaGetTables:
                    // count, 4 spare bytes, then per table 256 bytes of name and its column count + 4 spare
                    List<string> tables = server.Tables();
                    w.Int32(tables.Count);
                    w.Int32(0);
                    foreach (string table in tables)
                    {
                        w.Fixed(table, 256);
                        w.Int32(server.Columns(table).Count);
                        w.Int32(0);
                    }
                    pipe.PostMessage(Codes.SchemaTableList, w.ToArray());
                    break;

                case Codes.SchemaGetColumns:
                    List<DeviceColumn> cols = server.Columns(strTable);
                    if (cols.Count == 0)
                    {
                        pipe.PostFailure(Codes.DB_E_NOTABLE, 0, "The specified table does not exist. [ " + strTable + " ]");
                        break;
                    }
                    w.Int32(cols.Count);
                    foreach (DeviceColumn col in cols)
                        WriteColumn(w, col);
                    pipe.PostMessage(Codes.SchemaColumnList, w.ToArray());
                    break;

                case Codes.SchemaGetIndexes:
                    var indexes = server.Indexes(strTable);
                    w.Int32(indexes.Count);
                    foreach (var index in indexes)
                    {
                        w.Int32(index.Value.Key);
                        w.String(index.Key);
                        w.Int32(index.Value.Value.Count);
                        foreach (string col in index.Value.Value)
                            w.String(col);
                    }
                    pipe.PostMessage(Codes.SchemaIndexList, w.ToArray());
                    break;

                case Codes.SchemaGetForeignKeys:
                    // per key a record of five 258-byte fields (name, referenced table, its key,
                    // update rule, delete rule), then the column pairs
                    List<object[]> rows = server.ForeignKeys(strTable);
                    List<List<object[]>> keys = new List<List<object[]>>();
                    foreach (object[] row in rows)
                    {
                        if (keys.Count == 0 || !Equals(keys[keys.Count - 1][0][0], row[0]))
                            keys.Add(new List<object[]>());
                        keys[keys.Count - 1].Add(row);
                    }
                    w.Int32(keys.Count);
                    foreach (List<object[]> key in keys)
                    {
                        string refTable = (string)key[0][1];
                        // The names written here for the key and for the key it references are
                        // built from the table names, because SQLite foreign keys need no name.
                        // SQL CE itself reports the names the constraints were created with.
                        w.Fixed("FK_" + strTable + "_" + refTable + "_" + key[0][0], 258);
                        w.Fixed(refTable, 258);
                        w.Fixed("PK_" + refTable, 258);
                        w.Fixed(((string)key[0][4]).ToUpperInvariant(), 258);
                        w.Fixed(((string)key[0][5]).ToUpperInvariant(), 258);
                        w.Align();
                        w.Int32(key.Count);
                        foreach (object[] part in key)
                        {
                            w.String((string)part[2]);
                            w.String(part[3] as string ?? "");
                        }
                    }
                    pipe.PostMessage(Codes.SchemaForeignKeyList, w.ToArray());
                    break;

                default:
                    pipe.PostFailure(Codes.DB_E_NOTSUPPORTED, nCode, "The device does not know this command.");
                    break;
            }
        }

        /// <summary>flags, max length, precision, scale, size, type (Int16), 2 spare bytes, name.</summary>
        static void WriteColumn(Wire w, DeviceColumn col)
        {
            w.Int32(col.Flags);
            w.Int32((col.Flags & Codes.FlagLong) != 0 ? 0 : (col.Type == Codes.WSTR ? col.Size * 2 : col.Size));
            w.Int32(col.Precision);
            w.Int32(col.Scale);
            w.Int32(col.Size);
            w.Int16((short)col.Type);
            w.Int8(0);
            w.Int8(0);
            w.String(col.Name);
        }

        /// <summary>
        /// True when the next message has the code (0: any). The device has answered every request
        /// already, so when nothing is queued the wait times out at once through the callback.
        /// </summary>
        public static bool PipeWaitFor(IntPtr pPipe, int nCode)
        {
            DevicePipe pipe = OpenPipe(pPipe);
            if (pipe == null)
                return false;
            if (pipe.Messages.Count > 0)
                return nCode == 0 || pipe.Messages.Peek().Key == nCode;
            if (pipe.TimeoutCallback != null)
            {
                int nTimeout = pipe.Timeout;
                if (pipe.TimeoutCallback(ref nTimeout) != 0)
                    pipe.Timeout = nTimeout;
            }
            return false;
        }

        public static bool PipePeekCommand(IntPtr pPipe, out int nCode, out int nSize)
        {
            return Peek(pPipe, false, out nCode, out nSize);
        }

        public static bool PipePeekError(IntPtr pPipe, out int hr, out int nSize)
        {
            return Peek(pPipe, true, out hr, out nSize);
        }

        static bool Peek(IntPtr pPipe, bool bError, out int nCode, out int nSize)
        {
            nCode = 0;
            nSize = 0;
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe == null)
                return false;
            Queue<KeyValuePair<int, byte[]>> queue = bError ? pipe.Errors : pipe.Messages;
            if (queue.Count == 0)
                return false;
            nCode = queue.Peek().Key;
            nSize = queue.Peek().Value.Length;
            return true;
        }

        public static int PipeGetCommand(IntPtr pPipe, byte[] data, int nSize)
        {
            return Pop(pPipe, false, data, nSize);
        }

        public static int PipeGetError(IntPtr pPipe, byte[] data, int nSize)
        {
            return Pop(pPipe, true, data, nSize);
        }

        static int Pop(IntPtr pPipe, bool bError, byte[] data, int nSize)
        {
            DevicePipe pipe = Handles.Get<DevicePipe>(pPipe);
            if (pipe == null)
                return 0;
            Queue<KeyValuePair<int, byte[]>> queue = bError ? pipe.Errors : pipe.Messages;
            if (queue.Count == 0)
                return 0;
            byte[] msg = queue.Dequeue().Value;
            int n = Math.Min(nSize, msg.Length);
            Array.Copy(msg, data, n);
            return n;
        }

        /// <summary>1 when a database is open under that index, 0 when not, -1 when the pipe is closed.</summary>
        public static int PipeSelectServer(IntPtr pPipe, int iIndex)
        {
            DevicePipe pipe = OpenPipe(pPipe);
            if (pipe == null)
                return -1;
            if (!pipe.Servers.ContainsKey(iIndex))
                return 0;
            pipe.Selected = iIndex;
            return 1;
        }

        public static bool PipeCeFileExists(IntPtr pPipe, string strFile)
        {
            DevicePipe pipe = OpenPipe(pPipe);
            return pipe != null && File.Exists(pipe.MapPath(strFile));
        }

        public static bool PipeCopyFileToCe(IntPtr pPipe, string strPcFile, string strCeFile)
        {
            DevicePipe pipe = Call(pPipe);
            if (pipe == null)
                return false;
            try
            {
                string target = pipe.MapPath(strCeFile);
                Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(target)));
                File.Copy(strPcFile, target, true);
                return true;
            }
            catch (Exception ex)
            {
                pipe.PostError(Codes.E_FAIL, 0, ex.Message);
                return false;
            }
        }

        public static bool PipeCopyFile(IntPtr pPipe, string strSource, string strTarget, bool bFailIfExists)
        {
            DevicePipe pipe = Call(pPipe);
            if (pipe == null)
                return false;
            try
            {
                File.Copy(pipe.MapPath(strSource), pipe.MapPath(strTarget), !bFailIfExists);
                return true;
            }
            catch (Exception ex)
            {
                pipe.PostError(Codes.E_FAIL, 0, ex.Message);
                return false;
            }
        }

        public static bool PipeDeleteFile(IntPtr pPipe, string strFile)
        {
            DevicePipe pipe = OpenPipe(pPipe);
            if (pipe == null)
                return false;
            string path = pipe.MapPath(strFile);
            if (!File.Exists(path))
                return false;
            File.Delete(path);
            return true;
        }

        /// <summary>The stand-in device reports itself as Windows CE 5.0 (platform 3, CE).</summary>
        public static void PipeGetCeOsVersion(IntPtr pPipe, out int nMajor, out int nMinor, out int nBuild, out int nPlatform, out string strCsd)
        {
            nMajor = 5;
            nMinor = 0;
            nBuild = 0;
            nPlatform = 3;
            strCsd = "";
        }

        /// <summary>Both ends of the pipe are this assembly, so both report its version.</summary>
        public static bool PipeGetVersion(IntPtr pPipe, out int nMajor, out int nMinor, out int nBuild)
        {
            Version v = typeof(Device).Assembly.GetName().Version;
            nMajor = v.Major;
            nMinor = v.Minor;
            nBuild = v.Build;
            return pPipe == IntPtr.Zero || OpenPipe(pPipe) != null;
        }

        #endregion

        #region device monitor

        /// <summary>
        /// The in-process device is always there, so the monitor has no connect or disconnect to report.
        /// </summary>
        public static IntPtr DccManNew(IntPtr hWnd) { return Handles.Add(hWnd); }

        public static IntPtr DccManNewCallback(DccManHandler handler) { return Handles.Add(handler); }

        public static void DccManDelete(IntPtr pDccMan) { Handles.Remove(pDccMan); }

        #endregion

        #region databases

        public static IntPtr DbNew() { return Handles.Add(new DeviceDb()); }

        public static void DbDelete(IntPtr pDb) { Handles.Remove(pDb); }

        /// <summary>
        /// Opens (or creates) the database file and starts a server for it, which becomes the
        /// selected one. The password and encryption settings are not kept: SQLite here has none.
        /// </summary>
        public static bool DbOpen(IntPtr pPipe, IntPtr pDb, string strFileName, int nInitMode, int nVersion, bool bCreate)
        {
            DevicePipe pipe = Call(pPipe);
            DeviceDb db = Handles.Get<DeviceDb>(pDb);
            if (pipe == null || db == null)
                return false;
            lock (s_lock)
            {
                string path = pipe.MapPath(strFileName ?? "");
                if (strFileName == null || strFileName.Length == 0)
                {
                    pipe.PostError(Codes.E_FAIL, 0, "No database file name was given.");
                    return false;
                }
                if (bCreate && File.Exists(path))
                {
                    pipe.PostError(Codes.E_FAIL, 25114, "File already exists. Try using a different database name. [ File name = " + strFileName + " ]");
                    return false;
                }
                if (!bCreate && !File.Exists(path))
                {
                    pipe.PostError(Codes.E_FAIL, 25046, "The database file cannot be found. Check the path to the database. [ File name = " + strFileName + " ]");
                    return false;
                }
                if (bCreate)
                    Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(path)));

                SqliteConnectionStringBuilder csb = new SqliteConnectionStringBuilder();
                csb.DataSource = path;
                csb.Pooling = false;
                csb.Mode = bCreate ? SqliteOpenMode.ReadWriteCreate
                    : (nInitMode == 1 ? SqliteOpenMode.ReadOnly : SqliteOpenMode.ReadWrite);
                SqliteConnection conn = new SqliteConnection(csb.ToString());
                try
                {
                    conn.Open();
                    using (SqliteCommand sc = conn.CreateCommand())
                    {
                        sc.CommandText = "PRAGMA foreign_keys = ON";
                        sc.ExecuteNonQuery();
                    }
                }
                catch (Exception ex)
                {
                    conn.Dispose();
                    pipe.PostError(Codes.E_FAIL, 0, ex.Message);
                    return false;
                }

                DeviceServer server = new DeviceServer();
                server.Index = pipe.NewServerIndex();
                server.Version = nVersion != 0 ? nVersion : EngineVersion;
                server.Pipe = pipe;
                server.Owner = db;
                server.Connection = conn;
                pipe.Servers[server.Index] = server;
                pipe.Selected = server.Index;
                db.Server = server;
                return true;
            }
        }

        public static bool DbClose(IntPtr pPipe, IntPtr pDb)
        {
            DeviceDb db = Handles.Get<DeviceDb>(pDb);
            if (db == null || db.Server == null)
                return false;
            DeviceServer server = db.Server;
            server.Close();
            server.Pipe.Servers.Remove(server.Index);
            if (server.Pipe.Selected == server.Index)
                server.Pipe.Selected = -1;
            return true;
        }

        public static bool DbIsOpen(IntPtr pDb)
        {
            DeviceDb db = Handles.Get<DeviceDb>(pDb);
            return db != null && db.Server != null;
        }

        public static int DbGetIndex(IntPtr pDb)
        {
            DeviceDb db = Handles.Get<DeviceDb>(pDb);
            return db == null || db.Server == null ? -1 : db.Server.Index;
        }

        public static int DbGetVersion(IntPtr pDb)
        {
            DeviceDb db = Handles.Get<DeviceDb>(pDb);
            return db == null || db.Server == null ? 0 : db.Server.Version;
        }

        /// <summary>SQLite keeps no change generations, so tracking is refused with an error.</summary>
        public static bool DbTrack(IntPtr pPipe, IntPtr pDb, int nGeneration, bool bMarked)
        {
            DevicePipe pipe = Call(pPipe);
            if (pipe != null)
                pipe.PostError(Codes.DB_E_NOTSUPPORTED, 0, "The device database keeps no change tracking.");
            return false;
        }

        #endregion
    }
}

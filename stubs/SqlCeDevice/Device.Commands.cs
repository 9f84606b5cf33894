// Stand-in for the handheld SQL CE device API: commands, parameters and rowsets on the device server.
using System;
using System.Collections.Generic;

namespace SqlCeDevice
{
    public static partial class Device
    {
        /// <summary>A command built on the desktop (SqlCmdNew) before it is sent.</summary>
        class PendingCommand
        {
            public bool Immediate;
            public bool Rowset;
            public int Index;
            public string Text;
            public List<DeviceParam> Params = new List<DeviceParam>();
        }

        class ParamList
        {
            public int Command;
            public List<DeviceParam> Params = new List<DeviceParam>();
        }

        static DeviceServer Server(IntPtr pPipe)
        {
            DevicePipe pipe = Call(pPipe);
            return pipe == null ? null : pipe.Current;
        }

        static DeviceRowset NoServer(DevicePipe pipe)
        {
            DeviceRowset rs = new DeviceRowset();
            rs.Result = Codes.E_FAIL;
            pipe.PostError(rs.Result, 0, "No database is open on the device.");
            return rs;
        }

        #region commands sent whole (SqlCmd*)

        /// <summary>strText null: a command without text, which reruns the one kept under iIndex.</summary>
        public static IntPtr CmdNew(bool bImmediate, bool bRowset, bool bPrepare, int iIndex, string strText)
        {
            PendingCommand cmd = new PendingCommand();
            cmd.Immediate = bImmediate;
            cmd.Rowset = bRowset;
            cmd.Index = iIndex;
            cmd.Text = strText;
            return Handles.Add(cmd);
        }

        public static void CmdAddParam(IntPtr pCmd, byte[] data, int nLength, int nStatus, int nSize)
        {
            PendingCommand cmd = Handles.Get<PendingCommand>(pCmd);
            if (cmd != null)
                cmd.Params.Add(NewParam(data, nLength, nStatus, nSize));
        }

        static DeviceParam NewParam(byte[] data, int nLength, int nStatus, int nSize)
        {
            DeviceParam p = new DeviceParam();
            p.Data = (byte[])data.Clone();
            p.Length = nLength;
            p.Status = nStatus;
            p.Size = nSize;
            return p;
        }

        /// <summary>
        /// Runs the command on the selected server and returns its rowset; a kept (not immediate)
        /// command gets an index that later commands name to run it again. nError: 110 when the
        /// pipe is not open.
        /// </summary>
        public static IntPtr CmdExecute(IntPtr pPipe, IntPtr pCmd, ref int nError)
        {
            DevicePipe pipe = Call(pPipe);
            PendingCommand cmd = Handles.Get<PendingCommand>(pCmd);
            if (pipe == null)
            {
                nError = 110;
                return IntPtr.Zero;
            }
            if (cmd == null)
            {
                nError = 900;
                return IntPtr.Zero;
            }
            lock (s_lock)
            {
                DeviceServer server = pipe.Current;
                if (server == null)
                    return Handles.Add(NoServer(pipe));

                DeviceCommand dc;
                if (cmd.Index != -1 && server.Commands.TryGetValue(cmd.Index, out dc))
                {
                    if (cmd.Text != null)
                        dc.Text = cmd.Text;
                }
                else
                {
                    dc = new DeviceCommand();
                    dc.Text = cmd.Text ?? "";
                    if (!cmd.Immediate)
                    {
                        dc.Index = pipe.NewCommandIndex();
                        server.Commands[dc.Index] = dc;
                    }
                }
                dc.Params = cmd.Params;
                return Handles.Add(server.Execute(dc, cmd.Rowset));
            }
        }

        public static void CmdDelete(IntPtr pCmd) { Handles.Remove(pCmd); }

        public static void CmdDestroy(IntPtr pPipe, int iIndex)
        {
            DeviceServer server = Server(pPipe);
            if (server != null)
                server.Commands.Remove(iIndex);
        }

        #endregion

        #region commands kept on the device (SqlCeCmd*): 0 success, -1 device error, -100 pipe not open

        static DeviceCommand Command(IntPtr pPipe, int iCommand, out int nErr)
        {
            DevicePipe pipe = Call(pPipe);
            nErr = 0;
            if (pipe == null)
            {
                nErr = -100;
                return null;
            }
            DeviceServer server = pipe.Current;
            DeviceCommand cmd;
            if (server == null || !server.Commands.TryGetValue(iCommand, out cmd))
            {
                pipe.PostFailure(Codes.E_FAIL, 0, "The command does not exist on the device.");
                nErr = -1;
                return null;
            }
            return cmd;
        }

        public static int CeCmdCreate(IntPtr pPipe)
        {
            DevicePipe pipe = Call(pPipe);
            if (pipe == null)
                return -100;
            DeviceServer server = pipe.Current;
            if (server == null)
            {
                pipe.PostError(Codes.E_FAIL, 0, "No database is open on the device.");
                return -1;
            }
            DeviceCommand cmd = new DeviceCommand();
            cmd.Index = pipe.NewCommandIndex();
            server.Commands[cmd.Index] = cmd;
            return cmd.Index;
        }

        public static int CeCmdSetText(IntPtr pPipe, int iCommand, string strText)
        {
            int nErr;
            DeviceCommand cmd = Command(pPipe, iCommand, out nErr);
            if (cmd != null)
                cmd.Text = strText ?? "";
            return nErr;
        }

        public static int CeCmdPrepare(IntPtr pPipe, int iCommand)
        {
            int nErr;
            DeviceCommand cmd = Command(pPipe, iCommand, out nErr);
            if (cmd == null)
                return nErr;
            lock (s_lock)
                return Server(pPipe).Prepare(cmd) ? 0 : -1;
        }

        /// <summary>Returns the HRESULT of the run (negative on failure) and the rows it changed.</summary>
        public static int CeCmdExec(IntPtr pPipe, int iCommand, ref int nRows)
        {
            int nErr;
            DeviceCommand cmd = Command(pPipe, iCommand, out nErr);
            if (cmd == null)
                return nErr == -100 ? nErr : Codes.E_FAIL;
            lock (s_lock)
            {
                DeviceRowset rs = Server(pPipe).Execute(cmd, false);
                nRows = rs.RowCount;
                return rs.Result;
            }
        }

        public static IntPtr CeCmdExecRowset(IntPtr pPipe, int iCommand, int nOptions)
        {
            int nErr;
            DeviceCommand cmd = Command(pPipe, iCommand, out nErr);
            if (nErr == -100)
                return IntPtr.Zero;
            if (cmd == null)
            {
                DeviceRowset failed = new DeviceRowset();
                failed.Result = Codes.E_FAIL;
                return Handles.Add(failed);
            }
            lock (s_lock)
                return Handles.Add(Server(pPipe).Execute(cmd, true));
        }

        /// <summary>
        /// Replies with the command's parameter markers. SQLite does not type them, so each is
        /// described as a nullable nvarchar(4000).
        /// </summary>
        public static int CeCmdGetParamInfo(IntPtr pPipe, int iCommand)
        {
            int nErr;
            DeviceCommand cmd = Command(pPipe, iCommand, out nErr);
            if (cmd == null)
                return nErr == -100 ? nErr : 0;
            List<string> names;
            DeviceServer.Placeholders(cmd.Text, out names);
            Wire w = new Wire();
            w.Int32(names.Count);
            foreach (string name in names)
            {
                DeviceColumn col = DeviceTypes.FromDeclared(name.TrimStart('?', '@', ':', '$'), "nvarchar(4000)", true);
                WriteColumn(w, col);
            }
            OpenPipe(pPipe).PostMessage(Codes.GetCommandParameterInfo, w.ToArray());
            return 0;
        }

        public static void CeCmdClose(IntPtr pPipe, int iCommand)
        {
            DeviceServer server = Server(pPipe);
            DeviceCommand cmd;
            if (server != null && server.Commands.TryGetValue(iCommand, out cmd))
                cmd.Params = new List<DeviceParam>();
        }

        public static void CeCmdRelease(IntPtr pPipe, int iCommand)
        {
            DeviceServer server = Server(pPipe);
            if (server != null)
                server.Commands.Remove(iCommand);
        }

        public static IntPtr ParamListNew(int iCommand)
        {
            ParamList list = new ParamList();
            list.Command = iCommand;
            return Handles.Add(list);
        }

        public static void ParamListAdd(IntPtr pList, byte[] data, int nLength, int nStatus, int nSize)
        {
            ParamList list = Handles.Get<ParamList>(pList);
            if (list != null)
                list.Params.Add(NewParam(data, nLength, nStatus, nSize));
        }

        public static int ParamListSet(IntPtr pPipe, IntPtr pList)
        {
            ParamList list = Handles.Get<ParamList>(pList);
            if (list == null)
                return -1;
            int nErr;
            DeviceCommand cmd = Command(pPipe, list.Command, out nErr);
            if (cmd != null)
                cmd.Params = list.Params;
            return nErr;
        }

        public static void ParamListDelete(IntPtr pList) { Handles.Remove(pList); }

        #endregion

        #region rowsets

        public static int RowsetGetResult(IntPtr pRowset)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            return rs == null ? Codes.E_FAIL : rs.Result;
        }

        public static int RowsetGetIndex(IntPtr pRowset)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            return rs == null ? -1 : rs.Index;
        }

        public static int RowsetGetRowCount(IntPtr pRowset)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            return rs == null ? 0 : rs.RowCount;
        }

        public static int RowsetGetColumnCount(IntPtr pRowset)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            return rs == null ? 0 : rs.Columns.Count;
        }

        public static void RowsetGetColumn(IntPtr pRowset, int iColumn, out string strName, out int nType, out int nFlags, out int nSize)
        {
            DeviceColumn col = Handles.Get<DeviceRowset>(pRowset).Columns[iColumn];
            strName = col.Name;
            nType = col.Type;
            nFlags = col.Flags;
            nSize = col.Size;
        }

        /// <summary>Moves to the next row of a query's results; false after the last.</summary>
        public static bool RowsetNext(IntPtr pRowset)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            if (rs == null || rs.Current + 1 >= rs.Rows.Count)
                return false;
            rs.Current++;
            return true;
        }

        public static object RowsetGetValue(IntPtr pRowset, int iColumn)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            return rs.Rows[rs.Current][iColumn];
        }

        public static void RowsetDelete(IntPtr pRowset) { Handles.Remove(pRowset); }

        /// <summary>Opens a table for inserting rows; the rowset's result says whether it exists.</summary>
        public static IntPtr TableOpen(IntPtr pPipe, string strTable)
        {
            DevicePipe pipe = Call(pPipe);
            if (pipe == null)
                return IntPtr.Zero;
            lock (s_lock)
            {
                DeviceServer server = pipe.Current;
                return Handles.Add(server == null ? NoServer(pipe) : server.OpenTable(strTable));
            }
        }

        public static void RowsetPrepareRow(IntPtr pRowset)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            if (rs != null && rs.Staged != null)
                rs.Staged = new object[rs.Columns.Count];
        }

        /// <summary>Stages one column of the new row from its OLE DB bytes.</summary>
        public static void RowsetSetData(IntPtr pRowset, int iColumn, byte[] data, int nLength, int nStatus)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            rs.Staged[iColumn] = nStatus == Codes.StatusIsNull
                ? (object)DBNull.Value : DeviceTypes.Decode(data, nLength, rs.Columns[iColumn].Type);
        }

        public static bool RowsetInsert(IntPtr pPipe, IntPtr pRowset)
        {
            DeviceRowset rs = Handles.Get<DeviceRowset>(pRowset);
            if (Call(pPipe) == null || rs == null || rs.Server == null || rs.Table == null || rs.Result < 0)
                return false;
            lock (s_lock)
                return rs.Server.Insert(rs);
        }

        public static bool TableSetIdentity(IntPtr pPipe, string strTable, string strColumn, int nSeed, int nIncr)
        {
            DeviceServer server = Server(pPipe);
            if (server == null)
                return false;
            lock (s_lock)
                return server.SetIdentity(strTable, strColumn, nSeed, nIncr);
        }

        #endregion
    }
}

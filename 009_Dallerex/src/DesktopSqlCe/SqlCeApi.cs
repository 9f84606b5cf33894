/*
 * Wraps the Device class of SqlCeDevice in a flat, handle-and-integer call style, so callers pass
 * IntPtr handles for pipes, databases, commands, parameter lists and rowsets. Most boolean results
 * are turned into 1 or 0, and incoming int flags become bools by testing them against zero. Struct
 * arguments are unpacked field by field into Device's parameters, and managed callback delegates
 * are rewrapped in Device's handler types. A pipe handle from PipeNew is passed to most of the
 * later calls, and the class keeps no state of its own.
 */
using System;
using System.Runtime.InteropServices;
using Dallerex.Data;
using SqlCeDevice;

namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// The current timeout is passed by reference; PipeSetTimeoutCB rewraps this delegate as a
	/// PipeTimeoutHandler.
	/// </summary>
	public delegate int PipeTimeoutCallback(ref int dwTimeout);
	/// <summary>
	/// PipeSetAbortCB rewraps this delegate as a PipeAbortHandler.
	/// </summary>
	public delegate void PipeAbortCallback(int hr);
	/// <summary>
	/// DccManNewCB rewraps this delegate as a DccManHandler; according to DeviceMonitorMsg's
	/// summary, wParam carries those notice values.
	/// </summary>
	public delegate void DccManCallback(int wParam, uint lParam);

	/// <summary>
	/// Database settings, with the strings marshalled as UTF-16; SqlCeDbOpenEx and SqlCeDbCreateEx
	/// take strFileName, nInitMode and nVersion from it.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
	public struct RSQL_DATABASE
	{
		public int nEncryptMode;
		public int nAutoShrink;
		public int nBufferMax;
		public int nCommitMode;
		public int nDatabaseMax;
		public int nFlushInterval;
		public int nLocale;
		public int nLockEscalation;
		public int nLockTimeout;
		public int nTempFileMax;
		public int nVersion;
		public int nInitMode;
		public string strFileName;
		public string strPassword;
		public string strTempPath;
	}

	/// <summary>
	/// Internal: Visual Basic callers importing System.Data.SqlClient would find it as ambiguous with SqlCommand.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	internal struct SQLCOMMAND
	{
		/// <summary>
		/// SqlCmdNew and SqlCmdNewText pass the first four fields to Device.CmdNew in this order;
		/// bHasText is set only by SqlCmdNewText.
		/// </summary>
		public bool bImmediate;
		public bool bRowset;
		public bool bPrepare;
		public int iIndex;
		public bool bHasText;
	}

	/// <summary>
	/// Filled by RowsetGetInfo from two separate Device queries: the rowset's index and its column
	/// count.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct RowsetInfo
	{
		public int iIndex;
		public int nColumns;
	}

	/// <summary>
	/// Filled through out parameters by PipeGetClientVersion and PipeGetServerVersion.
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct PIPEVERSION
	{
		public int nMajor;
		public int nMinor;
		public int nBuild;
	}

	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
	public struct CEOSVERSIONINFO
	{
		/// <summary>
		/// PipeGetCeOsVersion sets this to Marshal.SizeOf of the struct before Device fills in the
		/// rest.
		/// </summary>
		public int dwOSVersionInfoSize;
		public int dwMajorVersion;
		public int dwMinorVersion;
		public int dwBuildNumber;
		public int dwPlatformId;
		/// <summary>
		/// With CharSet Unicode the 128 characters are stored inline, so the struct measures 5 × 4
		/// + 128 × 2 = 276 bytes.
		/// </summary>
		[MarshalAs(UnmanagedType.ByValTStr, SizeConst = 128)]
		public string szCSDVersion;
	}

	/// <summary>
	/// TableSetIdentity hands Device the table name, the column name, nSeed and nIncr from this
	/// struct.
	/// </summary>
	[StructLayout(LayoutKind.Sequential, CharSet = CharSet.Unicode)]
	public struct ALTERIDENTITY
	{
		public int iIndex;
		public int nType;
		public string strTableName;
		public string strColumnName;
		public int nSeed;
		public int nIncr;
	}

	/// <summary>
	/// The binding to the device API. Every entry point takes and returns what the native library
	/// does (handles as IntPtr, flags as int) and calls the device API assembly (SqlCeDevice)
	/// in place of the native DLL.
	/// </summary>
	public class SqlCeApi
	{
		/// <summary>
		/// Private, so no instance can be made; every member is static.
		/// </summary>
		private SqlCeApi()
		{
		}

		#region Pipe

		/// <summary>
		/// Returns the handle that the Pipe* calls below take as pPipe; PipeDelete takes it back.
		/// </summary>
		public static IntPtr PipeNew() { return Device.PipeNew(); }
		public static void PipeDelete(IntPtr pPipe) { Device.PipeDelete(pPipe); }

		/// <summary>
		/// A null callback is passed on as null; otherwise a new PipeTimeoutHandler is built over
		/// the delegate's Invoke.
		/// </summary>
		public static void PipeSetTimeoutCB(IntPtr pPipe, PipeTimeoutCallback callback)
		{
			Device.PipeSetTimeoutCallback(pPipe, callback == null ? null : new PipeTimeoutHandler(callback.Invoke));
		}

		/// <summary>
		/// Treats null the same way as PipeSetTimeoutCB, but wraps the delegate in a
		/// PipeAbortHandler.
		/// </summary>
		public static void PipeSetAbortCB(IntPtr pPipe, PipeAbortCallback callback)
		{
			Device.PipeSetAbortCallback(pPipe, callback == null ? null : new PipeAbortHandler(callback.Invoke));
		}

		/// <summary>
		/// Any nonzero bEnable counts as true, so 2 enables just as 1 does.
		/// </summary>
		public static void PipeEnableInstall(IntPtr pPipe, int bEnable) { Device.PipeEnableInstall(pPipe, bEnable != 0); }
		public static void PipeSetDllPath(IntPtr pPipe, string strPath) { Device.PipeSetDllPath(pPipe, strPath); }
		/// <summary>
		/// Returns 1 when Device accepts the size and 0 when it does not.
		/// </summary>
		public static int PipeSetMaxInputSize(IntPtr pPipe, int nSize) { return Device.PipeSetMaxInputSize(pPipe, nSize) ? 1 : 0; }
		public static void PipeSetTimeout(IntPtr pPipe, int nTimeout) { Device.PipeSetTimeout(pPipe, nTimeout); }

		/// <summary>
		/// Each PipeOpen* form calls Device.PipeOpen with the licence pointer and a
		/// PipeConnectionType number (Local 1, Serial 2, RAPI 3, Socket 4) and hands back Device's
		/// int result unchanged.
		/// </summary>
		public static int PipeOpenLocal(IntPtr pPipe, IntPtr pLicense)
		{
			return Device.PipeOpen(pPipe, pLicense, (int)PipeConnectionType.Local);
		}

		public static int PipeOpenSerial(IntPtr pPipe, IntPtr pLicense, string strPort, int nBaudRate)
		{
			return Device.PipeOpen(pPipe, pLicense, (int)PipeConnectionType.Serial);
		}

		public static int PipeOpenRAPI(IntPtr pPipe, IntPtr pLicense)
		{
			return Device.PipeOpen(pPipe, pLicense, (int)PipeConnectionType.RAPI);
		}

		/// <summary>
		/// Both socket forms use connection type 4.
		/// </summary>
		public static int PipeOpenSocketByAddr(IntPtr pPipe, IntPtr pLicense, string strAddress, int nPort)
		{
			return Device.PipeOpen(pPipe, pLicense, (int)PipeConnectionType.Socket);
		}

		public static int PipeOpenSocketByName(IntPtr pPipe, IntPtr pLicense, string strServerName, int nPort)
		{
			return Device.PipeOpen(pPipe, pLicense, (int)PipeConnectionType.Socket);
		}

		/// <summary>
		/// PipeClose returns Device's bool as it is, unlike the nearby queries that turn their
		/// bools into 1 or 0.
		/// </summary>
		public static bool PipeClose(IntPtr pPipe) { return Device.PipeClose(pPipe); }
		public static int PipeIsOpen(IntPtr pPipe) { return Device.PipeIsOpen(pPipe) ? 1 : 0; }
		public static int PipeIsRunning(IntPtr pPipe) { return Device.PipeIsRunning(pPipe) ? 1 : 0; }
		public static int PipeIsAborted(IntPtr pPipe) { return Device.PipeIsAborted(pPipe) ? 1 : 0; }
		public static int PipeCountErrors(IntPtr pPipe) { return Device.PipeCountErrors(pPipe); }
		public static int PipeCountCommands(IntPtr pPipe) { return Device.PipeCountCommands(pPipe); }
		public static int PipeEcho(IntPtr pPipe) { return Device.PipeEcho(pPipe) ? 1 : 0; }
		/// <summary>
		/// Sends a bare code: the text argument is null, where PipeWriteText passes its string.
		/// </summary>
		public static bool PipeWrite(IntPtr pPipe, int nCode) { return Device.PipeWrite(pPipe, nCode, null); }

		/// <summary>Writes a command that names a table.</summary>
		public static bool PipeWriteText(IntPtr pPipe, int nCode, string strText) { return Device.PipeWrite(pPipe, nCode, strText); }

		/// <summary>
		/// Returns 1 when Device.PipeWaitFor returns true for nCode, and 0 otherwise.
		/// </summary>
		public static int PipeWaitFor(IntPtr pPipe, int nCode) { return Device.PipeWaitFor(pPipe, nCode) ? 1 : 0; }

		/// <summary>
		/// The ref parameters are passed on as out, so Device overwrites whatever the caller put in
		/// nCode and nSize; the returned nSize can size the array given to PipeGetCommand.
		/// </summary>
		public static bool PipePeekCommand(IntPtr pPipe, ref int nCode, ref int nSize)
		{
			return Device.PipePeekCommand(pPipe, out nCode, out nSize);
		}

		public static int PipeGetCommand(IntPtr pPipe, byte[] data, int nSize) { return Device.PipeGetCommand(pPipe, data, nSize); }

		/// <summary>
		/// Works like PipePeekCommand but on the error queue: hr and nSize are overwritten, and
		/// nSize can size the array given to PipeGetError.
		/// </summary>
		public static bool PipePeekError(IntPtr pPipe, ref int hr, ref int nSize)
		{
			return Device.PipePeekError(pPipe, out hr, out nSize);
		}

		public static int PipeGetError(IntPtr pPipe, byte[] data, int nSize) { return Device.PipeGetError(pPipe, data, nSize); }
		public static int PipeSelectServer(IntPtr pPipe, int iIndex) { return Device.PipeSelectServer(pPipe, iIndex); }
		public static int PipeCeFileExists(IntPtr pPipe, string strFile) { return Device.PipeCeFileExists(pPipe, strFile) ? 1 : 0; }

		public static int PipeCopyFileToCe(IntPtr pPipe, string strPcFile, string strCeFile)
		{
			return Device.PipeCopyFileToCe(pPipe, strPcFile, strCeFile) ? 1 : 0;
		}

		/// <summary>
		/// A nonzero bFailIfExists becomes true; the bool result comes back as 1 or 0.
		/// </summary>
		public static int PipeCopyFile(IntPtr pPipe, string strSource, string strTarget, int bFailIfExists)
		{
			return Device.PipeCopyFile(pPipe, strSource, strTarget, bFailIfExists != 0) ? 1 : 0;
		}

		public static int PipeDeleteFile(IntPtr pPipe, string strFile) { return Device.PipeDeleteFile(pPipe, strFile) ? 1 : 0; }

		/// <summary>
		/// Builds a fresh struct, so nothing the caller held survives; the size field is set first,
		/// then Device writes the four numbers and szCSDVersion straight into the struct's fields.
		/// </summary>
		public static void PipeGetCeOsVersion(IntPtr pPipe, out CEOSVERSIONINFO info)
		{
			info = new CEOSVERSIONINFO();
			info.dwOSVersionInfoSize = Marshal.SizeOf(typeof(CEOSVERSIONINFO));
			Device.PipeGetCeOsVersion(pPipe, out info.dwMajorVersion, out info.dwMinorVersion,
				out info.dwBuildNumber, out info.dwPlatformId, out info.szCSDVersion);
		}

		/// <summary>
		/// Asks for the version with IntPtr.Zero in place of a pipe, while PipeGetServerVersion
		/// passes a real pipe to the same Device call.
		/// </summary>
		public static int PipeGetClientVersion(out PIPEVERSION version)
		{
			return Device.PipeGetVersion(IntPtr.Zero, out version.nMajor, out version.nMinor, out version.nBuild) ? 1 : 0;
		}

		public static int PipeGetServerVersion(IntPtr pPipe, out PIPEVERSION version)
		{
			return Device.PipeGetVersion(pPipe, out version.nMajor, out version.nMinor, out version.nBuild) ? 1 : 0;
		}

		#endregion

		#region DccMan

		/// <summary>
		/// One form takes a window handle and the other a callback; both return a handle for
		/// DccManDelete.
		/// </summary>
		public static IntPtr DccManNew(IntPtr hWnd) { return Device.DccManNew(hWnd); }

		public static IntPtr DccManNewCB(DccManCallback callback)
		{
			return Device.DccManNewCallback(new DccManHandler(callback.Invoke));
		}

		public static void DccManDelete(IntPtr pDccMan) { Device.DccManDelete(pDccMan); }

		#endregion

		#region Database

		public static IntPtr SqlCeDbNew() { return Device.DbNew(); }
		public static void SqlCeDbDelete(IntPtr pDb) { Device.DbDelete(pDb); }

		/// <summary>
		/// Opening and creating differ only in the last flag given to Device.DbOpen: false here,
		/// true in SqlCeDbCreateEx.
		/// </summary>
		public static int SqlCeDbOpenEx(IntPtr pPipe, IntPtr pDb, ref RSQL_DATABASE props)
		{
			return Device.DbOpen(pPipe, pDb, props.strFileName, props.nInitMode, props.nVersion, false) ? 1 : 0;
		}

		public static int SqlCeDbCreateEx(IntPtr pPipe, IntPtr pDb, ref RSQL_DATABASE props)
		{
			return Device.DbOpen(pPipe, pDb, props.strFileName, props.nInitMode, props.nVersion, true) ? 1 : 0;
		}

		public static int SqlCeDbClose(IntPtr pPipe, IntPtr pDb) { return Device.DbClose(pPipe, pDb) ? 1 : 0; }
		public static int SqlCeDbIsOpen(IntPtr pDb) { return Device.DbIsOpen(pDb) ? 1 : 0; }
		public static int SqlCeDbGetIndex(IntPtr pDb) { return Device.DbGetIndex(pDb); }
		public static int SqlCeDbGetVersion(IntPtr pDb) { return Device.DbGetVersion(pDb); }
		/// <summary>
		/// Track and TrackMarked call the same Device.DbTrack and differ only in the final flag,
		/// false and true.
		/// </summary>
		public static int SqlCeDbTrack(IntPtr pPipe, IntPtr pDb, int nGeneration) { return Device.DbTrack(pPipe, pDb, nGeneration, false) ? 1 : 0; }
		public static int SqlCeDbTrackMarked(IntPtr pPipe, IntPtr pDb, int nGeneration) { return Device.DbTrack(pPipe, pDb, nGeneration, true) ? 1 : 0; }

		public static bool TableSetIdentity(IntPtr pPipe, ref ALTERIDENTITY alter)
		{
			return Device.TableSetIdentity(pPipe, alter.strTableName, alter.strColumnName, alter.nSeed, alter.nIncr);
		}

		#endregion

		#region SqlCmd (commands sent whole)

		/// <summary>
		/// SqlCmdNew passes null text, and bHasText stays as the caller left it.
		/// </summary>
		internal static IntPtr SqlCmdNew(ref SQLCOMMAND cmd)
		{
			return Device.CmdNew(cmd.bImmediate, cmd.bRowset, cmd.bPrepare, cmd.iIndex, null);
		}

		internal static IntPtr SqlCmdNewText(ref SQLCOMMAND cmd, string strText)
		{
			// cmd is passed by ref, so this write changes the caller's struct as well.
			cmd.bHasText = true;
			return Device.CmdNew(cmd.bImmediate, cmd.bRowset, cmd.bPrepare, cmd.iIndex, strText);
		}

		/// <summary>
		/// The status goes to Device as its number: Ok is 0 and IsNull is 3.
		/// </summary>
		public static void SqlCmdAddParam(IntPtr pCmd, byte[] data, int nLength, ColumnStatus status, int nSize)
		{
			Device.CmdAddParam(pCmd, data, nLength, (int)status, nSize);
		}

		/// <summary>
		/// nError is passed by ref, so Device can write an error value back into the caller's
		/// variable.
		/// </summary>
		public static IntPtr SqlCmdExecute(IntPtr pPipe, IntPtr pCmd, ref int nError) { return Device.CmdExecute(pPipe, pCmd, ref nError); }
		public static void SqlCmdDelete(IntPtr pCmd) { Device.CmdDelete(pCmd); }
		/// <summary>
		/// Takes the pipe and an index, where SqlCmdDelete takes the pCmd handle.
		/// </summary>
		public static void SqlCmdDestroy(IntPtr pPipe, int iIndex) { Device.CmdDestroy(pPipe, iIndex); }

		#endregion

		#region SqlCeCmd (commands kept on the device)

		/// <summary>
		/// These commands are named by the int index that SqlCeCmdCreate returns; each later call
		/// takes the pipe and that index.
		/// </summary>
		public static int SqlCeCmdCreate(IntPtr pPipe) { return Device.CeCmdCreate(pPipe); }
		public static int SqlCeCmdSetText(IntPtr pPipe, int iCommand, string strText) { return Device.CeCmdSetText(pPipe, iCommand, strText); }
		public static int SqlCeCmdPrepare(IntPtr pPipe, int iCommand) { return Device.CeCmdPrepare(pPipe, iCommand); }
		/// <summary>
		/// nRows is passed by ref, so Device can write a row count back to the caller.
		/// </summary>
		public static int SqlCeCmdExec(IntPtr pPipe, int iCommand, ref int nRows) { return Device.CeCmdExec(pPipe, iCommand, ref nRows); }
		public static IntPtr SqlCeCmdExecRowset(IntPtr pPipe, int iCommand, int nOptions) { return Device.CeCmdExecRowset(pPipe, iCommand, nOptions); }
		public static int SqlCeCmdGetParamInfo(IntPtr pPipe, int iCommand) { return Device.CeCmdGetParamInfo(pPipe, iCommand); }
		public static void SqlCeCmdClose(IntPtr pPipe, int iCommand) { Device.CeCmdClose(pPipe, iCommand); }
		public static void SqlCeCmdRelease(IntPtr pPipe, int iCommand) { Device.CeCmdRelease(pPipe, iCommand); }

		/// <summary>
		/// A list made for a command index takes values through SqlCeParamListAdd;
		/// SqlCeParamListSet is the only list call that also takes the pipe.
		/// </summary>
		public static IntPtr SqlCeParamListNew(int iCommand) { return Device.ParamListNew(iCommand); }

		public static void SqlCeParamListAdd(IntPtr pList, byte[] data, int nLength, ColumnStatus status, int nSize)
		{
			Device.ParamListAdd(pList, data, nLength, (int)status, nSize);
		}

		public static int SqlCeParamListSet(IntPtr pPipe, IntPtr pList) { return Device.ParamListSet(pPipe, pList); }
		public static void SqlCeParamListDelete(IntPtr pList) { Device.ParamListDelete(pList); }

		#endregion

		#region Rowsets

		public static int RowsetGetResult(IntPtr pRowset) { return Device.RowsetGetResult(pRowset); }

		/// <summary>
		/// Two separate Device calls fill the struct's two fields.
		/// </summary>
		public static void RowsetGetInfo(IntPtr pRowset, out RowsetInfo info)
		{
			info.iIndex = Device.RowsetGetIndex(pRowset);
			info.nColumns = Device.RowsetGetColumnCount(pRowset);
		}

		public static int GetRowCount(IntPtr pRowset) { return Device.RowsetGetRowCount(pRowset); }

		/// <summary>
		/// Device returns plain ints that are cast to OleDbType and ColumnFlags without a check, so
		/// a number outside those enums comes through unchanged.
		/// </summary>
		public static void RowsetGetColumn(IntPtr pRowset, int iColumn, out string strName, out OleDbType type, out ColumnFlags flags, out int nSize)
		{
			int nType, nFlags;
			Device.RowsetGetColumn(pRowset, iColumn, out strName, out nType, out nFlags, out nSize);
			type = (OleDbType)nType;
			flags = (ColumnFlags)nFlags;
		}

		/// <summary>
		/// Returns 1 when Device.RowsetNext returns true, and 0 otherwise.
		/// </summary>
		public static int RowsetNext(IntPtr pRowset) { return Device.RowsetNext(pRowset) ? 1 : 0; }
		/// <summary>
		/// Returns the value as Device produces it, typed only as object.
		/// </summary>
		public static object RowsetGetValue(IntPtr pRowset, int iColumn) { return Device.RowsetGetValue(pRowset, iColumn); }
		public static void RowsetDelete(IntPtr pRowset) { Device.RowsetDelete(pRowset); }
		/// <summary>
		/// Looks the table up by name and returns Device's IntPtr handle for it.
		/// </summary>
		public static IntPtr TableOpen(IntPtr pPipe, string strTable) { return Device.TableOpen(pPipe, strTable); }
		public static void RowsetPrepareRow(IntPtr pRowset) { Device.RowsetPrepareRow(pRowset); }

		/// <summary>
		/// IsNull travels as 3 and Ok as 0.
		/// </summary>
		public static void RowsetSetData(IntPtr pRowset, int iColumn, byte[] data, int nLength, ColumnStatus status)
		{
			Device.RowsetSetData(pRowset, iColumn, data, nLength, (int)status);
		}

		/// <summary>
		/// Of the Rowset calls, only this one also takes the pipe.
		/// </summary>
		public static bool RowsetInsert(IntPtr pPipe, IntPtr pRowset) { return Device.RowsetInsert(pPipe, pRowset); }

		#endregion
	}
}

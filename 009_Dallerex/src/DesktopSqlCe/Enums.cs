namespace Dallerex.DesktopSqlCe
{
	/// <summary>
	/// Result of opening a Pipe, as the native library returns it.
	/// </summary>
	public enum PipeStatus
	{
		Success = 0,
		MissingDLL,
		WrongDLLVersion,
		BadDllSignature,
		OutOfMemory,
		AlreadyConnected,
		InstallFailed,
		InvalidLicense,
		InvalidPointer,
		RapiInitFailed,
		RapiInvokeFailed,
		RapiTimeout,
		StartFailed,
		TcpIpInitializeFail,
		TcpIpConnectFail,
		TcpIpGetHostFail
	}

	public enum PipeConnectionType
	{
		Unknown = 0,
		Local = 1,
		Serial = 2,
		RAPI = 3,
		Socket = 4
	}

	/// <summary>
	/// Commands and replies on the pipe: four letters packed into an int, first letter lowest.
	/// </summary>
	public enum CommandCode
	{
		GetDeviceName = 0x4d414e44,           // DNAM
		SchemaGetTables = 0x4c425453,         // STBL
		SchemaTableList = 0x4c42544c,         // LTBL
		SchemaGetColumns = 0x4c4f4353,        // SCOL
		SchemaColumnList = 0x4c4f434c,        // LCOL
		SchemaGetIndexes = 0x58444953,        // SIDX
		SchemaIndexList = 0x5844494c,         // LIDX
		SchemaGetForeignKeys = 0x594b4653,    // SFKY
		SchemaForeignKeyList = 0x594b464c,    // LFKY
		GetCommandParameterInfo = 0x464e4950  // PINF
	}

	/// <summary>
	/// Encryption of the device database; 0 is none.
	/// </summary>
	public enum SqlCeEncryptionMode
	{
		None = 0,
		EngineDefault = 1,
		PlatformDefault = 2,
		PPC2003Compatible = 3
	}

	/// <summary>
	/// OLE DB open modes (DB_MODE_*); ReadWrite (3) is the default.
	/// </summary>
	public enum SqlCeDatabaseInitMode
	{
		Read = 1,
		Write = 2,
		ReadWrite = 3,
		ShareDenyWrite = 8,
		ShareExclusive = 12
	}

	public enum SqlCeTransactionCommitMode
	{
		Deferred = 0,
		Immediate = 1
	}

	/// <summary>
	/// Database version: major in the high byte, minor in the low byte.
	/// </summary>
	public enum SqlCeVersion
	{
		Unknown = 0,
		SqlCe20 = 0x0200,
		SqlCe30 = 0x0300,
		SqlCe35 = 0x0305
	}

	public enum ColumnDelimiter
	{
		DoubleQuote,
		SquareBracket
	}

	public enum TransferState
	{
		Updating
	}

	/// <summary>
	/// ActiveSync connection notices (wParam of the DccMan callback and of window message 1585).
	/// </summary>
	public enum DeviceMonitorMsg
	{
		IpAddress = 1,
		Terminated = 2,
		Active = 3,
		Inactive = 4,
		Answered = 5,
		Listen = 6,
		Disconnection = 7,
		Error = 8
	}

	/// <summary>
	/// HRESULTs the device reports (OLE DB values).
	/// </summary>
	public enum HR
	{
		S_OK = 0,
		S_FALSE = 1,
		E_FAIL = unchecked((int)0x80004005),
		DB_E_ERRORSINCOMMAND = unchecked((int)0x80040E14),
		DB_E_INTEGRITYVIOLATION = unchecked((int)0x80040E2F),
		DB_E_NOTABLE = unchecked((int)0x80040E37),
		DB_E_NOTSUPPORTED = unchecked((int)0x80040E53)
	}
}

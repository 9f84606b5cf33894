// Stand-in for the handheld SQL CE device API: the status, result and message codes it answers with.
namespace SqlCeDevice
{
    /// <summary>
    /// Numbers shared with the desktop binding (Dallerex's PipeStatus, HR and CommandCode use the same values).
    /// </summary>
    public static class Codes
    {
        // pipe open statuses (PipeStatus)
        public const int Success = 0;
        public const int AlreadyConnected = 5;
        public const int InvalidLicense = 7;
        public const int InvalidPointer = 8;
        public const int TcpIpGetHostFail = 15;

        // OLE DB results (HR)
        public const int S_OK = 0;
        public const int E_FAIL = unchecked((int)0x80004005);
        public const int DB_E_ERRORSINCOMMAND = unchecked((int)0x80040E14);
        public const int DB_E_NOTABLE = unchecked((int)0x80040E37);
        public const int DB_E_INTEGRITYVIOLATION = unchecked((int)0x80040E2F);
        public const int DB_E_NOTSUPPORTED = unchecked((int)0x80040E53);

        // messages: four letters packed little-endian (CommandCode); 11 carries an error.
        public const int ErrorMessage = 11;
        public const int GetDeviceName = 0x4d414e44;           // DNAM
        public const int SchemaGetTables = 0x4c425453;         // STBL
        public const int SchemaTableList = 0x4c42544c;         // LTBL
        public const int SchemaGetColumns = 0x4c4f4353;        // SCOL
        public const int SchemaColumnList = 0x4c4f434c;        // LCOL
        public const int SchemaGetIndexes = 0x58444953;        // SIDX
        public const int SchemaIndexList = 0x5844494c;         // LIDX
        public const int SchemaGetForeignKeys = 0x594b4653;    // SFKY
        public const int SchemaForeignKeyList = 0x594b464c;    // LFKY
        public const int GetCommandParameterInfo = 0x464e4950; // PINF

        // OLE DB type numbers (DBTYPE) and column flags (DBCOLUMNFLAGS), column status (DBSTATUS)
        public const int I2 = 2, I4 = 3, R4 = 4, R8 = 5, CY = 6, BOOL = 11, UI1 = 17, I8 = 20,
            GUID = 72, BYTES = 128, WSTR = 130, NUMERIC = 131, DBTIMESTAMP = 135;
        public const int FlagFixedLength = 0x10, FlagNullable = 0x20, FlagLong = 0x80;
        public const int StatusOk = 0, StatusIsNull = 3;

        // connection kinds the pipe is opened with (PipeConnectionType)
        public const int Local = 1, Serial = 2, RAPI = 3, Socket = 4;
    }
}

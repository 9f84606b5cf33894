// Stand-in for the Deklarit runtime's ErrorMask: the statement errors a command reports through flags instead of throwing.
using System;

namespace Deklarit.Data
{
    /// <summary>
    /// Flags set on a command before it runs. The generated files name the same few kinds under many
    /// names; each name below belongs to one kind:
    /// NotFound (1): no row is not an error (the runtime never throws for it);
    /// ForeignKey (2): an FK violation (SQL Server 547) sets Command.ForeignKeyError instead of throwing;
    /// Lock (4): a lock timeout (1222) sets Command.Locked instead of throwing (always so on a fetch);
    /// DuplicateKey (16): a unique key violation (2627/2601) sets Command.DupKey instead of throwing.
    /// The remaining names carry no behaviour here.
    /// </summary>
    [Flags]
    public enum ErrorMask
    {
        // no data found is not an error
        NotFound = 1,
        RecordNotFound = 1, NO_DATA_FOUND = 1, NoData = 1, NoRecord = 1, NoDataFound = 1,
        SuppressNoRowException = 1, SuppressKeyNotFound = 1, NoWarnOnNoRowPrimaryError = 1,
        NoRecordAffected = 1, NoMoreDataMask = 1, NoDataAccessError = 1, NO_DATA_IS_OK = 1,
        IgnoreNoRows = 1, IgnoreNoRecord = 1, IgnoreNoDataFound = 1, IgnoreCommandEndOfData = 1,
        FetchNoRows = 1, ErrorNotFound = 1, ERROR_ON_NO_DATA_FOUND = 1, DataReaderEnded = 1,
        ZeroRowsAffectedIgnore = 1, RowNotFound = 1, NoRowsMask = 1, KeepCursorOnNoDataFound = 1,
        IgnoreNoMoreRows = 1, IgnoreMissingRows = 1, IgnoreEndOfData = 1, EOFRow = 1,
        Row_Not_Found = 1, NoRowError = 1, IgnoreMissingRow = 1, AllowNodatafound = 1,
        DB_ERROR_ZERO_OR_NEGATIVE_ROWCOUNT = 1, GX_NOMASK = 1,

        // foreign key violation
        ForeignKey = 2,
        ForeignKeyError = 2, FK = 2, FkError = 2, DK_FOREIGNKEY_INTEGRITY = 2, ForeignKey1Parent = 2,
        IgnoreFKViolation = 2, CheckIntegrity = 2, DeleteCascade = 2, MASK_LOOPDELETE = 2,
        IgnoreCICViolation = 2,

        // lock timeout
        Lock = 4,
        DoNotReportDeadlocks = 4,

        // other statement conditions (no behaviour of their own)
        MoreRows = 8, IgnoreMultipleRowsError = 8, SingleRow = 8, SQL_MAXROW_2_AFFECTED = 8,
        IncorrectResultSetShape = 8, ReturnsScalar = 8, CursorOpen = 8,

        // duplicate key
        DuplicateKey = 16,
        DupKey = 16, DuplicatePrimaryKey = 16, DK_DUPLICATE_KEY = 16, MaskDupChildInsert = 16,
        MASK_PRIMARYKEY = 16, DK = 16, NoPrimaryKey = 16,

        FetchIdentity = 32, SetIdentityValue = 32,
        AllowNullParameter = 64, NotNullError = 64,
        Message = 128, Database = 128, FailOnError = 128, DB_NOT_TURBO_MODE = 128, SqlState22012 = 128,
        eColumnOverflow = 128,
    }
}

// Stand-in for the Deklarit runtime's ErrorMask: the statement errors a command reports through flags instead of throwing.
using System;

namespace Deklarit.Data
{
    /// <summary>
    /// Flags set on a command before it runs. The four kinds with behaviour:
    /// NotFound (1): no row is not an error (the runtime never throws for it);
    /// ForeignKey (2): an FK violation (SQL Server 547) sets Command.ForeignKeyError instead of throwing;
    /// Lock (4): a lock timeout (1222) sets Command.Locked instead of throwing (always so on a fetch);
    /// DuplicateKey (16): a unique key violation (2627/2601) sets Command.DupKey instead of throwing.
    /// The other flags carry no behaviour here; the generated files name them under several names each.
    /// </summary>
    [Flags]
    public enum ErrorMask
    {
        // no data found is not an error
        NotFound = 1,

        // foreign key violation
        ForeignKey = 2,

        // lock timeout
        Lock = 4,

        // other statement conditions (no behaviour of their own)
        MoreRows = 8, IgnoreMultipleRowsError = 8, SingleRow = 8, SQL_MAXROW_2_AFFECTED = 8,
        IncorrectResultSetShape = 8, ReturnsScalar = 8, CursorOpen = 8,

        // duplicate key
        DuplicateKey = 16,

        FetchIdentity = 32, SetIdentityValue = 32,
        AllowNullParameter = 64, NotNullError = 64,
        Message = 128, Database = 128, FailOnError = 128, DB_NOT_TURBO_MODE = 128, SqlState22012 = 128,
        eColumnOverflow = 128,
    }
}

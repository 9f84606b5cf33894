/*
 * Runs the Dallerex.DesktopSqlCe client end to end. Each test first creates the device database
 * through the low-level Pipe, SqlCeDatabase and SqlCeCmd types, then reads or changes it through
 * those types or through SqlCeConnection, SqlCeCommand, SqlCeDataAdapter and the batch insert. The
 * constructor points SQLCEDEVICE_ROOT at a new temporary folder, and Dispose clears the variable
 * and deletes that folder, so every test starts with no device files of its own.
 */
using System;
using System.Data;
using System.IO;
using Dallerex.DesktopSqlCe;
using Xunit;

namespace Dallerex.Tests
{
    /// <summary>
    /// Runs 009's desktop client against the device stand-in, whose files live in a fresh folder.
    /// Pipes are opened without a licence (the licence check refuses every key: see LicenceIsRefused).
    /// </summary>
    public class DesktopSqlCeTests : IDisposable
    {
        /// <summary>
        /// Folder under the system temp path whose name carries an N-format GUID, so that runs
        /// never share a folder.
        /// </summary>
        readonly string m_root;

        public DesktopSqlCeTests()
        {
            m_root = Path.Combine(Path.GetTempPath(), "dallerex-tests-" + Guid.NewGuid().ToString("N"));
            Environment.SetEnvironmentVariable("SQLCEDEVICE_ROOT", m_root);
        }

        public void Dispose()
        {
            // The environment variable is process-wide, so it is reset here as well as the folder
            // being deleted.
            Environment.SetEnvironmentVariable("SQLCEDEVICE_ROOT", null);
            // Some tests, such as ConnectionStringSetsTheDatabaseProperties, never create a
            // database, so the folder may not exist.
            if (Directory.Exists(m_root))
                Directory.Delete(m_root, true);
        }

        /// <summary>
        /// A device path with backslashes, passed unchanged both to SqlCeDatabase and into
        /// connection strings.
        /// </summary>
        const string DbFile = "\\My Documents\\assets.sdf";

        /// <summary>Creates the device database with one table through Pipe, SqlCeDatabase and SqlCeCmd.</summary>
        static void CreateDatabase(params string[] ddl)
        {
            // Opens a pipe over RAPI, requires Create to return true, then runs each statement in
            // order on one reused SqlCeCmd. This lets a later statement refer to tables made by an
            // earlier one.
            using (Pipe pipe = new Pipe())
            {
                pipe.OpenRAPI();
                using (SqlCeDatabase db = new SqlCeDatabase(pipe, DbFile))
                {
                    Assert.True(db.Create(false));
                    using (SqlCeCmd cmd = new SqlCeCmd(db))
                    {
                        foreach (string sql in ddl)
                        {
                            cmd.CommandText = sql;
                            cmd.Execute();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The column types let the tests check conversions: an int key read back as int, money
        /// keeping four decimal places, datetime, and bit read as bool.
        /// </summary>
        const string AssetTable = "CREATE TABLE Asset (AssetID int NOT NULL PRIMARY KEY, Name nvarchar(50), Cost money, Bought datetime, Active bit)";

        /// <summary>
        /// The source column types are long, string, decimal, DateTime and bool. Each row array
        /// must list its values in the order AssetID, Name, Cost, Bought, Active, with DBNull.Value
        /// for a null.
        /// </summary>
        static DataTable Assets(params object[][] rows)
        {
            DataTable source = new DataTable();
            source.Columns.Add("AssetID", typeof(long));
            source.Columns.Add("Name", typeof(string));
            source.Columns.Add("Cost", typeof(decimal));
            source.Columns.Add("Bought", typeof(DateTime));
            source.Columns.Add("Active", typeof(bool));
            foreach (object[] row in rows)
                source.Rows.Add(row);
            return source;
        }

        [Fact]
        public void BatchInsertedRowsReadBackThroughConnection()
        {
            CreateDatabase(AssetTable);
            DataTable source = Assets(
                new object[] { 1L, "Drill", 12.3456m, new DateTime(2020, 5, 6, 7, 8, 9), true },
                new object[] { 2L, "Ladder", 99.5m, new DateTime(2021, 1, 2, 3, 4, 5), false },
                new object[] { 3L, DBNull.Value, DBNull.Value, DBNull.Value, DBNull.Value });

            using (SqlCeConnection conn = new SqlCeConnection("data source = " + DbFile + ";"))
            {
                conn.Open();
                // as 004's FillDeviceDatabase and readTable do: reopen the database, load its schema
                Assert.True(conn.SqlCeDatabase.Open());
                using (SqlCeBatchInsert insert = new SqlCeBatchInsert(conn.SqlCeDatabase))
                {
                    insert.Open("Asset");
                    // Execute returns the number of rows written. The third row is counted even
                    // though every column but its key is DBNull.
                    Assert.Equal(3, insert.Execute(source.CreateDataReader()));
                }
                conn.SqlCeDatabase.LoadSchema();

                DataSet ds = new DataSet();
                new SqlCeDataAdapter("SELECT * FROM Asset ORDER BY AssetID", conn).Fill(ds, "Asset");
                DataTable table = ds.Tables["Asset"];
                Assert.Equal(3, table.Rows.Count);
                // The source column was long, but the table's int column decides the type that is
                // read back.
                Assert.Equal(typeof(int), table.Columns["AssetID"].DataType);
                Assert.Equal("Ladder", table.Rows[1]["Name"]);
                // Money keeps all four decimal places of 12.3456.
                Assert.Equal(12.3456m, table.Rows[0]["Cost"]);
                Assert.Equal(new DateTime(2020, 5, 6, 7, 8, 9), table.Rows[0]["Bought"]);
                Assert.Equal(true, table.Rows[0]["Active"]);
                Assert.Equal(false, table.Rows[1]["Active"]);
                Assert.Equal(DBNull.Value, table.Rows[2]["Name"]);

                SqlCeCommand count = new SqlCeCommand("SELECT COUNT(*) FROM Asset WHERE Active = 1", conn);
                // Only Drill is active: Ladder's Active is false and row 3's is NULL, so the count
                // is 1, boxed as int.
                Assert.Equal(1, count.ExecuteScalar());
                SqlCeCommand delete = new SqlCeCommand("DELETE FROM Asset WHERE AssetID > 1", conn);
                // AssetID > 1 matches Ladder and row 3, so ExecuteNonQuery reports 2.
                Assert.Equal(2, delete.ExecuteNonQuery());
            }
        }

        [Fact]
        public void DeviceErrorsBecomeSqlCeException()
        {
            CreateDatabase(AssetTable);
            using (SqlCeConnection conn = new SqlCeConnection("data source = " + DbFile))
            {
                conn.Open();
                // A query on a missing table must surface as a SqlCeException that carries the
                // device HRESULT DB_E_NOTABLE and exactly one error.
                SqlCeException missing = Assert.Throws<SqlCeException>(
                    () => new SqlCeCommand("SELECT * FROM NoSuchTable", conn).ExecuteNonQuery());
                Assert.Contains("no such table", missing.Message);
                Assert.Equal((int)HR.DB_E_NOTABLE, missing.HResult);
                Assert.Single(missing.Errors);

                // a duplicate key stops the batch; the rows before it stay
                using (SqlCeBatchInsert insert = new SqlCeBatchInsert(conn.SqlCeDatabase))
                {
                    insert.Open("Asset");
                    DataTable dup = Assets(
                        new object[] { 7L, "A", 1m, DateTime.Today, true },
                        new object[] { 7L, "B", 1m, DateTime.Today, true });
                    // The second row repeats key 7, so the batch fails with an integrity
                    // violation.
                    SqlCeException clash = Assert.Throws<SqlCeException>(() => insert.Execute(dup.CreateDataReader()));
                    Assert.Equal((int)HR.DB_E_INTEGRITYVIOLATION, clash.HResult);
                }
                // The first row with key 7 was kept, so the table holds exactly 1 row.
                Assert.Equal(1, new SqlCeCommand("SELECT COUNT(*) FROM Asset", conn).ExecuteScalar());

                // An insert on an unknown table fails as soon as Open is called.
                Assert.Throws<SqlCeException>(() => new SqlCeInsert(conn.SqlCeDatabase).Open("NoSuchTable"));
            }

            // a database that is not on the device does not open
            SqlCeConnection absent = new SqlCeConnection("data source = \\absent.sdf");
            SqlCeException notFound = Assert.Throws<SqlCeException>(() => absent.Open());
            Assert.Contains("cannot be found", notFound.Message);
            // A failed Open leaves SqlCeDatabase null, so callers must check it before use.
            Assert.Null(absent.SqlCeDatabase);
        }

        [Fact]
        public void LicenceIsRefused()
        {
            CreateDatabase(AssetTable);
            SqlCeConnection conn = new SqlCeConnection("data source = " + DbFile);
            conn.License = new License("LICENSEE_NAME", "LICENSE_KEY");
            // With any licence set, Open fails with PipeException rather than SqlCeException.
            PipeException ex = Assert.Throws<PipeException>(() => conn.Open());
            Assert.Equal(PipeStatus.InvalidLicense, ex.Status);
            Assert.Equal("Invalid license.", ex.Message);

            using (Pipe pipe = new Pipe(new License("LICENSEE_NAME", "LICENSE_KEY")))
            {
                // TryOpenLocal reports the status instead of throwing, and leaves the pipe closed
                // with an unknown connection type.
                Assert.Equal(PipeStatus.InvalidLicense, pipe.TryOpenLocal());
                Assert.False(pipe.IsOpen);
                Assert.Equal(PipeConnectionType.Unknown, pipe.ConnectionType);
            }
        }

        [Fact]
        public void SchemaIsReadFromTheDevice()
        {
            // The tables are created as Site, Asset, Move, so that Move's foreign keys can refer
            // to both tables created before it.
            CreateDatabase(
                "CREATE TABLE Site (SiteID int NOT NULL PRIMARY KEY, Name nchar(10) NOT NULL UNIQUE)",
                AssetTable,
                "CREATE TABLE Move (MoveID int NOT NULL PRIMARY KEY, AssetID int, SiteID int, " +
                "FOREIGN KEY (AssetID) REFERENCES Asset (AssetID) ON DELETE CASCADE, FOREIGN KEY (SiteID) REFERENCES Site (SiteID))",
                "CREATE INDEX IX_Move_Site ON Move (SiteID)");

            using (SqlCeConnection conn = new SqlCeConnection("data source = " + DbFile))
            {
                conn.Open();
                SqlCeDatabase db = conn.SqlCeDatabase;
                // The names come back in alphabetical order, not in the order of creation.
                Assert.Equal(new[] { "Asset", "Move", "Site" }, db.GetTableNames());
                using (SqlCeDatabase other = new SqlCeDatabase(db.GetPipe(), "\\other.sdf"))
                {
                    // Creating and selecting a second database on the same pipe must not change
                    // which tables db lists.
                    Assert.True(other.Create(false) && other.Select());
                    Assert.Equal(new[] { "Asset", "Move", "Site" }, db.GetTableNames());
                }
                // LoadSchema fills db.Tables. Each table then needs its own LoadSchema before its
                // columns, keys and indexes are read.
                db.LoadSchema();
                Assert.Equal(3, db.Tables.Count);

                SqlCeTable move = db.Tables["Move"];
                move.LoadSchema();
                Assert.Equal(3, move.Columns.Count);
                // Columns keep their declaration order, MoveID, AssetID, SiteID, so index 2 is
                // SiteID.
                Assert.Equal("SiteID", move.Columns[2].Name);
                Assert.Equal("MoveID", move.PrimaryKey.Columns[0].Name);
                // The generated DDL wraps every identifier in double quotes.
                Assert.Equal("CREATE INDEX \"IX_Move_Site\" ON \"Move\" (\"SiteID\")", move.Indexes[0].CreateCommand);
                Assert.Equal(2, move.ForeignKeys.Count);
                // The lookup compares table objects, so RefTable must be the same instance that
                // db.Tables holds.
                SqlCeForeignKey toAsset = move.ForeignKeys.Find(k => k.RefTable == db.Tables["Asset"]);
                Assert.Equal("CASCADE", toAsset.OnDelete);
                // An ON UPDATE that was never stated comes back as NO ACTION. The constraint name
                // was never given in the DDL, so the test takes it from the key itself.
                Assert.Equal("ALTER TABLE \"Move\" ADD CONSTRAINT \"" + toAsset.Name + "\" FOREIGN KEY (\"AssetID\") REFERENCES \"Asset\" (\"AssetID\") ON UPDATE NO ACTION ON DELETE CASCADE",
                    toAsset.CreateCommand);

                SqlCeTable site = db.Tables["Site"];
                site.LoadSchema();
                Assert.Single(site.UniqueConstraints);
                // nchar(10) is read as a fixed-length type, and NOT NULL as not nullable.
                Assert.True(site.Columns["Name"].ColumnType.IsFixed);
                Assert.False(site.Columns["Name"].ColumnType.IsNullable);
            }
        }

        [Fact]
        public void KeptCommandRunsAgainWithNewText()
        {
            CreateDatabase(AssetTable, "INSERT INTO Asset (AssetID, Name) VALUES (1, 'Drill')", "INSERT INTO Asset (AssetID, Name) VALUES (2, 'Saw')");
            using (Pipe pipe = new Pipe())
            {
                pipe.OpenRAPI();
                using (SqlCeDatabase db = new SqlCeDatabase(pipe, DbFile))
                {
                    Assert.True(db.Open());
                    // One SqlCeCmd is reused: the UPDATE touches both rows, so Execute returns 2,
                    // and new CommandText then turns the same command into a query.
                    using (SqlCeCmd cmd = new SqlCeCmd(db, "UPDATE Asset SET Cost = 5"))
                    {
                        Assert.Equal(2, cmd.Execute());
                        cmd.CommandText = "SELECT Name, Cost FROM Asset ORDER BY AssetID";
                        using (SqlCeRowset rows = cmd.ExecuteQuery())
                        {
                            Assert.True(rows.Read());
                            Assert.Equal("Drill", rows.GetValue(0));
                            // Cost comes back as decimal 5.
                            Assert.Equal(5m, rows.GetValue(1));
                            Assert.True(rows.Read());
                            Assert.False(rows.Read());
                        }
                        // After the query, RecordsAffected reads 0.
                        Assert.Equal(0, cmd.RecordsAffected);
                    }
                    Assert.True(db.Close());
                    Assert.False(db.IsOpen);
                }
            }
        }

        [Fact]
        public void ParametersDescribedByTheDeviceAreBound()
        {
            CreateDatabase(AssetTable);
            using (Pipe pipe = new Pipe())
            {
                pipe.OpenRAPI();
                using (SqlCeDatabase db = new SqlCeDatabase(pipe, DbFile))
                {
                    Assert.True(db.Open());
                    using (SqlCeCmd2 cmd = new SqlCeCmd2(db, "INSERT INTO Asset (AssetID, Name) VALUES (?, ?)"))
                    {
                        // GetParameterInfo asks the device to describe the two ? markers and
                        // returns their count. The values are then set as strings, and the later
                        // read of 5 as int shows they are converted to the column type.
                        Assert.Equal(2, cmd.GetParameterInfo());
                        cmd.Parameters[0].Value = "4";
                        cmd.Parameters[1].Value = "Pump";
                        Assert.Equal(1, cmd.Execute());
                        cmd.Parameters[0].Value = "5";
                        // DBNull.Value binds a SQL NULL, which the query below finds by Name IS
                        // NULL.
                        cmd.Parameters[1].Value = DBNull.Value;
                        Assert.Equal(1, cmd.Execute());
                    }
                    using (SqlCeCmd2 query = new SqlCeCmd2(db, "SELECT AssetID FROM Asset WHERE Name IS NULL"))
                    using (SqlCeRowset rows = query.ExecuteQuery())
                    {
                        Assert.True(rows.Read());
                        Assert.Equal(5, rows.GetValue(0));
                    }
                    using (SqlCeCmd2 bad = new SqlCeCmd2(db, "SELEC nothing"))
                    {
                        // TryExecute returns -1 for the bad statement and keeps the error in
                        // Exception instead of throwing it.
                        Assert.Equal(-1, bad.TryExecute());
                        Assert.IsType<SqlCeException>(bad.Exception);
                    }
                }
            }
        }

        [Fact]
        public void ConnectionStringSetsTheDatabaseProperties()
        {
            using (Pipe pipe = new Pipe())
            using (SqlCeDatabase db = new SqlCeDatabase(pipe))
            {
                // The quoted data source keeps its semicolon, and keys match whatever their case
                // and spacing.
                new SqlCeConnectionString().Parse("Data Source='\\a;b.sdf'; mode = read only; default lock timeout = 5000; encryption mode = platform default", db);
                Assert.Equal("\\a;b.sdf", db.FileName);
                Assert.Equal(SqlCeDatabaseInitMode.Read, db.InitMode);
                // GetConnectionString writes the keys in lower case with " = ", leaves the file
                // name unquoted and ends every pair with a semicolon.
                Assert.Equal("data source = \\a;b.sdf;mode = read only;default lock timeout = 5000;encryption mode = platform default;",
                    db.GetConnectionString());
                // An unknown key throws an ArgumentException whose message names the key.
                ArgumentException bad = Assert.Throws<ArgumentException>(() => new SqlCeConnectionString().Parse("data source = x; colour = red", db));
                Assert.Contains("colour", bad.Message);
                // An unquoted value may hold an apostrophe, and parsing again into the same
                // database replaces the earlier file name and lock timeout.
                new SqlCeConnectionString().Parse("data source = \\O'Brien.sdf; default lock timeout = 7000", db);
                Assert.Equal("\\O'Brien.sdf", db.FileName);
                Assert.Equal(7000, db.LockTimeout);
            }
        }

        [Fact]
        public void PipeAnswersDeviceRequests()
        {
            using (Pipe pipe = new Pipe())
            {
                // A device request on a pipe that is not yet open throws PipeException.
                Assert.Throws<PipeException>(() => pipe.GetDeviceName());
                pipe.OpenSocket("handheld", 5000);
                // Once the pipe is open over a socket, a RAPI open is refused with
                // AlreadyConnected instead of switching the connection.
                Assert.Equal(PipeStatus.AlreadyConnected, pipe.TryOpenRAPI());
                Assert.Equal(PipeConnectionType.Socket, pipe.ConnectionType);
                Assert.Equal("SqlCeDevice", pipe.GetDeviceName());
                Assert.True(pipe.Echo());
                Assert.False(pipe.SelectServer(3));
                // Close returns true and resets the connection type to Unknown.
                Assert.True(pipe.Close());
                Assert.Equal(PipeConnectionType.Unknown, pipe.ConnectionType);
            }
        }
    }
}

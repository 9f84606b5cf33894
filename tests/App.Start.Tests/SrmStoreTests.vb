' Runs the SRM store kiosk end to end: a private PostgreSQL server on a free port gets a new srm
' database loaded from srm_store.sql, and the shared fixture's catalog gets the program's own
' rows. StartJobs then runs the SrmStore job in a process of its own, and both databases are
' checked afterwards. Pg and Psql build command lines for Run, which starts each tool and checks
' its exit code.
Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

''' <summary>
''' The SRM store's kiosk against an SRM database of its own: a private PostgreSQL server (initdb into a
''' temp folder, as the postgres user when run as root) loaded with srm_store.sql, reached over ODBC.
''' </summary>
<Collection("SrmStore")>
Public Class SrmStoreTests

    Private ReadOnly m_fixture As StartServerFixture

    Public Sub New(ByVal fixture As StartServerFixture)
        m_fixture = fixture
    End Sub

    <Fact>
    Public Sub SrmStore_CopiesTheGoodsChecksOutTwiceFromTheRightPalletPullsFromTheRackChecksInTwiceOnTheLeftAndChangesMode()
        ' Holds the server's data directory, its log and its socket.
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "app-srm-tests-" & Guid.NewGuid().ToString("N"))
        ' Takes the bin folder of the installed version whose folder name sorts last.
        Dim strPgBin As String = Directory.GetDirectories("/usr/lib/postgresql").Max() & "/bin/"
        Dim intPort As Integer = FreePort()
        Directory.CreateDirectory(strFolder)
        ' Pg runs the tools as postgres under root, so that user must own the folder before initdb
        ' writes into it.
        If Environment.UserName = "root" Then Run("chown", "postgres """ & strFolder & """")
        ' Trust authentication lets psql and the program's ODBC connection log in without a
        ' checked password.
        Pg(strPgBin & "initdb", "-D """ & strFolder & "/data"" -U postgres --auth=trust -E UTF8")
        Pg(strPgBin & "pg_ctl", "-D """ & strFolder & "/data"" -l """ & strFolder & "/log"" -w -o ""-p " & intPort & " -k " & strFolder & " -c listen_addresses=127.0.0.1"" start")
        ' A failed assertion still reaches Finally, which stops the server and removes its folder.
        Try
            Psql(intPort, "postgres", "-c ""CREATE DATABASE srm""")
            Psql(intPort, "srm", "-f """ & Path.Combine(FindRepositoryRoot(), "tests", "App.Start.Tests", "srm_store.sql") & """")

            ' The program's own data: the kiosk's site and an employee with a badge; the two keys as entered
            ' in Configurations - Application.
            m_fixture.Execute("INSERT INTO eaRegion (RegionName, RegionIsActive) VALUES (N'North', 1)")
            ' Each INSERT ... SELECT adds one row per row of its parent table, so this catalog
            ' must hold only the rows added here.
            m_fixture.Execute("INSERT INTO eaZone (ZoneName, ZoneIsActive, RegionID) SELECT N'Z1', 1, RegionID FROM eaRegion")
            m_fixture.Execute("INSERT INTO eaSite (SiteName, SiteDescription, SiteIsActive, ZoneID) SELECT N'Depot', N'Depot', 1, ZoneID FROM eaZone")
            m_fixture.Execute("INSERT INTO xCompanies (CompanyCode, CompanyName, CompanyIsActive, CompanyTypeID) SELECT N'HO', N'Head Office', 1, CompanyTypeID FROM xCompanyTypes WHERE CompanyTypeName = N'Internal'")
            m_fixture.Execute("INSERT INTO xContacts (ContactCode, ContactFirstName, ContactLastName, ContactIsActive, ContactIsEmployee, CompanyID) SELECT N'B100', N'Alex', N'Jones', 1, 1, CompanyID FROM xCompanies")
            ' The SRM connection string names the private server's port and is passed as a
            ' parameter.
            m_fixture.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue) VALUES (N'IntegrationSRM', N'Enabled'), (N'IntegrationConnectionStringSRM', @Value)",
                              New SqlParameter("@Value", "Driver={PostgreSQL Unicode};Server=127.0.0.1;Database=srm;Port=" & intPort & ";sslmode=disable;readonly=0;protocol=7.4;uid=postgres;password=x;"))

            ' The goods are numbered as copied (by carrier, then name): 001 drill, 002 gloves on P-01, 003 hat on P-02.
            ' 3 gloves out twice, 3 hats in twice; the gloves pulled from the rack.
            Dim strSettings As String = Nothing
            ' Job values: badge B100, item 002 on the right pallet, quantity 3 at each prompt,
            ' item 003 from the left pallet, and the good searched for in the rack.
            Dim astrLines() As String = m_fixture.RunStart(strSettings, "SrmStore", "B100", "002", "3", "003", "Gloves")
            Dim strWhy As String = String.Join(vbLf, astrLines)
            ' Scanning changemode at the end restarts the mode-1 kiosk in mode 0, which opens the
            ' main window that StartJobs then closes.
            Assert.True({"START mode 1", "LOGIN", "OPENED frmSRMAutoCheckInOut", "START mode 0", "LOGIN", "OPENED frmMainParent"}.SequenceEqual(
                        astrLines.Where(Function(s) s.StartsWith("START") OrElse s.StartsWith("LOGIN") OrElse s.StartsWith("OPENED"))), strWhy)
            ' Scanning 003 at check-out is refused, the Gloves search lists carrier P-01 alone,
            ' and exactly one confirmation is shown.
            Assert.Equal({"DIALOG Error The item 003 does not belong to this Pallet!", "SEARCH Pallet P-01", "DIALOG Confirmation Are you sure you want to submit it?"},
                         astrLines.Where(Function(s) s.StartsWith("DIALOG") OrElse s.StartsWith("SEARCH")).ToArray())
            Using scConnection As New SqlConnection(m_fixture.ConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand("SELECT COUNT(*) FROM eaLocation INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID WHERE SiteName = 'Depot' AND LocationName LIKE 'Pallet P-0_' AND SRMLcID IN (1, 2)", scConnection)
                    Assert.True(2 = CInt(scCommand.ExecuteScalar()), strWhy)
                    scCommand.CommandText = "SELECT InventoryInStockQty FROM iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID WHERE AssetNo = '002'"
                    ' This is item 002's stock after its two check-outs of 3; the SRM query below
                    ' expects the same 14.00.
                    Assert.True(14 = CInt(scCommand.ExecuteScalar()), strWhy)
                    scCommand.CommandText = scCommand.CommandText.Replace("'002'", "'003'")
                    Assert.True(12 = CInt(scCommand.ExecuteScalar()), strWhy)
                    scCommand.CommandText = "SELECT COUNT(*) FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID " &
                                            "WHERE AssetNo = '002' AND TransactionTypeID = 3 AND ContactCode = 'B100' AND TransactionComments LIKE '3 Item(s) %'"
                    ' There is one transaction per check-out of 002 by B100, each with a comment
                    ' that starts with the quantity 3.
                    Assert.True(2 = CInt(scCommand.ExecuteScalar()), strWhy)
                End Using
            End Using
            ' The SRM boxes as the program's stock, also after the reloads; the gloves' carrier ordered to
            ' conveyor 1; the left pallet sent back to the rack.
            Assert.Equal("14.00|12.00|1 1|false", Psql(intPort, "srm", "-tAc ""SELECT (SELECT string_agg(number_goods::text, '|' ORDER BY id_good) FROM box WHERE id_good IN (2, 3)) || '|' || " &
                         "(SELECT id_lc || ' ' || destconveyor FROM lc_move) || '|' || (SELECT lock_new_target FROM lc WHERE id_lc = 2)::text"""))
        Finally
            ' Immediate mode skips a clean shutdown, because the data folder is deleted next.
            Pg(strPgBin & "pg_ctl", "-D """ & strFolder & "/data"" -m immediate stop")
            DeleteFolder(strFolder)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a PostgreSQL server command, as the postgres user when this runs as root (its server refuses root).
    ''' </summary>
    Private Shared Sub Pg(ByVal strProgram As String, ByVal strArguments As String)
        If Environment.UserName = "root" Then Run("runuser", "-u postgres -- " & strProgram & " " & strArguments) Else Run(strProgram, strArguments)
    End Sub

    Private Shared Function Psql(ByVal intPort As Integer, ByVal strDatabase As String, ByVal strArguments As String) As String
        ' ON_ERROR_STOP turns a failing statement into a nonzero exit, which Run asserts against;
        ' Trim drops the trailing newline before the output is compared.
        Return Run("psql", "-q -v ON_ERROR_STOP=1 -h 127.0.0.1 -p " & intPort & " -U postgres -d " & strDatabase & " " & strArguments).Trim()
    End Function

    Private Shared Function Run(ByVal strProgram As String, ByVal strArguments As String) As String
        Using prcRun As Process = Process.Start(New ProcessStartInfo(strProgram, strArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' Stdout is read asynchronously while stderr is read to its end, so neither pipe can
            ' fill up and block the tool.
            Dim tskOut = prcRun.StandardOutput.ReadToEndAsync()
            Dim strErr As String = prcRun.StandardError.ReadToEnd()
            prcRun.WaitForExit()
            ' A nonzero exit fails the test, with the command and its error output as the message.
            Assert.True(prcRun.ExitCode = 0, strProgram & " " & strArguments & ": " & strErr)
            Return tskOut.Result
        End Using
    End Function

End Class

''' <summary>
''' Gives SrmStoreTests its own StartServerFixture instance, which xUnit creates once for this
''' collection and disposes after it.
''' </summary>
<CollectionDefinition("SrmStore")>
Public Class SrmStoreCollection
    Implements ICollectionFixture(Of StartServerFixture)
End Class

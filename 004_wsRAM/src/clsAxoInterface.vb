' Reads active stock items, stock locations and jobs from a SQL Server database into named
' DataTables, reads one item's quantity limits at one location, and books a stock movement against
' a job. Every method works on a connection the caller supplies and none closes it;
' GetStockQtyData and MoveStock run commands directly, so the connection must already be open for
' them. MoveStock does all its lookups and inserts inside one transaction begun on that
' connection, and stamps the stock row with the SessionID held in the instance, so SessionID
' should be set before MoveStock is called.
Imports System.Data.SqlClient

Public Class clsAxoInterface

    ''' <summary>
    ''' Stays 999999 until SessionID is assigned; MoveStock writes this value into the SESSION_ID
    ''' column.
    ''' </summary>
    Private m_intSessionID As Integer = 999999

    Public Property SessionID() As Integer
        Get
            Return m_intSessionID
        End Get
        Set(ByVal value As Integer)
            m_intSessionID = value
        End Set
    End Property


    ''' <summary>
    ''' Returns a table named "Stock" with StockCode and StockDescription columns, holding only
    ''' items whose ISACTIVE is 'Y'; if none match, the table has columns but no rows.
    ''' </summary>
    Public Function DownloadStockData(scConnection As Data.SqlClient.SqlConnection) As Data.DataTable

        Dim dtStockData As New Data.DataTable("Stock")

        Dim strSelect As String = "SELECT [STOCKCODE] AS 'StockCode', [DESCRIPTION] AS 'StockDescription' FROM [STOCK_ITEMS] WHERE [ISACTIVE] = 'Y'"
        Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection)
            Using daSQL As New SqlDataAdapter(cmdSQL)
                daSQL.Fill(dtStockData)
            End Using
        End Using

        Return dtStockData

    End Function

    ''' <summary>
    ''' Returns QTY for the item at the given location number and passes MINSTOCK and MAXSTOCK back
    ''' through the ByRef arguments. If no row matches, it returns 0 and leaves dblMinQty and
    ''' dblMaxQty as the caller passed them.
    ''' </summary>
    Public Function GetStockQtyData(scConnection As Data.SqlClient.SqlConnection, strStockCode As String, intLocationID As Integer, ByRef dblMinQty As Double, ByRef dblMaxQty As Double) As Double

        Dim cmdSelectQty As SqlClient.SqlCommand
        Dim strSQL As String
        Dim dtrDataReader As SqlClient.SqlDataReader

        Dim dblStockQty As Double

        strSQL = "SELECT MINSTOCK, MAXSTOCK, QTY  " & _
                "FROM STOCK_LOC_INFO " & _
                "WHERE (STOCKCODE = @STOCKCODE) AND (LOCATION = @LOCATION)"

        cmdSelectQty = New SqlClient.SqlCommand(strSQL, scConnection)
        With cmdSelectQty
            ' AddWithValue infers the parameter type from the .NET value, so the string becomes an
            ' nvarchar parameter and the integer an int.
            .Parameters.AddWithValue("@STOCKCODE", strStockCode).Value = strStockCode
            .Parameters.AddWithValue("@LOCATION", intLocationID).Value = intLocationID
        End With

        dtrDataReader = cmdSelectQty.ExecuteReader()

        Try
            ' Each row read overwrites all three outputs, so with several matching rows the last
            ' one read wins.
            While dtrDataReader.Read()
                dblMinQty = dtrDataReader.Item("MINSTOCK")
                dblMaxQty = dtrDataReader.Item("MAXSTOCK")
                dblStockQty = dtrDataReader.Item("QTY")
            End While
        Finally
            ' Closing in Finally frees the connection's reader even when a column conversion
            ' throws, so later commands on the same connection can run.
            dtrDataReader.Close()
        End Try

        Return dblStockQty
    End Function

    ''' <summary>
    ''' LocationID is the numeric LOCNO that GetStockQtyData expects, while LocationCode is the
    ''' LCODE text that MoveStock takes for its from and to locations.
    ''' </summary>
    Public Function DownloadLocations(scConnection As Data.SqlClient.SqlConnection) As Data.DataTable

        Dim dtLocations As New Data.DataTable("Locations")

        Dim strSelect As String = "SELECT [LOCNO] AS 'LocationID', [LCODE] AS 'LocationCode', [LNAME] AS 'LocationName' FROM [STOCK_LOCATIONS] WHERE [ISACTIVE] = 'Y'"
        Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection)
            Using daSQL As New SqlDataAdapter(cmdSQL)
                daSQL.Fill(dtLocations)
            End Using
        End Using

        Return dtLocations

    End Function

    ''' <summary>
    ''' JobNumber is the JOBNO value that MoveStock takes as intJobNo.
    ''' </summary>
    Public Function DownloadJobData(scConnection As Data.SqlClient.SqlConnection) As Data.DataTable

        Dim dtJobs As New Data.DataTable("Jobs")

        Dim strSelect As String = "SELECT [JOBNO] AS 'JobNumber', [TITLE] AS 'JobTitle' FROM [JOBCOST_HDR] WHERE [ISACTIVE] = 'Y'"
        Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection)
            Using daSQL As New SqlDataAdapter(cmdSQL)
                daSQL.Fill(dtJobs)
            End Using
        End Using

        Return dtJobs

    End Function

    ''' <summary>
    ''' Looks up the item's description and average cost, both location numbers, the job's master
    ''' number, branch and code, and the current stock period. It then inserts one JOB_TRANSACTIONS
    ''' cost line and one STOCK_TRANS row. Any exception propagates to the caller, and the
    ''' uncommitted transaction is rolled back when disposed at End Using.
    ''' </summary>
    Public Sub MoveStock(scConnection As Data.SqlClient.SqlConnection, strStockCode As String, strFromLocationCode As String, strToLocationCode As String, decQuantity As Decimal, intJobNo As Integer)

        Dim sqlTran As Data.SqlClient.SqlTransaction

        ' BeginTransaction needs an open connection, and every command below is given sqlTran
        ' because SqlClient rejects commands that lack the pending transaction on that connection.
        sqlTran = scConnection.BeginTransaction()

        Using sqlTran

            Dim strSelect As String

            ' Get data from the stock item.
            strSelect = "SELECT [DESCRIPTION], [AVECOST] FROM [STOCK_ITEMS] WHERE [STOCKCODE] = @StockCode"
            Dim strStockDescription As String
            Dim decStockAveCost As Decimal
            Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection, sqlTran)
                cmdSQL.Parameters.Add("@StockCode", SqlDbType.NVarChar).Value = strStockCode
                Using dtbOne As New DataTable
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        daSQL.Fill(dtbOne)
                    End Using
                    ' An unknown stock code stops the move before anything is inserted.
                    If dtbOne.Rows.Count = 0 Then
                        Throw New ApplicationException("Stock code not found.")
                    End If
                    strStockDescription = dtbOne.Rows(0).Item("DESCRIPTION")
                    decStockAveCost = dtbOne.Rows(0).Item("AVECOST")
                End Using
            End Using

            ' Locations.
            strSelect = "SELECT [LOCNO] FROM [STOCK_LOCATIONS] WHERE [LCODE] = @LocCode"
            Dim intLocNoFrom, intLocNoTo As Integer
            Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection, sqlTran)
                cmdSQL.Parameters.Add("@LocCode", SqlDbType.NVarChar)
                cmdSQL.Parameters("@LocCode").Value = strFromLocationCode
                ' The one command is reused for both codes by changing only the parameter value.
                ' ExecuteScalar gives Nothing when no location matches, and CInt(Nothing) is 0, so
                ' an unknown code yields location number 0 rather than an exception.
                intLocNoFrom = CInt(cmdSQL.ExecuteScalar)
                cmdSQL.Parameters("@LocCode").Value = strToLocationCode
                intLocNoTo = CInt(cmdSQL.ExecuteScalar)
            End Using

            ' Job.
            strSelect = "SELECT [MASTER_JOBNO], [BRANCHNO], [JOBCODE] FROM [JOBCOST_HDR] WHERE [JOBNO] = @JobNo"
            Dim intMasterJobNo, intBranchNo As Integer
            Dim strJobCode As String
            Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection, sqlTran)
                cmdSQL.Parameters.Add("@JobNo", SqlDbType.Int).Value = intJobNo
                Using dtbOne As New DataTable
                    Using daSQL As New SqlDataAdapter(cmdSQL)
                        daSQL.Fill(dtbOne)
                    End Using
                    ' An unknown job number stops the move before anything is inserted.
                    If dtbOne.Rows.Count = 0 Then
                        Throw New ApplicationException("Job number not found.")
                    End If
                    intMasterJobNo = dtbOne.Rows(0).Item("MASTER_JOBNO")
                    intBranchNo = dtbOne.Rows(0).Item("BRANCHNO")
                    strJobCode = dtbOne.Rows(0).Item("JOBCODE")
                End Using
            End Using

            ' Current stock ledger periods.
            strSelect = "SELECT [SEQNO] FROM [PERIOD_STATUS] WHERE [AGE] = 0 AND [LEDGER] = 'S'"
            Dim intStockPeriodNo As Integer
            Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection, sqlTran)
                ' The current stock ledger period is the one with AGE 0; as with locations, no
                ' match gives 0.
                intStockPeriodNo = CInt(cmdSQL.ExecuteScalar)
            End Using

            ' The next job line ID.
            strSelect = "SELECT COALESCE((SELECT MAX(JOBLINEID) FROM [JOB_TRANSACTIONS]), 0) + 1"
            Dim intJobLineID As Integer
            Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection, sqlTran)
                ' This is the highest JOBLINEID plus one, for example 41 gives 42, and an empty
                ' table gives 0 + 1 = 1. The job insert below computes JOBLINEID with the same
                ' expression, and this value is written as LINE_SEQNO on the stock row.
                intJobLineID = CInt(cmdSQL.ExecuteScalar)
            End Using

            ' The cost transaction on the job.
            strSelect = "INSERT INTO [JOB_TRANSACTIONS] ([QUANTITY], [UNITPRICE], [UNITCOST], [SOURCE_SEQNO], [JOBNO], [MASTER_JOBNO], [TRANSTYPE], [LINE_STATUS], [STOCKCODE], [DESCRIPTION], [COST_TYPE], [COST_GROUP], [FROMLOC], [LOCATION], [BRANCHNO], [TAXNO], [ALINENO], [LINETYPE], [KITCODE], [LINKED_STOCKCODE], [LINKED_QTY], [JOBLINEID], [LINKEDSTATUS], [TAXRATE], [SNTYPE], [SNEXPDAYS], [X_CHECKED], [WIP_IN_PERIOD_SEQNO]) VALUES (@Quantity, 0, @StockAveCost, -1, @JobNo, @JobHeaderMasterJobNo, 'C', 'C', @StockCode, @StockDescription, 0, 0, @LocNoFrom, @LocNoTo, @JobHeaderBranchNo, 20, (SELECT COALESCE((SELECT MAX([ALINENO]) FROM [JOB_TRANSACTIONS] WHERE [JOBNO] = @JobNo GROUP BY [JOBNO]), 0) + 100), 0, '', @StockCode, @Quantity, (SELECT COALESCE((SELECT MAX(JOBLINEID) FROM [JOB_TRANSACTIONS]), 0) + 1), 'S', 10, 0, -2, 'N', @PeriodSeqNo)"
            Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection, sqlTran)
                ' The Decimal quantity and cost are sent as Float parameters, so they are
                ' converted to double.
                cmdSQL.Parameters.Add("@Quantity", SqlDbType.Float).Value = decQuantity
                cmdSQL.Parameters.Add("@StockAveCost", SqlDbType.Float).Value = decStockAveCost
                cmdSQL.Parameters.Add("@JobNo", SqlDbType.Int).Value = intJobNo
                cmdSQL.Parameters.Add("@JobHeaderMasterJobNo", SqlDbType.Int).Value = intMasterJobNo
                cmdSQL.Parameters.Add("@StockCode", SqlDbType.VarChar).Value = strStockCode
                cmdSQL.Parameters.Add("@StockDescription", SqlDbType.VarChar).Value = strStockDescription
                cmdSQL.Parameters.Add("@LocNoFrom", SqlDbType.Int).Value = intLocNoFrom
                cmdSQL.Parameters.Add("@LocNoTo", SqlDbType.Int).Value = intLocNoTo
                cmdSQL.Parameters.Add("@JobHeaderBranchNo", SqlDbType.Int).Value = intBranchNo
                cmdSQL.Parameters.Add("@PeriodSeqNo", SqlDbType.Int).Value = intStockPeriodNo
                cmdSQL.ExecuteNonQuery()
            End Using

            ' Stock transfer from the one stock location to the other.
            strSelect = "INSERT INTO [STOCK_TRANS] ([STOCKCODE], [TRANSTYPE], [REF1], [REF2], [QUANTITY], [UNITPRICE], [LOCATION], [TOLOCATION], [FROM_LEDGER], [BATCHCODE], [ACCNO], [LINE_SEQNO], [JOBNO], [GLPOSTED], [GLBRANCH], [UNITCOST], [KITCODE], [PLU], [POST_TO_GL], [SESSION_ID], [PERIOD_SEQNO]) VALUES (@StockCode, 2, @Ref1, @Ref2, @Quantity, @StockAveCost, @LocNoFrom, @LocNoTo, 'j', '', 0, @JobLineID, @JobNo, 'N', @JobHeaderBranchNo, @StockAveCost, '', @StockCode, 'Y', @SessionID, @PeriodSeqNo)"
            Using cmdSQL As New Data.SqlClient.SqlCommand(strSelect, scConnection, sqlTran)
                cmdSQL.Parameters.Add("@StockCode", SqlDbType.VarChar).Value = strStockCode ' From and to.
                ' For example, job code A12 gives "JOB: A12".
                cmdSQL.Parameters.Add("@Ref1", SqlDbType.VarChar).Value = "JOB: " & strJobCode ' From and to.
                cmdSQL.Parameters.Add("@Ref2", SqlDbType.VarChar).Value = "WIP:" ' From and to.
                ' Quantity and both location numbers are left without values here and are set just
                ' before the insert runs.
                cmdSQL.Parameters.Add("@Quantity", SqlDbType.Float) ' From and to.
                cmdSQL.Parameters.Add("@StockAveCost", SqlDbType.Float).Value = decStockAveCost ' From and to.
                cmdSQL.Parameters.Add("@LocNoFrom", SqlDbType.Int) ' From and to.
                cmdSQL.Parameters.Add("@LocNoTo", SqlDbType.Int) ' From and to.
                cmdSQL.Parameters.Add("@JobLineID", SqlDbType.Int).Value = intJobLineID ' From and to.
                cmdSQL.Parameters.Add("@JobNo", SqlDbType.Int).Value = intJobNo ' From and to.
                cmdSQL.Parameters.Add("@JobHeaderBranchNo", SqlDbType.Int).Value = intBranchNo ' From and to.
                cmdSQL.Parameters.Add("@SessionID", SqlDbType.Int).Value = m_intSessionID ' From and to.
                cmdSQL.Parameters.Add("@PeriodSeqNo", SqlDbType.Int).Value = intStockPeriodNo ' From and to.

                ' Move the stock from the one to the other.
                cmdSQL.Parameters("@Quantity").Value = -decQuantity ' From location.
                cmdSQL.Parameters("@LocNoFrom").Value = intLocNoFrom ' From location.
                cmdSQL.Parameters("@LocNoTo").Value = intLocNoTo ' From location.
                cmdSQL.ExecuteNonQuery()

            End Using

            ' Commit is reached only after both inserts succeed. Any earlier exception skips it,
            ' so disposing sqlTran rolls back the job line and stock row together.
            sqlTran.Commit()

        End Using
    End Sub

End Class

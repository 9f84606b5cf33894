' Moves stock between a site location and the "WIP" location against a job, and reads stock,
' location, job, employee and classification data from the SQL Server database behind
' g_strExoConnectionString. ExoInterface opens its own connection, turns the job code into a job
' number with GetJobNumberFromCode, and passes direction-dependent locations and a signed quantity
' to MoveStock, which writes one job transaction line and one stock transaction inside one
' SqlTransaction. Every other method takes the caller's SqlConnection; StartStocktake,
' UploadStocktakeItems and MoveStock call BeginTransaction on it, so it must already be open.
' SessionID is stamped on each stock transaction MoveStock writes. UploadStocktakeItems adds
' counts only to the rows StartStocktake created for the same location.
Imports System.Data.SqlClient

Public Class clsExoInterface

    ''' <summary>
    ''' Written to STOCK_TRANS.SESSION_ID by MoveStock; stays 999999 unless SessionID is set first.
    ''' </summary>
    Private m_intSessionID As Integer = 999999

    ''' <summary>
    ''' Returns the JOBNO whose JOBCODE matches the given code under LIKE. No wildcards are added,
    ''' so the code matches only itself unless it contains % or _. When several rows match, the loop
    ''' keeps the last one read. When none match, the result is 0.
    ''' </summary>
    Private Function GetJobNumberFromCode(ByVal scConnection As SqlConnection, ByVal strJobCode As String) As Integer

        Dim strSQL As String = "SELECT JOBNO FROM JOBCOST_HDR WHERE (JOBCODE LIKE @JOBCODE)"

        Dim Command As New SqlCommand(strSQL, scConnection)
        Command.Parameters.AddWithValue("@JOBCODE", strJobCode).Value = strJobCode
        Dim Reader As SqlDataReader = Command.ExecuteReader
        Dim intJobNumber As Integer
        While Reader.Read
            intJobNumber = Reader("JOBNO")
        End While
        Reader.Close()

        ' A 0 here makes MoveStock throw "Job number not found." unless JOBCOST_HDR has a row with
        ' JOBNO 0.
        Return intJobNumber
    End Function


    ''' <summary>
    ''' Entry point for one stock movement; it does nothing unless g_blnExoEnable is True. The
    ''' connection is opened here and closed in Finally, and errors are rethrown unchanged. Worked
    ''' example with decQty 5: for "IN", MoveStock gets -5, so the job line records -5 and the stock
    ''' transaction records +5 from WIP to the default site. For any other direction, MoveStock gets
    ''' 5, so the job line records 5 and the stock transaction records -5 from the default site to
    ''' WIP.
    ''' </summary>
    Public Sub ExoInterface(ByVal strDirection As String, ByVal strStockCode As String, ByVal decQty As Decimal, ByVal lngContactID As Long, ByVal strJobNumber As String)
        If g_blnExoEnable = True Then
            Dim FusionCon As SqlConnection

            Try
                FusionCon = New SqlConnection(g_strExoConnectionString)

                FusionCon.Open()

                Dim strSourceLocCode As String
                Dim strTargetLocCode As String
                Dim intJobNumber As Integer = 0

                ' Only the exact string "IN" takes this branch; every other value, including
                ' Nothing, is treated as a move out to WIP.
                If strDirection = "IN" Then
                    strSourceLocCode = "WIP"
                    strTargetLocCode = ApplicationVariables.g_strDefaultSite

                    ' An empty or missing job code is replaced by "??", and that value is passed
                    ' to clsxConfigurations.Insert before the job is looked up.
                    If String.IsNullOrEmpty(strJobNumber) Then
                        strJobNumber = "??"
                        clsxConfigurations.Insert("ExoDefaultRestockingJobNumber", strJobNumber, "Exo default restocking Job Number")
                    End If
                    intJobNumber = GetJobNumberFromCode(FusionCon, strJobNumber)

                    ' The quantity is negated because MoveStock writes the job line with the
                    ' quantity it receives and the stock transaction with its negation.
                    MoveStock(FusionCon, strStockCode, strSourceLocCode, strTargetLocCode, -decQty, intJobNumber)

                Else
                    strSourceLocCode = ApplicationVariables.g_strDefaultSite
                    strTargetLocCode = "WIP"
                    ' No empty-code fallback on this path; an empty code is looked up as it is and
                    ' may resolve to 0.
                    intJobNumber = GetJobNumberFromCode(FusionCon, strJobNumber)


                    MoveStock(FusionCon, strStockCode, strSourceLocCode, strTargetLocCode, decQty, intJobNumber)
                End If


            Catch ex As Exception
                Throw
            Finally
                FusionCon.Close()
                FusionCon.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as GetJobNumberFromCode: LIKE without added wildcards, the last matching row
    ''' wins, and 0 is returned when nothing matches.
    ''' </summary>
    Public Function GetLocationID(ByVal scConnection As SqlConnection, ByVal strLocationCode As String) As Integer

        Dim strSQL As String = "SELECT LOCNO FROM STOCK_LOCATIONS WHERE (LCODE LIKE @LCODE)"

        Dim Command As New SqlCommand(strSQL, scConnection)
        Command.Parameters.AddWithValue("@LCODE", strLocationCode).Value = strLocationCode
        Dim Reader As SqlDataReader = Command.ExecuteReader
        Dim intLocationID As Integer
        While Reader.Read
            intLocationID = Reader("LOCNO")
        End While
        Reader.Close()

        Return intLocationID
    End Function

    ''' <summary>
    ''' Returns QTY and fills the ByRef minimum and maximum for one stock code at one location
    ''' number. A DBNull in any column becomes 0. If no row exists, the minimum and maximum keep
    ''' whatever values the caller passed in, and the result is 0. If several rows exist, the last
    ''' one read wins.
    ''' </summary>
    Public Function GetStockQtyData(ByVal scConnection As SqlConnection, ByVal strStockCode As String, ByVal intLocationID As Integer, ByRef dblMinQty As Double, ByRef dblMaxQty As Double) As Double

        Dim strSQL As String = "SELECT MINSTOCK, MAXSTOCK, QTY  FROM STOCK_LOC_INFO WHERE (STOCKCODE = @STOCKCODE) AND (LOCATION = @LOCATION)"

        Dim Command As New SqlCommand(strSQL, scConnection)
        Command.Parameters.AddWithValue("@STOCKCODE", strStockCode).Value = strStockCode
        Command.Parameters.AddWithValue("@LOCATION", intLocationID).Value = intLocationID
        Dim Reader As SqlDataReader = Command.ExecuteReader
        Dim dblQty As Double
        While Reader.Read
            If Reader("MINSTOCK") Is DBNull.Value Then
                dblMinQty = 0
            Else
                dblMinQty = Reader("MINSTOCK")
            End If

            If Reader("MAXSTOCK") Is DBNull.Value Then
                dblMaxQty = 0
            Else
                dblMaxQty = Reader("MAXSTOCK")
            End If


            If Reader("QTY") Is DBNull.Value Then
                dblQty = 0
            Else
                dblQty = Reader("QTY")
            End If

        End While
        Reader.Close()

        Return dblQty
    End Function


    ''' <summary>
    ''' Finds the classification number whose name starts with "consumable", as a LIKE prefix
    ''' pattern whose case sensitivity follows the column's collation. The last matching row wins,
    ''' and 0 is returned if none match.
    ''' </summary>
    Public Shared Function GetConsumablesClassifcation(ByVal scConnection As SqlConnection) As Integer

        Dim strSQL As String = "SELECT CLASSNO FROM STOCK_CLASSIFICATIONS WHERE (CLASSNAME  LIKE @CLASSNAME)"

        Dim Command As New SqlCommand(strSQL, scConnection)
        Command.Parameters.AddWithValue("@CLASSNAME", "consumable%").Value = "consumable%"
        Dim Reader As SqlDataReader = Command.ExecuteReader
        Dim intClassificationID As Integer
        While Reader.Read
            intClassificationID = Reader("CLASSNO")
        End While
        Reader.Close()

        Return intClassificationID
    End Function


    ''' <summary>
    ''' Same as GetConsumablesClassifcation, but for names starting with "asset".
    ''' </summary>
    Public Shared Function GetAssetClassifcation(ByVal scConnection As SqlConnection) As Integer

        Dim strSQL As String = "SELECT CLASSNO FROM STOCK_CLASSIFICATIONS WHERE (CLASSNAME  LIKE @CLASSNAME)"

        Dim Command As New SqlCommand(strSQL, scConnection)
        Command.Parameters.AddWithValue("@CLASSNAME", "asset%").Value = "asset%"
        Dim Reader As SqlDataReader = Command.ExecuteReader
        Dim intClassificationID As Integer
        While Reader.Read
            intClassificationID = Reader("CLASSNO")
        End While
        Reader.Close()

        Return intClassificationID
    End Function


    ''' <summary>
    ''' Returns every non-null BINCODE from STOCK_ITEMS, sorted and not de-duplicated, in a table
    ''' named "tTransactions". SqlDataAdapter.Fill opens and then closes the connection itself if it
    ''' was closed.
    ''' </summary>
    Public Shared Function GetBinCode(ByVal cnn As SqlConnection) As DataSet
        Dim ds = New DataSet()
        Dim SQL = "SELECT BINCODE FROM STOCK_ITEMS WHERE(Not (BINCODE Is NULL)) ORDER BY BINCODE"

        Dim myCommand As SqlCommand = New SqlCommand(SQL, cnn)
        Dim myAdapter As SqlDataAdapter = New SqlDataAdapter(myCommand)
        myAdapter.Fill(ds, "tTransactions")

        Return ds
    End Function


    ''' <summary>
    ''' Read by MoveStock when it builds the stock transaction, so set it before that call.
    ''' </summary>
    Public Property SessionID() As Integer
        Get
            Return (m_intSessionID)
        End Get
        Set(ByVal value As Integer)
            m_intSessionID = value
        End Set
    End Property

    ''' <summary>
    ''' Lists active job-cost resources in a DataTable named "Employees", with columns aliased
    ''' ContactCode, ContactLastName and ContactIsActive.
    ''' </summary>
    Public Function DownloadEmployeeData(ByVal scConnection As SqlConnection) As DataTable
        Dim dtEmployees As New DataTable("Employees")

        ' Find all active employees
        Dim strSQL As String = "SELECT SEQNO AS ContactCode, RESOURCENAME AS ContactLastName, ISACTIVE AS ContactIsActive FROM JOBCOST_RESOURCE WHERE (ISACTIVE = 'Y')"

        Using objCommand As New SqlCommand(strSQL, scConnection)
            Using Adapter As New SqlDataAdapter(objCommand)
                Adapter.Fill(dtEmployees)
            End Using
        End Using

        Return dtEmployees
    End Function

    ' Function to download data from Exo
    Public Function DownloadStockConsumableData(ByVal scConnection As SqlConnection, ByVal intClassification As Integer) As DataTable

        ' Active items in one classification, ordered by StockCode. The number can come from
        ' GetConsumablesClassifcation; the query is identical to DownloadStockAssetData.
        Dim dtStockList As New DataTable("Stock")

        Dim strSQL As String = "SELECT STOCKCODE AS StockCode, DESCRIPTION AS StockDescription, STOCK_CLASSIFICATION, BINCODE FROM STOCK_ITEMS WHERE (STOCK_CLASSIFICATION = @Classification) AND (ISACTIVE = 'Y') ORDER BY StockCode"

        Using objCommand As New SqlCommand(strSQL, scConnection)
            objCommand.Parameters.Add("@Classification", SqlDbType.Int).Value = intClassification
            Using Adapter As New SqlDataAdapter(objCommand)
                Adapter.Fill(dtStockList)
            End Using
        End Using

        Return dtStockList
    End Function

    ' Function to download data from Exo
    Public Function DownloadStockAssetData(ByVal scConnection As SqlConnection, ByVal intClassification As Integer) As DataTable

        ' Query identical to DownloadStockConsumableData; only the classification number passed in
        ' changes the result.
        Dim dtStockList As New DataTable("Stock")
        Dim strSQL As String = "SELECT STOCKCODE AS StockCode, DESCRIPTION AS StockDescription, STOCK_CLASSIFICATION, BINCODE FROM STOCK_ITEMS WHERE (STOCK_CLASSIFICATION = @Classification) AND (ISACTIVE = 'Y') ORDER BY StockCode"

        Using objCommand As New SqlCommand(strSQL, scConnection)
            objCommand.Parameters.Add("@Classification", SqlDbType.Int).Value = intClassification
            Using Adapter As New SqlDataAdapter(objCommand)
                Adapter.Fill(dtStockList)
            End Using
        End Using

        Return dtStockList
    End Function


    ' Function to download data from Exo: every active stock item, whatever its classification
    Public Function DownloadStockData(ByVal scConnection As SqlConnection) As DataTable

        Dim dtStockList As New DataTable("Stock")
        Dim strSQL As String = "SELECT STOCKCODE AS StockCode, DESCRIPTION AS StockDescription, STOCK_CLASSIFICATION, BINCODE FROM STOCK_ITEMS WHERE (ISACTIVE = 'Y') ORDER BY StockCode"

        Using objCommand As New SqlCommand(strSQL, scConnection)
            Using Adapter As New SqlDataAdapter(objCommand)
                Adapter.Fill(dtStockList)
            End Using
        End Using

        Return dtStockList
    End Function

    ' Function to download location data from Exo
    Public Function DownloadLocations(ByVal scConnection As SqlConnection) As DataTable

        Dim dtLocationList As New DataTable("Locations")

        ' Active locations only; LocationID here is the same LOCNO that MoveStock and
        ' StartStocktake work with.
        Dim strSQL As String = "SELECT [LOCNO] AS 'LocationID', " &
                               "[LCODE] AS 'LocationCode', " &
                               "[LNAME] AS 'LocationName' " &
                               "FROM [STOCK_LOCATIONS] " &
                               "WHERE [ISACTIVE] = 'Y'"

        Using objCommand As New SqlCommand(strSQL, scConnection)
            Using Adapter As New SqlDataAdapter(objCommand)
                Adapter.Fill(dtLocationList)
            End Using
        End Using

        Return dtLocationList
    End Function

    ' Function to download job data from Exo
    Public Function DownloadJobData(ByVal scConnection As SqlConnection) As DataTable

        Dim dtJobList As New DataTable("Jobs")

        ' LIKE with no wildcard here matches only a status description of 'IN PROGRESS', subject
        ' to the column's collation. JobNumber holds JOBCODE, the form ExoInterface expects in
        ' strJobNumber.
        Dim strSQL As String = "SELECT JOBCOST_HDR.JOBCODE AS JobNumber, JOBCOST_HDR.TITLE AS JobTitle " &
                               "FROM JOBCOST_HDR INNER JOIN JOB_STATUS ON JOBCOST_HDR.STATUS = JOB_STATUS.STATUSKEY " &
                               "WHERE (JOB_STATUS.STATUSDESC LIKE 'IN PROGRESS')"
        Using objCommand As New SqlCommand(strSQL, scConnection)
            Using Adapter As New SqlDataAdapter(objCommand)
                Adapter.Fill(dtJobList)
            End Using
        End Using

        Return dtJobList
    End Function


    ''' <summary>
    ''' Resets the stocktake for one location in a single transaction: it clears that location's
    ''' totals, restarts the control timestamps, then snapshots the current quantity of each listed
    ''' code. If any step throws, the transaction is disposed without Commit and rolled back, so no
    ''' partial reset remains.
    ''' </summary>
    Public Sub StartStocktake(ByVal scConnection As SqlConnection, ByVal intLocationID As Integer, ByVal lstStockCodes As List(Of String))
        Using Transaction As SqlTransaction = scConnection.BeginTransaction

            Dim strSQL As String = "DELETE FROM [STOCKTAKE_TOTALS] WHERE [LOCATION] = @LocationID;"
            Using objCommand As New SqlCommand(strSQL, scConnection, Transaction)
                objCommand.Parameters.Add("@LocationID", SqlDbType.Int).Value = intLocationID
                objCommand.ExecuteNonQuery()
            End Using

            strSQL = "UPDATE [STOCKTAKE_CTRL] SET [TIME_INITIALISED] = GETDATE(), [TIME_COUNTSHEETS] = NULL, [TIME_KEYED] = NULL, [TIME_UPLOADED] = NULL WHERE [LOCNO] = @LocationID;"
            Using objCommand As New SqlCommand(strSQL, scConnection, Transaction)
                objCommand.Parameters.Add("@LocationID", SqlDbType.Int).Value = intLocationID
                objCommand.ExecuteNonQuery()
            End Using

            ' One row per code is inserted only if the code has a STOCK_LOC_INFO row at this
            ' location; a code without one inserts nothing. A code listed twice produces two rows.
            ' SYSTEMQTY takes the current QTY at the time of the reset.
            strSQL = "INSERT INTO [STOCKTAKE_TOTALS] ([STOCKCODE], [DESCRIPTION], [LOCATION], [BINCODE], [SYSTEMQTY], [BATCHCODE], [STOCKGROUP_REPC], [STOCKGROUP2_REPC]) " &
                     "SELECT si.[STOCKCODE], si.[DESCRIPTION], sli.[LOCATION], '', sli.[QTY], '', 0, 0 " &
                     "FROM [STOCK_ITEMS] si " &
                     "INNER JOIN [STOCK_LOC_INFO] sli ON sli.[STOCKCODE] = si.[STOCKCODE] " &
                     "WHERE si.[STOCKCODE] = @StockCode AND sli.[LOCATION] = @LocationID;"
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                Command.Parameters.Add("@StockCode", SqlDbType.VarChar)
                Command.Parameters.Add("@LocationID", SqlDbType.Int).Value = intLocationID
                ' The command is reused for each code; only @StockCode changes between executions.
                For Each strStockCode As String In lstStockCodes
                    Command.Parameters("@StockCode").Value = strStockCode
                    Command.ExecuteNonQuery()
                Next
            End Using

            Transaction.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Marks the location's count sheets as keyed and adds counted quantities in one transaction.
    ''' dtItems needs columns "StockCode" and "Quantity".
    ''' </summary>
    Public Sub UploadStocktakeItems(ByVal scConnection As SqlConnection, ByVal intLocationID As Integer, ByVal dtItems As DataTable)
        Using Transaction As SqlTransaction = scConnection.BeginTransaction

            Dim strSQL As String = "UPDATE [STOCKTAKE_CTRL] SET [TIME_COUNTSHEETS] = GETDATE(), [TIME_KEYED] = GETDATE() WHERE [LOCNO] = @LocationID;"
            Using objCommand As New SqlCommand(strSQL, scConnection, Transaction)
                objCommand.Parameters.Add("@LocationID", SqlDbType.Int).Value = intLocationID
                objCommand.ExecuteNonQuery()
            End Using

            ' Counts are added rather than assigned, so two rows for the same code accumulate; for
            ' example, counts of 3 and 4 add 7. A code with no row from StartStocktake updates
            ' nothing.
            strSQL = "UPDATE [STOCKTAKE_TOTALS] SET [COUNTQTY] = [COUNTQTY] + @Quantity WHERE [STOCKCODE] = @StockCode AND [LOCATION] = @LocationID;"
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                Command.Parameters.Add("@StockCode", SqlDbType.VarChar)
                Command.Parameters.Add("@Quantity", SqlDbType.Int)
                Command.Parameters.Add("@LocationID", SqlDbType.Int).Value = intLocationID
                For Each dtrRow As DataRow In dtItems.Rows
                    Command.Parameters("@StockCode").Value = dtrRow("StockCode")
                    Command.Parameters("@Quantity").Value = dtrRow("Quantity")
                    Command.ExecuteNonQuery()
                Next
            End Using

            Transaction.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Writes one job transaction line and one stock transaction for a quantity, all inside one
    ''' transaction. Lookups run first (stock, both locations, job, period, next line id) so the
    ''' inserts can use their values; an exception before Commit rolls everything back.
    ''' </summary>
    Public Sub MoveStock(ByVal scConnection As SqlConnection, ByVal strStockCode As String, ByVal strFromLocationCode As String, ByVal strToLocationCode As String, ByVal decQuantity As Decimal, ByVal intJobNo As Integer)
        Using Transaction As SqlTransaction = scConnection.BeginTransaction
            Dim strSQL As String

            ' Get stock information
            strSQL = "SELECT [DESCRIPTION], [AVECOST] FROM [STOCK_ITEMS] WHERE [STOCKCODE] = @StockCode"
            Dim strStockDescription As String
            Dim decStockAveCost As Decimal
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                ' Matching is an exact match on the stock code. The first row returned supplies
                ' both the description and the average cost.
                Command.Parameters.Add("@StockCode", SqlDbType.NVarChar).Value = strStockCode
                Using Table As New DataTable
                    Using Adapter As New SqlDataAdapter(Command)
                        Adapter.Fill(Table)
                    End Using
                    ' A missing stock code stops the move before any row is written.
                    If Table.Rows.Count = 0 Then Throw New ApplicationException("Stock code not found.")
                    strStockDescription = Table.Rows(0)("DESCRIPTION")
                    decStockAveCost = Table.Rows(0)("AVECOST")
                End Using
            End Using

            ' Get location numbers
            strSQL = "SELECT [LOCNO] FROM [STOCK_LOCATIONS] WHERE [LCODE] LIKE @LocCode"
            Dim intLocNoFrom As Integer
            Dim intLocNoTo As Integer
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                Command.Parameters.Add("@LocCode", SqlDbType.NVarChar)
                Command.Parameters("@LocCode").Value = "%" & strFromLocationCode & "%"
                intLocNoFrom = Command.ExecuteScalar
                Command.Parameters("@LocCode").Value = "%" & strToLocationCode & "%"
                intLocNoTo = Command.ExecuteScalar
            End Using

            ' Get job information
            strSQL = "SELECT [MASTER_JOBNO], [BRANCHNO], [JOBCODE] FROM [JOBCOST_HDR] WHERE [JOBNO] = @JobNo"
            Dim intJobHeaderMasterJobNo As Integer
            Dim intJobHeaderBranchNo As Integer
            Dim strJobCode As String
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                Command.Parameters.Add("@JobNo", SqlDbType.Int).Value = intJobNo
                Using Table As New DataTable
                    Using Adapter As New SqlDataAdapter(Command)
                        Adapter.Fill(Table)
                    End Using
                    ' The job must exist, because its master job, branch and code are copied into
                    ' both inserts.
                    If Table.Rows.Count = 0 Then Throw New ApplicationException("Job number not found.")
                    intJobHeaderMasterJobNo = Table.Rows(0)("MASTER_JOBNO")
                    intJobHeaderBranchNo = Table.Rows(0)("BRANCHNO")
                    strJobCode = Table.Rows(0)("JOBCODE")
                End Using
            End Using

            ' Get current period
            strSQL = "SELECT [SEQNO] FROM [PERIOD_STATUS] WHERE [AGE] = 0 AND [LEDGER] = 'S'"
            Dim intPeriodSeqNo As Integer
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                intPeriodSeqNo = Command.ExecuteScalar
            End Using

            ' Calculate next job line id
            strSQL = "SELECT COALESCE((SELECT MAX(JOBLINEID) FROM [JOB_TRANSACTIONS]), 0) + 1"
            Dim intJobLineID As Integer
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                intJobLineID = Command.ExecuteScalar
            End Using

            ' Add job transaction
            strSQL = "INSERT INTO [JOB_TRANSACTIONS] ([QUANTITY], [UNITPRICE], [UNITCOST], [SOURCE_SEQNO], [JOBNO], [MASTER_JOBNO], [TRANSTYPE], [LINE_STATUS], [STOCKCODE], [DESCRIPTION], " &
                     "[COST_TYPE], [COST_GROUP], [FROMLOC], [LOCATION], [BRANCHNO], [TAXNO], [ALINENO], [LINETYPE], [KITCODE], [LINKED_STOCKCODE], " &
                     "[LINKED_QTY], [JOBLINEID], [LINKEDSTATUS], [TAXRATE], [SNTYPE], [SNEXPDAYS], [X_CHECKED], [WIP_IN_PERIOD_SEQNO]) " &
                     "VALUES (@Quantity, 0, @StockAveCost, -1, @JobNo, @JobHeaderMasterJobNo, 'C', 'C', @StockCode, @StockDescription, " &
                             "0, 0, @LocNoFrom, @LocNoTo, @JobHeaderBranchNo, 20, " &
                             "(SELECT COALESCE((SELECT MAX([ALINENO]) FROM [JOB_TRANSACTIONS] WHERE [JOBNO] = @JobNo GROUP BY [JOBNO]), 0) + 100), 0, '', @StockCode, " &
                             "@Quantity, (SELECT COALESCE((SELECT MAX(JOBLINEID) FROM [JOB_TRANSACTIONS]), 0) + 1), 'S', 10, 0, -2, 'N', @PeriodSeqNo)"
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                ' Decimal values are sent as Float, matching how the same parameters are typed in
                ' the stock insert.
                Command.Parameters.Add("@Quantity", SqlDbType.Float).Value = decQuantity
                Command.Parameters.Add("@StockAveCost", SqlDbType.Float).Value = decStockAveCost
                Command.Parameters.Add("@JobNo", SqlDbType.Int).Value = intJobNo
                Command.Parameters.Add("@JobHeaderMasterJobNo", SqlDbType.Int).Value = intJobHeaderMasterJobNo
                Command.Parameters.Add("@StockCode", SqlDbType.VarChar).Value = strStockCode
                Command.Parameters.Add("@StockDescription", SqlDbType.VarChar).Value = strStockDescription
                Command.Parameters.Add("@LocNoFrom", SqlDbType.Int).Value = intLocNoFrom
                Command.Parameters.Add("@LocNoTo", SqlDbType.Int).Value = intLocNoTo
                Command.Parameters.Add("@JobHeaderBranchNo", SqlDbType.Int).Value = intJobHeaderBranchNo
                Command.Parameters.Add("@PeriodSeqNo", SqlDbType.Int).Value = intPeriodSeqNo
                Command.ExecuteNonQuery()
            End Using

            ' Add stock transactions
            strSQL = "INSERT INTO [STOCK_TRANS] ([STOCKCODE], [TRANSTYPE], [REF1], [REF2], [QUANTITY], [UNITPRICE], [LOCATION], [TOLOCATION], [FROM_LEDGER], [BATCHCODE], [ACCNO], [LINE_SEQNO], [JOBNO], [GLPOSTED], " &
                     "[GLBRANCH], [UNITCOST], [KITCODE], [PLU], [POST_TO_GL], [SESSION_ID], [PERIOD_SEQNO]) " &
                     "VALUES (@StockCode, 2, @Ref1, @Ref2, @Quantity, @StockAveCost, @LocNoFrom, @LocNoTo, 'j', '', 0, @JobLineID, @JobNo, 'N', " &
                             "@JobHeaderBranchNo, @StockAveCost, '', @StockCode, 'Y', @SessionID, @PeriodSeqNo)"
            Using Command As New SqlCommand(strSQL, scConnection, Transaction)
                Command.Parameters.Add("@StockCode", SqlDbType.VarChar).Value = strStockCode
                ' The reference texts swap with direction: when the source is "WIP", Ref1 is
                ' "WIP:" and Ref2 holds the job code; otherwise the two are reversed.
                If strFromLocationCode = "WIP" Then
                    Command.Parameters.Add("@Ref1", SqlDbType.VarChar).Value = "WIP:"
                    Command.Parameters.Add("@Ref2", SqlDbType.VarChar).Value = "JOB: " & strJobCode
                Else
                    Command.Parameters.Add("@Ref1", SqlDbType.VarChar).Value = "JOB: " & strJobCode
                    Command.Parameters.Add("@Ref2", SqlDbType.VarChar).Value = "WIP:"
                End If
                Command.Parameters.Add("@Quantity", SqlDbType.Float)
                Command.Parameters.Add("@StockAveCost", SqlDbType.Float).Value = decStockAveCost
                Command.Parameters.Add("@LocNoFrom", SqlDbType.Int)
                Command.Parameters.Add("@LocNoTo", SqlDbType.Int)
                Command.Parameters.Add("@JobLineID", SqlDbType.Int).Value = intJobLineID
                Command.Parameters.Add("@JobNo", SqlDbType.Int).Value = intJobNo
                Command.Parameters.Add("@JobHeaderBranchNo", SqlDbType.Int).Value = intJobHeaderBranchNo
                Command.Parameters.Add("@SessionID", SqlDbType.Int).Value = m_intSessionID
                Command.Parameters.Add("@PeriodSeqNo", SqlDbType.Int).Value = intPeriodSeqNo

                ' Reduce stock
                Command.Parameters("@Quantity").Value = -decQuantity
                Command.Parameters("@LocNoFrom").Value = intLocNoFrom
                Command.Parameters("@LocNoTo").Value = intLocNoTo
                Command.ExecuteNonQuery()
            End Using


            ' Both inserts are committed together. Without this Commit, disposing the transaction
            ' would roll back every row written above.
            Transaction.Commit()
        End Using
    End Sub

End Class

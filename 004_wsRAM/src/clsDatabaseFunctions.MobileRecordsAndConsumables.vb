' Reads, writes and clears the staging tables that hold scanned mobile records (dispose,
' check-out, check-in, audit, maintenance, consumable check-in and check-out, transfer temp), and
' provides depreciation, stock-quantity and checkout-due helpers. Three data paths appear. Typed
' dataset and adapter pairs add or fill rows and call Update. Raw SqlCommand statements bind text
' values as parameters and write numbers and formatted dates into the SQL text. Helper calls go
' through clsGeneralMethods and SqlHelper. No method keeps state between calls; the raw SQL paths
' each open their own connection from the application-wide connection string. Most methods log
' failures through LogError and report them as False or Nothing, while the two consumable inserts,
' DepreciationDelete and InventoryCheckOutLimitByContact let exceptions reach the caller.
Imports System.Data.SqlClient

Partial Public Class clsDatabaseFunctions

    ''' <summary>
    ''' Inserts a new Mobile Dispose record
    ''' </summary>
    ''' <returns>false if failed</returns>
    Public Shared Function MobileDisposeInsert(ByVal strAssetNo As String, ByVal intReasonID As Long) As Boolean
        ' Adds one row to an empty typed table and lets Update write that Added row. The
        ' transaction object is committed only after Update returns, so any exception skips
        ' Commit, is logged, and yields False. The Finally block runs on both paths, including
        ' after the Return inside Try, so the dataset and transaction are disposed either way.
        Dim MyTransaction As New ZenlaRix.DeklaritTransaction
        Dim MyDataSet As New ZenlaRix.eaMobileDisposeDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileDisposeDataAdapter

        Try
            MyDataSet.eaMobileDispose.AddeaMobileDisposeRow(strAssetNo, intReasonID)
            MyDataAdapter.Update(MyDataSet)
            MyTransaction.Commit()
            Return True
        Catch ex As Exception
            LogError("MobileDisposeInsert " & ex.Message)
            Return False
        Finally
            MyDataSet.Dispose()
            MyTransaction.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Deletes a Mobile Dispose record
    ''' </summary>
    ''' <returns>false if fails</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileDisposeDelete(ByVal intMobileDisposeID As Long) As Boolean
        ' Deletes by loading the single row for the ID, marking it Deleted and letting Update
        ' issue the delete. If no row matches, Item(0) throws; the exception is caught and logged,
        ' and False is returned. Otherwise the initial True is returned.
        Dim blnCompleted As Boolean = True
        Dim MyDataSet As New ZenlaRix.eaMobileDisposeDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileDisposeDataAdapter

        Try
            MyDataAdapter.Fill(MyDataSet, intMobileDisposeID)

            Dim CurrencyRow As DataRow = MyDataSet.eaMobileDispose.Item(0)
            ' Delete only changes the row state in memory; nothing reaches the database until the
            ' Update below.
            CurrencyRow.Delete()

            MyDataAdapter.Update(MyDataSet)
        Catch ex As Exception
            blnCompleted = False
            LogError("MobileDisposeDelete " & ex.Message)
        End Try
        Return blnCompleted

    End Function

    ''' <summary>
    ''' Returns Mobile Dispose dataset.
    ''' </summary>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileDisposeGetDataset() As DataSet
        ' The dataset is assigned before Fill, so a failed Fill still returns the constructed,
        ' possibly empty, typed dataset. Nothing comes back only if constructing the dataset
        ' itself throws, so callers cannot use Nothing to detect a failed read.
        Dim ds As DataSet = Nothing

        Try
            ds = New ZenlaRix.eaMobileDisposeDataSet()
            Dim da As New ZenlaRix.eaMobileDisposeDataAdapter()
            da.Fill(ds)
        Catch ex As Exception
            LogError("MobileDisposeGetDataset " & ex.Message)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Check out a new consumable
    ''' </summary>
    ''' <returns>false if failed</returns>
    Public Shared Function MobileInventoryCheckOutInsert(ByVal strAssetNo As String, ByVal intContactId As Long, ByVal dateCheckedOutTill As Date, ByVal dateScannedTime As Date, ByVal intQty As Integer, ByVal strSite As String, ByVal strLocation As String) As Boolean
        Dim blnInsertSuccess As Boolean = False

        Try
            ' Only the asset number, site and location are bound as parameters. The contact ID,
            ' quantity and both dates are written into the SQL text, with each date rendered in a
            ' fixed year-month-day hour-minute-second pattern and handed to CONVERT with style
            ' 102.
            Dim strSQL As String = "INSERT INTO dbo.eaMobileInvCheckOut(ContactID,MobileInvCheckOutAssetNo,MobileInvCheckOutDueDate,MobileInvCheckOutScannedDate,MobileInvCheckOutQty, MobileInvCheckOutSite, MobileInvCheckOutLocation) VALUES " & "(" & intContactId.ToString & ",@AssetNo,CONVERT(DATETIME, '" & Format(dateCheckedOutTill, "yyyy-MM-dd HH:mm:ss") & "', 102),CONVERT(DATETIME, '" & Format(dateScannedTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " & intQty & ", @Site, @Location)"
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                connection.Open()
                Using Command As New SqlCommand(strSQL, connection)
                    ' The asset number is trimmed and then given exactly one trailing space, so "
                    ' A100 " is stored as "A100 ". The consumable check-in insert binds its asset
                    ' number as given, without trimming or an added space.
                    Command.Parameters.AddWithValue("@AssetNo", Trim(strAssetNo) & " ")
                    ' If(x, String.Empty) substitutes an empty string for Nothing, so a missing
                    ' site or location is stored as an empty string.
                    Command.Parameters.AddWithValue("@Site", If(strSite, String.Empty))
                    Command.Parameters.AddWithValue("@Location", If(strLocation, String.Empty))
                    Command.ExecuteNonQuery()
                    ' True is set as soon as ExecuteNonQuery returns, whatever row count it
                    ' reports.
                    blnInsertSuccess = True
                End Using
            End Using
        Catch ex As Exception
            ' Throw rethrows the original exception with its stack intact, so a failure reaches
            ' the caller as an exception and this path never returns False.
            blnInsertSuccess = False
            Throw
        End Try

        Return blnInsertSuccess

    End Function

    ''' <summary>
    ''' Check out a new Asset
    ''' </summary>
    ''' <returns>false if failed</returns>
    Public Shared Function MobileCheckOutInsert(ByVal strAssetNo As String, ByVal intContactId As Long, ByVal dateCheckedOutTill As Date, ByVal dateScannedTime As Date) As Boolean
        ' Follows the same add-row, Update, then Commit sequence as MobileDisposeInsert, with the
        ' contact ID passed ahead of the asset number in the row arguments.
        Dim MyTransaction As New ZenlaRix.DeklaritTransaction
        Dim MyDataSet As New ZenlaRix.eaMobileCheckOutDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileCheckOutDataAdapter

        Try
            MyDataSet.eaMobileCheckOut.AddeaMobileCheckOutRow(intContactId, strAssetNo, dateCheckedOutTill, dateScannedTime)
            MyDataAdapter.Update(MyDataSet)
            MyTransaction.Commit()
            Return True
        Catch ex As Exception
            LogError("MobileCheckOutInsert " & ex.Message)
            Return False
        Finally
            MyDataSet.Dispose()
            MyTransaction.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Deletes a Mobile CheckOut record
    ''' </summary>
    ''' <returns>false if fails</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileCheckOutDelete(ByVal intMobileCheckOutID As Long, Optional ByVal blnDeleteAll As Boolean = False) As Boolean
        ' When blnDeleteAll is False, only the row for intMobileCheckOutID is removed, through the
        ' typed adapter, and a missing ID makes Item(0) throw, which is logged and returned as
        ' False. When it is True, the ID is ignored and the whole table is emptied by the two SQL
        ' statements.
        Dim blnCompleted As Boolean = True
        Dim MyDataSet As New ZenlaRix.eaMobileCheckOutDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileCheckOutDataAdapter

        Try
            If blnDeleteAll = False Then
                MyDataAdapter.Fill(MyDataSet, intMobileCheckOutID)
                Dim eaMobileCheckOutRow As DataRow = MyDataSet.eaMobileCheckOut.Item(0)
                eaMobileCheckOutRow.Delete()
                MyDataAdapter.Update(MyDataSet)
            Else
                ' DELETE runs first and TRUNCATE second; if the DELETE throws, the TRUNCATE is
                ' never attempted and the method returns False. TRUNCATE TABLE also resets any
                ' identity column to its seed, so rows inserted afterwards get IDs starting again
                ' from the seed.
                clsGeneralMethods.nonquerySQL("DELETE FROM eaMobileCheckOut")
                clsGeneralMethods.nonquerySQL("truncate table eaMobileCheckOut")
            End If
        Catch ex As Exception
            blnCompleted = False
            LogError("MobileCheckOutDelete " & ex.Message)
        End Try
        Return blnCompleted

    End Function

    ''' <summary>
    ''' Returns Mobile CheckOut dataset.
    ''' </summary>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileCheckOutGetDataset() As DataSet
        ' As in MobileDisposeGetDataset, a failed Fill still returns the constructed dataset
        ' rather than Nothing.
        Dim ds As DataSet = Nothing

        Try
            ds = New ZenlaRix.eaMobileCheckOutDataSet()
            Dim da As New ZenlaRix.eaMobileCheckOutDataAdapter()
            da.Fill(ds)
        Catch ex As Exception
            LogError("MobileCheckOutGetDataset " & ex.Message)
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Check in a Consumable
    ''' </summary>
    ''' <returns>false if failed</returns>
    Public Shared Function MobileInventoryCheckInInsert(ByVal strAssetNo As String, ByVal dtScannedTime As Date, ByVal intQty As Integer, ByVal strSite As String, ByVal strLocation As String) As Boolean
        Dim blnInsertSuccess As Boolean = False
        Dim strSQL As String

        Try
            ' Uses the same split as the check-out insert: the quantity and formatted scan time
            ' are written into the SQL text, while the asset number, site and location are bound,
            ' each Nothing replaced by an empty string.
            strSQL = "INSERT INTO eaMobileInvCheckIn (MobileInvCheckInAssetNo, MobileInvCheckInScannedDate, MobileInvCheckInQty, MobileInvCheckInSite, MobileInvCheckInLocation) VALUES(@AssetNo,CONVERT(DATETIME, '" & Format(dtScannedTime, "yyyy-MM-dd HH:mm:ss") & "', 102), " & intQty & ", @Site, @Location)"
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                connection.Open()
                Using Command As New SqlCommand(strSQL, connection)
                    Command.Parameters.AddWithValue("@AssetNo", If(strAssetNo, String.Empty))
                    Command.Parameters.AddWithValue("@Site", If(strSite, String.Empty))
                    Command.Parameters.AddWithValue("@Location", If(strLocation, String.Empty))
                    ' Success means a non-zero affected-row count; a single-row INSERT reports 1,
                    ' giving True.
                    blnInsertSuccess = (Command.ExecuteNonQuery() <> 0)
                End Using
            End Using
        Catch ex As Exception
            blnInsertSuccess = False
            ' The failure is rethrown as a new plain Exception. Its message is this method's name,
            ' then the original message, then the scan time converted to text with the current
            ' culture. The original exception is not attached as InnerException, so its type and
            ' stack do not reach the caller.
            Throw New Exception("MobileInventoryCheckInInsert: " & ex.Message & " " & dtScannedTime)
        End Try

        Return blnInsertSuccess

    End Function


    ''' <summary>
    ''' Check in a new Asset
    ''' </summary>
    ''' <returns>false if failed</returns>
    Public Shared Function MobileCheckInInsert(ByVal strAssetNo As String, ByVal dtScannedTime As Date) As Boolean
        ' Uses the same add-row, Update, Commit pattern: any failure is logged and returns False,
        ' and the Finally block disposes the dataset and transaction on both paths.
        Dim MyTransaction As New ZenlaRix.DeklaritTransaction
        Dim MyDataSet As New ZenlaRix.eaMobileCheckInDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileCheckInDataAdapter

        Try
            MyDataSet.eaMobileCheckIn.AddeaMobileCheckInRow(strAssetNo, dtScannedTime)
            MyDataAdapter.Update(MyDataSet)
            MyTransaction.Commit()
            Return True
        Catch ex As Exception
            LogError("MobileCheckInInsert " & ex.Message)
            Return False
        Finally
            MyDataSet.Dispose()
            MyTransaction.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Deletes a Mobile CheckIn record
    ''' </summary>
    ''' <returns>false if fails</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileCheckInDelete(ByVal intMobileCheckInID As Long, Optional ByVal blnDeleteAll As Boolean = False) As Boolean
        ' Mirrors MobileCheckOutDelete for eaMobileCheckIn. It either deletes the single row by ID
        ' through the typed adapter or, when blnDeleteAll is True, empties the whole table with
        ' DELETE then TRUNCATE without using the ID.
        Dim blnCompleted As Boolean = True
        Dim MyDataSet As New ZenlaRix.eaMobileCheckInDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileCheckInDataAdapter

        Try
            If blnDeleteAll = False Then
                MyDataAdapter.Fill(MyDataSet, intMobileCheckInID)
                Dim eaMobileCheckInRow As DataRow = MyDataSet.eaMobileCheckIn.Item(0)
                eaMobileCheckInRow.Delete()
                MyDataAdapter.Update(MyDataSet)
            Else
                clsGeneralMethods.nonquerySQL("DELETE FROM eaMobileCheckIn")
                clsGeneralMethods.nonquerySQL("truncate table eaMobileCheckIn")
            End If
        Catch ex As Exception
            blnCompleted = False
            LogError("MobileCheckInDelete " & ex.Message)
        End Try
        Return blnCompleted

    End Function

    ''' <summary>
    ''' Returns Mobile CheckIn dataset.
    ''' </summary>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileCheckInGetDataset() As DataSet
        ' As with the other typed reads, a Fill failure is logged and the constructed dataset is
        ' still returned.
        Dim ds As DataSet = Nothing

        Try
            ds = New ZenlaRix.eaMobileCheckInDataSet()
            Dim da As New ZenlaRix.eaMobileCheckInDataAdapter()
            da.Fill(ds)
        Catch ex As Exception
            LogError("MobileCheckInGetDataset " & ex.Message)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Inserts a new Mobile Inventory record
    ''' </summary>
    ''' <returns>false if failed</returns>
    Public Shared Function MobileAuditInsert(ByVal strAssetNo As String, ByVal intAuditTypeID As Long, ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal intQty As Integer) As Boolean
        Dim strSQL As String
        Dim blnRetVal As Boolean = True

        Try
            ' The audit type ID and quantity go into the text as numbers, while the asset, site
            ' and location codes are bound, with Nothing mapped to an empty string. Unlike the
            ' consumable inserts, a failure here is logged and returned as False instead of
            ' thrown. True is returned whatever row count ExecuteNonQuery reports.
            strSQL = "INSERT INTO eaMobileAudit " & _
               "(MobileAuditAssetNo, MobileAuditTypeID, MobileAuditSiteCode, MobileAuditLocationCode, MobileAuditQty) VALUES " & _
               "(@AssetNo, " & intAuditTypeID & ", @SiteCode, @LocationCode, " & intQty & ")"

            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                connection.Open()
                Using Command As New SqlCommand(strSQL, connection)
                    Command.Parameters.AddWithValue("@AssetNo", If(strAssetNo, String.Empty))
                    Command.Parameters.AddWithValue("@SiteCode", If(strSiteCode, String.Empty))
                    Command.Parameters.AddWithValue("@LocationCode", If(strLocationCode, String.Empty))
                    Command.ExecuteNonQuery()
                End Using
            End Using


        Catch ex As Exception
            LogError("MobileAuditInsert " & ex.Message)
            blnRetVal = False
        End Try

        Return blnRetVal
    End Function


    ''' <summary>
    ''' Deletes a Mobile Inventory record
    ''' </summary>
    ''' <returns>false if fails</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileAuditDelete(ByVal intMobileAuditID As Long) As Boolean
        ' Loads the audit row for the ID, marks it Deleted and saves it. If no row matches,
        ' Item(0) throws, so the result is False with a log entry.
        Dim blnCompleted As Boolean = True
        Dim MyDataSet As New ZenlaRix.eaMobileAuditDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileAuditDataAdapter

        Try
            MyDataAdapter.Fill(MyDataSet, intMobileAuditID)

            Dim CurrencyRow As DataRow = MyDataSet.eaMobileAudit.Item(0)
            CurrencyRow.Delete()

            MyDataAdapter.Update(MyDataSet)
        Catch ex As Exception
            blnCompleted = False
            LogError("MobileAuditDelete " & ex.Message)
        End Try
        Return blnCompleted

    End Function

    ''' <summary>
    ''' Returns Mobile Inventory dataset.
    ''' </summary>
    ''' <returns>Dataset object</returns>
    Public Shared Function MobileAuditGetDataset() As DataSet
        Dim strSQL As String
        Dim retds As DataSet

        Try
            ' This is a new implementation - as the database will grow to upwards of 40K rows the typed dataset will not be able to handle not have enough memory allocated to it
            strSQL = "SELECT MobileAuditID, MobileAuditAssetNo, MobileAuditTypeID, " & _
            "MobileAuditSiteCode, MobileAuditLocationCode, MobileAuditQty " & _
            "FROM eaMobileAudit ORDER BY MobileAuditQty"

            ' Rows come back ordered by MobileAuditQty, smallest first. On any failure the method
            ' logs and returns Nothing, so callers must check the result before reading its
            ' tables.
            retds = SqlHelper.ExecuteDataset(gConnectionString, CommandType.Text, strSQL)

        Catch ex As Exception
            retds = Nothing
            LogError("MobileAuditGetDataset " & ex.Message)
        End Try

        Return retds

    End Function

    ''' <summary>
    ''' Inserts a new Mobile Maintenance record
    ''' </summary>
    ''' <returns>false if failed</returns>
    Public Shared Function MobileMaintenanceInsert(ByVal strAssetNo As String, ByVal strNotes As String, ByVal dateCompleted As Date, ByVal intConditionID As Long, ByVal intContactID As Long) As Boolean
        ' Uses the same add-row, Update, Commit pattern; the five values are passed to the typed
        ' row in the order asset number, notes, completion date, condition ID, contact ID.
        Dim MyTransaction As New ZenlaRix.DeklaritTransaction
        Dim MyDataSet As New ZenlaRix.eaMobileMaintenanceDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileMaintenanceDataAdapter

        Try
            MyDataSet.eaMobileMaintenance.AddeaMobileMaintenanceRow(strAssetNo, strNotes, dateCompleted, intConditionID, intContactID)
            MyDataAdapter.Update(MyDataSet)
            MyTransaction.Commit()
            Return True
        Catch ex As Exception
            LogError("MobileMaintenanceInsert " & ex.Message)
            Return False
        Finally
            MyDataSet.Dispose()
            MyTransaction.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Deletes a Mobile Maintenance record
    ''' </summary>
    ''' <returns>false if fails</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function MobileMaintenanceDelete(ByVal intMobileMaintenanceID As Long) As Boolean
        ' Deletes by ID through the typed adapter. A missing row makes Item(0) throw, which is
        ' logged and turned into False.
        Dim blnCompleted As Boolean = True
        Dim MyDataSet As New ZenlaRix.eaMobileMaintenanceDataSet
        Dim MyDataAdapter As New ZenlaRix.eaMobileMaintenanceDataAdapter

        Try
            MyDataAdapter.Fill(MyDataSet, intMobileMaintenanceID)

            Dim CurrencyRow As DataRow = MyDataSet.eaMobileMaintenance.Item(0)
            CurrencyRow.Delete()

            MyDataAdapter.Update(MyDataSet)
        Catch ex As Exception
            blnCompleted = False
            LogError("MobileMaintenanceDelete " & ex.Message)
        End Try
        Return blnCompleted

    End Function

    ''' <summary>
    ''' Returns Mobile Maintenance dataset.
    ''' </summary>
    ''' <returns>Dataset object</returns>
    Public Shared Function MobileMaintenanceGetDataset() As DataSet
        Dim strSQL As String
        ' rDataset is created before the Try, so the method never returns Nothing. Any failure
        ' leaves it empty or partly filled, and the exception is discarded without a log entry.
        Dim rDataset As New DataSet

        Try

            strSQL = "SELECT * FROM eaMobileMaintenance ORDER BY MobileMaintenanceCompletionDate"
            Using connection As New SqlConnection(gConnectionString)
                Dim command As New SqlCommand(strSQL, connection)
                connection.Open()
                Dim adapter As New SqlDataAdapter(command)
                ' Rows land in a table named eaMobileMaintenance, earliest completion date first.
                ' Only the connection is in a Using block; it is closed when the block ends.
                adapter.Fill(rDataset, "eaMobileMaintenance")
            End Using

        Catch ex As Exception
        End Try
        Return rDataset

    End Function

    ''' <summary>
    ''' Checks to make sure any mobile data has already been loaded
    ''' </summary>
    Public Shared Function MobileCheckOkayToWrite() As Boolean

        ' Writing is allowed only when all three mobile lookups return no rows. ElseIf stops at
        ' the first non-empty result, so later lookups run only when the earlier ones were empty.
        ' For example, one AssetMobile row gives False without querying asset types or locations.
        Dim blnOkayToWrite As Boolean = True

        Try

            ' AssetMobile
            If AssetMobileGetDataset("").Tables(0).Rows.Count > 0 Then
                blnOkayToWrite = False
            ElseIf AssetTypeMobileGetDataset("", "").Tables(0).Rows.Count > 0 Then
                blnOkayToWrite = False
            ElseIf LocationMobileGetDataset().Tables(0).Rows.Count > 0 Then
                blnOkayToWrite = False
            End If

        Catch ex As Exception
            ' If any lookup throws, the error is logged and writing is not allowed.
            LogError("MobileCheckOkayToWrite " & ex.Message)
            blnOkayToWrite = False
        End Try
        Return blnOkayToWrite

    End Function

    ''' <summary>
    ''' Delete Depreciation Table Record for Specified Asset
    ''' </summary>
    Public Shared Sub DepreciationDelete(ByVal intAssetID As Long)
        Dim strSQL As String

        ' The parameterised delete removes every depreciation row for the asset ID, which may be
        ' zero rows or many. There is no Try, so connection or SQL errors propagate to the caller.
        strSQL = "DELETE FROM eaDepreciation WHERE(AssetID = @AssetID)"
        Using connection As New SqlConnection(gConnectionString)
            connection.Open()
            Using Command As New SqlCommand(strSQL, connection)
                Command.Parameters.AddWithValue("@AssetID", intAssetID)
                Command.ExecuteNonQuery()
            End Using
            ' The explicit Close is followed by the Using block's Dispose, which also closes the
            ' connection.
            connection.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Returns dataset for specific Asset Depreciation object
    ''' </summary>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Calls stored procedure</remarks>
    Public Shared Function DepreciationGetDataset(ByVal intAssetID As Long) As DataSet
        Dim ds As ZenlaRix.vwDepreciationByAssetNoDataSet = Nothing

        Try
            ' Fills the typed view dataset filtered by the asset ID. A Fill failure is logged, and
            ' the constructed, possibly empty, dataset is still returned.
            ds = New ZenlaRix.vwDepreciationByAssetNoDataSet()
            Dim da As New ZenlaRix.vwDepreciationByAssetNoDataAdapter()
            da.Fill(ds, intAssetID)
        Catch ex As Exception
            LogError("DepreciationGetDataset " & ex.Message)
        End Try

        Return ds

    End Function

    Public Shared Function DepreciationInsert_1(ByVal strPurchaseOrder As String, ByVal intAssetID As Long, ByVal decPurchaseCost As Decimal, _
                                        ByVal decSalvageValue As Decimal, ByVal datePurchaseDate As Date, _
                                        ByVal intPeriodMonths As Integer, ByVal decCurrentValue As Decimal) As Boolean
    End Function

    Public Shared Function DepreciationUpdate_1(ByVal strPurchaseOrder As String, ByVal intDepreciationID As Long, ByVal decPurchaseCost As Decimal, ByVal decSalvageValue As Decimal, _
                    ByVal datePurchaseDate As Date, ByVal intPeriodMonths As Integer, ByVal decCurrentValue As Decimal) As Boolean
    End Function

    ''' <summary>
    ''' Return data from eaTransferTemp
    ''' </summary>
    ''' <returns>DataSet object</returns>
    Public Shared Function TransferTempGetDataset() As DataSet

        Try
            ' The result table is named tblTransfer, with rows ordered by eaTranferTempDate,
            ' earliest first. A failure is logged and Nothing is returned.
            Return clsGeneralMethods.returnSQLDataset("SELECT eaTranferTempID, eaTranferTempType, eaTranferTempAssetNo, eaTranferTempDate, eaTranferTempContactID, " & _
                                                      "eaTranferTempDueDate FROM eaTransferTemp ORDER BY eaTranferTempDate", "tblTransfer")
        Catch ex As Exception
            LogError("TransferTempGetDataset " & ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Inserts into the eaTransferTemp table
    ''' </summary>
    ''' <returns>True if completed</returns>
    ''' <remarks>True if completed</remarks>
    Public Shared Function TransferTempInsert(ByVal blnIsCheckIn As Integer, ByVal strAssetNo As String, ByVal dtScannedDate As Date, ByVal lngContactID As Long, ByVal dtDueDate As Date) As Boolean
        Dim strSQL As String

        Try
            ' Only the asset number is a parameter. The type value, contact ID and both dates are
            ' written into the SQL text, the dates in the same fixed pattern the consumable
            ' inserts use. The method returns True once ExecuteNonQuery completes and False with a
            ' log entry on any exception.
            strSQL = "INSERT INTO eaTransferTemp " & _
                        "(eaTranferTempType, eaTranferTempAssetNo, eaTranferTempDate, eaTranferTempContactID, eaTranferTempDueDate) VALUES (" & _
                        blnIsCheckIn & ", @AssetNo, CONVERT(DATETIME, '" & Format(dtScannedDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " & _
                        lngContactID & ", CONVERT(DATETIME, '" & Format(dtDueDate, "yyyy-MM-dd HH:mm:ss") & "', 102))"
            Using connection As New SqlConnection(gConnectionString)
                connection.Open()
                Using Command As New SqlCommand(strSQL, connection)
                    Command.Parameters.AddWithValue("@AssetNo", If(strAssetNo, String.Empty))
                    Command.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            LogError("TransferTempInsert " & ex.Message)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Clears the eaTransferTemp Table
    ''' </summary>
    ''' <returns>True if completed</returns>
    ''' <remarks>True if completed</remarks>
    Public Shared Function TransferTempClear() As Boolean
        Dim strSQL As String

        Try
            ' Uses the same DELETE-then-TRUNCATE sequence as the other clear-all paths, so the
            ' identity seed of eaTransferTemp is reset as well.
            strSQL = "DELETE FROM eaTransferTemp"
            clsGeneralMethods.nonquerySQL(strSQL)
            strSQL = "truncate table eaTransferTemp"
            clsGeneralMethods.nonquerySQL(strSQL)
        Catch ex As Exception
            LogError("TransferTempClear " & ex.Message)
            ' Returning Nothing from a Boolean function yields False, so callers get False with a
            ' log entry on failure and True otherwise.
            Return Nothing
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Deletes a mobile inventory row, used when a row is successfully transferred to master table or rejected by the user due to duplicate 
    ''' invstock row.
    ''' </summary>
    ''' <param name="lngMobileCheckInID">The Primary Key</param>
    ''' <returns>Returns true if completed</returns>
    Public Shared Function MobileInventoryCheckInDelete(ByVal lngMobileCheckInID As Long, Optional ByVal blnDeleteAll As Boolean = False) As Boolean
        Dim blnDeleted As Boolean = True
        Try
            ' The single-row branch writes the Long ID directly into the WHERE text. An ID with no
            ' matching row deletes nothing and still returns True, because nonquerySQL's result is
            ' not examined. When blnDeleteAll is True, the ID is ignored.
            If blnDeleteAll = False Then
                'delete the data from the eaMobileInvCheckIn after it is committed
                clsGeneralMethods.nonquerySQL("DELETE FROM eaMobileInvCheckIn WHERE(MobileInvCheckInID = " & lngMobileCheckInID & ")")
            Else
                ' If the DELETE throws, the TRUNCATE does not run and the method returns False; on
                ' success the TRUNCATE also resets the identity seed.
                clsGeneralMethods.nonquerySQL("DELETE FROM eaMobileInvCheckIn")
                clsGeneralMethods.nonquerySQL("truncate table eaMobileInvCheckIn")
            End If
        Catch ex As Exception
            blnDeleted = False
            LogError("MobileInventoryCheckInDelete " & ex.Message)
        End Try

        Return blnDeleted
    End Function

    ''' <summary>
    ''' Deletes a mobile inventory row, used when a row is successfully transferred to master table or rejected by the user due to duplicate 
    ''' invstock row.
    ''' </summary>
    ''' <param name="lngMobileCheckOutID">The Primary Key</param>
    ''' <returns>Returns true if completed</returns>
    Public Shared Function MobileInventoryCheckOutDelete(ByVal lngMobileCheckOutID As Long, Optional ByVal blnDeleteAll As Boolean = False) As Boolean
        Dim blnDeleted As Boolean = True
        Try
            ' Mirrors MobileInventoryCheckInDelete for eaMobileInvCheckOut. The ID is written into
            ' the WHERE text for a single delete, or ignored when the whole table is emptied.
            If blnDeleteAll = False Then
                'delete the data from the eaMobileInvCheckOut after it is committed
                clsGeneralMethods.nonquerySQL("DELETE FROM eaMobileInvCheckOut WHERE(MobileInvCheckOutID = " & lngMobileCheckOutID & ")")
            Else
                clsGeneralMethods.nonquerySQL("DELETE FROM eaMobileInvCheckOut")
                clsGeneralMethods.nonquerySQL("truncate table eaMobileInvCheckOut")
            End If
        Catch ex As Exception
            blnDeleted = False
            LogError("MobileInventoryCheckOutDelete " & ex.Message)
        End Try

        Return blnDeleted
    End Function

    Public Shared Function ConsumableAdjustStock(ByVal lngInventoryID As Long, ByVal intQuantity As Integer) As Integer
        Dim strSQL As String
        Dim intNoOfRows As Integer

        Try

            ' Overwrites InventoryInStockQty with intQuantity rather than adding to it, so callers
            ' pass the new total. For example, a stock of 10 with 3 checked out needs intQuantity
            ' 7.
            strSQL = "UPDATE iInventory SET InventoryInStockQty = @Quantity WHERE (InventoryID = @InventoryID)"
            Using connection As New SqlConnection(gConnectionString)
                connection.Open()
                Using Command As New SqlCommand(strSQL, connection)
                    Command.Parameters.AddWithValue("@Quantity", intQuantity)
                    Command.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                    ' The returned value is the number of rows matched: 0 when no inventory row
                    ' has that ID, and -1 (from the Catch) when an exception was logged.
                    intNoOfRows = Command.ExecuteNonQuery()
                End Using
                connection.Close()
            End Using
        Catch ex As Exception
            LogError("ConsumableAdjustStock " & ex.Message)
            Return -1
        End Try

        Return intNoOfRows

    End Function

    ''' <summary>
    ''' Returns data from eaMobileInvCheckIn table
    ''' </summary>
    ''' <returns>DataSet object</returns>
    Public Shared Function ConsumableInGetDataset() As DataSet
        Dim strSQL As String
        Dim ds As DataSet

        Try

            ' The LEFT OUTER JOIN keeps every check-in row. The eaAsset.AssetNo column is NULL in
            ' the result when the scanned asset number matches no asset, which separates known
            ' numbers from unknown ones. There is no ORDER BY, so row order is whatever the server
            ' returns, and Nothing is returned on failure.
            strSQL = "SELECT eaMobileInvCheckIn.MobileInvCheckInID, " & _
                     "eaMobileInvCheckIn.MobileInvCheckInAssetNo, eaMobileInvCheckIn.MobileInvCheckInScannedDate, eaMobileInvCheckIn.MobileInvCheckInQty, eaMobileInvCheckIn.MobileInvCheckInSite, eaMobileInvCheckIn.MobileInvCheckInLocation, eaAsset.AssetNo " & _
                     "FROM eaMobileInvCheckIn LEFT OUTER JOIN eaAsset ON eaMobileInvCheckIn.MobileInvCheckInAssetNo = eaAsset.AssetNo "

            ds = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL)

        Catch ex As Exception
            LogError("ConsumableInGetDataset " & ex.Message)
            Return Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Returns data from eaMobileInvCheckOut table
    ''' </summary>
    ''' <returns>DataSet object</returns>
    Public Shared Function ConsumableOutGetDataset() As DataSet
        Dim strSQL As String
        Dim ds As DataSet

        Try

            ' The two LEFT OUTER JOINs keep every check-out row: eaAsset.AssetNo is NULL for
            ' unknown asset numbers, and the contact names are NULL when ContactID matches no
            ' contact. SQL Server's = comparison ignores trailing blanks, so the space added by
            ' MobileInventoryCheckOutInsert does not stop the asset join from matching.
            strSQL = "SELECT eaMobileInvCheckOut.MobileInvCheckOutID, eaMobileInvCheckOut.ContactID, eaMobileInvCheckOut.MobileInvCheckOutAssetNo, " & _
                     "eaMobileInvCheckOut.MobileInvCheckOutScannedDate, eaMobileInvCheckOut.MobileInvCheckOutQty, xContacts.ContactLastName, xContacts.ContactFirstName, " & _
                     "eaMobileInvCheckOut.MobileInvCheckOutSite, eaMobileInvCheckOut.MobileInvCheckOutLocation, eaAsset.AssetNo " & _
                     "FROM eaMobileInvCheckOut LEFT OUTER JOIN eaAsset ON eaMobileInvCheckOut.MobileInvCheckOutAssetNo = eaAsset.AssetNo LEFT OUTER JOIN xContacts ON eaMobileInvCheckOut.ContactID = xContacts.ContactID"

            ds = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL)

        Catch ex As Exception
            LogError("ConsumableOutGetDataset " & ex.Message)
            Return Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Checks contact checkout limit
    ''' </summary>
    Public Shared Function InventoryCheckOutLimitByContact(ByVal intContactID As Integer,
                                                           ByVal strAssetNumber As String,
                                    ByRef dtDate As DateTime) As Boolean

        ' Finds the latest Check Out transaction for this asset and contact, adds the asset type's
        ' checkout length to get a due date, and compares that with today. dtDate is ByRef: it
        ' receives the transaction date when a row is found and keeps the value passed in
        ' otherwise.
        Dim objCommand As SqlCommand
        Dim objReader As SqlDataReader
        ' -1 marks that no checkout transaction was found. It stays -1 when the reader returns no
        ' rows, and then the method returns False without any date arithmetic.
        Dim intNumberOfDays As Integer = -1
        Dim dtCheckoutDueDate As DateTime

        Dim strSQL As String
        Dim dtObjDayCount As TimeSpan
        Dim blnBlockUser As Boolean = False

        ' TOP (1) with ORDER BY TransactionDate DESC picks the most recent checkout, so the While
        ' loop below runs at most once.
        strSQL = "SELECT TOP (1) eaTransaction.TransactionDate, eaAssetType.AssetTypeCheckoutLength FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " & _
                 "INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                 "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                 "WHERE (eaAsset.AssetNo = @AssetNo) AND (xContacts.ContactID = @ContactID) AND (eaTransactionTypes.TransactionTypeDescription = N'Check Out') " & _
                 "ORDER BY eaTransaction.TransactionDate DESC"
        'parameters prevent sql injection
        Using objConnection As New SqlConnection(gConnectionString)
            objCommand = New SqlCommand(strSQL, objConnection)

            'set values
            objConnection.Open()
            objCommand.Parameters.AddWithValue("@ContactID", intContactID).Value = intContactID
            objCommand.Parameters.AddWithValue("@AssetNo", strAssetNumber).Value = strAssetNumber
            'get reader
            objReader = objCommand.ExecuteReader
            While objReader.Read
                ' Item returns Object, and the assignments rely on implicit conversion. A NULL
                ' TransactionDate or AssetTypeCheckoutLength therefore raises a cast exception,
                ' which reaches the caller because this method has no Try.
                dtDate = objReader.Item("TransactionDate")
                intNumberOfDays = objReader.Item("AssetTypeCheckoutLength")
            End While
            objReader.Close()
            objConnection.Close()
        End Using

        If intNumberOfDays > -1 Then
            'Calculate assets overdue date
            dtCheckoutDueDate = dtDate.AddDays(intNumberOfDays).Date.AddHours(2)
            ' Days is the whole-day part of today minus the due date: negative before the due day,
            ' 0 on it, and 1 or more once past it. With a due day three days after checkout, the
            ' value on that day is 0; one day later it is 1.
            dtObjDayCount = Now.Date.AddHours(2) - dtCheckoutDueDate

            'Check if assets overdue
            If dtObjDayCount.Days <= 0 Then
                'user does not need to be blocked
                blnBlockUser = True
            End If

        End If

        ' The result is True when the due day is today or later, and False when the asset is at
        ' least one day past due or no checkout was found.
        Return blnBlockUser
    End Function

End Class

' Reads and writes stock records in iInventory, together with their asset, location and check-out
' data, and manages a staging table of mobile scans. AssetConsumableGetID and InventoryGetID turn
' an asset number, location and department into the AssetID and InventoryID that the other methods
' take. Several lookups come in two forms. One opens its own connection from gConnectionString or
' goes through SQLHelper. The other runs on a SqlConnection the caller has already opened and
' leaves it open, so several calls can share one connection. Most methods catch exceptions and
' return 0, False or Nothing, which is also what they return when no row matches; some paths write
' to LogError first.
Imports Infragistics.Win.UltraWinGrid
Imports ZenlaRixBusinessFramework
Imports ZenlaRixBusinessFramework.clsGlobalEnums
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework.ApplicationVariables
Imports system.configuration

Partial Public Class clsDatabaseFunctions

#Region "Inventory"


    ''' <summary>
    ''' Finds the latest check-out of the asset by this contact and compares its due day with today.
    ''' dtDate receives that check-out's date and is left untouched when there is none. The cnn
    ''' connection must already be open. Any exception from the query reaches the caller.
    ''' </summary>
    Public Shared Function InventoryCheckOutLimitByContact(ByVal cnn As SqlConnection, ByVal intContactID As Integer, ByVal strAssetNumber As String, ByRef dtDate As DateTime) As Boolean
        Dim strsql As String
        ' -1 marks "no check-out row found", so the method then returns False without any date
        ' arithmetic.
        Dim intDays As Integer = -1
        Dim dtCheckOutLimit As DateTime
        Dim objTimespan As TimeSpan
        Dim blnOverLimit As Boolean = False
        ' TOP (1) with ORDER BY TransactionDate DESC keeps only the most recent check-out, so the
        ' loop below reads at most one row.
        strsql = "SELECT TOP (1) eaTransaction.TransactionDate, eaAssetType.AssetTypeCheckoutLength " & _
                "FROM eaTransaction INNER JOIN " & _
                "eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " & _
                "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                "WHERE (eaAsset.AssetNo = @AssetNo) AND (xContacts.ContactID = @ContactID) AND (eaTransactionTypes.TransactionTypeDescription = N'Check Out') " & _
                "ORDER BY eaTransaction.TransactionDate DESC"
        Dim sqlcmd As New SqlCommand(strsql, cnn)
        sqlcmd.Parameters.AddWithValue("@ContactID", intContactID).Value = intContactID
        sqlcmd.Parameters.AddWithValue("@AssetNo", strAssetNumber).Value = strAssetNumber
        Using sqldatareader As SqlDataReader = sqlcmd.ExecuteReader
        While sqldatareader.Read
            dtDate = CDate(sqldatareader("TransactionDate"))
            intDays = CInt(sqldatareader("AssetTypeCheckoutLength"))
        End While
        sqldatareader.Close()
        End Using
        If intDays > -1 Then
            ' Both this limit and today are taken at 02:00 on their dates, so the times cancel and
            ' the span counts whole days. For example, with a check-out length of 7 the limit is
            ' day 7 after the check-out date.
            dtCheckOutLimit = dtDate.AddDays(intDays).Date.AddHours(2)
            objTimespan = Now.Date.AddHours(2) - dtCheckOutLimit
            ' Days is today minus the limit, so the result is True on or before the limit day.
            ' Three days after check-out with length 7, Days is -4, giving True; on day 7 it is 0,
            ' giving True; on day 9 it is 2, giving False.
            If objTimespan.Days <= 0 Then
                blnOverLimit = True
            End If
        End If
        Return (blnOverLimit)
    End Function


    Public Shared Function InventoryGetCurrentQty(ByVal lngInventoryID As Long) As Integer
        Dim strSQL As String
        Dim dsSearch As DataSet
        Dim intQty As Integer
        Try
            ' The ID is a Long, so concatenating it can only produce digits and a sign.
            strSQL = "SELECT InventoryInStockQty FROM iInventory WHERE (InventoryID = " & lngInventoryID & ")"
            dsSearch = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
            If dsSearch.Tables(0).Rows.Count > 0 Then
                ' The assignment relies on implicit conversion. A null stock value throws, is
                ' caught, and the method returns 0, the same as when no row matches.
                intQty = dsSearch.Tables(0).Rows(0).Item("InventoryInStockQty")
            End If
        Catch ex As Exception
        End Try
        Return intQty
    End Function

    Public Shared Function InventoryCheckIfConsumable(ByVal strAssetNo As String) As Boolean
        Dim strSQL As String
        Dim dsSearch As DataSet
        Dim isConsumable As Boolean
        Try
            ' Doubling each single quote keeps an asset number such as O'Neil inside the string
            ' literal.
            strSQL = "SELECT AssetIsConsumable FROM eaAsset WHERE (AssetNo = '" & Replace(strAssetNo, "'", "''") & "')"
            dsSearch = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
            If dsSearch.Tables(0).Rows.Count > 0 Then
                isConsumable = dsSearch.Tables(0).Rows(0).Item("AssetIsConsumable")
            Else
                isConsumable = False
            End If
        Catch ex As Exception
        End Try
        Return isConsumable
    End Function


    ''' <summary>
    ''' Opens and disposes its own connection, so it can be called without one. It returns 0 when no
    ''' row matches or the query fails.
    ''' </summary>
    Public Shared Function InventoryGetAssetID_1(ByVal lngInventoryID As Long) As Long
        Dim strSQL As String
        Dim lngAssetID As Long = 0
        Try
            strSQL = "SELECT AssetID FROM iInventory WHERE(InventoryID = @InventoryID)"

            Using SQLConnection As New SqlConnection(gConnectionString)
                Dim sqlcmd As New SqlCommand(strSQL, SQLConnection)

                SQLConnection.Open()

                sqlcmd.Parameters.AddWithValue("@InventoryID", lngInventoryID).Value = lngInventoryID

                Dim sqldatareader As SqlDataReader = sqlcmd.ExecuteReader

                ' InventoryID is expected to match at most one row; if several matched, the last
                ' one read would win.
                While sqldatareader.Read
                    lngAssetID = sqldatareader.Item(0)
                End While


                sqldatareader.Close()
                SQLConnection.Close()
            End Using
        Catch ex As Exception
            lngAssetID = 0
        End Try

        Return lngAssetID
    End Function

    ''' <summary>
    ''' Runs on the caller's already open connection and leaves it open, unlike
    ''' InventoryGetAssetID_1. It returns 0 when no row matches or on error.
    ''' </summary>
    Public Shared Function InventoryGetAssetID(ByVal SQLConnection As SqlConnection, ByVal lngInventoryID As Long) As Long
        Dim strSQL As String
        Dim lngAssetID As Long = 0
        Try
            strSQL = "SELECT AssetID FROM iInventory WHERE(InventoryID = @InventoryID)"
            Dim sqlcmd As New SqlCommand(strSQL, SQLConnection)
            sqlcmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
            Using sqldatareader As SqlDataReader = sqlcmd.ExecuteReader
            While sqldatareader.Read
                lngAssetID = sqldatareader.Item(0)
            End While
            sqldatareader.Close()
            End Using
        Catch ex As Exception
            lngAssetID = 0
        End Try
        Return lngAssetID
    End Function


    ''' <summary>
    ''' Same pattern as InventoryGetAssetID_1, returning the LocationID instead. An exception leaves
    ''' the 0 default in place.
    ''' </summary>
    Public Shared Function InventoryGetLocationID_1(ByVal lngInventoryID As Long) As Long
        Dim strSQL As String
        Dim lngLocationID As Long = 0
        Try
            strSQL = "SELECT LocationID FROM iInventory WHERE(InventoryID = @InventoryID)"

            Using SQLConnection As New SqlConnection(gConnectionString)
                Dim sqlcmd As New SqlCommand(strSQL, SQLConnection)

                SQLConnection.Open()

                sqlcmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                Dim sqldatareader As SqlDataReader = sqlcmd.ExecuteReader

                While sqldatareader.Read
                    lngLocationID = sqldatareader.Item(0)
                End While


                sqldatareader.Close()
                SQLConnection.Close()
            End Using
        Catch ex As Exception
        End Try

        Return lngLocationID
    End Function

    ''' <summary>
    ''' Runs on the caller's open connection and does not close it. It returns 0 when there is no
    ''' row or the query fails.
    ''' </summary>
    Public Shared Function InventoryGetLocationID(ByVal SQLConnection As SqlConnection, ByVal lngInventoryID As Long) As Long
        Dim strSQL As String
        Dim lngLocationID As Long = 0
        Try
            strSQL = "SELECT LocationID FROM iInventory WHERE(InventoryID = @InventoryID)"

            Dim sqlcmd As New SqlCommand(strSQL, SQLConnection)

            sqlcmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)

            Using sqldatareader As SqlDataReader = sqlcmd.ExecuteReader

            While sqldatareader.Read
                lngLocationID = sqldatareader.Item(0)
            End While


            sqldatareader.Close()
            End Using
        Catch ex As Exception
        End Try

        Return lngLocationID
    End Function

    ''' <summary>
    ''' Inner joins require the inventory row to have an asset and a location that belongs to a
    ''' site. A row lacking any of these gives an empty table rather than an error.
    ''' </summary>
    Public Shared Function InventoryGetDatasetLinkwithAsset(ByVal lngInventoryId As Long) As DataSet
        Try
            ' The second argument, "Move", is passed through to returnSQLDataset unchanged.
            Return clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaAsset.AssetSerialNo, eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, " & _
                    "eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, " & _
                    "eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetPicture, eaAsset.AssetIsMaintained, " & _
                    "eaAsset.AssetDueBackDate, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, iInventory.LocationID, iInventory.DepartmentID, iInventory.InventoryID, eaSite.SiteID, " & _
                    "iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, iInventory.InventoryPackedQty, iInventory.InventoryInStockQty, iInventory.InventoryUnit, iInventory.InventoryCost, " & _
                    "eaLocation.LocationName, eaSite.SiteDescription " & _
                    "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN " & _
                    "eaAsset INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID " & _
                    "WHERE(iInventory.InventoryID = " & lngInventoryId & ")", "Move")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function AssetConsumableGetID(ByVal strConsumableNo As String, ByVal lngLocationID As Long, ByVal lngDeptID As Long) As Long
        Dim strSQL As String
        Dim dsSearch As DataSet
        Dim lngAssetID As Long
        Try
            ' All four conditions must hold. The same asset number at another location or
            ' department, or a non-consumable asset, yields 0.
            strSQL = "SELECT AssetID FROM eaAsset WHERE (AssetNo = '" & Replace(strConsumableNo, "'", "''") & "') AND (LocationID = " & lngLocationID & ") AND (DepartmentID = " & lngDeptID & ") AND (AssetIsConsumable = 1)"
            dsSearch = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
            If dsSearch.Tables(0).Rows.Count > 0 Then
                lngAssetID = dsSearch.Tables(0).Rows(0).Item("AssetID")
            Else
                lngAssetID = 0
            End If
        Catch ex As Exception
            LogError("ConsumableGetID " & ex.Message)
            Return 0
        End Try

        Return lngAssetID
    End Function


    Public Shared Function InventoryGetID(ByVal lngAssetID As Long, ByVal lngLocationID As Long, ByVal lngDeptID As Long) As Long
        Dim strSQL As String
        Dim dsSearch As DataSet
        Dim lngInventoryID As Long
        Try
            ' A department ID of 0 or less drops the department filter, so the first inventory row
            ' for the asset at that location is taken, whatever its department.
            If lngDeptID > 0 Then
                strSQL = "SELECT InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID FROM iInventory WHERE(AssetID = " & lngAssetID & ") And (LocationID = " & lngLocationID & ") And (DepartmentID = " & lngDeptID & ")"
            Else
                strSQL = "SELECT InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID FROM iInventory WHERE(AssetID = " & lngAssetID & ") And (LocationID = " & lngLocationID & ")"
            End If
            dsSearch = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
            If dsSearch.Tables(0).Rows.Count > 0 Then
                lngInventoryID = dsSearch.Tables(0).Rows(0).Item("InventoryID")
            Else
                lngInventoryID = 0
            End If
        Catch ex As Exception
            LogError("InventoryGetID " & ex.Message)
            Return 0
        End Try

        Return lngInventoryID
    End Function

    Public Shared Function InventoryGetDataset(ByVal lngAssetID As Long, ByVal lngLocationID As Long, ByVal lngDeptID As Long) As DataSet
        Dim strSQL As String
        Dim dsSearch As DataSet
        Try
            ' Only exactly 0 drops the department filter here. A negative department ID is still
            ' applied as a filter, whereas InventoryGetID ignores it.
            If lngDeptID = 0 Then
                strSQL = "SELECT InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID FROM iInventory WHERE(AssetID = " & lngAssetID & ") And (LocationID = " & lngLocationID & ")"
            Else
                strSQL = "SELECT InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID FROM iInventory WHERE(AssetID = " & lngAssetID & ") And (LocationID = " & lngLocationID & ") And (DepartmentID = " & lngDeptID & ")"
            End If
            dsSearch = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
        Catch ex As Exception
            LogError("InventoryGetDataset " & ex.Message)
            Return Nothing
        End Try
        Return dsSearch
    End Function

    ''' <summary>
    ''' Values are concatenated into the statement, and the unit text has its single quotes doubled.
    ''' The new InventoryID is not returned. The result is True unless the statement throws.
    ''' </summary>
    Public Shared Function InventoryInsert(ByVal intMinStockQty As Integer, ByVal intMaxStockQty As Integer, ByVal intReorderStockQty As Integer, ByVal intPackedQty As Integer, ByVal intInStockQty As Integer, ByVal lngAssetID As Long, ByVal strUnit As String, ByVal dblCost As Double, ByVal lngLocationID As Long, ByVal lngDepartmentID As Long) As Boolean
        Dim lngInventoryID As Long
        Try
            Dim strSQL As String = "INSERT INTO iInventory (InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) VALUES (" & intMinStockQty & ", " & intMaxStockQty & ", " & intReorderStockQty & ", " & intPackedQty & ", " & intInStockQty & ", " & lngAssetID & ", '" & Replace(strUnit, "'", "''") & "', " & dblCost & ", " & lngLocationID & ", " & lngDepartmentID & ")"
            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL)
        Catch ex As Exception
            LogError("InventoryInsert " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same insert run on the caller's open connection, which stays open afterwards.
    ''' </summary>
    Public Shared Function InventoryInsert(ByVal SQLConnection As SqlConnection, ByVal intMinStockQty As Integer, ByVal intMaxStockQty As Integer, ByVal intReorderStockQty As Integer, ByVal intPackedQty As Integer, ByVal intInStockQty As Integer, ByVal lngAssetID As Long, ByVal strUnit As String, ByVal dblCost As Double, ByVal lngLocationID As Long, ByVal lngDepartmentID As Long) As Boolean
        Dim lngInventoryID As Long
        Try
            Dim strSQL As String = "INSERT INTO iInventory (InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) VALUES (" & intMinStockQty & ", " & intMaxStockQty & ", " & intReorderStockQty & ", " & intPackedQty & ", " & intInStockQty & ", " & lngAssetID & ", '" & Replace(strUnit, "'", "''") & "', " & dblCost & ", " & lngLocationID & ", " & lngDepartmentID & ")"
            Using sqlcmd As New SqlCommand(strSQL, SQLConnection)
                sqlcmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            LogError("InventoryInsert " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The result is True even when no row had this ID, because the affected row count is not
    ''' checked.
    ''' </summary>
    Public Shared Function InventoryDelete(ByVal intInventoryID As Integer) As Boolean
        Dim lngInventoryID As Long
        Try
            Dim strSQL As String = "DELETE FROM iInventory WHERE (InventoryID = " & intInventoryID & ")"
            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL)
        Catch ex As Exception
            LogError("InventoryDelete " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Overwrites every stock figure, the unit and the cost of one row. AssetID, LocationID and
    ''' DepartmentID are left as they were.
    ''' </summary>
    Public Shared Function InventoryUpdate(ByVal lngInventoryID As Long, ByVal intMinStockQty As Integer, ByVal intMaxStockQty As Integer, ByVal intReorderStockQty As Integer, ByVal intPackedQty As Integer, ByVal intInStockQty As Integer, ByVal strUnit As String, ByVal dblCost As Double) As Boolean
        Dim intRowsAffected As Long
        Try
            Dim strSQL As String = "UPDATE iInventory SET InventoryMinStockQty = " & intMinStockQty & ", InventoryMaxStockQty = " & intMaxStockQty & ", InventoryReorderStockQty = " & intReorderStockQty & ", InventoryPackedQty = " & intPackedQty & ", InventoryInStockQty = " & intInStockQty & ", InventoryUnit = '" & Replace(strUnit, "'", "''") & "', InventoryCost = " & dblCost & " WHERE (InventoryID = " & lngInventoryID & ")"
            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL)
        Catch ex As Exception
            LogError("InventoryUpdate " & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' With blnIsIncrement True, intQty is added to the stored stock, so a negative value lowers
    ''' it; for example, 12 with -3 becomes 9. With False, the stock is set to intQty outright.
    ''' </summary>
    Public Shared Function InventoryUpdateQuantity(ByVal lngInventoryID As Long, ByVal intQty As Integer, Optional ByVal blnIsIncrement As Boolean = True) As Boolean
        Dim intRowsAffected As Long
        Try
            Dim strSQL As String
            Dim intTotalQty As Integer
            If blnIsIncrement = True Then
                ' The increment is applied in the database to the stored figure, so a change
                ' written by another user in the meantime is kept.
                strSQL = "UPDATE iInventory SET InventoryInStockQty = InventoryInStockQty + @Qty WHERE (InventoryID = @InventoryID)"
            Else
                intTotalQty = intQty
                ' This absolute form writes the number into the text. Any change saved since the
                ' caller read the stock is overwritten.
                strSQL = "UPDATE iInventory SET InventoryInStockQty = " & intTotalQty & " WHERE (InventoryID = " & lngInventoryID & ")"
            End If
            ' Both parameters are passed in either mode. The absolute statement simply does not
            ' reference them.
            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL, {New SqlParameter("@Qty", intQty), New SqlParameter("@InventoryID", lngInventoryID)})
        Catch ex As Exception
            LogError("InventoryUpdate " & ex.Message)
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Runs on the caller's open connection.
    ''' </summary>
    Public Shared Function InventoryUpdateQuantity(ByVal SQLConnection As SqlConnection, ByVal lngInventoryID As Long, ByVal intQty As Integer, Optional ByVal blnIsIncrement As Boolean = True) As Boolean
        Dim intRowsAffected As Long
        ' For example, a stock of 12 with intQty 5 becomes 17 when incrementing and 5 when not.
        Dim intTotalQty As Integer = intQty
        Dim strSQL As String
        Try
            If blnIsIncrement = True Then
                strSQL = "UPDATE iInventory SET InventoryInStockQty = InventoryInStockQty + @Qty WHERE (InventoryID = @InventoryID)"
            Else
                strSQL = "UPDATE iInventory SET InventoryInStockQty = " & intTotalQty & " WHERE (InventoryID = @InventoryID)"
            End If

            Using sqlcmd As New SqlCommand(strSQL, SQLConnection)
                sqlcmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
                sqlcmd.Parameters.AddWithValue("@Qty", intQty)
                intRowsAffected = sqlcmd.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            LogError("InventoryUpdate " & ex.Message)
            Return False
        End Try
        ' The affected row count is converted to the Boolean result: 0 (no row with this
        ' InventoryID) gives False, and any other count gives True.
        Return intRowsAffected
    End Function

    ''' <summary>
    ''' Fills missing IDs in booking links from AssetInventoryID. Non-consumable rows get AssetID
    ''' and consumable rows get InventoryID. Only null columns are written, so running it again
    ''' changes nothing already set.
    ''' </summary>
    Public Shared Sub BookingUpdateIDInAssetColumn()
        Try
            Dim strSQL As String = "UPDATE ilnkBookingAsset SET AssetID = AssetInventoryID WHERE(lnkBookingAssetIsConsumable = 0) And (AssetID Is NULL)"
            ' If this statement throws, the consumable update below is skipped, and nothing is
            ' reported.
            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL)
            strSQL = "UPDATE ilnkBookingAsset SET InventoryID = AssetInventoryID WHERE(lnkBookingAssetIsConsumable = 1) And (InventoryID Is NULL)"
            SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, strSQL)
        Catch ex As Exception

        End Try

    End Sub

    Public Shared Function InventoryTransferTempGetDataset() As DataSet
        Try
            ' Ordering by TempScannedDate returns the scans oldest first, in the order they were
            ' made.
            Return clsGeneralMethods.returnSQLDataset("SELECT ContactID, TempAssetNo, TempScannedDate, TempQty, TempSite, TempLocation, TempIsCheckIn FROM iMobileInventoryTemp ORDER BY TempScannedDate", "iMobileInventoryTemp")
        Catch ex As Exception
            LogError("InventoryTransferTempGetDataset " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' blnIsCheckIn is an Integer and is written as the number itself. The asset number goes in as
    ''' a Unicode (N-prefixed) literal, and the site and location as plain literals.
    ''' </summary>
    Public Shared Function InventoryTransferTempInsert(ByVal blnIsCheckIn As Integer, ByVal strAssetNo As String, ByVal dtScannedDate As DateTime, ByVal lngContactID As Long, ByVal dtDueDate As DateTime, ByVal intQty As Integer, ByVal strSite As String, ByVal strLocation As String) As Boolean
        Try
            ' The scan time is sent as text in year-month-day order and converted to DATETIME on
            ' the server.
            clsGeneralMethods.nonquerySQL("INSERT INTO iMobileInventoryTemp (TempIsCheckIn, TempAssetNo, TempScannedDate, ContactID, TempQty, TempSite, TempLocation) " & _
                                          "VALUES (" & blnIsCheckIn & ", N'" & Replace(strAssetNo, "'", "''") & "', CONVERT(DATETIME, '" & Format(dtScannedDate, "yyyy-MM-dd HH:mm:ss") & "', 102), " & lngContactID & ", " & intQty & ", " & "'" & Replace(strSite, "'", "''") & "', " & "'" & Replace(strLocation, "'", "''") & "')")
            Return True
        Catch ex As Exception
            LogError("InventoryTransferTempInsert " & ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function InventoryTransferTempClear() As Boolean
        Try
            ' DELETE runs first. If it throws, TRUNCATE is skipped and the method returns False.
            clsGeneralMethods.nonquerySQL("DELETE FROM iMobileInventoryTemp")
            ' TRUNCATE empties the table again and, if the table has an identity column, resets
            ' its seed.
            clsGeneralMethods.nonquerySQL("truncate table iMobileInventoryTemp")
        Catch ex As Exception
            LogError("InventoryTransferTempClear " & ex.Message)
            Return False
        End Try
        Return True
    End Function



#End Region


    ''' <summary>
    ''' Returns import log entries between the two times, or Nothing on error.
    ''' </summary>
    Public Shared Function ImportLogGetDataset(ByVal dtFrom As Date, ByVal dtTo As Date) As DataSet
        Dim strSQL As String
        Try
            ' BETWEEN includes both ends, and the upper bound is dtTo plus one minute. A dtTo of
            ' 17:30:00 therefore also takes entries logged up to and including 17:31:00.
            strSQL = "SELECT ImportLogID, ImportLogAssetNo, ImportLogDescription, ImportLogDate FROM eaImportLog WHERE (ImportLogDate BETWEEN CONVERT(DATETIME, '" & Format(dtFrom, "yyyy-MM-dd HH:mm:ss") & "', 102) AND " & _
                "CONVERT(DATETIME, '" & Format(dtTo.AddMinutes(1), "yyyy-MM-dd HH:mm:ss") & "', 102))"
            Return SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
        Catch ex As Exception
            LogError("Error " & ex.Message)
            Return Nothing
        End Try
    End Function

End Class

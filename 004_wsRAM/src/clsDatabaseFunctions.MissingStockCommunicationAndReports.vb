' Reads and writes missing-stock and mobile-move records, supplies lookup datasets for the
' Communication methods, and builds check-out, disposal, maintenance and audit report datasets.
' Writes use generated typed dataset and adapter pairs: a row is added or loaded and edited, the
' adapter's Update sends it, and a DeklaritTransaction is committed after Update in the insert and
' update methods. Raw SQL queries are built as strings and run through SQLHelper or
' clsGeneralMethods against ApplicationVariables.gConnectionString. Errors are logged and
' swallowed, so callers get False, Nothing, or an empty or partly filled dataset and must check
' for each. The check-out reports pass a raw query result through GetNewestDateSubSet, which uses
' checkIfInDataSetAlready and ReturnLatestRow to keep one latest row per AssetNo. Option Strict
' Off lets the late-bound comparisons of DataRow values compile.
Option Strict Off

Imports Valtatia.DatabaseUpgrade
Imports Valtatia.SerialSync.Desktop
Imports ZenlaRix

Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports InTheHand.Net.Bluetooth


Partial Public Class clsDatabaseFunctions

    Public Shared Function DiscrepancyInsert_1(strAssetNo As String, intLocationID As Long, intSiteId As Long, intStatusID As Long) As Boolean
    End Function
    Public Shared Function DiscrepancyUpdate_1(intDiscrepancyID As Long, strAssetNo As String, intLocationID As Long, intSiteId As Long, intStatusID As Long) As Boolean
    End Function

    Public Shared Function DiscrepancyDeleteByLocationID_1(ByVal intLocationID As Long) As Boolean
    End Function
    ''' <summary>
    ''' Inner joins mean a missing-stock row is returned only when its asset has a matching type,
    ''' category, condition and department, and its location has a site. Consumable assets are
    ''' filtered out. Returns Nothing on failure, so callers must test the result before touching
    ''' Tables(0).
    ''' </summary>
    Public Shared Function MissingStockGetDataset(lngLocationID As Long) As DataSet

        Try

            Dim strSQL As String
            ' The location id is concatenated as a number, so an id of 12 yields
            ' "WHERE(eaMissingStock.MissingStockLocationID = 12) AND (eaAsset.AssetIsConsumable =
            ' 0)".
            strSQL = "SELECT eaMissingStock.MissingStockID, eaMissingStock.AssetID, eaAsset.AssetNo, eaMissingStock.MissingStockLocationID, eaAssetType.AssetTypeDescription, " _
                    & "eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut " _
                    & "FROM eaMissingStock INNER JOIN eaAsset ON eaMissingStock.AssetID = eaAsset.AssetID INNER JOIN " _
                    & "eaLocation ON eaMissingStock.MissingStockLocationID = eaLocation.LocationID INNER JOIN " _
                    & "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " _
                    & "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " _
                    & "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " _
                    & "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " _
                    & "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " _
                    & "WHERE(eaMissingStock.MissingStockLocationID = " & lngLocationID & ") AND (eaAsset.AssetIsConsumable = 0)"

            Return SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)

        Catch ex As Exception
            LogError("MissingStockGetDataset " & ex.Message)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Adds one row holding only the asset and location to a new typed dataset, and Update sends it
    ''' as an insert. Commit is reached only if Update did not throw. Any exception is logged and
    ''' reported as False, and Finally disposes the dataset and the transaction object on both
    ''' paths.
    ''' </summary>
    Public Shared Function MissingStockInsert(ByVal intAssetID As Long, ByVal intLocationID As Long) As Boolean

        Dim daTrans As New DeklaritTransaction
        Dim dsMissingStock As New eaMissingStockDataSet
        Dim daMissingStock As New eaMissingStockDataAdapter

        Try
            dsMissingStock.eaMissingStock.AddeaMissingStockRow(intAssetID, intLocationID)
            daMissingStock.Update(dsMissingStock)
            daTrans.Commit()
            Return True
        Catch ex As Exception
            LogError("MissingStockInsert " & ex.Message)
            Return False
        Finally
            dsMissingStock.Dispose()
            daTrans.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Fill loads the row by its id and the code edits index 0, so an id with no row makes the
    ''' indexer throw and the method returns False. AssetNo is set on the typed row alongside
    ''' AssetID, and Commit runs only after Update succeeds.
    ''' </summary>
    Public Shared Function MissingStockUpdate(ByVal intMissingStockID As Long, ByVal intLocationID As Long, ByVal intAssetID As Long, ByVal strAssetNo As String) As Boolean

        Dim daTrans As New DeklaritTransaction
        Dim dsMissingStock As New eaMissingStockDataSet
        Dim daMissingStock As New eaMissingStockDataAdapter

        Try
            daMissingStock.Fill(dsMissingStock, intMissingStockID)
            dsMissingStock.eaMissingStock(0).AssetID = intAssetID
            dsMissingStock.eaMissingStock(0).AssetNo = strAssetNo
            dsMissingStock.eaMissingStock(0).MissingStockLocationID = intLocationID
            daMissingStock.Update(dsMissingStock)
            daTrans.Commit()
            Return True
        Catch ex As Exception
            LogError("MissingStockUpdate " & ex.Message)
            Return False
        Finally
            dsMissingStock.Dispose()
            daTrans.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Loads the single row by id, marks it deleted, and lets Update issue the delete. No
    ''' DeklaritTransaction is created here, unlike the insert and update methods. An unknown id
    ''' throws at index 0 and yields False.
    ''' </summary>
    Public Shared Function MissingStockDelete(ByVal intMissingStockID As Long) As Boolean

        Dim blnReturn As Boolean = True
        Dim dsMissingStock As New eaMissingStockDataSet
        Dim daMissingStock As New eaMissingStockDataAdapter

        Try
            daMissingStock.Fill(dsMissingStock, intMissingStockID)
            dsMissingStock.eaMissingStock(0).Delete()
            daMissingStock.Update(dsMissingStock)
        Catch ex As Exception
            blnReturn = False
            LogError("MissingStockDelete " & ex.Message)
        Finally
            dsMissingStock.Dispose()
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' A single DELETE removes every missing-stock row for the location. A location with no rows
    ''' still runs without error and returns True.
    ''' </summary>
    Public Shared Function MissingStockDeleteByLocationID(ByVal intLocationID As Long) As Boolean

        Dim blnReturn As Boolean = True

        Dim strSQL As String

        Try
            strSQL = "DELETE FROM eaMissingStock WHERE (MissingStockLocationID = " & intLocationID & ")"
            SQLHelper.ExecuteNonQuery(ApplicationVariables.gConnectionString, CommandType.Text, strSQL)

        Catch ex As Exception
            blnReturn = False
            LogError("MissingStockDeleteByLocationID " & ex.Message)
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Finds the rows to delete through MissingStockGetDataset, so only rows that query returns are
    ''' candidates: consumable assets and rows lacking any joined record are never matched. Each
    ''' match is then reloaded by MissingStockID and deleted on its own. If the lookup returns
    ''' Nothing, reading Tables throws, the error is logged, and the method returns False.
    ''' </summary>
    Public Shared Function MissingStockDeleteByAssetID(ByVal intAssetID As Long, ByVal intLocationID As Long) As Boolean

        Dim blnReturn As Boolean = True
        Dim dsMissingStock As New eaMissingStockDataSet
        Dim daMissingStock As New eaMissingStockDataAdapter

        Dim dsRecord As DataSet
        Dim rowTemp As DataRow

        Try
            dsRecord = MissingStockGetDataset(intLocationID)

            For Each rowTemp In dsRecord.Tables(0).Rows
                ' Under Option Strict Off the object in the row is compared late-bound with the
                ' Long asset id.
                If rowTemp("AssetID") = intAssetID Then
                    'This is the one
                    'should only find one so delete it
                    daMissingStock.Fill(dsMissingStock, rowTemp("MissingStockID"))
                    dsMissingStock.eaMissingStock(0).Delete()
                    daMissingStock.Update(dsMissingStock)
                End If
            Next


        Catch ex As Exception
            blnReturn = False
            LogError("MissingStockDeleteByAssetID " & ex.Message)
        Finally
            dsMissingStock.Dispose()
            ' dsRecord is tested for Nothing because an exception can occur before it is ever
            ' assigned.
            If dsRecord IsNot Nothing Then dsRecord.Dispose()
        End Try

        Return blnReturn

    End Function

    ''' <summary>
    ''' Fills the location view dataset. On failure the error is logged and the dataset is still
    ''' returned, empty or partly filled, or Nothing if construction itself threw.
    ''' </summary>
    Public Shared Function CommunicationGetLocations() As DataSet

        Dim dsLocations As DataSet
        Dim daLocations As vwCommsLocationDataAdapter

        Try
            dsLocations = New vwCommsLocationDataSet
            daLocations = New vwCommsLocationDataAdapter
            daLocations.Fill(dsLocations)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
        Return dsLocations

    End Function

    ''' <summary>
    ''' Delegates to clseaSite.GetDataSet. If it throws, execution falls off the end of the
    ''' function, which returns Nothing.
    ''' </summary>
    Public Shared Function CommunicationGetSites() As DataSet

        Try
            Return clseaSite.GetDataSet(0, "", True)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Works like CommunicationGetLocations but fills the asset-type view dataset.
    ''' </summary>
    Public Shared Function CommunicationGetAssetTypes() As DataSet

        Dim dsAssetTypes As DataSet
        Dim daAssetTypes As vwCommsAssetTypeDataAdapter

        Try
            dsAssetTypes = New vwCommsAssetTypeDataSet
            daAssetTypes = New vwCommsAssetTypeDataAdapter
            daAssetTypes.Fill(dsAssetTypes)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
        Return dsAssetTypes

    End Function

    ''' <summary>
    ''' The four codes and False are passed straight to the view adapter's Fill in that order.
    ''' Failures are logged, and whatever the dataset holds by then is returned.
    ''' </summary>
    Public Shared Function CommunicationGetAsset(ByVal strSiteCode As String, ByVal strLocationCode As String, ByVal strDepartmentCode As String, ByVal strAssetTypeCode As String) As DataSet

        Dim dsAsset As DataSet
        Dim daAssets As vwCommsAssetDataAdapter

        Try
            dsAsset = New vwCommsAssetDataSet
            daAssets = New vwCommsAssetDataAdapter
            daAssets.Fill(dsAsset, strSiteCode, strLocationCode, strDepartmentCode, strAssetTypeCode, False)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
        Return dsAsset

    End Function

    ''' <summary>
    ''' The dataset is created outside the Try block, so callers always get a non-Nothing dataset,
    ''' which is empty if Fill failed.
    ''' </summary>
    Public Shared Function CommunicationGetContacts() As DataSet
        Dim dsContacts As New vwCommsContactsDataSet

        Try
            Dim daContacts As New vwCommsContactsDataAdapter
            daContacts.Fill(dsContacts)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
        Return dsContacts
    End Function

    ''' <summary>
    ''' Returns Nothing if DepartmentGetDataset throws, because no Return follows the Catch.
    ''' </summary>
    Public Shared Function CommunicationGetDepartments() As DataSet

        Try
            Return DepartmentGetDataset("")
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns Nothing when the delegated call throws, because no Return follows the Catch.
    ''' </summary>
    Public Shared Function CommunicationGetCategory() As DataSet

        Try
            Return AssetCategoryGetDataset("", True)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns Nothing when the delegated call throws, because no Return follows the Catch.
    ''' </summary>
    Public Shared Function CommunicationGetCondition() As DataSet

        Try
            Return ConditionGetDataset("", True)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns Nothing when the delegated call throws, because no Return follows the Catch.
    ''' </summary>
    Public Shared Function CommunicationGetReason() As DataSet

        Try
            Return ReasonsGetDataset("")
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Selects transactions with TransactionTypeNo 3 whose assigned type contains "Customer" and
    ''' whose company name contains the given text anywhere. Single quotes are doubled, so "A'B"
    ''' becomes LIKE '%A''B%' and stays inside the literal. A failure shows a message box rather
    ''' than being logged and returns Nothing.
    ''' </summary>
    Public Shared Function GetCheckOutCustomer(ByVal strCompanyName As String) As DataSet

        Dim dsTempCheckOutDateSet As DataSet = Nothing
        Dim strQuery As String = "SELECT     dbo.eaTransaction.TransactionDate, dbo.eaTransaction.TransactionComments," _
                                & "dbo.eaAssetType.AssetTypeDescription, dbo.eaAsset.AssetNo " _
                                & "FROM         dbo.eaAsset INNER JOIN " _
                                & "dbo.eaTransaction ON dbo.eaAsset.AssetID = dbo.eaTransaction.AssetID INNER JOIN " _
                                & "dbo.eaTransactionTypes ON " _
                                & "dbo.eaTransaction.TransactionTypeID = dbo.eaTransactionTypes.TransactionTypeID INNER JOIN " _
                                & "dbo.xContacts ON dbo.eaTransaction.ContactID = dbo.xContacts.ContactID INNER JOIN " _
                                & "dbo.xCompanies ON dbo.xContacts.CompanyID = dbo.xCompanies.CompanyID INNER JOIN " _
                                & "dbo.eaAssetType ON dbo.eaAsset.AssetTypeID = dbo.eaAssetType.AssetTypeID " _
                                & "WHERE     (dbo.eaTransactionTypes.TransactionTypeNo = 3) AND (dbo.eaTransaction.TransactionAssignedType LIKE '%Customer%') " _
                                & "AND (dbo.xCompanies.CompanyName LIKE '%" + Replace(strCompanyName, "'", "''") + "%')"
        Try
            dsTempCheckOutDateSet = clsGeneralMethods.returnSQLDataset(strQuery, "Item")

        Catch ex As Exception
            MessageBox.Show("Error Getting Item")
        End Try

        Return dsTempCheckOutDateSet
    End Function

    ''' <summary>
    ''' The date window comes from the shared ApplicationVariables.gdtFrom and gdtTo, so these must
    ''' be set before this is called. The window runs from 00:00:00 on the start day to 23:59:59 on
    ''' the end day, so both days are included. The contact code is matched as a substring and rows
    ''' come back oldest first. Errors show a message box and return Nothing.
    ''' </summary>
    Public Shared Function GetCheckOutEmployee(ByVal strContactCode As String) As DataSet
        Dim dsTempCheckOutDateSet As DataSet = Nothing

        Dim strQuery As String = "SELECT eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, " _
                                & "xContacts.ContactID, xContacts.ContactFirstName, xContacts.ContactLastName " _
                                & "FROM eaTransaction INNER JOIN " _
                                & "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN " _
                                & "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " _
                                & "eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " _
                                & "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " _
                                & "WHERE (xContacts.ContactCode LIKE '%" & Replace(strContactCode, "'", "''") & "%') AND (eaTransactionTypes.TransactionTypeNo = '3') " _
                                & "AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(ApplicationVariables.gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND " _
                                & "CONVERT(DATETIME, '" & Format(ApplicationVariables.gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) ORDER BY eaTransaction.TransactionDate"
        Try
            dsTempCheckOutDateSet = clsGeneralMethods.returnSQLDataset(strQuery, "Item")

        Catch ex As Exception
            MessageBox.Show("Error Getting Item")
        End Try

        Return dsTempCheckOutDateSet
    End Function

    ''' <summary>
    ''' Filters on TransactionTypeID 6 (the id column, not TransactionTypeNo) for assets flagged
    ''' disposed, within the inclusive day range. The inner join on eaReason still requires a
    ''' matching ReasonID, although the reason text shown is taken from TransactionComments. The
    ''' first table is renamed "Disposal" for the report. On error the result may be Nothing.
    ''' </summary>
    Public Shared Function ReportDisposal(ByVal dtFrom As Date, ByVal dtTo As Date) As DataSet

        Dim dsReport As DataSet

        Try

            Dim strSQL As String
            strSQL = "SELECT eaTransaction.TransactionDate, xContacts.ContactLastName + N', ' + xContacts.ContactFirstName AS Name, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeName, " _
                            & "eaAssetCategory.AssetCategoryDescription, eaTransaction.TransactionComments AS ReasonDescription " _
                            & "FROM eaAsset INNER JOIN eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN " _
                            & "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " _
                            & "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " _
                            & "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " _
                            & "eaReason ON eaTransaction.ReasonID = eaReason.ReasonID WHERE (eaAsset.AssetIsDisposed = 1)" _
                            & " AND (eaTransaction.TransactionTypeID = 6) AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, " _
                            & "'" & Format(dtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(dtTo, "yyyy-MM-dd") & " 23:59:59', 102))"
            dsReport = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)
            dsReport.Tables(0).TableName = "Disposal"
        Catch ex As Exception
            LogError("Error ReportDisposal" & ex.Message)
        End Try
        Return dsReport
    End Function

    ''' <summary>
    ''' If GetCheckOutCustomer returns Nothing, GetNewestDateSubSet catches the resulting error
    ''' itself and returns its empty four-column dataset. The report therefore receives an empty
    ''' table rather than Nothing in that case.
    ''' </summary>
    Public Shared Function ReportCheckOutCustomer(ByVal strCompanyName As String) As DataSet
        Dim dsReport As DataSet
        Dim generalDataSet As DataSet

        Try
            generalDataSet = GetCheckOutCustomer(strCompanyName)
            dsReport = GetNewestDateSubSet(generalDataSet)
        Catch ex As Exception
            LogError("Error ReportCheckOutCompany" & ex.Message)
        End Try
        Return dsReport

    End Function

    ''' <summary>
    ''' The two New DataSet instances are replaced by the call results. On the normal path the
    ''' caller gets the deduplicated dataset from GetNewestDateSubSet.
    ''' </summary>
    Public Shared Function ReportCheckOutEmployee(ByVal strContactCode As String) As DataSet
        Dim dsReport As New DataSet
        Dim generalDataSet As New DataSet

        Try

            generalDataSet = GetCheckOutEmployee(strContactCode)
            dsReport = GetNewestDateSubSet(generalDataSet)

        Catch ex As Exception
            LogError("Error ReportCheckOutEmployee" & ex.Message)
        End Try
        Return dsReport

    End Function


    ''' <summary>
    ''' Builds a fresh table with String columns AssetNo, AssetTypeDescription and
    ''' TransactionComments and a DateTime TransactionDate column. For each source row whose AssetNo
    ''' is not yet present, it imports that asset's latest row, and ImportRow copies only the values
    ''' whose column names match. For example, source rows A (older), B, A (newer) give the result A
    ''' (newer), B, in order of first appearance. Each step rescans both tables, so the cost grows
    ''' with the square of the row count.
    ''' </summary>
    Public Shared Function GetNewestDateSubSet(ByRef dsLargeDataSet As DataSet) As DataSet
        Dim dsReturnDataSet As New DataSet
        Dim newTable As DataTable = New DataTable
        Dim dtStringType As String = ""
        Dim strAssetNo As String = ""


        newTable.Columns.Add("AssetNo", dtStringType.GetType())
        newTable.Columns.Add("AssetTypeDescription", dtStringType.GetType())
        newTable.Columns.Add("TransactionComments", dtStringType.GetType())
        newTable.Columns.Add("TransactionDate", Now.GetType())

        dsReturnDataSet.Tables.Add(newTable)

        Dim newValueRow As DataRow

        Try
            For Each row As DataRow In dsLargeDataSet.Tables(0).Rows
                strAssetNo = (row("AssetNo"))
                If checkIfInDataSetAlready(dsReturnDataSet, strAssetNo) = False Then
                    newValueRow = dsReturnDataSet.Tables(0).NewRow
                    newValueRow = ReturnLatestRow(dsLargeDataSet, strAssetNo)
                    dsReturnDataSet.Tables(0).ImportRow(newValueRow)
                End If
            Next
        Catch ex As Exception
            LogError("Error ReportCheckOutCompany" & ex.Message)
        End Try
        Return dsReturnDataSet

    End Function

    ''' <summary>
    ''' Scans every row without stopping early and compares as strings. An empty table returns
    ''' False.
    ''' </summary>
    Public Shared Function checkIfInDataSetAlready(ByRef dsReturnDataSet As DataSet, ByVal strAssetNo As String) As Boolean
        Dim blnAlreadyIn As Boolean = False
        Try
            For Each row As DataRow In dsReturnDataSet.Tables(0).Rows
                If strAssetNo = row("AssetNo") Then
                    blnAlreadyIn = True
                End If
            Next
        Catch ex As Exception
            LogError("Error checkIfInDataSetAlready" & ex.Message)
        End Try
        Return blnAlreadyIn
    End Function


    ''' <summary>
    ''' Walks all rows, counting positions, and remembers the index of the newest TransactionDate
    ''' among rows with the given AssetNo. Because the comparison is strictly greater, equal dates
    ''' keep the earliest row. For example, rows [A older, B, A newer] with asset A set the index to
    ''' 0 and then to 2, so row 2 is returned. If no row matches, the index stays 0 and the first
    ''' row is returned.
    ''' </summary>
    Public Shared Function ReturnLatestRow(ByRef dsLargeDataSet As DataSet, ByVal strAssetNo As String) As DataRow
        Dim rowReturn As DataRow

        Dim dtTemporary As Date = Date.MinValue
        Dim lngConter As Long = 0
        Dim lngReturn As Long = 0
        Try
            For Each row As DataRow In dsLargeDataSet.Tables(0).Rows
                rowReturn = row
                If row("AssetNo") = strAssetNo Then

                    If row("TransactionDate") > dtTemporary Then
                        lngReturn = lngConter
                        dtTemporary = row("TransactionDate")
                    End If

                End If
                lngConter = lngConter + 1

            Next
            rowReturn = dsLargeDataSet.Tables(0).Rows(lngReturn)

        Catch ex As Exception
            LogError("Error ReturnLatestRow" & ex.Message)
        End Try
        Return rowReturn

    End Function

    ''' <summary>
    ''' Passes the asset number to the view adapter's Fill. On failure the error is logged and the
    ''' dataset is returned in whatever state it reached.
    ''' </summary>
    Public Shared Function ReportMaintenanceByAsset(ByVal strAssetNo As String) As DataSet

        Dim dsReport As DataSet
        Dim daReport As vwReportMaintenaceByAssetDataAdapter

        Try
            dsReport = New vwReportMaintenaceByAssetDataSet
            daReport = New vwReportMaintenaceByAssetDataAdapter
            daReport.Fill(dsReport, strAssetNo)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
        Return dsReport
    End Function
    ''' <summary>
    ''' Works like ReportMaintenanceByAsset but fills the audit view dataset for the asset number.
    ''' </summary>
    Public Shared Function ReportAuditByAsset(ByVal strAssetNo As String) As DataSet
        Dim dsReport As DataSet
        Dim daReport As vwReportAuditByAssetDataAdapter

        Try
            dsReport = New vwReportAuditByAssetDataSet
            daReport = New vwReportAuditByAssetDataAdapter
            daReport.Fill(dsReport, strAssetNo)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
        Return dsReport
    End Function
    ''' <summary>
    ''' Each text filter is a prefix match with quotes doubled, so "North" becomes LIKE N'North%'.
    ''' The transaction type number is also matched as text. Site and location come from the asset's
    ''' current LocationID, not from where the transaction took place. Dates span from the start of
    ''' the first day to 23:59:59 on the last day. Returns Nothing on error.
    ''' </summary>
    Public Shared Function ReportAuditBySiteAndLocation(ByVal strAssetNo As String, ByVal strLocationName As String, ByVal strSiteName As String, _
                                                ByVal strTransactionTypeNo As String, ByVal dateStartDate As Date, ByVal dateEndDate As Date) As DataSet

        Try
            Dim strSQL As String
            strSQL = "SELECT eaTransaction.TransactionID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, xUsers.UserName, eaTransaction.TransactionDate, eaTransaction.TransactionComments, eaAsset.AssetID, eaLocation.LocationID, eaSite.SiteID, eaAssetType.AssetTypeID, xUsers.UserID, eaTransactionTypes.TransactionTypeID, eaTransactionTypes.TransactionTypeNo, eaSite.SiteName, eaLocation.LocationName FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN xUsers ON eaTransaction.UserID = xUsers.UserID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID WHERE (eaLocation.LocationName LIKE N'" + Replace(strLocationName, "'", "''") + "%') AND (eaSite.SiteName LIKE N'" + Replace(strSiteName, "'", "''") + "%') AND (eaAsset.AssetNo LIKE N'" + Replace(strAssetNo, "'", "''") + "%') AND (eaTransactionTypes.TransactionTypeNo LIKE N'" + Replace(strTransactionTypeNo, "'", "''") + "%') AND (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" + Format(dateStartDate, "yyyy-MM-dd") + " 00:00:00', 102) AND CONVERT(DATETIME, '" + Format(dateEndDate, "yyyy-MM-dd") + " 23:59:59', 102))"

            Return SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)

        Catch ex As Exception
            LogError("ReportAuditBySiteAndLocation " & ex.Message)
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Fills the mobile-move view for one asset number. Errors are logged and the dataset is
    ''' returned as far as it was filled.
    ''' </summary>
    Public Shared Function MobileMoveGetDataset(strAssetNo As String) As DataSet

        Dim dsMobileMoves As DataSet
        Dim daMobileMoves As vwMobileMoveDataAdapter

        Try

            dsMobileMoves = New vwMobileMoveDataSet
            daMobileMoves = New vwMobileMoveDataAdapter
            daMobileMoves.Fill(dsMobileMoves, strAssetNo)

        Catch ex As Exception
            LogError("MobileMoveGetDataset " & ex.Message)
        End Try
        Return dsMobileMoves

    End Function

    ''' <summary>
    ''' Note the argument order: AddeaMobileMoveRow receives asset, location, then site, while this
    ''' method takes site before location. Commit runs only if Update did not throw, and any failure
    ''' returns False.
    ''' </summary>
    Public Shared Function MobileMoveInsert(strAssetNo As String, strSiteCode As String, strLocationCode As String) As Boolean

        Dim daTrans As New DeklaritTransaction
        Dim dsMobileMoves As New eaMobileMoveDataSet
        Dim daMobileMoves As New eaMobileMoveDataAdapter

        Try
            dsMobileMoves.eaMobileMove.AddeaMobileMoveRow(strAssetNo, strLocationCode, strSiteCode)
            daMobileMoves.Update(dsMobileMoves)
            daTrans.Commit()
            Return True
        Catch ex As Exception
            LogError("MobileMoveInsert " & ex.Message)
            Return False
        Finally
            dsMobileMoves.Dispose()
            daTrans.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Despite the dsMissingStock and daMissingStock names, these hold mobile-move data. The row is
    ''' loaded by id, marked deleted and sent by Update without a DeklaritTransaction, and an
    ''' unknown id throws at index 0, which returns False.
    ''' </summary>
    Public Shared Function MobileMoveDelete(intMobileMoveID As Long) As Boolean
        Dim blnReturn As Boolean = True
        Dim dsMissingStock As New eaMobileMoveDataSet
        Dim daMissingStock As New eaMobileMoveDataAdapter

        Try
            daMissingStock.Fill(dsMissingStock, intMobileMoveID)
            dsMissingStock.eaMobileMove(0).Delete()
            daMissingStock.Update(dsMissingStock)
        Catch ex As Exception
            blnReturn = False
            LogError("MobileMoveDelete " & ex.Message)
        End Try

        Return blnReturn
    End Function
End Class

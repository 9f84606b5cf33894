' Renumbers records when the form loads. Each asset, asset type and transaction whose ID is at or
' below the site code is copied to a new ID equal to the site code plus the old ID. The
' related-table update calls receive the old and new ID, and then the old row is deleted. Load
' starts a BackgroundWorker whose DoWork runs the steps in a fixed order: regions, assets, asset
' types, then transactions. Each step reads its rows into a DataSet, then changes them row by row
' on a second connection, reporting progress to the label and bar. RunWorkerCompleted shows any
' error and closes the form; all steps share the global connection string and site code.
Imports System.Data.SqlClient

Public Class frmSiteCodeUpdateID
#Region "Background Worker Process"
    ' Create a new BackgroundWorker.
    Private WithEvents bgUpdateTableID As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Both flags must be set before RunWorkerAsync. ReportProgress throws
    ''' InvalidOperationException while WorkerReportsProgress is False, and CancelAsync throws the
    ''' same while WorkerSupportsCancellation is False. RunWorkerAsync also throws if the worker is
    ''' already busy; Load calls this method once.
    ''' </summary>
    Private Sub bgUpdateTableID_Start()
        ' This method starts an asynchronous operation.
        ' Allow cancellation of the asynchronous operation.
        bgUpdateTableID.WorkerSupportsCancellation = True

        ' Allow progress reporting by the operation.
        bgUpdateTableID.WorkerReportsProgress = True

        bgUpdateTableID.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' CancelAsync only sets CancellationPending on the worker and does not interrupt a step that
    ''' is running. The empty Catch drops any error from the call, such as the one raised when Start
    ''' has not yet enabled cancellation support.
    ''' </summary>
    Private Sub bgUpdateTableID_Stop()
        Try
            bgUpdateTableID.CancelAsync()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so the steps reach the form only through ReportProgress. Order
    ''' matters: assets are copied while their AssetTypeID still holds the old type ID, and the
    ''' asset type step then calls clseaAsset.UpdateAssetTypeID against rows already stored under
    ''' their new asset IDs. Transactions go last, after the asset step has called
    ''' clseaTransaction.UpdateAssetID for every asset it moved.
    ''' </summary>
    Private Sub bgUpdateTableID_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgUpdateTableID.DoWork
        Try
            Call UpdateRegionID()
            Call UpdateAssetID()
            Call UpdateAssetTypeID()
            Call UpdateTransactionID()
        Catch ex As Exception
            ' Each step rethrows its errors. A failure skips all later steps, and the error is
            ' passed on to RunWorkerCompleted.
            e.Cancel = True
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Raised on the UI thread once DoWork returns or throws. On failure, e.Error is the
    ''' ApplicationException rethrown by a step, so the box shows the message of the step's original
    ''' error.
    ''' </summary>
    Private Sub bgUpdateTableID_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgUpdateTableID.RunWorkerCompleted
        ' A failed run shows its error and closes the form. A cancelled run leaves it open with
        ' no control box.
        If Not (e.Error Is Nothing) Then
            bgUpdateTableID.Dispose()
            MessageBox.Show(e.Error.Message)
            Me.Close()
        ElseIf e.Cancelled Then
            bgUpdateTableID.Dispose()
        Else
            bgUpdateTableID.Dispose()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. UserState carries the step's prefix, so the label reads, for example,
    ''' "Please Wait... Asset ID update... 50 % complete." The percentage is always 0 to 100,
    ''' matching the bar range set in Load.
    ''' </summary>
    Private Sub bgUpdateTableID_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgUpdateTableID.ProgressChanged
        Me.lblInstructions.Text = CStr(e.UserState) & e.ProgressPercentage.ToString & " % complete."
        Me.ProgressBar1.Value = e.ProgressPercentage.ToString
        Application.DoEvents()
    End Sub

#End Region
    Private Sub UpdateRegionID()
    End Sub

    ''' <summary>
    ''' Moves each asset type with ID at or below the site code to the site code plus the old ID.
    ''' For every row it inserts a copy under the new ID, then calls clseaAsset.UpdateAssetTypeID
    ''' with the old and new ID, and deletes the old row last. The insert and the update therefore
    ''' run while the old row still exists.
    ''' </summary>
    Private Sub UpdateAssetTypeID()
        Dim ds As New DataSet
        Dim strSQL As String
        Dim lngAssetTypeID As Long
        Dim lngCurrentAssetTypeID As Long
        Dim intCount As Integer

        'assetType variables
        Dim strAssetTypeName As String
        Dim strAssetTypeDescription As String
        Dim strAssetTypeModel As String
        Dim strAssetTypeLength As String
        ' These are Object so each cell is kept as read; a null cell reaches Insert as
        ' DBNull.Value instead of failing a typed conversion.
        Dim intAssetTypeWidth As Object = Nothing
        Dim intAssetTypeHeight As Object = Nothing
        Dim intAssetTypeWeight As Object = Nothing
        Dim intAssetTypeCheckoutLength As Object = Nothing
        Dim lngAssetCategoryID As Object = Nothing
        Dim intAssetManufacturerID As Object = Nothing
        Dim lngCompanyID As Object = Nothing
        Dim [bitAssetTypeIsActive] As Boolean

        Try
            ' Rows above the site code are never selected. With IDs of 1 or more, every new ID is
            ' greater than the site code, so a second run finds only rows that were not yet moved.
            strSQL = "SELECT AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive FROM eaAssetType WHERE (AssetTypeID <= @AssetTypeID) ORDER BY AssetTypeID"

            Using sCon As New SqlConnection(gConnectionString)
                Dim sCmd As SqlCommand = New SqlCommand(strSQL, sCon)
                Dim sAdapter As SqlDataAdapter
                sCon.Open()
                ' CLng throws if the site code is not a whole number. Here that error is
                ' rethrown, and no asset type is changed.
                sCmd.Parameters.AddWithValue("@AssetTypeID", CLng(g_strSiteCode)).Value = CLng(g_strSiteCode) 'For changing AssetTypeID
                sAdapter = New SqlDataAdapter(sCmd)
                ' The full selection is loaded before any change, so rows inserted under new IDs
                ' during the loop are not picked up again.
                sAdapter.Fill(ds, "eaAssetType")
                sCon.Close()
            End Using

            ' One connection stays open for the whole loop and is shared by every insert, update
            ' and delete call. No database transaction is started here, so each call stands on its
            ' own.
            Using sCon As New SqlConnection(gConnectionString)
                sCon.Open()
                For intCount = 0 To ds.Tables(0).Rows.Count - 1
                    ' Percent is 100 times the row index over the last index (at least 1), rounded
                    ' to Integer. With 5 rows the bar shows 0, 25, 50, 75, 100; with one row, Max
                    ' keeps the divisor at 1 and 0 is reported. With no rows the loop is skipped
                    ' and nothing is reported.
                    Me.bgUpdateTableID.ReportProgress((100 * intCount) / Math.Max(1, ds.Tables(0).Rows.Count - 1), "Please Wait... Asset Type ID update... ")
                    lngCurrentAssetTypeID = ds.Tables(0).Rows(intCount).Item("AssetTypeID")
                    ' These string and boolean columns are read without a DBNull check. A null
                    ' fails the conversion and, through the Catch, ends the run at that row.
                    strAssetTypeName = ds.Tables(0).Rows(intCount).Item("AssetTypeName")
                    strAssetTypeDescription = ds.Tables(0).Rows(intCount).Item("AssetTypeDescription")
                    strAssetTypeModel = ds.Tables(0).Rows(intCount).Item("AssetTypeModel")
                    strAssetTypeLength = ds.Tables(0).Rows(intCount).Item("AssetTypeLength")
                    intAssetTypeWidth = ds.Tables(0).Rows(intCount).Item("AssetTypeWidth")
                    intAssetTypeHeight = ds.Tables(0).Rows(intCount).Item("AssetTypeHeight")
                    intAssetTypeWeight = ds.Tables(0).Rows(intCount).Item("AssetTypeWeight")
                    intAssetTypeCheckoutLength = ds.Tables(0).Rows(intCount).Item("AssetTypeCheckoutLength")
                    lngAssetCategoryID = ds.Tables(0).Rows(intCount).Item("AssetCategoryID")
                    intAssetManufacturerID = ds.Tables(0).Rows(intCount).Item("AssetManufacturerID")
                    lngCompanyID = ds.Tables(0).Rows(intCount).Item("CompanyID")
                    [bitAssetTypeIsActive] = ds.Tables(0).Rows(intCount).Item("AssetTypeIsActive")

                    ' String plus Long is numeric addition here: site code "1000" and current ID 7
                    ' give 1007. The CLng in the query has already thrown for a site code that is
                    ' not a number.
                    lngAssetTypeID = g_strSiteCode + lngCurrentAssetTypeID 'For changing AssetTypeID

                    'update assetType table
                    Call clseaAssetType.Insert(sCon, lngAssetTypeID, strAssetTypeName,
                                   strAssetTypeDescription,
                                   strAssetTypeModel,
                                   strAssetTypeLength,
                                   intAssetTypeWidth,
                                   intAssetTypeHeight,
                                   intAssetTypeWeight,
                                   intAssetTypeCheckoutLength,
                                   lngAssetCategoryID,
                                   intAssetManufacturerID,
                                   lngCompanyID,
                                   [bitAssetTypeIsActive])

                    'update assetType and asset relationships
                    Call clseaAsset.UpdateAssetTypeID(sCon, lngCurrentAssetTypeID, lngAssetTypeID)

                    'delete assetType table
                    Call clseaAssetType.Delete(sCon, lngCurrentAssetTypeID)

                Next
                sCon.Close()
            End Using

        Catch ex As Exception
            ' Only the message is carried on; the original exception is not attached as an inner
            ' exception, so its type and stack are lost.
            Throw New ApplicationException(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same copy, repoint and delete pattern to eaAsset. After the insert, eight
    ''' related classes each receive the old and new asset ID through UpdateAssetID, and the old
    ''' asset row is deleted after all eight calls.
    ''' </summary>
    Private Sub UpdateAssetID()
        Dim ds As New DataSet
        Dim strSQL As String
        Dim lngAssetID As Long
        Dim lngCurrentAssetID As Long
        Dim intCount As Integer

        'eaAsset variables
        Dim lngLocationID As Long
        Dim lngDepartmentID As Long
        Dim strAssetSerialNo As String
        Dim lngConditionID As Long
        Dim strAssetAdditionalInfo As String
        ' Object variables here hold the columns that are tested for DBNull below, so those
        ' columns may be null without stopping the step.
        Dim lngMaintenanceID As Object = Nothing
        Dim strAssetUserDefined1 As String
        Dim strAssetUserDefined2 As String
        Dim strAssetUserDefined3 As String
        Dim strAssetUserDefined4 As String
        Dim strAssetUserDefined5 As String
        Dim strAssetUserDefined6 As String
        Dim intAssetUserDefined7 As Integer
        Dim intAssetUserDefined8 As Integer
        Dim intAssetUserDefined9 As Integer
        Dim intAssetUserDefined10 As Integer
        Dim dtmAssetUserDefined11 As Object = Nothing
        Dim dtmAssetUserDefined12 As Object = Nothing
        Dim dtmAssetUserDefined13 As Object = Nothing
        Dim dtmAssetUserDefined14 As Object = Nothing
        Dim dtmAssetUserDefined15 As Object = Nothing
        Dim lngAssetTypeID As Long
        Dim strAssetNo As String
        Dim bitAssetIsDisposed As Boolean
        Dim imgAssetPicture As Object = Nothing
        Dim bitAssetIsMaintained As Boolean
        Dim dtmAssetDueBackDate As Object = Nothing
        Dim bitAssetIsCheckedOut As Boolean
        Dim dtmAssetNextMaintenance As Object = Nothing
        Dim bitAssetIsConsumable As Boolean
        Dim strAssetCategoryCode As String
        Dim lngAssetItemCode As Long
        Dim strAssetItemBarCode As String

        Try
            ' SELECT * returns every column, but only those read by name below are copied. An Item
            ' lookup throws for a named column that is not in the result.
            strSQL = "SELECT * FROM eaAsset WHERE (AssetID <= @AssetID) ORDER BY AssetID"

            Using sCon As New SqlConnection(gConnectionString)
                Dim sCmd As SqlCommand = New SqlCommand(strSQL, sCon)
                Dim sAdapter As SqlDataAdapter
                sCon.Open()
                sCmd.Parameters.AddWithValue("@AssetID", CLng(g_strSiteCode)).Value = CLng(g_strSiteCode) 'For changing AssetID
                sAdapter = New SqlDataAdapter(sCmd)
                sAdapter.Fill(ds, "eaAsset")
                sCon.Close()
            End Using

            Using sCon As New SqlConnection(gConnectionString)
                sCon.Open()
                For intCount = 0 To ds.Tables(0).Rows.Count - 1
                    ' The bar restarts from 0 in each step, because each one computes its
                    ' percentage over its own row count only.
                    Me.bgUpdateTableID.ReportProgress((100 * intCount) / Math.Max(1, ds.Tables(0).Rows.Count - 1), "Please Wait... Asset ID update... ")
                    lngCurrentAssetID = ds.Tables(0).Rows(intCount).Item("AssetID")
                    ' Columns read directly into String, Long, Integer or Boolean variables
                    ' must hold a value. DBNull in any of them throws, and the asset
                    ' step stops at that row.
                    lngLocationID = ds.Tables(0).Rows(intCount).Item("LocationID")
                    lngDepartmentID = ds.Tables(0).Rows(intCount).Item("DepartmentID")
                    strAssetSerialNo = ds.Tables(0).Rows(intCount).Item("AssetSerialNo")
                    lngConditionID = ds.Tables(0).Rows(intCount).Item("ConditionID")
                    strAssetAdditionalInfo = ds.Tables(0).Rows(intCount).Item("AssetAdditionalInfo")
                    ' The nullable columns are tested first and stored as Nothing, so Insert
                    ' receives Nothing for them, not DBNull.Value.
                    If ds.Tables(0).Rows(intCount).Item("MaintenanceID") Is System.DBNull.Value = True Then
                        lngMaintenanceID = Nothing
                    Else
                        lngMaintenanceID = ds.Tables(0).Rows(intCount).Item("MaintenanceID")
                    End If

                    strAssetUserDefined1 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined1")
                    strAssetUserDefined2 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined2")
                    strAssetUserDefined3 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined3")
                    strAssetUserDefined4 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined4")
                    strAssetUserDefined5 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined5")
                    strAssetUserDefined6 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined6")
                    intAssetUserDefined7 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined7")
                    intAssetUserDefined8 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined8")
                    intAssetUserDefined9 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined9")
                    intAssetUserDefined10 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined10")
                    If ds.Tables(0).Rows(intCount).Item("AssetUserDefined11") Is System.DBNull.Value = True Then
                        dtmAssetUserDefined11 = Nothing
                    Else
                        dtmAssetUserDefined11 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined11")
                    End If

                    If ds.Tables(0).Rows(intCount).Item("AssetUserDefined12") Is System.DBNull.Value = True Then
                        dtmAssetUserDefined12 = Nothing
                    Else
                        dtmAssetUserDefined12 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined12")
                    End If

                    If ds.Tables(0).Rows(intCount).Item("AssetUserDefined13") Is System.DBNull.Value = True Then
                        dtmAssetUserDefined13 = Nothing
                    Else
                        dtmAssetUserDefined13 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined13")
                    End If

                    If ds.Tables(0).Rows(intCount).Item("AssetUserDefined14") Is System.DBNull.Value = True Then
                        dtmAssetUserDefined14 = Nothing
                    Else
                        dtmAssetUserDefined14 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined14")
                    End If

                    If ds.Tables(0).Rows(intCount).Item("AssetUserDefined15") Is System.DBNull.Value = True Then
                        dtmAssetUserDefined15 = Nothing
                    Else
                        dtmAssetUserDefined15 = ds.Tables(0).Rows(intCount).Item("AssetUserDefined15")
                    End If

                    ' The asset keeps its old AssetTypeID at this point; the asset type step,
                    ' which runs next, passes the old and new type ID to
                    ' clseaAsset.UpdateAssetTypeID.
                    lngAssetTypeID = ds.Tables(0).Rows(intCount).Item("AssetTypeID")
                    strAssetNo = ds.Tables(0).Rows(intCount).Item("AssetNo")
                    bitAssetIsDisposed = ds.Tables(0).Rows(intCount).Item("AssetIsDisposed")

                    If ds.Tables(0).Rows(intCount).Item("AssetPicture") Is System.DBNull.Value = True Then
                        imgAssetPicture = Nothing
                    Else
                        imgAssetPicture = ds.Tables(0).Rows(intCount).Item("AssetPicture")
                    End If

                    bitAssetIsMaintained = ds.Tables(0).Rows(intCount).Item("AssetIsMaintained")
                    If ds.Tables(0).Rows(intCount).Item("AssetDueBackDate") Is System.DBNull.Value = True Then
                        dtmAssetDueBackDate = Nothing
                    Else
                        dtmAssetDueBackDate = ds.Tables(0).Rows(intCount).Item("AssetDueBackDate")
                    End If
                    bitAssetIsCheckedOut = ds.Tables(0).Rows(intCount).Item("AssetIsCheckedOut")
                    If ds.Tables(0).Rows(intCount).Item("AssetNextMaintenance") Is System.DBNull.Value = True Then
                        dtmAssetNextMaintenance = Nothing
                    Else
                        dtmAssetNextMaintenance = ds.Tables(0).Rows(intCount).Item("AssetNextMaintenance")
                    End If
                    bitAssetIsConsumable = ds.Tables(0).Rows(intCount).Item("AssetIsConsumable")

                    ' A null category code becomes a null String reference.
                    If ds.Tables(0).Rows(intCount).Item("AssetCategoryCode") Is System.DBNull.Value = True Then
                        strAssetCategoryCode = Nothing
                    Else
                        strAssetCategoryCode = ds.Tables(0).Rows(intCount).Item("AssetCategoryCode")
                    End If

                    ' Assigning Nothing to a Long stores 0, so a null item code reaches Insert as
                    ' 0.
                    If ds.Tables(0).Rows(intCount).Item("AssetItemCode") Is System.DBNull.Value = True Then
                        lngAssetItemCode = Nothing
                    Else
                        lngAssetItemCode = ds.Tables(0).Rows(intCount).Item("AssetItemCode")
                    End If

                    If ds.Tables(0).Rows(intCount).Item("AssetItemBarCode") Is System.DBNull.Value = True Then
                        strAssetItemBarCode = Nothing
                    Else
                        strAssetItemBarCode = ds.Tables(0).Rows(intCount).Item("AssetItemBarCode")
                    End If

                    ' Example: site code "500" and asset 42 give new asset ID 542; the old ID 42
                    ' is kept for the related updates and the delete below.
                    lngAssetID = g_strSiteCode + lngCurrentAssetID 'For changing AssetID

                    'update asset table
                    Call clseaAsset.Insert(sCon, lngAssetID,
                                           lngLocationID,
                                           lngDepartmentID,
                                           strAssetSerialNo,
                                           lngConditionID,
                                           strAssetAdditionalInfo,
                                           lngMaintenanceID,
                                           strAssetUserDefined1,
                                           strAssetUserDefined3,
                                           strAssetUserDefined2,
                                           strAssetUserDefined4,
                                           strAssetUserDefined5,
                                           strAssetUserDefined6,
                                           intAssetUserDefined7,
                                           intAssetUserDefined8,
                                           intAssetUserDefined9,
                                           intAssetUserDefined10,
                                           dtmAssetUserDefined11,
                                           dtmAssetUserDefined12,
                                           dtmAssetUserDefined13,
                                           dtmAssetUserDefined14,
                                           dtmAssetUserDefined15,
                                           lngAssetTypeID,
                                           strAssetNo,
                                           bitAssetIsDisposed,
                                           imgAssetPicture,
                                           bitAssetIsMaintained,
                                           dtmAssetDueBackDate,
                                           bitAssetIsCheckedOut,
                                           dtmAssetNextMaintenance,
                                           bitAssetIsConsumable,
                                           strAssetCategoryCode,
                                           lngAssetItemCode,
                                           strAssetItemBarCode)

                    'update asset and asset relationships
                    Call clseaDepreciation.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)
                    ' Each related update runs after the new asset row exists and before the old
                    ' one is deleted, and each receives the same old and new pair.
                    Call clseaMissingStock.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)
                    Call clseaTransaction.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)
                    Call clsaCost.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)
                    Call clseaAssetAttachment.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)
                    Call clseaScanned.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)
                    Call clsiInventory.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)
                    Call clsilnkBookingAsset.UpdateAssetID(sCon, lngCurrentAssetID, lngAssetID)

                    'delete asset table
                    Call clseaAsset.Delete(sCon, lngCurrentAssetID)

                Next
                sCon.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Every column is held as Object, so values, DBNull included, go to Insert exactly as read.
    ''' Only TransactionIsCost and TransactionIsUpdated turn DBNull into Nothing. The rows are read
    ''' after the asset step, so AssetID holds whatever that step's clseaTransaction.UpdateAssetID
    ''' calls left in the table.
    ''' </summary>
    Private Sub UpdateTransactionID() 'Transaction's child tables: eaTransactionInfo, eaMaintenanceAdditional, eaRemoveAdditional
        Dim strSQL As String
        Dim ds As New DataSet
        Dim intCount As Integer
        Dim lngTransactionID As Long
        Dim TransactionID As Object = Nothing
        Dim TransactionDate As Object = Nothing
        Dim TransactionLocationToID As Object = Nothing
        Dim TransactionLocationFromID As Object = Nothing
        Dim AssetID As Object = Nothing
        Dim UserID As Object = Nothing
        Dim ReasonID As Object = Nothing
        Dim TransactionComments As Object = Nothing
        Dim TransactionTypeID As Object = Nothing
        Dim TransactionPO As Object = Nothing
        Dim TransactionInvoice As Object = Nothing
        Dim TransactionAssignedTo As Object = Nothing
        Dim TransactionCost As Object = Nothing
        Dim TransactionAssignedType As Object = Nothing
        Dim ContactID As Object = Nothing
        Dim TransactionIsCurrent As Object = Nothing
        Dim TransactionIsCost As Object = Nothing
        Dim TransactionIsUpdated As Object = Nothing

        ' Errors in this step are rethrown, so a failure leaves the rows processed so far
        ' renumbered and the rest unchanged.
        Try
            ' The same rule as the other steps: only transactions with ID at or below the site
            ' code are selected, in ascending ID order.
            strSQL = "SELECT TransactionID, TransactionDate, TransactionLocationToID, TransactionLocationFromID, AssetID, UserID, ReasonID, TransactionComments, TransactionTypeID, TransactionPO, TransactionInvoice, TransactionAssignedTo, TransactionCost, TransactionAssignedType, ContactID, TransactionIsCurrent, TransactionIsCost, TransactionIsUpdated FROM eaTransaction WHERE (TransactionID <= @TransactionID) ORDER BY TransactionID"

            Using sCon As New SqlConnection(gConnectionString)
                Dim sCmd As SqlCommand = New SqlCommand(strSQL, sCon)
                Dim sAdapter As SqlDataAdapter
                sCon.Open()
                sCmd.Parameters.AddWithValue("@TransactionID", CLng(g_strSiteCode)).Value = CLng(g_strSiteCode)  'For changing TransactionID
                sAdapter = New SqlDataAdapter(sCmd)
                sAdapter.Fill(ds, "eaTransaction")
                sCon.Close()
            End Using

            Using sCon As New SqlConnection(gConnectionString)
                sCon.Open()
                For intCount = 0 To ds.Tables(0).Rows.Count - 1
                    Me.bgUpdateTableID.ReportProgress((100 * intCount) / Math.Max(1, ds.Tables(0).Rows.Count - 1), "Please Wait... Transaction ID update... ")
                    TransactionID = ds.Tables(0).Rows(intCount).Item("TransactionID")
                    TransactionDate = ds.Tables(0).Rows(intCount).Item("TransactionDate")
                    TransactionLocationToID = ds.Tables(0).Rows(intCount).Item("TransactionLocationToID")
                    TransactionLocationFromID = ds.Tables(0).Rows(intCount).Item("TransactionLocationFromID")
                    AssetID = ds.Tables(0).Rows(intCount).Item("AssetID")
                    UserID = ds.Tables(0).Rows(intCount).Item("UserID")
                    ReasonID = ds.Tables(0).Rows(intCount).Item("ReasonID")
                    TransactionComments = ds.Tables(0).Rows(intCount).Item("TransactionComments")
                    TransactionTypeID = ds.Tables(0).Rows(intCount).Item("TransactionTypeID")
                    TransactionPO = ds.Tables(0).Rows(intCount).Item("TransactionPO")
                    TransactionInvoice = ds.Tables(0).Rows(intCount).Item("TransactionInvoice")
                    TransactionAssignedTo = ds.Tables(0).Rows(intCount).Item("TransactionAssignedTo")
                    TransactionCost = ds.Tables(0).Rows(intCount).Item("TransactionCost")
                    TransactionAssignedType = ds.Tables(0).Rows(intCount).Item("TransactionAssignedType")
                    ContactID = ds.Tables(0).Rows(intCount).Item("ContactID")
                    TransactionIsCurrent = ds.Tables(0).Rows(intCount).Item("TransactionIsCurrent")

                    If ds.Tables(0).Rows(intCount).Item("TransactionIsCost") Is System.DBNull.Value = True Then
                        TransactionIsCost = Nothing
                    Else
                        TransactionIsCost = ds.Tables(0).Rows(intCount).Item("TransactionIsCost")
                    End If

                    If ds.Tables(0).Rows(intCount).Item("TransactionIsUpdated") Is System.DBNull.Value = True Then
                        TransactionIsUpdated = Nothing
                    Else
                        TransactionIsUpdated = ds.Tables(0).Rows(intCount).Item("TransactionIsUpdated")
                    End If

                    ' TransactionID is an Object, so this sum is late-bound and still numeric:
                    ' site code "1000" and transaction 3 give 1003. TransactionID keeps the old
                    ' value, which the child updates and the delete below use.
                    lngTransactionID = g_strSiteCode + TransactionID 'For changing TransactionID

                    'update transaction table
                    Call clseaTransaction.Insert(sCon, lngTransactionID, TransactionDate,
                                      TransactionLocationToID,
                                      TransactionLocationFromID,
                                      AssetID,
                                      UserID,
                                      ReasonID,
                                      TransactionComments,
                                      TransactionTypeID,
                                      TransactionPO,
                                      TransactionInvoice,
                                      TransactionAssignedTo,
                                      TransactionCost,
                                      TransactionAssignedType,
                                      ContactID,
                                      TransactionIsCurrent,
                                      TransactionIsCost,
                                      TransactionIsUpdated)

                    'update transaction and child table relationships
                    Call clsaTransactionInfo.UpdateTransactionID(sCon, TransactionID, lngTransactionID)
                    ' The child-table updates receive the old ID as Object and the new ID as Long,
                    ' and run after the insert and before the old transaction is deleted.
                    Call clsaMaintenanceAdditional.UpdateTransactionID(sCon, TransactionID, lngTransactionID)
                    Call clsaRemoveAdditional.UpdateTransactionID(sCon, TransactionID, lngTransactionID)

                    'delete transaction table
                    Call clseaTransaction.Delete(sCon, TransactionID)

                Next
                sCon.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Renumbering starts as soon as the form loads. The bar range 0 to 100 is set before the
    ''' worker starts, so the first progress report already falls inside it.
    ''' </summary>
    Private Sub frmSiteCodeUpdateID_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
        Call bgUpdateTableID_Start()
        Application.DoEvents()
    End Sub

End Class

''' <summary>
''' Synchronises a local asset database with an HQ web service in two background phases, showing
''' their progress on one status label and progress bar. Load arms a one-shot timer whose tick calls
''' bg_Sync_Start. bg_Sync copies reference tables from HQ into the local database, keeping HQ's
''' identity values, and when it finishes without being cancelled its completion handler starts
''' bg_SyncAsset. bg_SyncAsset reconciles assets and inventory for the configured default region,
''' zone and site, and pushes transactions and stock quantities to HQ; its completion closes the
''' form. The two phases share the proxy ws, the URL in m_strURL and the error text in
''' m_strErrorMsg, which the completion handlers show when a phase ends cancelled.
''' </summary>
Public Class frmSync_Mon

    ''' <summary>
    ''' One-shot timer armed in Load. Its Tick handler disables and disposes it before doing
    ''' anything else, so the sync is started exactly once, after the form has had 100 ms to appear.
    ''' </summary>
    Private WithEvents m_tmr As New Timer
    ''' <summary>
    ''' Worker for the first phase, which copies reference tables from HQ into the local database.
    ''' bg_SyncAsset is started only when this phase completes without cancellation.
    ''' </summary>
    Private WithEvents bg_Sync As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Error text shared by both workers. It is written on the worker thread by the Catch blocks
    ''' and by the company section, and read by the RunWorkerCompleted handlers on the UI thread. A
    ''' normal end of the first phase clears it before the asset phase starts.
    ''' </summary>
    Private m_strErrorMsg As String
    Private m_blnAll As Boolean = False
    ''' <summary>
    ''' Text placed between "Syncing:" and the per-row progress text in the status label by both
    ''' progress handlers.
    ''' </summary>
    Private m_strDescription As String
    ''' <summary>
    ''' Web service proxy shared by both phases. Each DoWork creates a new instance, sets its URL
    ''' and a 30 second timeout, and disposes it in its Finally block.
    ''' </summary>
    Private ws As wsRAM.Cyrofen_Asset_Web_Service_V101
    ''' <summary>
    ''' HQ URL read from the SyncHQURL setting by bg_Sync_DoWork and reused by bg_SyncAsset_DoWork.
    ''' It stays Nothing when EnableSyncToHQ is off, and then the asset phase returns at once.
    ''' </summary>
    Private m_strURL As String

    ''' <summary>
    ''' Probes the URL by sending one request and closing whatever response comes back. Any response
    ''' gives True. Any exception from GetResponse, such as a WebException for a timeout or an HTTP
    ''' error status, gives False. The Uri and the WebRequest are built before the Try, so a Nothing
    ''' or malformed string throws to the caller instead of returning False. In bg_Sync_DoWork that
    ''' exception reaches the outer Catch and cancels the run.
    ''' </summary>
    Public Shared Function IsURLValid(ByVal strURL As String) As Boolean

        Dim req As System.Net.WebRequest
        req = System.Net.WebRequest.Create(New Uri(strURL))
        Dim bolResults As Boolean = False

        Try
            ' GetResponse sends the request. Close releases the connection at once, because only
            ' the fact that the server answered is used, not the body.
            req.GetResponse().Close()
            req = Nothing
            bolResults = True
        Catch ex As Exception
            req = Nothing
            bolResults = False
        End Try

        ' bolResults is True only if GetResponse returned without throwing.
        Return bolResults

    End Function

    ''' <summary>
    ''' Worker for the second phase. It is started only from bg_Sync_RunWorkerCompleted, after the
    ''' first phase finished without cancellation, and its completion closes the form.
    ''' </summary>
    Private WithEvents bg_SyncAsset As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Cancellation and progress support are enabled before RunWorkerAsync, because
    ''' BackgroundWorker throws InvalidOperationException from ReportProgress or CancelAsync when
    ''' they are not enabled.
    ''' </summary>
    Private Sub bg_SyncAsset_Start()
        bg_SyncAsset.WorkerSupportsCancellation = True
        bg_SyncAsset.WorkerReportsProgress = True
        bg_SyncAsset.RunWorkerAsync()
    End Sub

    Private Sub bg_SyncAsset_Cancel()
        ' CancelAsync only raises CancellationPending. DoWork notices it at the next asset or
        ' consumable row and stops there, leaving the local changes made so far in place.
        bg_SyncAsset.CancelAsync()
    End Sub

    ''' <summary>
    ''' Runs the asset phase in this order: mark the local non-consumable assets, reconcile them
    ''' against HQ's asset list, push the transactions of assets that are still marked and delete
    ''' those assets, hand off assets outside the default area, copy inventory assets and consumable
    ''' stock, then push local stock quantities back to HQ. Later steps rely on the mark set first,
    ''' so the order matters. Any exception ends the run with the current asset number in
    ''' m_strErrorMsg and e.Cancel set.
    ''' </summary>
    Private Sub bg_SyncAsset_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_SyncAsset.DoWork

        ' Reused ID holder. It holds a local asset ID from clseaAsset.GetID, then the HQ ID of the
        ' Sync contact that pushed transactions are reassigned to, then local asset and inventory
        ' IDs in the last two sections.
        Dim intRecId As Long
        ' Last asset number read from an HQ row. The Catch puts it in front of the error message
        ' so the failing asset can be found. It is Nothing, which concatenates as empty text, if
        ' the failure comes before the first asset.
        Dim strAssetNo As String

        Try
            Dim strResponse As String
            Dim strEndPoint As String
            Dim strSQL As String
            Dim dsRS As DataSet
            Dim intCount As Integer

            ' A fresh proxy is created before the URL test below. The Finally block therefore has
            ' an instance to dispose even when that test exits early.
            ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
            ' 30000 ms lets each service call run for up to 30 seconds. A call that takes longer
            ' raises an exception, which the Catch turns into a cancelled run.
            ws.Timeout = 30000

            ' Stops when no usable URL is known. m_strURL is Nothing when bg_Sync_DoWork skipped
            ' HQ sync, and it equals the default value that bg_Sync_DoWork writes to SyncHQURL
            ' when none was configured. Exit Sub still runs Finally, so ws is disposed.
            If String.IsNullOrEmpty(m_strURL) Or m_strURL = "..." Then
                Exit Sub
            End If

            ws.Url = m_strURL

            ' strEndPoint is derived from HQ's reply to GetDateForDevice through DESDecryptString
            ' and DESEncryptString. It is passed with each later call to the service, so it must
            ' be built before any of them.
            strResponse = ws.GetDateForDevice()
            strEndPoint = DESEncryptString(DESDecryptString("") & strResponse)

            Dim strRegion As String
            Dim strZone As String
            Dim strSite As String

            ' The local default region, zone and site settings decide which HQ rows this phase
            ' downloads.
            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                strRegion = clsxConfigurations.GetValue(cn, "DefaultRegion")
                strZone = clsxConfigurations.GetValue(cn, "DefaultZone")
                strSite = clsxConfigurations.GetValue(cn, "DefaultSite")

                cn.Close()
            End Using

            ' Empty settings, or settings left at the default value, become %, which LIKE treats
            ' as matching any name. For example, DefaultRegion unset and DefaultZone set to a real
            ' zone name gives RegionName LIKE '%' AND ZoneName LIKE that name. A fully
            ' unconfigured device therefore downloads every region.
            If String.IsNullOrEmpty(strRegion) Then
                strRegion = "%"
            ElseIf strRegion = "..." Then
                strRegion = "%"
            End If

            If String.IsNullOrEmpty(strZone) Then
                strZone = "%"
            ElseIf strZone = "..." Then
                strZone = "%"
            End If
            If String.IsNullOrEmpty(strSite) Then
                strSite = "%"
            ElseIf strSite = "..." Then
                strSite = "%"
            End If

            '**************************************************Download Assets and Inventory Consumables
            strSQL = "UPDATE eaAsset SET AssetUserDefined5 = N'sync' WHERE (AssetIsConsumable = 0)"

            ' Marks every local non-consumable asset with AssetUserDefined5 = 'sync' before HQ's
            ' list is processed. Assets that HQ returns get AssetUserDefined5 overwritten with
            ' HQ's value in the loop below. Unless HQ's own value is 'sync', an asset still marked
            ' afterwards is one HQ did not return for this area. Its transactions are pushed and
            ' the asset is deleted further down.
            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                    cm.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using

            ' Asks HQ for its assets in the default area. Each name is embedded as a quoted
            ' literal with every apostrophe doubled, so a name such as A'B becomes 'A''B' and
            ' stays one string literal in the SQL text sent to the service.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, " &
                             "eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, " &
                             "eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, " &
                             "eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, " &
                             "eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, " &
                             "eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, " &
                             "eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, " &
                             "eaAsset.AssetItemCode, eaAsset.AssetItemBarCode " &
                             "FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " &
                             "eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " &
                            "WHERE (eaRegion.RegionName Like '" & Replace(strRegion, "'", "''") & "') And (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') And (eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "')"
            ' dsRS now holds HQ's asset rows. Its first table drives the loop below, and its row
            ' count is the 100% mark for progress.
            dsRS = ws.GetDataSet(strSQL, strEndPoint)
            intCount = 0
            ' The count is taken before the loop because dsRS is replaced by later sections.
            ' intTableRowCount is reassigned for the consumable section.
            Dim intTableRowCount As Integer = dsRS.Tables(0).Rows.Count

            ' Uses the same column list against the local database with every filter set to %.
            ' This loads all local assets that reach a region through location, site and zone, and
            ' dsAssets is the in-memory copy used to compare locations by AssetID.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, " &
                             "eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, " &
                             "eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, " &
                             "eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, " &
                             "eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, " &
                             "eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, " &
                             "eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, " &
                             "eaAsset.AssetItemCode, eaAsset.AssetItemBarCode " &
                             "FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " &
                             "eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " &
                            "WHERE (eaRegion.RegionName Like '%') And (eaZone.ZoneName LIKE '%') And (eaSite.SiteName LIKE '%')"

            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Dim dsAssets As DataSet
                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                    Dim da As New SqlClient.SqlDataAdapter(cm)
                    dsAssets = New DataSet
                    ' The table is named eaAsset, but it is read back below only as Tables(0).
                    da.Fill(dsAssets, "eaAsset")
                End Using

                For Each rw As DataRow In dsRS.Tables(0).Rows

                    intCount += 1

                    ' Progress is the share of HQ rows handled so far. CInt rounds to the nearest
                    ' integer and sends halves to the even value: with 8 rows, row 1 gives 12.5,
                    ' shown as 12, and row 3 gives 37.5, shown as 38. An empty HQ list never
                    ' enters the loop, so the division by a zero count never happens.
                    bg_SyncAsset.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Syncing Assets..." & intCount.ToString & " / " & intTableRowCount)

                    ' Cancellation is checked once per row, after progress is reported. Exit Sub
                    ' leaves the marks, inserts and updates made so far in the local database.
                    If bg_SyncAsset.CancellationPending = True Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Late-bound conversion of the HQ value to String. A NULL AssetNo would throw
                    ' here, and the Catch would end the run.
                    strAssetNo = rw("AssetNo")

                    ' Assets are matched on AssetNo, not AssetID. A result of 0 means the number
                    ' is not in the local database.
                    intRecId = clseaAsset.GetID(cn, rw("AssetNo"))

                    ' Each asset number is logged before the asset is written. The last log entry
                    ' therefore names the row that was being handled when a failure happened.
                    WriteToTextFile("AssetNo :" & strAssetNo)

                    ' A new asset is inserted with HQ's AssetID by turning IDENTITY_INSERT on for
                    ' this batch, so local and HQ IDs stay equal. The location check below and the
                    ' UPDATE statements sent to HQ both identify assets by that shared AssetID.
                    If intRecId = 0 Then
                        strSQL = "SET IDENTITY_INSERT eaAsset ON; INSERT eaAsset (AssetID, LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, " &
                            "MaintenanceID, AssetUserDefined1, AssetUserDefined3, AssetUserDefined2, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, " &
                            "AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, " &
                            "AssetUserDefined14, AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, " &
                            "AssetNextMaintenance, AssetIsConsumable, AssetCategoryCode, AssetItemCode, AssetItemBarCode) " &
                            "VALUES (@AssetID, @LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, " &
                            "@MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, " &
                            "@AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, " &
                            "@AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, " &
                            "@AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode); " &
                            "SET IDENTITY_INSERT eaAsset OFF;"

                        ' Each parameter takes the value of the same-named column of the HQ row.
                        ' AddWithValue infers the SQL type from the .NET value, and DBNull values
                        ' are sent as NULL.
                        Using cm As New SqlClient.SqlCommand(strSQL, cn)
                            cm.Parameters.AddWithValue("@AssetID", rw("AssetID"))
                            cm.Parameters.AddWithValue("@LocationID", rw("LocationID"))
                            cm.Parameters.AddWithValue("@DepartmentID", rw("DepartmentID"))
                            cm.Parameters.AddWithValue("@AssetSerialNo", rw("AssetSerialNo"))
                            cm.Parameters.AddWithValue("@ConditionID", rw("ConditionID"))
                            cm.Parameters.AddWithValue("@AssetAdditionalInfo", rw("AssetAdditionalInfo"))
                            If rw("MaintenanceID") Is System.DBNull.Value Then
                                cm.Parameters.AddWithValue("@MaintenanceID", System.DBNull.Value)
                            Else
                                cm.Parameters.AddWithValue("@MaintenanceID", rw("MaintenanceID"))
                            End If
                            cm.Parameters.AddWithValue("@AssetUserDefined1", rw("AssetUserDefined1"))
                            cm.Parameters.AddWithValue("@AssetUserDefined3", rw("AssetUserDefined3"))
                            cm.Parameters.AddWithValue("@AssetUserDefined2", rw("AssetUserDefined2"))
                            cm.Parameters.AddWithValue("@AssetUserDefined4", rw("AssetUserDefined4"))
                            cm.Parameters.AddWithValue("@AssetUserDefined5", rw("AssetUserDefined5"))
                            cm.Parameters.AddWithValue("@AssetUserDefined6", rw("AssetUserDefined6"))
                            cm.Parameters.AddWithValue("@AssetUserDefined7", rw("AssetUserDefined7"))
                            cm.Parameters.AddWithValue("@AssetUserDefined8", rw("AssetUserDefined8"))
                            cm.Parameters.AddWithValue("@AssetUserDefined9", rw("AssetUserDefined9"))
                            cm.Parameters.AddWithValue("@AssetUserDefined10", rw("AssetUserDefined10"))
                            cm.Parameters.AddWithValue("@AssetUserDefined11", rw("AssetUserDefined11"))
                            cm.Parameters.AddWithValue("@AssetUserDefined12", rw("AssetUserDefined12"))
                            cm.Parameters.AddWithValue("@AssetUserDefined13", rw("AssetUserDefined13"))
                            cm.Parameters.AddWithValue("@AssetUserDefined14", rw("AssetUserDefined14"))
                            cm.Parameters.AddWithValue("@AssetUserDefined15", rw("AssetUserDefined15"))
                            cm.Parameters.AddWithValue("@AssetTypeID", rw("AssetTypeID"))
                            cm.Parameters.AddWithValue("@AssetNo", rw("AssetNo"))
                            cm.Parameters.AddWithValue("@AssetIsDisposed", rw("AssetIsDisposed"))
                            cm.Parameters.AddWithValue("@AssetIsMaintained", rw("AssetIsMaintained"))
                            cm.Parameters.AddWithValue("@AssetDueBackDate", rw("AssetDueBackDate"))
                            cm.Parameters.AddWithValue("@AssetIsCheckedOut", rw("AssetIsCheckedOut"))
                            cm.Parameters.AddWithValue("@AssetNextMaintenance", rw("AssetNextMaintenance"))
                            cm.Parameters.AddWithValue("@AssetIsConsumable", rw("AssetIsConsumable"))
                            cm.Parameters.AddWithValue("@AssetCategoryCode", rw("AssetCategoryCode"))
                            cm.Parameters.AddWithValue("@AssetItemCode", rw("AssetItemCode"))
                            If rw("AssetItemBarCode") Is System.DBNull.Value Then
                                cm.Parameters.AddWithValue("@AssetItemBarCode", System.DBNull.Value)
                            Else
                                cm.Parameters.AddWithValue("@AssetItemBarCode", rw("AssetItemBarCode"))
                            End If
                            ' The three statements run as one batch on cn, so IDENTITY_INSERT is
                            ' switched off again in the same batch that switched it on.
                            cm.ExecuteNonQuery()
                        End Using
                    Else

                        '================Check Server's Asset location
                        Dim rows() As DataRow
                        Dim strQuery As String
                        ' DataTable.Select filter that finds the local copy of this asset. For
                        ' example, an HQ AssetID of 42 builds "AssetID = 42".
                        strQuery = "AssetID = " & rw("AssetID")
                        ' The lookup uses HQ's AssetID, so rows(0) expects the local asset found
                        ' by AssetNo to carry the same AssetID as on HQ. The identity inserts
                        ' above keep that true for assets created by this sync.
                        rows = dsAssets.Tables(0).Select(strQuery)

                        ' When the locations differ, the local LocationID wins. An UPDATE is sent
                        ' to HQ to move the asset there: local 7 and HQ 3 makes HQ's LocationID 7.
                        ' The local location is not changed by the update that follows.
                        If rw("LocationID") <> rows(0)("LocationID") Then
                            strSQL = "UPDATE eaAsset SET LocationID = " & rows(0)("LocationID") & " " &
                            "WHERE (AssetID = " & rw("AssetID") & ")"

                            ' This UPDATE runs on HQ through the service, not on the local
                            ' database. The two IDs are concatenated into the SQL text.
                            ws.ExecuteNonquery(strSQL, strEndPoint)
                        End If

                        ' An existing local asset takes HQ's AssetIsDisposed and
                        ' AssetUserDefined5, which replaces the 'sync' mark, and
                        ' AssetUserDefined15 is stamped with the current local time.
                        clseaAsset.Update(cn, rw("AssetID"), New SqlClient.SqlParameter("@AssetIsDisposed", rw("AssetIsDisposed")),
                                          New SqlClient.SqlParameter("@AssetUserDefined5", rw("AssetUserDefined5")),
                                          New SqlClient.SqlParameter("@AssetUserDefined15", Now()))
                    End If

                Next

                cn.Close()

            End Using

            dsRS.Dispose()

            ''===================================================download contact
            intRecId = 0
            ' Looks up on HQ the contact whose first name is Sync. With no wildcard, LIKE acts as
            ' an equality test under the server's collation. The ContactID found becomes the
            ' contact of every transaction pushed below.
            strSQL = "SELECT ContactID FROM xContacts WHERE (ContactFirstName Like 'Sync')"
            dsRS = ws.GetDataSet(strSQL, strEndPoint)

            If dsRS.Tables(0).Rows.Count > 0 Then
                ' When several contacts share that name, the first row returned is used.
                intRecId = dsRS.Tables(0).Rows(0)(0)
            End If

            ' If HQ has no such contact, one is created there. The new ID is not taken from this
            ' call but read back by repeating the lookup.
            If intRecId = 0 Then
                strSQL = "INSERT INTO xContacts (ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, " &
                                "ContactPhone1, ContactPhone2, ContactMobile, ContactFax, " &
                                    "ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee) " &
                                "VALUES (N'Sync', N'', N'Sync', N'...', N'', N'', N'', N'', N'', N'', N'', 0, 1, 1, 1, 1); SELECT SCOPE_IDENTITY();"

                ws.ExecuteNonquery(strSQL, strEndPoint)

                '===refresh
                strSQL = "SELECT ContactID FROM xContacts WHERE (ContactFirstName Like 'Sync')"

                dsRS = ws.GetDataSet(strSQL, strEndPoint)

                ' Reset so the value stays 0 if the repeated lookup still finds no row.
                ' Transactions would then be sent with ContactID 0.
                intRecId = 0
                If dsRS.Tables(0).Rows.Count > 0 Then
                    intRecId = dsRS.Tables(0).Rows(0)(0)
                End If
            End If

            ''Sync Transactions
            Dim intTransCount As Integer = 0
            ' Pushes transactions in batches of up to 1000 rows, for at most 101 passes
            ' (intTransCount 0 to 100), so up to 101,000 rows per run. Each pass selects TOP(1000)
            ' again because the previous batch was deleted locally once HQ accepted it. For
            ' example, 2,500 transactions go as 1000, 1000 and 500, and the fourth pass finds none
            ' and exits.
            While intTransCount <= 100
                Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    cn.Open()

                    ' Selects the transactions of assets still carrying the 'sync' mark. ORDER BY
                    ' gives TOP(1000) a fixed order, grouping each asset's transactions together.
                    strSQL = "Select TOP(1000) eaTransaction.TransactionID, eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, " &
                                    "eaTransaction.AssetID, eaTransaction.UserID, eaTransaction.ReasonID, eaTransaction.TransactionComments, eaTransaction.TransactionTypeID, " &
                                    "eaTransaction.TransactionPO, eaTransaction.TransactionInvoice, eaTransaction.TransactionAssignedTo, eaTransaction. TransactionCost, " &
                                    "eaTransaction.TransactionAssignedType, eaTransaction.ContactID, eaTransaction.TransactionIsCurrent, eaTransaction.TransactionIsCost, " &
                                    "eaTransaction.TransactionIsUpdated, eaTransaction.TransactionDue " &
                                "FROM eaTransaction INNER JOIN eaAsset On eaTransaction.AssetID = eaAsset.AssetID " &
                                "WHERE (eaAsset.AssetUserDefined5 Like @AssetUserDefined5) AND (AssetIsConsumable = 0) ORDER BY eaTransaction.AssetID"

                    Using cm As New SqlClient.SqlCommand(strSQL, cn)
                        ' The mark is passed as a parameter. Without wildcards, LIKE matches
                        ' 'sync' exactly under the collation.
                        cm.Parameters.AddWithValue("@AssetUserDefined5", "sync")
                        Dim da As New SqlClient.SqlDataAdapter(cm)
                        dsRS = New DataSet
                        da.Fill(dsRS, "tTransactions")
                    End Using

                    For Each rw As DataRow In dsRS.Tables(0).Rows
                        ' The local contact's name is saved into TransactionPO while ContactID
                        ' still holds the local value. ContactID is then replaced with HQ's Sync
                        ' contact. Swapping these two lines would look up the name of the Sync
                        ' contact's ID instead.
                        rw("TransactionPO") = clsxContacts.GetName(cn, rw("ContactID"))
                        rw("ContactID") = intRecId

                        ' NULLs in these three columns are filled before the transfer: the two
                        ' flags with False, the due date with the current local time.
                        If rw("TransactionIsCost") Is System.DBNull.Value Then
                            rw("TransactionIsCost") = False
                        End If

                        If rw("TransactionIsUpdated") Is System.DBNull.Value Then
                            rw("TransactionIsUpdated") = False
                        End If

                        If rw("TransactionDue") Is System.DBNull.Value Then
                            rw("TransactionDue") = Now()
                        End If

                    Next

                    Dim intResults As Integer

                    ' An empty selection ends the loop. This is the normal exit once every marked
                    ' transaction has been pushed.
                    If dsRS.Tables(0).Rows.Count > 0 Then

                        ' HQ returns a count. The batch is deleted locally only when that count
                        ' equals the number of rows sent. Any other count, such as 998 of 1000,
                        ' exits the loop and keeps all 1000 rows locally.
                        intResults = ws.TransactionsTransfer(dsRS, strEndPoint)
                        If intResults <> dsRS.Tables(0).Rows.Count Then Exit While

                    Else
                        Exit While
                    End If

                    ' Deleting the accepted batch locally is what lets the next TOP(1000) return
                    ' different rows.
                    For Each rw As DataRow In dsRS.Tables(0).Rows
                        clseaTransaction.Delete(cn, rw("TransactionID"))
                    Next

                    cn.Close()
                End Using

                dsRS.Dispose()
                intTransCount += 1

            End While

            ''==============================delete asset
            strSQL = "DELETE FROM eaAsset WHERE (AssetUserDefined5 = @AssetUserDefined5) AND (AssetIsConsumable = 0)"

            ' Removes the local assets still marked 'sync', that is, those HQ did not return for
            ' this area, after their transactions were pushed above.
            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                    cm.Parameters.AddWithValue("@AssetUserDefined5", "sync")
                    cm.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using

            ' Finds local assets whose region, zone or site is outside the defaults. The NOT LIKE
            ' tests are joined with Or, so failing any one of them selects the asset. With all
            ' three defaults at %, NOT LIKE '%' is false for every name and no rows come back.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName NOT LIKE @RegionName) Or (eaZone.ZoneName NOT LIKE @ZoneName) Or (eaSite.SiteName NOT LIKE @SiteName)"

            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()
                Using cm As New SqlClient.SqlCommand(strSQL, cn)

                    With cm
                        .Parameters.AddWithValue("@RegionName", strRegion)
                        .Parameters.AddWithValue("@ZoneName", strZone)
                        .Parameters.AddWithValue("@SiteName", strSite)
                        Dim da As New SqlClient.SqlDataAdapter(cm)
                        dsRS = New DataSet
                        da.Fill(dsRS, "tTransactions")
                    End With
                End Using
                cn.Close()
            End Using

            ' The hand-off of out-of-area assets runs only when a specific default site is set.
            ' DefaultSite unset gives %, so this block is skipped and those assets stay in place.
            If strSite <> "%" Then
                Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    cn.Open()

                    ' For each out-of-area asset, HQ is first given the asset's local LocationID,
                    ' then its local transactions are pushed and deleted, and finally the local
                    ' asset is deleted.
                    For Each rw As DataRow In dsRS.Tables(0).Rows


                        strSQL = "UPDATE eaAsset SET LocationID = " & rw("LocationID") & " " &
                                "WHERE (AssetID = " & rw("AssetID") & ")"

                        ' Sent to HQ before the transactions, so HQ holds the asset at its current
                        ' local location even if the transfer below is refused.
                        ws.ExecuteNonquery(strSQL, strEndPoint)

                        ' Selects all local transactions of this asset, with no batch limit. They
                        ' are reshaped below in the same way as in the batch loop.
                        strSQL = "SELECT TransactionID, TransactionDate, TransactionLocationToID, TransactionLocationFromID, " &
                                    "AssetID, UserID, ReasonID, TransactionComments, TransactionTypeID, " &
                                    "TransactionPO, TransactionInvoice, TransactionAssignedTo, TransactionCost, " &
                                    "TransactionAssignedType, ContactID, TransactionIsCurrent, TransactionIsCost, " &
                                    "TransactionIsUpdated, TransactionDue " &
                                "FROM eaTransaction " &
                                "WHERE (AssetID = " & rw("AssetID") & ")"

                        Using cm As New SqlClient.SqlCommand(strSQL, cn)
                            Dim da As New SqlClient.SqlDataAdapter(cm)
                            Dim ds As New DataSet
                            da.Fill(ds, "tTransactions")
                            Dim r As DataRow
                            For Each r In ds.Tables(0).Rows

                                ' Same order as in the batch loop: the name is read while
                                ' ContactID is still local, then ContactID is replaced with HQ's
                                ' Sync contact.
                                r("TransactionPO") = clsxContacts.GetName(cn, r("ContactID"))
                                r("ContactID") = intRecId

                                If r("TransactionIsCost") Is System.DBNull.Value Then
                                    r("TransactionIsCost") = False
                                End If

                                If r("TransactionIsUpdated") Is System.DBNull.Value Then
                                    r("TransactionIsUpdated") = False
                                End If

                                If r("TransactionDue") Is System.DBNull.Value Then
                                    r("TransactionDue") = Now()
                                End If

                            Next

                            Dim intResults As Integer

                            ' An asset with no local transactions skips the transfer and goes
                            ' straight to clseaAsset.Delete.
                            If ds.Tables(0).Rows.Count > 0 Then

                                ' The count HQ returns is compared with the rows sent. For
                                ' example, 5 sent and 4 accepted takes the Continue For below.
                                intResults = ws.TransactionsTransfer(ds, strEndPoint)

                                'HQ has not taken them all: the asset and its transactions stay.
                                If intResults <> ds.Tables(0).Rows.Count Then Continue For
                                ' Local transactions are deleted only after HQ has taken all of
                                ' them.
                                For Each r In ds.Tables(0).Rows
                                    clseaTransaction.Delete(cn, r("TransactionID"))
                                Next

                            End If

                        End Using

                        ' Runs after the transactions were transferred and deleted, or when there
                        ' were none.
                        clseaAsset.Delete(cn, rw("AssetID"))

                    Next

                    cn.Close()

                End Using

                dsRS.Dispose()
            End If

            ''===================================inventory
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, " &
                            "eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, " &
                            "eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, " &
                            "eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, " &
                            "eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaAsset.AssetTypeID, eaAsset.AssetNo, " &
                            "eaAsset.AssetIsDisposed, eaAsset.AssetPicture, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, eaAsset.AssetIsCheckedOut, " &
                            "eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, eaAsset.AssetItemCode, eaAsset.AssetItemBarCode " &
                            "FROM eaAsset INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN eaLocation ON iInventory.LocationID = eaLocation.LocationID INNER JOIN " &
                            "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON " &
                            "eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName LIKE '" & Replace(strRegion, "'", "''") & "') And (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') And " &
                            "(eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "')"

            ' Fetches HQ's inventory assets: assets joined to iInventory whose inventory location
            ' lies in the default area. The area test uses iInventory.LocationID, not the asset's
            ' own LocationID.
            dsRS = ws.GetDataSet(strSQL, strEndPoint)

            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                ' Each HQ asset with an inventory row appears once per inventory row. Repeats find
                ' the asset through GetID and take the update path.
                For Each rw As DataRow In dsRS.Tables(0).Rows

                    strAssetNo = rw("AssetNo")

                    ' Matched on AssetNo, as in the asset section. An asset already handled there
                    ' only gets its flags refreshed here.
                    intRecId = clseaAsset.GetID(cn, rw("AssetNo"))

                    ' A new asset is inserted with HQ's AssetID under IDENTITY_INSERT. Unlike the
                    ' asset section, MaintenanceID is always NULL here.
                    If intRecId = 0 Then
                        strSQL = "SET IDENTITY_INSERT eaAsset ON; INSERT eaAsset (AssetID, LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, " &
                            "MaintenanceID, AssetUserDefined1, AssetUserDefined3, AssetUserDefined2, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, " &
                            "AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, " &
                            "AssetUserDefined14, AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, " &
                            "AssetNextMaintenance, AssetIsConsumable, AssetCategoryCode, AssetItemCode, AssetItemBarCode) " &
                            "VALUES (@AssetID, @LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, " &
                            "@MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, " &
                            "@AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, " &
                            "@AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, " &
                            "@AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode); " &
                            "SET IDENTITY_INSERT eaAsset OFF;"

                        Using cm As New SqlClient.SqlCommand(strSQL, cn)
                            cm.Parameters.AddWithValue("@AssetID", rw("AssetID"))
                            cm.Parameters.AddWithValue("@LocationID", rw("LocationID"))
                            cm.Parameters.AddWithValue("@DepartmentID", rw("DepartmentID"))
                            cm.Parameters.AddWithValue("@AssetSerialNo", rw("AssetSerialNo"))
                            cm.Parameters.AddWithValue("@ConditionID", rw("ConditionID"))
                            cm.Parameters.AddWithValue("@AssetAdditionalInfo", rw("AssetAdditionalInfo"))
                            cm.Parameters.AddWithValue("@MaintenanceID", System.DBNull.Value)
                            cm.Parameters.AddWithValue("@AssetUserDefined1", rw("AssetUserDefined1"))
                            cm.Parameters.AddWithValue("@AssetUserDefined3", rw("AssetUserDefined3"))
                            cm.Parameters.AddWithValue("@AssetUserDefined2", rw("AssetUserDefined2"))
                            cm.Parameters.AddWithValue("@AssetUserDefined4", rw("AssetUserDefined4"))
                            cm.Parameters.AddWithValue("@AssetUserDefined5", rw("AssetUserDefined5"))
                            cm.Parameters.AddWithValue("@AssetUserDefined6", rw("AssetUserDefined6"))
                            cm.Parameters.AddWithValue("@AssetUserDefined7", rw("AssetUserDefined7"))
                            cm.Parameters.AddWithValue("@AssetUserDefined8", rw("AssetUserDefined8"))
                            cm.Parameters.AddWithValue("@AssetUserDefined9", rw("AssetUserDefined9"))
                            cm.Parameters.AddWithValue("@AssetUserDefined10", rw("AssetUserDefined10"))
                            cm.Parameters.AddWithValue("@AssetUserDefined11", rw("AssetUserDefined11"))
                            cm.Parameters.AddWithValue("@AssetUserDefined12", rw("AssetUserDefined12"))
                            cm.Parameters.AddWithValue("@AssetUserDefined13", rw("AssetUserDefined13"))
                            cm.Parameters.AddWithValue("@AssetUserDefined14", rw("AssetUserDefined14"))
                            cm.Parameters.AddWithValue("@AssetUserDefined15", rw("AssetUserDefined15"))
                            cm.Parameters.AddWithValue("@AssetTypeID", rw("AssetTypeID"))
                            cm.Parameters.AddWithValue("@AssetNo", rw("AssetNo"))
                            cm.Parameters.AddWithValue("@AssetIsDisposed", rw("AssetIsDisposed"))
                            cm.Parameters.AddWithValue("@AssetIsMaintained", rw("AssetIsMaintained"))
                            cm.Parameters.AddWithValue("@AssetDueBackDate", rw("AssetDueBackDate"))
                            cm.Parameters.AddWithValue("@AssetIsCheckedOut", rw("AssetIsCheckedOut"))
                            cm.Parameters.AddWithValue("@AssetNextMaintenance", rw("AssetNextMaintenance"))
                            cm.Parameters.AddWithValue("@AssetIsConsumable", rw("AssetIsConsumable"))
                            cm.Parameters.AddWithValue("@AssetCategoryCode", rw("AssetCategoryCode"))
                            cm.Parameters.AddWithValue("@AssetItemCode", rw("AssetItemCode"))
                            If rw("AssetItemBarCode") Is System.DBNull.Value Then
                                cm.Parameters.AddWithValue("@AssetItemBarCode", System.DBNull.Value)
                            Else
                                cm.Parameters.AddWithValue("@AssetItemBarCode", rw("AssetItemBarCode"))
                            End If
                            cm.ExecuteNonQuery()
                        End Using
                    Else
                        ' An existing asset gets the same refresh as in the asset section,
                        ' including the current time in AssetUserDefined15.
                        clseaAsset.Update(cn, rw("AssetID"), New SqlClient.SqlParameter("@AssetIsDisposed", rw("AssetIsDisposed")),
                                          New SqlClient.SqlParameter("@AssetUserDefined5", rw("AssetUserDefined5")),
                                          New SqlClient.SqlParameter("@AssetUserDefined15", Now()))
                    End If

                Next

                cn.Close()

            End Using

            dsRS.Dispose()

            ''===================================consumable stock
            strSQL = "SELECT iInventory.InventoryID, iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, " &
                            "iInventory.InventoryPackedQty, iInventory.InventoryInStockQty, iInventory.AssetID, iInventory.InventoryUnit, iInventory.InventoryCost, " &
                            "iInventory.LocationID, iInventory.DepartmentID, eaLocation.LocationName " &
                            "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " &
                            "eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID ON " &
                            "eaLocation.LocationID = iInventory.LocationID WHERE (eaRegion.RegionName Like '" & Replace(strRegion, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') AND " &
                            "(eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "')"

            ' Fetches HQ's iInventory rows at locations in the default area, together with the
            ' location name.
            dsRS = ws.GetDataSet(strSQL, strEndPoint)

            intCount = 0
            ' The counters are reused, so progress starts again from 0% for the consumable rows.
            intTableRowCount = dsRS.Tables(0).Rows.Count

            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                For Each rw As DataRow In dsRS.Tables(0).Rows

                    intCount += 1

                    bg_SyncAsset.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Syncing Consumable..." & intCount.ToString & " / " & intTableRowCount)

                    If bg_SyncAsset.CancellationPending = True Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Inventory rows are matched on InventoryID. Existing local rows are left
                    ' untouched, and only missing rows are inserted, keeping HQ's InventoryID
                    ' through IDENTITY_INSERT.
                    intRecId = clsiInventory.GetID(cn, rw("InventoryID"))

                    If intRecId = 0 Then
                        strSQL = "SET IDENTITY_INSERT iInventory ON; INSERT iInventory (InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) " &
                                    "VALUES (@InventoryID, @InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID); " &
                                    "SET IDENTITY_INSERT iInventory OFF;"

                        Using cm As New SqlClient.SqlCommand(strSQL, cn)

                            cm.Parameters.AddWithValue("@InventoryID", rw("InventoryID"))
                            cm.Parameters.AddWithValue("@InventoryMinStockQty", rw("InventoryMinStockQty"))
                            cm.Parameters.AddWithValue("@InventoryMaxStockQty", rw("InventoryMaxStockQty"))
                            cm.Parameters.AddWithValue("@InventoryReorderStockQty", rw("InventoryReorderStockQty"))
                            cm.Parameters.AddWithValue("@InventoryPackedQty", rw("InventoryPackedQty"))
                            cm.Parameters.AddWithValue("@InventoryInStockQty", rw("InventoryInStockQty"))
                            cm.Parameters.AddWithValue("@AssetID", rw("AssetID"))
                            cm.Parameters.AddWithValue("@InventoryUnit", rw("InventoryUnit"))
                            cm.Parameters.AddWithValue("@InventoryCost", rw("InventoryCost"))
                            cm.Parameters.AddWithValue("@LocationID", rw("LocationID"))
                            cm.Parameters.AddWithValue("@DepartmentID", rw("DepartmentID"))
                            cm.ExecuteNonQuery()
                        End Using

                    End If

                Next

                cn.Close()

            End Using

            dsRS.Dispose()

            '*********************SyncDate
            Dim strDate As String
            ' LastSynchClientTime is read with the overload that takes no connection.
            strDate = clsxConfigurations.GetValue("LastSynchClientTime")

            If String.IsNullOrEmpty(strDate) Then
                Dim dtmLastSynchClientTime As DateTime = Now()
                dtmLastSynchClientTime.AddYears(-1)
            Else
                Dim dtmLastSynchClientTime As DateTime = CDate(strDate)
            End If

            Dim dtmLastSynchClientTimeNow As DateTime = Now()
            ' The new timestamp is stored before the stock push, so it stays stored even if a push
            ' to HQ fails afterwards.
            clsxConfigurations.Update("LastSynchClientTime", dtmLastSynchClientTimeNow, "Last sync client time.")

            ' Reads every local inventory row's stock quantity, whatever its area.
            strSQL = "SELECT InventoryID, InventoryInStockQty FROM iInventory"

            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                    Dim da As New SqlClient.SqlDataAdapter(cm)
                    dsRS = New DataSet
                    da.Fill(dsRS, "eaTransaction")
                End Using
                cn.Close()
            End Using

            ' Sends HQ one UPDATE per row, so the local InventoryInStockQty overwrites HQ's value
            ' for each InventoryID. For example, local row 12 with 40 in stock sends SET
            ' InventoryInStockQty = 40 WHERE (InventoryID = 12).
            For Each r As DataRow In dsRS.Tables(0).Rows

                strSQL = "UPDATE iInventory SET InventoryInStockQty = " & r("InventoryInStockQty") & " " &
                "WHERE (InventoryID = " & r("InventoryID") & ")"

                ws.ExecuteNonquery(strSQL, strEndPoint)
            Next

        Catch ex As Exception
            ' Any failure ends the phase. Setting e.Cancel makes RunWorkerCompleted see Cancelled
            ' with no Error, so it shows this message.
            m_strErrorMsg = strAssetNo & " - " & ex.Message
            e.Cancel = True
        Finally
            ' Also runs after an Exit Sub for cancellation or a missing URL. ws is created first
            ' in the Try, so it is set by the time this line runs.
            ws.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call. The status label shows the phase text
    ''' from e.UserState, such as "Syncing Assets...3 / 8". The percentage label and the bar show
    ''' e.ProgressPercentage, with any value above 100 shown as 100.
    ''' </summary>
    Private Sub bg_SyncAsset_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bg_SyncAsset.ProgressChanged

        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & e.UserState
        ''UPDATE STATUS BAR
        If (e.ProgressPercentage > 100) Then
            lblProductPercentage.Text = 100.ToString() + "% complete."
            pbProducts.Value = 100

        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() + "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If

    End Sub

    ''' <summary>
    ''' Ends the form's work. If the phase was cancelled, either through CancelAsync or by the Catch
    ''' after an exception, TopMost is turned off and any error text is shown. The form then closes
    ''' in every case, including when e.Error is set.
    ''' </summary>
    Private Sub bg_SyncAsset_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_SyncAsset.RunWorkerCompleted

        '''''DATABASE UPDATE COMPLETED OR FAILED
        If (e.Error Is Nothing) Then

            '''''NO FAILURE
            If (e.Cancelled = True) Then

                Me.TopMost = False

                ' A cancel with no recorded error closes the form without a message.
                If Not String.IsNullOrEmpty(m_strErrorMsg) Then
                    MessageBox.Show(m_strErrorMsg)
                End If
            End If
        End If

        ' Close runs for every outcome of the asset phase, so the form never stays open after it.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Public entry point for the first phase, called from the timer tick. On the one machine whose
    ''' name is tested, it first asks for confirmation, showing the local connection string.
    ''' Answering No closes the form without starting any sync.
    ''' </summary>
    Public Sub bg_Sync_Start()
        If SystemInformation.ComputerName = "DEV-NB-01" Then
            If MessageBox.Show("Do you want to continue? " &
                        ApplicationVariables.gConnectionString,
                        "Sync", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then

                Me.Close()

                Exit Sub
            End If

        End If

        ' Cancellation and progress must be enabled before RunWorkerAsync for bg_Sync_DoWork's
        ' CancellationPending checks and ReportProgress calls to work.
        bg_Sync.WorkerSupportsCancellation = True
        bg_Sync.WorkerReportsProgress = True
        bg_Sync.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Only raises CancellationPending. bg_Sync_DoWork checks it once per row in each table loop.
    ''' </summary>
    Private Sub bg_Sync_Cancel()
        bg_Sync.CancelAsync()
    End Sub

    ''' <summary>
    ''' Copies HQ reference data into the local database when EnableSyncToHQ allows it and the HQ
    ''' URL answers. The tables are regions, zones, sites, locations, companies, departments,
    ''' salutations, maintenance schedules and maintenance for the default area, contacts and users
    ''' when their switches are on, then asset categories and types. Parent tables come before
    ''' tables whose rows carry their IDs. Finishing without cancelling, even when sync is off or
    ''' the URL check fails, lets the asset phase start.
    ''' </summary>
    Private Sub bg_Sync_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_Sync.DoWork
        Dim intRecId As Long
        ' Set once the URL check passes. Finally disposes ws only then, because this run creates
        ' the proxy only after that point.
        Dim IsSuccessConnection As Boolean = False
        Try

            Dim strEnableSyncToHQ As String

            Using cnReg As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnReg.Open()
                ' EnableSyncToHQ is created as False when missing, so a device with no setting
                ' does not sync with HQ until the value is changed.
                strEnableSyncToHQ = clsxConfigurations.GetValue(cnReg, "EnableSyncToHQ")
                If String.IsNullOrEmpty(strEnableSyncToHQ) Then
                    ' Assigning the Boolean False to a String stores the text "False".
                    strEnableSyncToHQ = False
                    clsxConfigurations.Insert(cnReg, "EnableSyncToHQ", strEnableSyncToHQ, "Enable Sync To HQ")
                End If
                cnReg.Close()
            End Using

            ' The String is converted to Boolean here. "True" or "False" in any letter case, or a
            ' numeric string, converts. Any other text throws InvalidCastException, which the
            ' outer Catch turns into a cancelled run.
            If strEnableSyncToHQ Then

                Using cnReg As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    cnReg.Open()
                    ' SyncHQURL is created with a default value when missing. bg_SyncAsset_DoWork
                    ' recognises that value and skips its work.
                    m_strURL = clsxConfigurations.GetValue(cnReg, "SyncHQURL")
                    If String.IsNullOrEmpty(m_strURL) Then
                        m_strURL = "..."
                        clsxConfigurations.Insert(cnReg, "SyncHQURL", m_strURL, "HQ URL")
                    End If
                    cnReg.Close()
                End Using

                ' An unreachable URL skips the whole HQ-to-site copy without cancelling, so
                ' RunWorkerCompleted still starts the asset phase with this URL.
                If IsURLValid(m_strURL) Then

                    IsSuccessConnection = True
                    Dim strResponse As String
                    Dim strEndPoint As String
                    Dim strSQL As String
                    Dim dsRS As DataSet
                    Dim intCount As Integer

                    ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
                    ws.Timeout = 30000

                    ws.Url = m_strURL

                    strResponse = ws.GetDateForDevice()
                    ' Same derivation of strEndPoint as in the asset phase. It must come before
                    ' every service call below.
                    strEndPoint = DESEncryptString(DESDecryptString("") & strResponse)

                    Dim dtmDate As DateTime

                    '<get date time from web service 
                    ''*********************Sync HQ to Site

                    strSQL = "SELECT GETDATE() AS CurrentDate"
                    dtmDate = ws.ExecuteScalar(strSQL, strEndPoint)

                    '''*******************************region
                    strSQL = "SELECT * FROM eaRegion"

                    ' Copies the full HQ region table. Each row is matched by RegionID: missing
                    ' IDs are inserted with HQ's ID under IDENTITY_INSERT, so zones copied next
                    ' can refer to them, and existing IDs are overwritten with HQ's values.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    Dim intTableRowCount As Integer = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            ' Same progress formula as the asset phase; the text names the table
                            ' being copied.
                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Region..." & intCount.ToString & " / " & intTableRowCount)

                            ' Exit Sub on cancellation leaves the tables already copied in place.
                            ' RunWorkerCompleted then sees Cancelled and does not start the asset
                            ' phase.
                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            ' A result of 0 means this RegionID is not in the local database yet.
                            intRecId = clseaRegion.CheckID(cn, rw("RegionID"))

                            If intRecId = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaRegion ON; INSERT eaRegion (RegionID, RegionName, RegionDescription, RegionNote, RegionIsActive) " &
                                    "VALUES (@RegionID, @RegionName, @RegionDescription, @RegionNote, @RegionIsActive); " &
                                    "SET IDENTITY_INSERT eaRegion OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)

                                    cm.Parameters.AddWithValue("@RegionID", rw("RegionID"))
                                    cm.Parameters.AddWithValue("@RegionName", rw("RegionName"))
                                    cm.Parameters.AddWithValue("@RegionDescription", rw("RegionDescription"))
                                    cm.Parameters.AddWithValue("@RegionNote", rw("RegionNote"))
                                    cm.Parameters.AddWithValue("@RegionIsActive", rw("RegionIsActive"))
                                    cm.ExecuteNonQuery()
                                End Using
                            Else

                                ' Update overwrites name, description, note and active flag with
                                ' HQ's values, so an existing local region takes HQ's data on
                                ' every sync.
                                clseaRegion.Update(cn, rw("RegionID"), rw("RegionName"), rw("RegionDescription"),
                                                     rw("RegionNote"), rw("RegionIsActive"))
                            End If

                        Next

                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    ''*********************zone
                    strSQL = "SELECT * FROM eaZone"

                    ' Zones are matched by ZoneID and stored with their RegionID. They are copied
                    ' after the regions those IDs point to.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Zone..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clseaZone.CheckID(cn, rw("ZoneID"))

                            If intRecId = 0 Then

                                strSQL = "SET IDENTITY_INSERT eaZone ON; INSERT eaZone (ZoneID, RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive) " &
                                           "VALUES (@ZoneID, @RegionID, @ZoneName, @ZoneDescription, @ZoneNote, @ZoneIsActive); " &
                                           "SET IDENTITY_INSERT eaZone OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)

                                    cm.Parameters.AddWithValue("@ZoneID", rw("ZoneID"))
                                    cm.Parameters.AddWithValue("@RegionID", rw("RegionID"))
                                    cm.Parameters.AddWithValue("@ZoneName", rw("ZoneName"))
                                    cm.Parameters.AddWithValue("@ZoneDescription", rw("ZoneDescription"))
                                    cm.Parameters.AddWithValue("@ZoneNote", rw("ZoneNote"))
                                    cm.Parameters.AddWithValue("@ZoneIsActive", rw("ZoneIsActive"))
                                    cm.ExecuteNonQuery()
                                End Using
                            Else

                                clseaZone.Update(cn, rw("ZoneID"), rw("RegionID"), rw("ZoneName"), rw("ZoneDescription"),
                                                     rw("ZoneNote"), rw("ZoneIsActive"))
                            End If
                        Next
                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    ''*********************site
                    strSQL = "SELECT * FROM eaSite"

                    ' Sites are matched by SiteID. The local copy always gets an empty
                    ' SiteConnectionString and SiteIsHQ False, on both insert and update, so HQ's
                    ' connection string and HQ flag are never copied.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Site..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clseaSite.CheckID(cn, rw("SiteID"))

                            ' A site whose HQ GUID is NULL gets a new GUID on each run. Because
                            ' the update path passes gid too, such a site's local GUID changes
                            ' with every sync.
                            Dim gid As Guid
                            If rw("SiteGUID") Is System.DBNull.Value Then
                                gid = Guid.NewGuid
                            Else
                                gid = rw("SiteGUID")
                            End If

                            If intRecId = 0 Then

                                strSQL = "SET IDENTITY_INSERT eaSite ON; INSERT eaSite (SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID, SiteConnectionString, SiteGUID, SiteIsHQ) " &
                        "VALUES (@SiteID, @SiteName, @SiteDescription, @SiteNotes, @SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ); " &
                        "SET IDENTITY_INSERT eaSite OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                                    cm.Parameters.AddWithValue("@SiteID", rw("SiteID"))
                                    cm.Parameters.AddWithValue("@SiteName", rw("SiteName"))
                                    cm.Parameters.AddWithValue("@SiteDescription", rw("SiteDescription"))
                                    cm.Parameters.AddWithValue("@SiteNotes", rw("SiteNotes"))
                                    cm.Parameters.AddWithValue("@SiteIsActive", rw("SiteIsActive"))
                                    cm.Parameters.AddWithValue("@ZoneID", rw("ZoneID"))
                                    Dim str As String = ""
                                    cm.Parameters.AddWithValue("@SiteConnectionString", str)
                                    cm.Parameters.AddWithValue("@SiteGUID", gid)
                                    cm.Parameters.AddWithValue("@SiteIsHQ", False)
                                    cm.ExecuteNonQuery()
                                End Using
                            Else

                                clseaSite.Update(cn, rw("SiteID"), rw("SiteName"), rw("SiteDescription"),
                                           rw("SiteNotes"), rw("SiteIsActive"), rw("ZoneID"), "", gid, False)
                            End If
                        Next
                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    ''*********************location
                    strSQL = "SELECT * FROM eaLocation"

                    ' Locations are matched by LocationID and carry SiteID, so they are copied
                    ' after sites.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Location..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clseaLocation.CheckID(cn, rw("LocationID"))

                            If intRecId = 0 Then

                                strSQL = "SET IDENTITY_INSERT eaLocation ON; INSERT eaLocation (LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) " &
                                            "VALUES (@LocationID, @SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive); " &
                                            "SET IDENTITY_INSERT eaLocation OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)

                                    cm.Parameters.AddWithValue("@LocationID", rw("LocationID"))
                                    cm.Parameters.AddWithValue("@SiteID", rw("SiteID"))
                                    cm.Parameters.AddWithValue("@LocationName", rw("LocationName"))
                                    cm.Parameters.AddWithValue("@LocationDescription", rw("LocationDescription"))
                                    cm.Parameters.AddWithValue("@LocationNotes", rw("LocationNotes"))
                                    cm.Parameters.AddWithValue("@LocationIsActive", rw("LocationIsActive"))
                                    cm.ExecuteNonQuery()
                                End Using
                            Else

                                clseaLocation.Update(cn, rw("LocationID"), rw("SiteID"), rw("LocationName"), rw("LocationDescription"),
                                                     rw("LocationNotes"), rw("LocationIsActive"))
                            End If
                        Next
                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    ''*********************companies
                    strSQL = "SELECT * FROM xCompanies"

                    ' Companies are matched on CompanyName, not CompanyID. A company whose name
                    ' differs locally is not found and takes the insert path, with HQ's CompanyID.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)

                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count


                    ' This section has its own Try. A failure records the company error in
                    ' m_strErrorMsg and the sync continues with departments. The message survives
                    ' only if the run later ends cancelled, because a normal completion clears
                    ' m_strErrorMsg before the asset phase.
                    Try

                        Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                            cn.Open()
                            For Each rw As DataRow In dsRS.Tables(0).Rows

                                intCount += 1

                                bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Company..." & intCount.ToString & " / " & intTableRowCount)

                                If bg_Sync.CancellationPending = True Then
                                    e.Cancel = True
                                    ' Exit Try leaves only the company section. The run goes on,
                                    ' and the next table loop that has rows ends it at its first
                                    ' row, because CancellationPending is still set.
                                    Exit Try
                                End If

                                intRecId = clsxCompanies.GetID(cn, rw("CompanyName"))

                                Dim gid As Guid
                                If rw("CompanyGUID") Is System.DBNull.Value Then
                                    gid = Guid.NewGuid
                                Else
                                    gid = rw("CompanyGUID")
                                End If

                                If intRecId = 0 Then

                                    strSQL = "SET IDENTITY_INSERT xCompanies ON; INSERT xCompanies (CompanyID, CompanyCode, CompanyName, CompanyABN, CompanyDate, " &
                                            "CompanyIsActive, CompanyNote, CompanyTypeID, CompanyWebsite, CompanyGUID) " &
                                            "VALUES (@CompanyID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, " &
                                            "@CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID); SET IDENTITY_INSERT xCompanies OFF;"

                                    Using cm As New SqlClient.SqlCommand(strSQL, cn)
                                        cm.Parameters.AddWithValue("@CompanyID", rw("CompanyID"))
                                        cm.Parameters.AddWithValue("@CompanyCode", rw("CompanyCode"))
                                        cm.Parameters.AddWithValue("@CompanyName", rw("CompanyName"))
                                        cm.Parameters.AddWithValue("@CompanyABN", rw("CompanyABN"))
                                        cm.Parameters.AddWithValue("@CompanyDate", rw("CompanyDate"))
                                        cm.Parameters.AddWithValue("@CompanyIsActive", rw("CompanyIsActive"))
                                        cm.Parameters.AddWithValue("@CompanyNote", rw("CompanyNote"))
                                        cm.Parameters.AddWithValue("@CompanyTypeID", rw("CompanyTypeID"))
                                        cm.Parameters.AddWithValue("@CompanyWebsite", rw("CompanyWebsite"))
                                        cm.Parameters.AddWithValue("@CompanyGUID", rw("CompanyGUID"))
                                        cm.ExecuteNonQuery()
                                    End Using
                                Else
                                    clsxCompanies.Update(cn, rw("CompanyID"), rw("CompanyCode"), rw("CompanyName"), rw("CompanyABN"),
                                                          rw("CompanyDate"), rw("CompanyIsActive"), rw("CompanyNote"), rw("CompanyTypeID"), rw("CompanyWebsite"), gid)
                                End If

                            Next
                            cn.Close()
                        End Using

                    Catch ex As Exception
                        ' intRecId is the local ID from the last lookup before the failure. The
                        ' assignment replaces earlier text, and the outer Catch later appends to
                        ' it.
                        m_strErrorMsg = "COMPANY - " & intRecId & ":" & ex.Message & vbCrLf
                    Finally
                        dsRS.Dispose()
                    End Try

                    ''*********************department
                    strSQL = "SELECT * FROM xDepartment"

                    ' Departments are matched by DepartmentID and overwritten with HQ's code and
                    ' name.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Department..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clsxDepartment.CheckID(cn, rw("DepartmentID"))

                            If intRecId = 0 Then
                                strSQL = "SET IDENTITY_INSERT xDepartment ON; INSERT xDepartment (DepartmentID, DepartmentCode, DepartmentName) " &
                                        "VALUES (@DepartmentID, @DepartmentCode, @DepartmentName); " &
                                        "SET IDENTITY_INSERT xDepartment OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                                    cm.Parameters.AddWithValue("@DepartmentID", rw("DepartmentID"))
                                    cm.Parameters.AddWithValue("@DepartmentCode", rw("DepartmentCode"))
                                    cm.Parameters.AddWithValue("@DepartmentName", rw("DepartmentName"))
                                    cm.ExecuteNonQuery()
                                End Using
                            Else
                                clsxDepartment.Update(cn, rw("DepartmentID"), rw("DepartmentCode"), rw("DepartmentName"))
                            End If
                        Next

                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    ''*********************salutation
                    strSQL = "SELECT * FROM xSalutation"

                    ' Salutations are matched by SalutationID and overwritten with HQ's name.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Salutation..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clsxSalutation.CheckID(cn, rw("SalutationID"))

                            If intRecId = 0 Then
                                strSQL = "SET IDENTITY_INSERT xSalutation ON; INSERT xSalutation (SalutationID, SalutationName) " &
                                    "VALUES (@SalutationID, @SalutationName); " &
                                    "SET IDENTITY_INSERT xSalutation OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                                    cm.Parameters.AddWithValue("@SalutationID", rw("SalutationID"))
                                    cm.Parameters.AddWithValue("@SalutationName", rw("SalutationName"))
                                    cm.ExecuteNonQuery()
                                End Using
                            Else
                                clsxSalutation.Update(cn, rw("SalutationID"), rw("SalutationName"))
                            End If
                        Next

                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    Dim strDefaultRegion As String
                    Dim strDefaultZone As String
                    Dim strDefaultSite As String

                    ' The default area is read again for the maintenance queries. The same rule as
                    ' in the asset phase turns empty or default values into %.
                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()

                        strDefaultRegion = clsxConfigurations.GetValue(cn, "DefaultRegion")
                        strDefaultZone = clsxConfigurations.GetValue(cn, "DefaultZone")
                        strDefaultSite = clsxConfigurations.GetValue(cn, "DefaultSite")

                        cn.Close()
                    End Using

                    If String.IsNullOrEmpty(strDefaultRegion) Then
                        strDefaultRegion = "%"
                    ElseIf strDefaultRegion = "..." Then
                        strDefaultRegion = "%"
                    End If

                    If String.IsNullOrEmpty(strDefaultZone) Then
                        strDefaultZone = "%"
                    ElseIf strDefaultZone = "..." Then
                        strDefaultZone = "%"
                    End If

                    If String.IsNullOrEmpty(strDefaultSite) Then
                        strDefaultSite = "%"
                    ElseIf strDefaultSite = "..." Then
                        strDefaultSite = "%"
                    End If

                    ''*********************Maintenance Schedule
                    strSQL = "SELECT eaMaintenanceOccurs.MaintenanceOccursID, eaMaintenanceOccurs.MaintenanceOccursDescription, " &
                            "eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, " &
                            "eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, " &
                            "eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, " &
                            "eaMaintenanceOccurs.MaintenanceOccursTabSelected " &
                             "FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " &
                                "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN " &
                                "eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " &
                                "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " &
                            "WHERE (eaSite.SiteName Like '" & Replace(strDefaultSite, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strDefaultZone, "'", "''") & "') " &
                            "AND (eaRegion.RegionName LIKE '" & Replace(strDefaultRegion, "'", "''") & "')"

                    ' Fetches the maintenance schedules used by HQ assets in the default area. The
                    ' join yields one row per asset, so a schedule shared by several assets
                    ' appears several times. Once the first copy is inserted, GetID finds it and
                    ' the repeats are skipped. Existing schedules are never updated.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Maintenance Schedule..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clseaMaintenanceOccurs.GetID(cn, rw("MaintenanceOccursID"))

                            If intRecId = 0 Then

                                strSQL = "SET IDENTITY_INSERT eaMaintenanceOccurs ON; INSERT eaMaintenanceOccurs (MaintenanceOccursID, MaintenanceOccursDescription, " &
                                        "MaintenanceOccursNoOfDays, MaintenanceOccursNoOfMonths, MaintenanceOccursIsActive, " &
                                        "MaintenanceOccursNoOfWeeks, MaintenanceOccursDayOfTheWeek, MaintenanceOccursUseMonthMethod1, " &
                                        "MaintenanceOccursTabSelected) " &
                                        "VALUES (@MaintenanceOccursID, @MaintenanceOccursDescription, " &
                                        "@MaintenanceOccursNoOfDays, @MaintenanceOccursNoOfMonths, @MaintenanceOccursIsActive, " &
                                        "@MaintenanceOccursNoOfWeeks, @MaintenanceOccursDayOfTheWeek, @MaintenanceOccursUseMonthMethod1, " &
                                        "@MaintenanceOccursTabSelected); SET IDENTITY_INSERT eaMaintenanceOccurs OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                                    cm.Parameters.AddWithValue("@MaintenanceOccursID", rw("MaintenanceOccursID"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursDescription", rw("MaintenanceOccursDescription"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursNoOfDays", rw("MaintenanceOccursNoOfDays"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursNoOfMonths", rw("MaintenanceOccursNoOfMonths"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursIsActive", rw("MaintenanceOccursIsActive"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursNoOfWeeks", rw("MaintenanceOccursNoOfWeeks"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursDayOfTheWeek", rw("MaintenanceOccursDayOfTheWeek"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursUseMonthMethod1", rw("MaintenanceOccursUseMonthMethod1"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursTabSelected", rw("MaintenanceOccursTabSelected"))
                                    cm.ExecuteNonQuery()
                                End Using
                            End If
                        Next

                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    ''*********************Maintenance
                    strSQL = "SELECT eaMaintenance.MaintenanceID, eaMaintenance.MaintenanceInstructions, " &
                            "eaMaintenance.MaintenanceOccursID, eaMaintenance.MaintenanceStartDate, eaMaintenance.MaintenanceAssignedToID, " &
                            "eaMaintenance.MaintenanceWarrantyEnds, eaMaintenance.MaintenanceWarrantyBegins, eaMaintenance.MaintenanceWarrantyProvider, " &
                            "eaMaintenance.MaintenanceIsActive " &
                             "FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " &
                                "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN " &
                                "eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " &
                            "WHERE (eaSite.SiteName LIKE '" & Replace(strDefaultSite, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strDefaultZone, "'", "''") & "') " &
                            "AND (eaRegion.RegionName LIKE '" & Replace(strDefaultRegion, "'", "''") & "')"

                    ' Fetches the maintenance records used by HQ assets in the default area,
                    ' loaded after the schedules they refer to through MaintenanceOccursID. Like
                    ' schedules, they are only inserted, and repeats from the per-asset join are
                    ' skipped by the GetID check.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Maintenance..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clseaMaintenance.GetID(cn, rw("MaintenanceID"))

                            If intRecId = 0 Then

                                strSQL = "SET IDENTITY_INSERT eaMaintenance ON; INSERT eaMaintenance (MaintenanceID, MaintenanceInstructions, " &
                                        "MaintenanceOccursID, MaintenanceStartDate, MaintenanceAssignedToID, " &
                                        "MaintenanceWarrantyEnds, MaintenanceWarrantyBegins, MaintenanceWarrantyProvider, " &
                                        "MaintenanceIsActive) " &
                                        "VALUES (@MaintenanceID, @MaintenanceInstructions, " &
                                        "@MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, " &
                                        "@MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, " &
                                        "@MaintenanceIsActive); SET IDENTITY_INSERT eaMaintenance OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)

                                    cm.Parameters.AddWithValue("@MaintenanceID", rw("MaintenanceID"))
                                    cm.Parameters.AddWithValue("@MaintenanceInstructions", rw("MaintenanceInstructions"))
                                    cm.Parameters.AddWithValue("@MaintenanceOccursID", rw("MaintenanceOccursID"))
                                    cm.Parameters.AddWithValue("@MaintenanceStartDate", rw("MaintenanceStartDate"))
                                    cm.Parameters.AddWithValue("@MaintenanceAssignedToID", rw("MaintenanceAssignedToID"))
                                    cm.Parameters.AddWithValue("@MaintenanceWarrantyEnds", rw("MaintenanceWarrantyEnds"))
                                    cm.Parameters.AddWithValue("@MaintenanceWarrantyBegins", rw("MaintenanceWarrantyBegins"))
                                    cm.Parameters.AddWithValue("@MaintenanceWarrantyProvider", rw("MaintenanceWarrantyProvider"))
                                    cm.Parameters.AddWithValue("@MaintenanceIsActive", rw("MaintenanceIsActive"))
                                    cm.ExecuteNonQuery()
                                End Using

                            End If

                        Next

                        cn.Close()
                    End Using

                    dsRS.Dispose()


                    '*********************contacts
                    Dim strEnableSyncContacts As String
                    ' Both switches are read once. Each section runs only when its value,
                    ' lower-cased, equals "true", so a missing or different value skips it.
                    Dim strEnableSyncUsers As String

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        strEnableSyncContacts = clsxConfigurations.GetValue(cn, "EnableSyncContacts")
                        strEnableSyncUsers = clsxConfigurations.GetValue(cn, "EnableSyncUsers")
                        cn.Close()
                    End Using

                    If LCase(strEnableSyncContacts) = "true" Then
                        strSQL = "SELECT * FROM xContacts"

                        ' Contacts are matched by ContactID. A NULL ContactIsJob is inserted as
                        ' NULL but passed as False through bolIsJob on update.
                        dsRS = ws.GetDataSet(strSQL, strEndPoint)
                        intCount = 0
                        intTableRowCount = dsRS.Tables(0).Rows.Count

                        Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                            cn.Open()
                            For Each rw As DataRow In dsRS.Tables(0).Rows

                                intCount += 1

                                bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Contact..." & intCount.ToString & " / " & intTableRowCount)

                                If bg_Sync.CancellationPending = True Then
                                    e.Cancel = True
                                    Exit Sub
                                End If

                                intRecId = clsxContacts.CheckID(cn, rw("ContactID"))
                                If intRecId = 0 Then
                                    strSQL = "SET IDENTITY_INSERT xContacts ON; INSERT xContacts (ContactID, ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, " &
                                              "ContactPhone1, ContactPhone2, ContactMobile, ContactFax, " &
                                                "ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee, ContactGUID, ContactIsJob) " &
                                            "VALUES (@ContactID, @ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, " &
                                                    "@ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, " &
                                                    "@ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactIsEmployee, @ContactGUID, @ContactIsJob); " &
                                            "SET IDENTITY_INSERT xContacts OFF;"

                                    Using cm As New SqlClient.SqlCommand(strSQL, cn)

                                        cm.Parameters.AddWithValue("@ContactID", rw("ContactID"))
                                        cm.Parameters.AddWithValue("@ContactCode", rw("ContactCode"))
                                        cm.Parameters.AddWithValue("@ContactPosition", rw("ContactPosition"))
                                        cm.Parameters.AddWithValue("@ContactFirstName", rw("ContactFirstName"))
                                        cm.Parameters.AddWithValue("@ContactLastName", rw("ContactLastName"))
                                        cm.Parameters.AddWithValue("@ContactInitials", rw("ContactInitials"))

                                        cm.Parameters.AddWithValue("@ContactPhone1", rw("ContactPhone1"))
                                        cm.Parameters.AddWithValue("@ContactPhone2", rw("ContactPhone2"))
                                        cm.Parameters.AddWithValue("@ContactMobile", rw("ContactMobile"))
                                        cm.Parameters.AddWithValue("@ContactFax", rw("ContactFax"))

                                        cm.Parameters.AddWithValue("@ContactEmail", rw("ContactEmail"))
                                        cm.Parameters.AddWithValue("@ContactNote", rw("ContactNote"))
                                        cm.Parameters.AddWithValue("@ContactIsActive", rw("ContactIsActive"))
                                        cm.Parameters.AddWithValue("@SalutationID", rw("SalutationID"))

                                        cm.Parameters.AddWithValue("@CompanyID", rw("CompanyID"))
                                        cm.Parameters.AddWithValue("@DepartmentID", rw("DepartmentID"))
                                        cm.Parameters.AddWithValue("@ContactIsEmployee", rw("ContactIsEmployee"))
                                        cm.Parameters.AddWithValue("@ContactGUID", rw("ContactGUID"))

                                        If rw("ContactIsJob") Is System.DBNull.Value Then
                                            cm.Parameters.AddWithValue("@ContactIsJob", System.DBNull.Value)
                                        Else
                                            cm.Parameters.AddWithValue("@ContactIsJob", rw("ContactIsJob"))
                                        End If

                                        cm.ExecuteNonQuery()
                                    End Using

                                Else

                                    Dim bolIsJob As Boolean = False

                                    If Not rw("ContactIsJob") Is System.DBNull.Value Then
                                        bolIsJob = rw("ContactIsJob")
                                    End If

                                    clsxContacts.Update(cn, rw("ContactID"), rw("ContactCode"), rw("ContactPosition"), rw("ContactFirstName"),
                                                            rw("ContactLastName"), rw("ContactInitials"), rw("ContactPhone1"), rw("ContactPhone2"),
                                                            rw("ContactMobile"), rw("ContactFax"), rw("ContactEmail"), rw("ContactNote"),
                                                            rw("ContactIsActive"), rw("SalutationID"), rw("CompanyID"), rw("DepartmentID"),
                                                             Nothing, rw("ContactIsEmployee"), rw("ContactGUID"), bolIsJob)

                                End If

                            Next

                            cn.Close()
                        End Using

                        dsRS.Dispose()

                    End If

                    '*********************users
                    If LCase(strEnableSyncUsers) = "true" Then
                        strSQL = "SELECT * FROM xUsers"
                        ' Users are matched on UserName first. A missing name is inserted with
                        ' HQ's UserID, password and privilege only when that UserID is free
                        ' locally; otherwise the HQ user is skipped. An existing name only takes
                        ' UserIsActive from HQ, so its local password and privilege stay
                        ' unchanged.
                        dsRS = ws.GetDataSet(strSQL, strEndPoint)
                        intCount = 0
                        intTableRowCount = dsRS.Tables(0).Rows.Count

                        Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                            cn.Open()
                            For Each rw As DataRow In dsRS.Tables(0).Rows

                                intCount += 1

                                bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "User..." & intCount.ToString & " / " & intTableRowCount)

                                If bg_Sync.CancellationPending = True Then
                                    e.Cancel = True
                                    Exit Sub
                                End If

                                intRecId = clsxUsers.GetID(cn, rw("UserName"))

                                If intRecId = 0 Then

                                    ' Here CheckID is used as a Boolean: True when a local user
                                    ' already has this UserID.
                                    If Not clsxUsers.CheckID(cn, rw("UserID")) Then
                                        strSQL = "SET IDENTITY_INSERT xUsers ON; INSERT xUsers (UserID, UserName, UserPassword, UserIsActive, PrivilegeID) " &
                                            "VALUES (@UserID, @UserName, @UserPassword, @UserIsActive, @PrivilegeID); " &
                                            "SET IDENTITY_INSERT xUsers OFF;"

                                        Using cm As New SqlClient.SqlCommand(strSQL, cn)

                                            cm.Parameters.AddWithValue("@UserID", rw("UserID"))
                                            cm.Parameters.AddWithValue("@UserName", rw("UserName"))
                                            cm.Parameters.AddWithValue("@UserPassword", rw("UserPassword"))
                                            cm.Parameters.AddWithValue("@UserIsActive", rw("UserIsActive"))
                                            cm.Parameters.AddWithValue("@PrivilegeID", rw("PrivilegeID"))
                                            cm.ExecuteNonQuery()
                                        End Using
                                    End If

                                Else

                                    ' CBool converts HQ's value, a bit or Boolean, before it is
                                    ' passed as the only changed column.
                                    clsxUsers.Update(cn, rw("UserID"), New SqlClient.SqlParameter("@UserIsActive", CBool(rw("UserIsActive"))))

                                End If

                            Next

                            cn.Close()
                        End Using

                        dsRS.Dispose()
                    End If

                    '*********************category
                    strSQL = "SELECT * FROM eaAssetCategory"

                    ' Asset categories are matched on AssetCategoryDescription. A description
                    ' missing locally is inserted with HQ's AssetCategoryID.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Syncing Category..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clseaAssetCategory.GetID(cn, rw("AssetCategoryDescription"))

                            If intRecId = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaAssetCategory ON; INSERT eaAssetCategory (AssetCategoryID, AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode) " &
                                        "VALUES (@AssetCategoryID, @AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode); " &
                                        "SET IDENTITY_INSERT eaAssetCategory OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)

                                    cm.Parameters.AddWithValue("@AssetCategoryID", rw("AssetCategoryID"))
                                    cm.Parameters.AddWithValue("@AssetCategoryDescription", rw("AssetCategoryDescription"))
                                    cm.Parameters.AddWithValue("@AssetCategoryIsActive", rw("AssetCategoryIsActive"))
                                    cm.Parameters.AddWithValue("@AssetCategoryCode", rw("AssetCategoryCode"))
                                    cm.ExecuteNonQuery()
                                End Using
                            Else
                                clseaAssetCategory.Update(cn, rw("AssetCategoryID"), rw("AssetCategoryDescription"), rw("AssetCategoryIsActive"), rw("AssetCategoryCode"))
                            End If
                        Next

                        cn.Close()
                    End Using

                    dsRS.Dispose()


                    '*********************type
                    strSQL = "SELECT * FROM eaAssetType"

                    ' Asset types are matched by AssetTypeID. They are copied after categories and
                    ' companies, whose IDs their rows carry.
                    dsRS = ws.GetDataSet(strSQL, strEndPoint)
                    intCount = 0
                    intTableRowCount = dsRS.Tables(0).Rows.Count

                    Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        cn.Open()
                        For Each rw As DataRow In dsRS.Tables(0).Rows

                            intCount += 1

                            bg_Sync.ReportProgress(CInt((100 * intCount) / intTableRowCount), "Syncing Type..." & intCount.ToString & " / " & intTableRowCount)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            intRecId = clseaAssetType.GetID(cn, rw("AssetTypeID"))

                            If intRecId = 0 Then

                                strSQL = "SET IDENTITY_INSERT eaAssetType ON; INSERT eaAssetType (AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, " &
                                         "AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, " &
                                         "AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, " &
                                         "AssetTypeIsActive) " &
                                         "VALUES (@AssetTypeID, @AssetTypeName, @AssetTypeDescription, @AssetTypeModel, " &
                                         "@AssetTypeLength, @AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, " &
                                         "@AssetTypeCheckoutLength, @AssetCategoryID, @AssetManufacturerID, @CompanyID, " &
                                         "@AssetTypeIsActive); SET IDENTITY_INSERT eaAssetType OFF;"

                                Using cm As New SqlClient.SqlCommand(strSQL, cn)
                                    cm.Parameters.AddWithValue("@AssetTypeID", rw("AssetTypeID"))
                                    cm.Parameters.AddWithValue("@AssetTypeName", rw("AssetTypeName"))
                                    cm.Parameters.AddWithValue("@AssetTypeDescription", rw("AssetTypeDescription"))
                                    cm.Parameters.AddWithValue("@AssetTypeModel", rw("AssetTypeModel"))
                                    cm.Parameters.AddWithValue("@AssetTypeLength", rw("AssetTypeLength"))
                                    cm.Parameters.AddWithValue("@AssetTypeWidth", rw("AssetTypeWidth"))
                                    cm.Parameters.AddWithValue("@AssetTypeHeight", rw("AssetTypeHeight"))
                                    cm.Parameters.AddWithValue("@AssetTypeWeight", rw("AssetTypeWeight"))
                                    cm.Parameters.AddWithValue("@AssetTypeCheckoutLength", rw("AssetTypeCheckoutLength"))
                                    cm.Parameters.AddWithValue("@AssetCategoryID", rw("AssetCategoryID"))
                                    cm.Parameters.AddWithValue("@AssetManufacturerID", rw("AssetManufacturerID"))
                                    cm.Parameters.AddWithValue("@CompanyID", rw("CompanyID"))
                                    cm.Parameters.AddWithValue("@AssetTypeIsActive", rw("AssetTypeIsActive"))
                                    cm.ExecuteNonQuery()

                                End Using
                            Else
                                clseaAssetType.Update(cn, rw("AssetTypeID"), rw("AssetTypeName"), rw("AssetTypeDescription"), rw("AssetTypeModel"),
                                                      rw("AssetTypeLength"), rw("AssetTypeWidth"), rw("AssetTypeHeight"), rw("AssetTypeWeight"),
                                                      rw("AssetTypeCheckoutLength"),
                                                      rw("AssetCategoryID"), rw("AssetManufacturerID"), rw("CompanyID"),
                                                      rw("AssetTypeIsActive"))
                            End If
                        Next

                        cn.Close()
                    End Using

                    dsRS.Dispose()

                    ' A last cancellation check catches a request made after the final table loop,
                    ' so a late cancel still keeps the asset phase from starting.
                    If bg_Sync.CancellationPending = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

            End If

        Catch ex As Exception
            ' &= keeps any company error recorded earlier in front of this message. e.Cancel makes
            ' RunWorkerCompleted show the text instead of starting the asset phase.
            m_strErrorMsg &= " - " & ex.Message
            e.Cancel = True
        Finally
            ' ws is disposed only when this run created it, which happens after a successful URL
            ' check.
            If IsSuccessConnection = True Then
                ws.Dispose()
            End If

        End Try

    End Sub

    Private Sub bg_Sync_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bg_Sync.ProgressChanged

        ' Same display logic as the asset phase handler; both workers drive the same label and
        ' progress bar.
        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & e.UserState
        ''UPDATE STATUS BAR
        If (e.ProgressPercentage > 100) Then
            lblProductPercentage.Text = 100.ToString() + "% complete."
            pbProducts.Value = 100

        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() + "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If

    End Sub

    ''' <summary>
    ''' Chains the two phases. A cancelled first phase shows any error and leaves the form open. A
    ''' normal finish clears m_strErrorMsg, dropping any company error, and starts bg_SyncAsset.
    ''' When e.Error is set, nothing is shown and nothing starts.
    ''' </summary>
    Private Sub bg_Sync_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_Sync.RunWorkerCompleted
        '''''DATABASE UPDATE COMPLETED OR FAILED
        If (e.Error Is Nothing) Then

            '''''NO FAILURE
            If (e.Cancelled = True) Then


                If Not String.IsNullOrEmpty(m_strErrorMsg) Then
                    MessageBox.Show(m_strErrorMsg)
                End If
            Else
                m_strErrorMsg = ""
                ' Starting the second worker here, after the first has completed, keeps the phases
                ' strictly one after the other.
                bg_SyncAsset_Start()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Arms the one-shot timer, so the sync begins just after the form has loaded and can show
    ''' progress, rather than inside the Load event.
    ''' </summary>
    Private Sub frmSync_Mon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_tmr.Interval = 100
        m_tmr.Enabled = True
    End Sub

    Private Sub m_tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_tmr.Tick
        ' The timer is stopped and disposed first, so the tick cannot fire a second time.
        m_tmr.Enabled = False
        m_tmr.Dispose()

        Dim strDefaultRegion As String = ""
        Dim strDefaultZone As String = ""
        Dim strDefaultSite As String = ""

        ' The Catch discards every exception. A failure to open the local database here leaves the
        ' form open with no sync running.
        Try
            Using cn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                strDefaultRegion = clsxConfigurations.GetValue(cn, "DefaultRegion")
                strDefaultZone = clsxConfigurations.GetValue(cn, "DefaultZone")
                strDefaultSite = clsxConfigurations.GetValue(cn, "DefaultSite")

                cn.Close()
            End Using

            bg_Sync_Start()

        Catch ex As Exception

        End Try

    End Sub

End Class

' Runs one data synchronisation between the local SQL Server database and a remote asset web
' service, showing progress on this form. A one-shot timer picks the mode after load: when
' g_strHeadQuarter is true, bg_HQSync uploads local tables in batches; otherwise bg_Sync copies
' reference tables down and, only when it ends uncancelled, its completion handler starts
' bg_SyncAsset for assets, transactions and stock. The workers share the ws proxy, m_strURL (which
' bg_Sync reads and bg_SyncAsset reuses) and m_strErrorMsg, which is shown when a run ends
' cancelled. All three feed one status label, one percentage label and one progress bar.
Imports System.ComponentModel
Imports System.Net

Public Class frmSync
    ''' <summary>
    ''' One-shot startup timer. frmSync_Load arms it for 100 ms, and its first Tick disables and
    ''' disposes it before choosing a worker, so the sync is started once, from the UI thread, after
    ''' Load has returned.
    ''' </summary>
    Private WithEvents m_tmr As New Timer
    ''' <summary>
    ''' Branch download worker for the reference tables. Its RunWorkerCompleted is the only place
    ''' bg_SyncAsset is started, and only after a run that neither failed nor was cancelled.
    ''' </summary>
    Private WithEvents bg_Sync As New BackgroundWorker
    ''' <summary>
    ''' Error text shared by all three workers. DoWork handlers write it on a pool thread and
    ''' RunWorkerCompleted reads it on the UI thread after that worker has finished. bg_Sync_DoWork
    ''' appends to it and bg_SyncAsset_DoWork overwrites it. bg_HQSync also passes it into every
    ''' upload call, and a successful bg_Sync or bg_HQSync run resets it to empty.
    ''' </summary>
    Dim m_strErrorMsg As String
    Dim m_blnAll As Boolean = False
    ''' <summary>
    ''' Text that each of the three ProgressChanged handlers places after 'Syncing:' in the status
    ''' label, ahead of the stage text carried in UserState.
    ''' </summary>
    Dim m_strDescription As String
    ''' <summary>
    ''' Proxy to the remote service. Each DoWork that talks to the service creates its own instance
    ''' and sets Url and Timeout, so bg_SyncAsset never reuses the instance that bg_Sync disposed.
    ''' Every remote call passes the strEncrypted token built from the service's date.
    ''' </summary>
    Private ws As wsRAM.Cyrofen_Asset_Web_Service_V101
    ''' <summary>
    ''' Service address from the SyncHQURL setting, read by bg_Sync_DoWork or bg_HQSync_DoWork.
    ''' bg_SyncAsset_DoWork does not read the setting itself, so it depends on bg_Sync having filled
    ''' this field earlier in the same form instance.
    ''' </summary>
    Private m_strURL As String
    ''' <summary>
    ''' Second branch worker, which reconciles assets, transactions and inventory. It is started
    ''' from bg_Sync_RunWorkerCompleted on the UI thread, so its ProgressChanged and
    ''' RunWorkerCompleted events are raised there as well, and its completion closes the form.
    ''' </summary>
    Private WithEvents bg_SyncAsset As New BackgroundWorker

    ''' <summary>
    ''' Both flags must be set before RunWorkerAsync: ReportProgress throws when
    ''' WorkerReportsProgress is False, and CancelAsync throws when WorkerSupportsCancellation is
    ''' False. RunWorkerAsync also throws if the worker is already busy, which the single call from
    ''' bg_Sync_RunWorkerCompleted does not run into.
    ''' </summary>
    Private Sub bg_SyncAsset_Start()
        bg_SyncAsset.WorkerSupportsCancellation = True
        bg_SyncAsset.WorkerReportsProgress = True
        bg_SyncAsset.RunWorkerAsync()  'Start thread.
    End Sub
    Private Sub bg_SyncAsset_Cancel()
        bg_SyncAsset.CancelAsync()     'Cancel thread.
    End Sub
    ''' <summary>
    ''' Reconciles the branch with the service in a fixed order. It marks every local non-consumable
    ''' asset, pulls the service's assets for the configured region, zone and site, and inserts or
    ''' refreshes them. It then hands off the transactions of assets still marked, deletes those
    ''' assets, moves out assets lying outside the default site, and finally pulls consumables and
    ''' their stock. The AssetUserDefined5 mark ties the steps together, so reordering them changes
    ''' which assets are deleted. Any exception ends the run cancelled, with the last AssetNo in
    ''' m_strErrorMsg.
    ''' </summary>
    Private Sub bg_SyncAsset_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bg_SyncAsset.DoWork
        'Running in another thread.
        'try catch to abort thread.
        Dim lngAssetID As Long
        Dim strSQL As String
        Dim strCurrentDate As String
        Dim strEncrypted As String
        Dim strAssetNo As String

        Try
            ' Created before the address check, so the Finally's Dispose has an instance even when
            ' the check below ends the worker early.
            ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
            ' Timeout is in milliseconds: each remote call may wait up to 30 seconds before the
            ' proxy throws, and that exception ends the run through the Catch with the current
            ' AssetNo.
            ws.Timeout = 30000


            ' Without a usable address the worker simply returns, with no exception and no cancel
            ' flag, so RunWorkerCompleted shows nothing and closes the form. The second test
            ' matches the same fixed literal that bg_Sync_DoWork writes when SyncHQURL is missing.
            If String.IsNullOrEmpty(m_strURL) Or m_strURL = "..." Then Exit Sub
            ws.Url = m_strURL
            ' The service's date string feeds the token for this run. The same strEncrypted goes
            ' with every later GetDataSet, ExecuteNonquery and TransactionsTransfer call, so it is
            ' built once before any of them.
            strCurrentDate = ws.GetDateForDevice
            strEncrypted = DESEncryptString(DESDecryptString("") & strCurrentDate)
            Dim strRegion As String
            Dim strZone As String
            Dim strSite As String

            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                ' The three Default* settings decide which part of the service's data this branch
                ' takes. They are read once here and used by every filtered query below, including
                ' the move-out step.
                strRegion = clsxConfigurations.GetValue(SQLConnection, "DefaultRegion")
                strZone = clsxConfigurations.GetValue(SQLConnection, "DefaultZone")
                strSite = clsxConfigurations.GetValue(SQLConnection, "DefaultSite")
                SQLConnection.Close()
            End Using
            ' An empty setting, or one equal to the fixed literal also tested for m_strURL,
            ' becomes the LIKE wildcard %, so that level matches every name. Example: Region
            ' 'North' with Zone and Site unset gives the filters 'North', '%', '%', which means
            ' every site in every zone of North. The same rule is repeated for zone and site.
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

            ' Marks every local non-consumable asset. The first asset loop writes the service's
            ' own AssetUserDefined5 over each asset it finds. An asset still carrying 'sync'
            ' afterwards was therefore either absent from the service's selection or holds that
            ' same value there; those assets have their transactions handed off and are then
            ' deleted.
            strSQL = "UPDATE eaAsset SET AssetUserDefined5 = N'sync' WHERE (AssetIsConsumable = 0)"


            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using


            ' Runs at the service through GetDataSet and returns every asset whose location lies
            ' in a region, zone and site matching the three filters. Single quotes are doubled
            ' before each name is placed between quotes, so a site named O'Brien becomes
            ' 'O''Brien' inside the literal and the statement stays well formed.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, eaAsset.AssetItemCode, eaAsset.AssetItemBarCode FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName Like '" & Replace(strRegion, "'", "''") & "') And (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') And (eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "')"
            Dim ds As DataSet = ws.GetDataSet(strSQL, strEncrypted)
            Dim k As Integer = 0
            ' Row count for the progress percentage. When the service returns no rows the loop
            ' body never runs, so the division in ReportProgress is never reached with a zero
            ' count.
            Dim lngRecordCount As Integer = ds.Tables(0).Rows.Count


            ' Same column list with every filter at the wildcard, so dsLocal holds every local
            ' asset that has a full location, site, zone and region chain. It is used only to look
            ' up the local LocationID of an asset that already exists.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, eaAsset.AssetItemCode, eaAsset.AssetItemBarCode FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName Like '%') And (eaZone.ZoneName LIKE '%') And (eaSite.SiteName LIKE '%')"
            Dim dsLocal As DataSet
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                    dsLocal = New DataSet
                    ' Fill leaves an already open connection open, so the same SQLConnection
                    ' serves every lookup, insert and update in the row loop that follows.
                    SQLDataAdapter.Fill(dsLocal, "eaAsset")
                End Using


                For Each drAsset As DataRow In ds.Tables(0).Rows
                    k += 1
                    ' The percentage is CInt(100 * k / count), and CInt rounds halves to the even
                    ' number. With 8 rows, row 1 gives 12.5 → 12, row 3 gives 37.5 → 38, and the
                    ' last row gives 100. Cancellation is polled once per row, right after the
                    ' report, and ends the worker with e.Cancel set.
                    bg_SyncAsset.ReportProgress(CInt((100 * k) / lngRecordCount), "Syncing Assets..." & k.ToString & " / " & lngRecordCount)
                    If bg_SyncAsset.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Kept in a method-level variable so the Catch can name the asset being
                    ' processed. AssetNo, not AssetID, is the key that decides whether the asset
                    ' already exists locally.
                    strAssetNo = CStr(drAsset.Item("AssetNo"))

                    'Get the ID
                    lngAssetID = clseaAsset.GetID(SQLConnection, CStr(drAsset.Item("AssetNo")))
                    WriteToTextFile("AssetNo :" & strAssetNo)

                    'Check if this Asset does not Exist.
                    If lngAssetID = 0 Then
                        ' A missing asset is inserted with the service's AssetID. IDENTITY_INSERT
                        ' is switched on only around this one INSERT, because SQL Server allows it
                        ' for a single table per session at a time. Keeping the same ID on both
                        ' sides is what lets the later dsLocal lookup and the remote UPDATEs
                        ' address matching rows.
                        strSQL = "SET IDENTITY_INSERT eaAsset ON; INSERT eaAsset (AssetID, LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, MaintenanceID, AssetUserDefined1, AssetUserDefined3, AssetUserDefined2, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, AssetNextMaintenance, AssetIsConsumable, AssetCategoryCode, AssetItemCode, AssetItemBarCode) VALUES (@AssetID, @LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, @MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, @AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, @AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, @AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode); SET IDENTITY_INSERT eaAsset OFF;"
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            ' Every column is copied from the service's row as read, including
                            ' AssetUserDefined5, so a newly inserted asset carries the service's
                            ' value rather than the local mark.
                            SQLCommand.Parameters.AddWithValue("@AssetID", drAsset.Item("AssetID"))
                            SQLCommand.Parameters.AddWithValue("@LocationID", drAsset.Item("LocationID"))
                            SQLCommand.Parameters.AddWithValue("@DepartmentID", drAsset.Item("DepartmentID"))
                            SQLCommand.Parameters.AddWithValue("@AssetSerialNo", drAsset.Item("AssetSerialNo"))
                            SQLCommand.Parameters.AddWithValue("@ConditionID", drAsset.Item("ConditionID"))
                            SQLCommand.Parameters.AddWithValue("@AssetAdditionalInfo", drAsset.Item("AssetAdditionalInfo"))
                            If drAsset.Item("MaintenanceID") Is DBNull.Value Then
                                SQLCommand.Parameters.AddWithValue("@MaintenanceID", DBNull.Value)
                            Else
                                SQLCommand.Parameters.AddWithValue("@MaintenanceID", drAsset.Item("MaintenanceID"))
                            End If

                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined1", drAsset.Item("AssetUserDefined1"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined3", drAsset.Item("AssetUserDefined3"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined2", drAsset.Item("AssetUserDefined2"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined4", drAsset.Item("AssetUserDefined4"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined5", drAsset.Item("AssetUserDefined5"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined6", drAsset.Item("AssetUserDefined6"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined7", drAsset.Item("AssetUserDefined7"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined8", drAsset.Item("AssetUserDefined8"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined9", drAsset.Item("AssetUserDefined9"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined10", drAsset.Item("AssetUserDefined10"))

                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined11", drAsset.Item("AssetUserDefined11"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined12", drAsset.Item("AssetUserDefined12"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined13", drAsset.Item("AssetUserDefined13"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined14", drAsset.Item("AssetUserDefined14"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined15", drAsset.Item("AssetUserDefined15"))


                            SQLCommand.Parameters.AddWithValue("@AssetTypeID", drAsset.Item("AssetTypeID"))
                            SQLCommand.Parameters.AddWithValue("@AssetNo", drAsset.Item("AssetNo"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsDisposed", drAsset.Item("AssetIsDisposed"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsMaintained", drAsset.Item("AssetIsMaintained"))
                            SQLCommand.Parameters.AddWithValue("@AssetDueBackDate", drAsset.Item("AssetDueBackDate"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsCheckedOut", drAsset.Item("AssetIsCheckedOut"))
                            SQLCommand.Parameters.AddWithValue("@AssetNextMaintenance", drAsset.Item("AssetNextMaintenance"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsConsumable", drAsset.Item("AssetIsConsumable"))
                            SQLCommand.Parameters.AddWithValue("@AssetCategoryCode", drAsset.Item("AssetCategoryCode"))
                            SQLCommand.Parameters.AddWithValue("@AssetItemCode", drAsset.Item("AssetItemCode"))
                            If drAsset.Item("AssetItemBarCode") Is DBNull.Value Then
                                SQLCommand.Parameters.AddWithValue("@AssetItemBarCode", DBNull.Value)
                            Else
                                SQLCommand.Parameters.AddWithValue("@AssetItemBarCode", drAsset.Item("AssetItemBarCode"))
                            End If

                            SQLCommand.ExecuteNonQuery()
                        End Using
                    Else


                        ' Existing asset: its local row is looked up in dsLocal by the service's
                        ' AssetID, while existence was decided by AssetNo, so this relies on both
                        ' sides using the same AssetID for the same AssetNo. When no local row has
                        ' that ID, drAssetList(0) throws and the Catch reports this AssetNo.
                        Dim drAssetList() As DataRow = dsLocal.Tables(0).Select("AssetID = " & drAsset.Item("AssetID"))

                        ' Location is the one field where the branch wins: when the local
                        ' LocationID differs, the service's row is rewritten to the local value.
                        ' Example: service 12 and local 40 send UPDATE eaAsset SET LocationID = 40
                        ' WHERE (AssetID = n) through ExecuteNonquery.
                        If drAsset.Item("LocationID") <> drAssetList(0).Item("LocationID") Then
                            strSQL = "UPDATE eaAsset SET LocationID = " & drAssetList(0).Item("LocationID") & " " & "WHERE (AssetID = " & drAsset.Item("AssetID") & ")"
                            ws.ExecuteNonquery(strSQL, strEncrypted)
                        End If

                        ' The other fields flow the other way. Disposal state and
                        ' AssetUserDefined5 come from the service, which also replaces the 'sync'
                        ' mark set earlier, and AssetUserDefined15 is stamped with the local Now.
                        clseaAsset.Update(SQLConnection, CLng(drAsset.Item("AssetID")), New SqlClient.SqlParameter("@AssetIsDisposed", drAsset.Item("AssetIsDisposed")),
                                          New SqlClient.SqlParameter("@AssetUserDefined5", drAsset.Item("AssetUserDefined5")),
                                          New SqlClient.SqlParameter("@AssetUserDefined15", Now))
                    End If
                Next

                SQLConnection.Close()
            End Using
            ds.Dispose()
            ' From here on, lngAssetID is reused to hold the ContactID of the service's contact
            ' with first name 'Sync'. Every transaction handed off carries that ID in place of its
            ' local contact.
            lngAssetID = 0


            ' Looks the contact up at the service by first name; when several match, the first row
            ' returned is used.
            strSQL = "SELECT ContactID FROM xContacts WHERE (ContactFirstName Like 'Sync')"
            ds = ws.GetDataSet(strSQL, strEncrypted)

            If ds.Tables(0).Rows.Count > 0 Then
                lngAssetID = CLng(ds.Tables(0).Rows(0).Item(0))
            End If
            ' When the service has no such contact, one is created remotely and its ID is obtained
            ' by repeating the lookup rather than from the insert call. If that lookup still finds
            ' nothing, lngAssetID stays 0 and the transactions go up with ContactID 0.
            If lngAssetID = 0 Then
                strSQL = "INSERT INTO xContacts (ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee) VALUES (N'Sync', N'', N'Sync', N'...', N'', N'', N'', N'', N'', N'', N'', 0, 1, 1, 1, 1); SELECT SCOPE_IDENTITY();"
                ws.ExecuteNonquery(strSQL, strEncrypted)
                strSQL = "SELECT ContactID FROM xContacts WHERE (ContactFirstName Like 'Sync')"
                ds = ws.GetDataSet(strSQL, strEncrypted)
                lngAssetID = 0
                If ds.Tables(0).Rows.Count > 0 Then
                    lngAssetID = CLng(ds.Tables(0).Rows(0).Item(0))
                End If
            End If

            ' Transaction hand-off loop. Each pass reads up to 1000 transactions of marked assets,
            ' rewrites them for the service, sends them with TransactionsTransfer, and deletes
            ' them locally only after every row was accepted; the deletion is what lets the next
            ' TOP(1000) return new rows. lngCount caps the loop at 101 passes: the test runs
            ' before the increment and trips after the pass with lngCount = 100, so at most
            ' 101,000 transactions move per run.
            Dim lngCount As Integer = 0
            Do
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()

                    ' Transactions of marked non-consumable assets, ordered by AssetID. The marker
                    ' is bound as a parameter and matched with LIKE; since it contains no
                    ' wildcard, the match behaves as an equality test on the whole value.
                    strSQL = "Select TOP(1000) eaTransaction.TransactionID, eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, eaTransaction.UserID, eaTransaction.ReasonID, eaTransaction.TransactionComments, eaTransaction.TransactionTypeID, eaTransaction.TransactionPO, eaTransaction.TransactionInvoice, eaTransaction.TransactionAssignedTo, eaTransaction. TransactionCost, eaTransaction.TransactionAssignedType, eaTransaction.ContactID, eaTransaction.TransactionIsCurrent, eaTransaction.TransactionIsCost, eaTransaction.TransactionIsUpdated, eaTransaction.TransactionDue FROM eaTransaction INNER JOIN eaAsset On eaTransaction.AssetID = eaAsset.AssetID WHERE (eaAsset.AssetUserDefined5 Like @AssetUserDefined5) AND (AssetIsConsumable = 0) ORDER BY eaTransaction.AssetID"

                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        SQLCommand.Parameters.AddWithValue("@AssetUserDefined5", "sync")
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "tTransactions")
                    End Using

                    ' Each row is rewritten in memory only. TransactionPO takes the name of the
                    ' local contact, ContactID becomes the service's Sync contact, and null
                    ' TransactionIsCost, TransactionIsUpdated and TransactionDue become False,
                    ' False and Now. Nothing writes these edits to the local table. A null
                    ' ContactID makes CLng throw and ends the run through the Catch.
                    For Each drAsset As DataRow In ds.Tables(0).Rows


                        'Move the ContactID To PO
                        drAsset.Item("TransactionPO") = clsxContacts.GetName(SQLConnection, CLng(drAsset.Item("ContactID")))
                        drAsset.Item("ContactID") = lngAssetID
                        If drAsset.Item("TransactionIsCost") Is DBNull.Value Then drAsset.Item("TransactionIsCost") = False
                        If drAsset.Item("TransactionIsUpdated") Is DBNull.Value Then drAsset.Item("TransactionIsUpdated") = False
                        If drAsset.Item("TransactionDue") Is DBNull.Value Then drAsset.Item("TransactionDue") = Now()
                    Next


                    ' No rows means nothing is left to hand off. A transfer count different from
                    ' the batch size stops the loop without deleting that batch, so those local
                    ' transactions stay as they were.
                    If ds.Tables(0).Rows.Count > 0 Then
                        If ws.TransactionsTransfer(ds, strEncrypted) <> ds.Tables(0).Rows.Count Then Exit Do
                    Else
                        Exit Do
                    End If

                    ' Deletion happens only after the service confirmed every row of the batch,
                    ' one clseaTransaction.Delete per TransactionID on the open connection.
                    ' Removing them is what makes the next TOP(1000) return the following batch.
                    For Each drAsset As DataRow In ds.Tables(0).Rows
                        clseaTransaction.Delete(SQLConnection, CLng(drAsset.Item("TransactionID")))
                    Next

                    SQLConnection.Close()
                End Using
                ds.Dispose()
                If lngCount >= 100 Then Exit Do
                lngCount += 1
            Loop

            ' Removes every local non-consumable asset still marked, meaning each one the
            ' service's selection did not refresh, after the transaction loop has ended.
            strSQL = "DELETE FROM eaAsset WHERE (AssetUserDefined5 = @AssetUserDefined5) AND (AssetIsConsumable = 0)"


            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.Parameters.AddWithValue("@AssetUserDefined5", "sync")
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using

            ' Finds local assets lying outside the default area: NOT LIKE joined by OR selects an
            ' asset when any one of region, zone or site fails its filter. Example: the filters
            ' 'North', '%', 'Depot A' select an asset at site 'Depot B' in North and any asset in
            ' region 'South'; with all three at '%', nothing is selected.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName NOT LIKE @RegionName) Or (eaZone.ZoneName NOT LIKE @ZoneName) Or (eaSite.SiteName NOT LIKE @SiteName)"

            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    With SQLCommand
                        ' Bound as parameters here, so the names need no quote doubling, unlike
                        ' the literals built for the service.
                        .Parameters.AddWithValue("@RegionName", strRegion)
                        .Parameters.AddWithValue("@ZoneName", strZone)
                        .Parameters.AddWithValue("@SiteName", strSite)
                    End With

                    Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                    ds = New DataSet
                    SQLDataAdapter.Fill(ds, "tTransactions")
                End Using
                SQLConnection.Close()
            End Using


            ' Assets are moved out only when a specific site is configured; with the site at '%',
            ' the set read above is left alone.
            If strSite <> "%" Then

                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    For Each drAsset As DataRow In ds.Tables(0).Rows
                        ' The service is told the asset's current local location first, so the
                        ' asset keeps that location there after the local copy is deleted below.
                        strSQL = "UPDATE eaAsset SET LocationID = " & drAsset.Item("LocationID") & " " & "WHERE (AssetID = " & drAsset.Item("AssetID") & ")"
                        'Update Remote
                        ws.ExecuteNonquery(strSQL, strEncrypted)

                        ' All transactions of this one asset, not capped at 1000 and not filtered
                        ' by the marker, read over the connection that stays open for the whole
                        ' asset loop.
                        strSQL = "SELECT TransactionID, TransactionDate, TransactionLocationToID, TransactionLocationFromID, AssetID, UserID, ReasonID, TransactionComments, TransactionTypeID, TransactionPO, TransactionInvoice, TransactionAssignedTo, TransactionCost, TransactionAssignedType, ContactID, TransactionIsCurrent, TransactionIsCost, TransactionIsUpdated, TransactionDue FROM eaTransaction WHERE (AssetID = @AssetID)"

                        Dim dsTrans As DataSet
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            SQLCommand.Parameters.AddWithValue("@AssetID", drAsset.Item("AssetID"))
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            dsTrans = New DataSet
                            SQLDataAdapter.Fill(dsTrans, "tTransactions")
                        End Using


                        ' Same in-memory rewrite as in the batch loop: TransactionPO takes the
                        ' local contact name, ContactID becomes the service's Sync contact, and
                        ' the null flags and due date are defaulted.
                        For Each drTransaction As DataRow In dsTrans.Tables(0).Rows
                            'Move the ContactID To PO
                            drTransaction.Item("TransactionPO") = clsxContacts.GetName(SQLConnection, CLng(drTransaction.Item("ContactID")))
                            drTransaction.Item("ContactID") = lngAssetID
                            If drTransaction.Item("TransactionIsCost") Is DBNull.Value Then drTransaction.Item("TransactionIsCost") = False
                            If drTransaction.Item("TransactionIsUpdated") Is DBNull.Value Then drTransaction.Item("TransactionIsUpdated") = False
                            If drTransaction.Item("TransactionDue") Is DBNull.Value Then drTransaction.Item("TransactionDue") = Now()
                        Next

                        ' An asset without transactions skips the transfer and goes straight to
                        ' deletion.
                        If dsTrans.Tables(0).Rows.Count > 0 Then
                            Dim lngResult As Integer
                            ' lngResult is the count TransactionsTransfer returns, compared below
                            ' with the number of rows sent.
                            lngResult = ws.TransactionsTransfer(dsTrans, strEncrypted)
                            'HQ has not taken them all: the asset and its transactions stay.
                            If lngResult <> dsTrans.Tables(0).Rows.Count Then Continue For
                            For Each drTransaction As DataRow In dsTrans.Tables(0).Rows
                                'Move to archive
                                clseaTransaction.Delete(SQLConnection, CLng(drTransaction.Item("TransactionID")))
                            Next
                        End If

                        ' Reached only when the service took every transaction or there were none;
                        ' the local asset row is then deleted.
                        clseaAsset.Delete(SQLConnection, CLng(drAsset.Item("AssetID")))



                    Next

                    SQLConnection.Close()

                End Using
                ds.Dispose()
            End If


            ' Consumable pass: the service's assets that have an iInventory row at a location
            ' inside the filters, joined through iInventory's LocationID rather than the asset's
            ' own. An asset stocked at several matching locations comes back once per inventory
            ' row; the first occurrence takes the insert branch and the repeats take the update
            ' branch. AssetPicture is selected but not inserted.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetPicture, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, eaAsset.AssetItemCode, eaAsset.AssetItemBarCode FROM eaAsset INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN eaLocation ON iInventory.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName LIKE '" & Replace(strRegion, "'", "''") & "') And (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') And (eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "')"
            ds = ws.GetDataSet(strSQL, strEncrypted)

            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()

                ' This loop neither reports progress nor polls CancellationPending, so a cancel
                ' request is first seen in the inventory loop below.
                For Each drAsset As DataRow In ds.Tables(0).Rows
                    strAssetNo = CStr(drAsset.Item("AssetNo"))

                    'Get the ID
                    lngAssetID = clseaAsset.GetID(SQLConnection, CStr(drAsset.Item("AssetNo")))

                    'Check if this Asset does not Exist.

                    If lngAssetID = 0 Then
                        strSQL = "SET IDENTITY_INSERT eaAsset ON; INSERT eaAsset (AssetID, LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, MaintenanceID, AssetUserDefined1, AssetUserDefined3, AssetUserDefined2, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, AssetNextMaintenance, AssetIsConsumable, AssetCategoryCode, AssetItemCode, AssetItemBarCode) VALUES (@AssetID, @LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, @MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, @AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, @AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, @AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode); SET IDENTITY_INSERT eaAsset OFF;"
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            SQLCommand.Parameters.AddWithValue("@AssetID", drAsset.Item("AssetID"))
                            SQLCommand.Parameters.AddWithValue("@LocationID", drAsset.Item("LocationID"))
                            SQLCommand.Parameters.AddWithValue("@DepartmentID", drAsset.Item("DepartmentID"))
                            SQLCommand.Parameters.AddWithValue("@AssetSerialNo", drAsset.Item("AssetSerialNo"))
                            SQLCommand.Parameters.AddWithValue("@ConditionID", drAsset.Item("ConditionID"))
                            SQLCommand.Parameters.AddWithValue("@AssetAdditionalInfo", drAsset.Item("AssetAdditionalInfo"))
                            ' MaintenanceID is always inserted as null in this pass, whatever the
                            ' service holds, whereas the first asset loop copies it.
                            SQLCommand.Parameters.AddWithValue("@MaintenanceID", DBNull.Value)
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined1", drAsset.Item("AssetUserDefined1"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined3", drAsset.Item("AssetUserDefined3"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined2", drAsset.Item("AssetUserDefined2"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined4", drAsset.Item("AssetUserDefined4"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined5", drAsset.Item("AssetUserDefined5"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined6", drAsset.Item("AssetUserDefined6"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined7", drAsset.Item("AssetUserDefined7"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined8", drAsset.Item("AssetUserDefined8"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined9", drAsset.Item("AssetUserDefined9"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined10", drAsset.Item("AssetUserDefined10"))

                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined11", drAsset.Item("AssetUserDefined11"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined12", drAsset.Item("AssetUserDefined12"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined13", drAsset.Item("AssetUserDefined13"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined14", drAsset.Item("AssetUserDefined14"))
                            SQLCommand.Parameters.AddWithValue("@AssetUserDefined15", drAsset.Item("AssetUserDefined15"))

                            SQLCommand.Parameters.AddWithValue("@AssetTypeID", drAsset.Item("AssetTypeID"))
                            SQLCommand.Parameters.AddWithValue("@AssetNo", drAsset.Item("AssetNo"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsDisposed", drAsset.Item("AssetIsDisposed"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsMaintained", drAsset.Item("AssetIsMaintained"))
                            SQLCommand.Parameters.AddWithValue("@AssetDueBackDate", drAsset.Item("AssetDueBackDate"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsCheckedOut", drAsset.Item("AssetIsCheckedOut"))
                            SQLCommand.Parameters.AddWithValue("@AssetNextMaintenance", drAsset.Item("AssetNextMaintenance"))
                            SQLCommand.Parameters.AddWithValue("@AssetIsConsumable", drAsset.Item("AssetIsConsumable"))
                            SQLCommand.Parameters.AddWithValue("@AssetCategoryCode", drAsset.Item("AssetCategoryCode"))
                            SQLCommand.Parameters.AddWithValue("@AssetItemCode", drAsset.Item("AssetItemCode"))
                            If drAsset.Item("AssetItemBarCode") Is DBNull.Value Then
                                SQLCommand.Parameters.AddWithValue("@AssetItemBarCode", DBNull.Value)
                            Else
                                SQLCommand.Parameters.AddWithValue("@AssetItemBarCode", drAsset.Item("AssetItemBarCode"))
                            End If

                            SQLCommand.ExecuteNonQuery()
                        End Using
                    Else


                        ' Existing assets get the same three-field refresh as in the first loop;
                        ' the location comparison is not repeated here.
                        clseaAsset.Update(SQLConnection, CLng(drAsset.Item("AssetID")), New SqlClient.SqlParameter("@AssetIsDisposed", drAsset.Item("AssetIsDisposed")),
                                          New SqlClient.SqlParameter("@AssetUserDefined5", drAsset.Item("AssetUserDefined5")),
                                          New SqlClient.SqlParameter("@AssetUserDefined15", Now))
                    End If

                Next

                SQLConnection.Close()
            End Using
            ds.Dispose()

            ' Stock rows at the service for locations inside the filters, with the same quote
            ' doubling. The join through eaAsset keeps only rows whose asset exists, and
            ' LocationName is read but not stored.
            strSQL = "SELECT iInventory.InventoryID, iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, iInventory.InventoryPackedQty, iInventory.InventoryInStockQty, iInventory.AssetID, iInventory.InventoryUnit, iInventory.InventoryCost, iInventory.LocationID, iInventory.DepartmentID, eaLocation.LocationName FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID ON eaLocation.LocationID = iInventory.LocationID WHERE (eaRegion.RegionName Like '" & Replace(strRegion, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') AND (eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "')"
            ds = ws.GetDataSet(strSQL, strEncrypted)
            k = 0
            ' Counters restart so the bar runs from 0 to 100 again for this phase, now labelled
            ' 'Syncing Consumable...'.
            lngRecordCount = ds.Tables(0).Rows.Count
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Dim intStockQty As Integer
                For Each datset As DataRow In ds.Tables(0).Rows
                    k += 1
                    bg_SyncAsset.ReportProgress(CInt((100 * k) / lngRecordCount), "Syncing Consumable..." & k.ToString() & " / " & lngRecordCount)
                    If bg_SyncAsset.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If


                    ' Looked up by the service's InventoryID. 0 means there is no local row; the
                    ' row is then inserted with that ID under IDENTITY_INSERT and keeps the
                    ' service's quantity.
                    lngAssetID = clsiInventory.GetID(SQLConnection, CLng(datset.Item("InventoryID")))
                    If lngAssetID = 0 Then
                        strSQL = "SET IDENTITY_INSERT iInventory ON; INSERT iInventory (InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) VALUES (@InventoryID, @InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID); SET IDENTITY_INSERT iInventory OFF;"
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            SQLCommand.Parameters.AddWithValue("@InventoryID", datset("InventoryID"))
                            SQLCommand.Parameters.AddWithValue("@InventoryMinStockQty", datset("InventoryMinStockQty"))
                            SQLCommand.Parameters.AddWithValue("@InventoryMaxStockQty", datset("InventoryMaxStockQty"))
                            SQLCommand.Parameters.AddWithValue("@InventoryReorderStockQty", datset("InventoryReorderStockQty"))
                            SQLCommand.Parameters.AddWithValue("@InventoryPackedQty", datset("InventoryPackedQty"))
                            SQLCommand.Parameters.AddWithValue("@InventoryInStockQty", datset("InventoryInStockQty"))
                            SQLCommand.Parameters.AddWithValue("@AssetID", datset("AssetID"))
                            SQLCommand.Parameters.AddWithValue("@InventoryUnit", datset("InventoryUnit"))
                            SQLCommand.Parameters.AddWithValue("@InventoryCost", datset("InventoryCost"))
                            SQLCommand.Parameters.AddWithValue("@LocationID", datset("LocationID"))
                            SQLCommand.Parameters.AddWithValue("@DepartmentID", datset("DepartmentID"))

                            SQLCommand.ExecuteNonQuery()
                        End Using
                    Else
                        ' Existing row: the service's in-stock quantity is added to the local one,
                        ' min and max come from the service, and the service's quantity is then
                        ' set to 0 remotely, moving the stock to this branch. Example: local 5 and
                        ' service 3 become local 8 and service 0, and a later run adds 0. A newly
                        ' inserted row is not zeroed at the service.
                        intStockQty = clsiInventory.GetStockQty(SQLConnection, CLng(datset.Item("InventoryID")))
                        clsiInventory.Update(SQLConnection, CLng(datset.Item("InventoryID")), New SqlClient.SqlParameter("@InventoryInStockQty", intStockQty + datset.Item("InventoryInStockQty")), New SqlClient.SqlParameter("@InventoryMinStockQty", datset("InventoryMinStockQty")), New SqlClient.SqlParameter("@InventoryMaxStockQty", datset("InventoryMaxStockQty")))

                        strSQL = "UPDATE iInventory SET InventoryInStockQty = 0 WHERE (InventoryID = " & datset.Item("InventoryID") & ")"
                        'Update Remote
                        ws.ExecuteNonquery(strSQL, strEncrypted)
                    End If
                Next

                SQLConnection.Close()
            End Using
            ds.Dispose()
        Catch ex As Exception
            ' Names the AssetNo last read together with the message. An error before any asset
            ' leaves strAssetNo as Nothing, so the text starts with ' - '. Setting e.Cancel is
            ' what makes RunWorkerCompleted see Cancelled, the only case in which it shows the
            ' text.
            m_strErrorMsg = strAssetNo & " - " & ex.Message
            e.Cancel = True
            Exit Sub
        Finally
            ' Runs on every exit path, including the early returns on cancellation and on a
            ' missing address.
            ws.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. Values above 100 are shown as 100; in this phase k never exceeds the
    ''' row count, so the reported value stays within 0 to 100.
    ''' </summary>
    Private Sub bg_SyncAsset_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bg_SyncAsset.ProgressChanged

        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & CStr(e.UserState)

        If e.ProgressPercentage > 100 Then
            lblProductPercentage.Text = 100.ToString() & "% complete."
            pbProducts.Value = 100
        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() & "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If
    End Sub


    ''' <summary>
    ''' DoWork catches its own exceptions, so failures arrive as Cancelled rather than through
    ''' e.Error. A cancelled run shows m_strErrorMsg when it has text, and every outcome then closes
    ''' the form, ending the whole branch sync.
    ''' </summary>
    Private Sub bg_SyncAsset_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bg_SyncAsset.RunWorkerCompleted
        If e.Error Is Nothing Then
            If e.Cancelled Then
                Me.TopMost = False
                If Not String.IsNullOrEmpty(m_strErrorMsg) Then
                    MessageBox.Show(m_strErrorMsg)
                End If
            End If
        End If

        Me.Close()
    End Sub
    ''' <summary>
    ''' Probes the address with a plain request and reports whether a response came back.
    ''' GetResponse throws for timeouts, unreachable hosts and non-success HTTP statuses, all of
    ''' which give False. The Uri is built before the Try, so a string that is not an absolute URI
    ''' throws to the caller instead of returning False. Both workers call this inside their own
    ''' Try, where that exception ends the run.
    ''' </summary>
    Public Shared Function IsURLValid(ByVal strURL As String) As Boolean
        Dim req As WebRequest

        req = WebRequest.Create(New Uri(strURL))
        Dim bln As Boolean = False
        Try
            ' Only a response is needed to prove reachability, and it is closed at once so the
            ' underlying connection is released.
            req.GetResponse.Close()
            req = Nothing
            bln = True
        Catch ex As Exception
            req = Nothing
            bln = False
        End Try
        Return bln
    End Function
    ''' <summary>
    ''' Entry point for a branch install, called from m_tmr_Tick. On one fixed machine name it first
    ''' shows the connection string and asks whether to continue; answering No closes the form
    ''' without starting any worker.
    ''' </summary>
    Public Sub bg_Sync_Start()
        If SystemInformation.ComputerName = "dev-pc.example" Then
            If MessageBox.Show("Do you want to continue? " & gConnectionString, "Sync", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Me.Close()
                Return
            End If
        End If

        'Start thread.
        bg_Sync.WorkerSupportsCancellation = True
        bg_Sync.WorkerReportsProgress = True
        ' Runs bg_Sync_DoWork on a pool thread; progress and completion come back on the UI thread
        ' that called this method.
        bg_Sync.RunWorkerAsync()
    End Sub
    Private Sub bg_Sync_Cancel()
        'Cancel thread.
        bg_Sync.CancelAsync()
    End Sub
    'Running in another thread.
    'try catch to abort thread.
    Private Sub bg_Sync_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bg_Sync.DoWork
        ' Each stage follows one pattern: fetch the service's table, whole or filtered, with
        ' GetDataSet; look each row up locally; insert it with the service's ID under
        ' IDENTITY_INSERT when missing, otherwise update it. Stages run so that referenced rows
        ' come first: zones after regions, sites after zones, locations after sites, contacts
        ' after salutations, companies and departments, maintenance after schedules, and asset
        ' types after categories. lngLocalID only holds lookup results, with 0 meaning not found,
        ' and the company error message quotes it.
        Dim lngLocalID As Long
        Dim strSQL As String
        Dim ds As DataSet
        Dim k As Integer = 0
        Dim lngRecordCount As Integer = 0

        Dim strEnable As String
        Dim guidCompany As Guid
        Dim strCurrentDate As String
        Dim strEncrypted As String
        ' Set only once the proxy is created, so the Finally disposes ws only when this run made
        ' it.
        Dim blnOpen As Boolean = False

        Try
            'EnableSyncToHQ
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                ' A missing EnableSyncToHQ is created as False. Assigning the Boolean to the
                ' String stores 'False', which CBool turns back into False below, so a fresh
                ' install copies nothing until the setting is changed.
                strEnable = clsxConfigurations.GetValue(SQLConnection, "EnableSyncToHQ")
                If String.IsNullOrEmpty(strEnable) Then
                    strEnable = False
                    clsxConfigurations.Insert(SQLConnection, "EnableSyncToHQ", strEnable, "Enable Sync To HQ")
                End If
                SQLConnection.Close()
            End Using

            If CBool(strEnable) Then
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    m_strURL = clsxConfigurations.GetValue(SQLConnection, "SyncHQURL")
                    ' A missing SyncHQURL is created in the configuration with a fixed literal
                    ' before the address is probed; bg_SyncAsset_DoWork treats that same literal
                    ' as no address.
                    If String.IsNullOrEmpty(m_strURL) Then
                        m_strURL = "..."
                        clsxConfigurations.Insert(SQLConnection, "SyncHQURL", m_strURL, "HQ URL")
                    End If
                    SQLConnection.Close()
                End Using

                ' An unreachable address skips every stage without setting e.Cancel, so
                ' RunWorkerCompleted still starts bg_SyncAsset, which makes its own attempt with
                ' the same m_strURL.
                If IsURLValid(m_strURL) Then
                    blnOpen = True
                    ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
                    ws.Timeout = 30000


                    ws.Url = m_strURL
                    strCurrentDate = ws.GetDateForDevice
                    strEncrypted = DESEncryptString(DESDecryptString("") & strCurrentDate)
                    strSQL = "SELECT * FROM eaRegion"
                    ' SELECT * brings every column, and the inserts below name theirs explicitly.
                    ' Extra columns at the service are therefore ignored, while a missing one
                    ' throws when drRemote is indexed by its name.
                    ds = ws.GetDataSet(strSQL, strEncrypted)

                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            ' Same rounding as elsewhere: 3 regions report 33, 67 and 100, from
                            ' 33.3, 66.7 and 100 rounded.
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Region..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            ' Matched by RegionID. 0 means absent, and the row is inserted with
                            ' the service's ID; otherwise name, description, note and active flag
                            ' are overwritten.
                            lngLocalID = clseaRegion.CheckID(SQLConnection, CLng(drRemote.Item("RegionID")))
                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaRegion ON; INSERT eaRegion (RegionID, RegionName, RegionDescription, RegionNote, RegionIsActive) VALUES (@RegionID, @RegionName, @RegionDescription, @RegionNote, @RegionIsActive); SET IDENTITY_INSERT eaRegion OFF;"

                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@RegionID", drRemote("RegionID"))
                                    SQLCommand.Parameters.AddWithValue("@RegionName", drRemote("RegionName"))
                                    SQLCommand.Parameters.AddWithValue("@RegionDescription", drRemote("RegionDescription"))
                                    SQLCommand.Parameters.AddWithValue("@RegionNote", drRemote("RegionNote"))
                                    SQLCommand.Parameters.AddWithValue("@RegionIsActive", drRemote("RegionIsActive"))
                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            Else
                                ' CStr on a DBNull column throws, so a region with a null
                                ' description or note ends the whole run through the Catch; the
                                ' insert path above passes nulls through.
                                clseaRegion.Update(SQLConnection, CLng(drRemote.Item("RegionID")), CStr(drRemote.Item("RegionName")), CStr(drRemote.Item("RegionDescription")), CStr(drRemote.Item("RegionNote")), CBool(drRemote.Item("RegionIsActive")))
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()

                    strSQL = "SELECT * FROM eaZone"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count

                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Zone..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            ' Zones are matched by ZoneID and keep the service's RegionID, which
                            ' the region stage has just made available locally.
                            lngLocalID = clseaZone.CheckID(SQLConnection, CLng(drRemote.Item("ZoneID")))
                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaZone ON; INSERT eaZone (ZoneID, RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive) VALUES (@ZoneID, @RegionID, @ZoneName, @ZoneDescription, @ZoneNote, @ZoneIsActive); SET IDENTITY_INSERT eaZone OFF;"

                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@ZoneID", drRemote("ZoneID"))
                                    SQLCommand.Parameters.AddWithValue("@RegionID", drRemote("RegionID"))
                                    SQLCommand.Parameters.AddWithValue("@ZoneName", drRemote("ZoneName"))
                                    SQLCommand.Parameters.AddWithValue("@ZoneDescription", drRemote("ZoneDescription"))
                                    SQLCommand.Parameters.AddWithValue("@ZoneNote", drRemote("ZoneNote"))
                                    SQLCommand.Parameters.AddWithValue("@ZoneIsActive", drRemote("ZoneIsActive"))
                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            Else
                                clseaZone.Update(SQLConnection, CLng(drRemote.Item("ZoneID")), CLng(drRemote.Item("RegionID")), CStr(drRemote.Item("ZoneName")), CStr(drRemote.Item("ZoneDescription")), CStr(drRemote.Item("ZoneNote")), CBool(drRemote.Item("ZoneIsActive")))
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()


                    strSQL = "SELECT * FROM eaSite"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        Dim guidConnection As Guid
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Site..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If
                            lngLocalID = clseaSite.CheckID(SQLConnection, CLng(drRemote.Item("SiteID")))

                            ' A null SiteGUID at the service gets a new Guid.NewGuid on every run,
                            ' on the update path as well, so such a site's local GUID changes each
                            ' time. A non-null one is copied as is.
                            If drRemote.Item("SiteGUID") Is DBNull.Value Then
                                guidConnection = Guid.NewGuid
                            Else
                                guidConnection = CType(drRemote.Item("SiteGUID"), Guid)
                            End If
                            If lngLocalID = 0 Then
                                ' Sites are stored locally with an empty connection string and
                                ' SiteIsHQ False, whatever the service holds, on this insert path
                                ' and on the update path below alike.
                                strSQL = "SET IDENTITY_INSERT eaSite ON; INSERT eaSite (SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID, SiteConnectionString, SiteGUID, SiteIsHQ) VALUES (@SiteID, @SiteName, @SiteDescription, @SiteNotes, @SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ); SET IDENTITY_INSERT eaSite OFF;"

                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@SiteID", drRemote("SiteID"))
                                    SQLCommand.Parameters.AddWithValue("@SiteName", drRemote("SiteName"))
                                    SQLCommand.Parameters.AddWithValue("@SiteDescription", drRemote("SiteDescription"))
                                    SQLCommand.Parameters.AddWithValue("@SiteNotes", drRemote("SiteNotes"))
                                    SQLCommand.Parameters.AddWithValue("@SiteIsActive", drRemote("SiteIsActive"))
                                    SQLCommand.Parameters.AddWithValue("@ZoneID", drRemote("ZoneID"))
                                    SQLCommand.Parameters.AddWithValue("@SiteConnectionString", "")
                                    SQLCommand.Parameters.AddWithValue("@SiteGUID", guidConnection)
                                    SQLCommand.Parameters.AddWithValue("@SiteIsHQ", False)

                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            Else
                                clseaSite.Update(SQLConnection, CLng(drRemote.Item("SiteID")), CStr(drRemote.Item("SiteName")), CStr(drRemote.Item("SiteDescription")), CStr(drRemote.Item("SiteNotes")), CBool(drRemote.Item("SiteIsActive")), CType(drRemote.Item("ZoneID"), Long?), "", CType(guidConnection, Global.System.Guid?), False)
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()

                    strSQL = "SELECT * FROM eaLocation"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count

                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Location..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            ' Locations are matched by LocationID and keep the service's SiteID,
                            ' copied by the site stage just before.
                            lngLocalID = clseaLocation.CheckID(SQLConnection, CLng(drRemote.Item("LocationID")))
                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaLocation ON; INSERT eaLocation (LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) VALUES (@LocationID, @SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive); SET IDENTITY_INSERT eaLocation OFF;"
                                Using sqlcommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    sqlcommand.Parameters.AddWithValue("@LocationID", drRemote("LocationID"))
                                    sqlcommand.Parameters.AddWithValue("@SiteID", drRemote("SiteID"))
                                    sqlcommand.Parameters.AddWithValue("@LocationName", drRemote("LocationName"))
                                    sqlcommand.Parameters.AddWithValue("@LocationDescription", drRemote("LocationDescription"))
                                    sqlcommand.Parameters.AddWithValue("@LocationNotes", drRemote("LocationNotes"))
                                    sqlcommand.Parameters.AddWithValue("@LocationIsActive", drRemote("LocationIsActive"))

                                    sqlcommand.ExecuteNonQuery()
                                End Using
                            Else
                                clseaLocation.Update(SQLConnection, CLng(drRemote.Item("LocationID")), CLng(drRemote.Item("SiteID")), CStr(drRemote.Item("LocationName")), CStr(drRemote.Item("LocationDescription")), CStr(drRemote.Item("LocationNotes")), CBool(drRemote.Item("LocationIsActive")))
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()

                    'xCompanies
                    strSQL = "SELECT * FROM xCompanies"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count
                    ' Companies sit in their own Try: an error is recorded and the remaining
                    ' stages still run. Cancellation here uses Exit Try, which leaves the company
                    ' loop through the Finally instead of ending the worker; the next per-row
                    ' cancellation check, in the department stage, then ends it.
                    Try

                        Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                            SQLConnection.Open()
                            For Each drRemote As DataRow In ds.Tables(0).Rows
                                k += 1
                                bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Company..." & k.ToString() & " / " & lngRecordCount)
                                If bg_Sync.CancellationPending Then
                                    e.Cancel = True
                                    Exit Try
                                End If


                                ' Companies are matched by CompanyName rather than ID; both the
                                ' insert and the update use the service's CompanyID.
                                lngLocalID = clsxCompanies.GetID(SQLConnection, CStr(drRemote.Item("CompanyName")))

                                ' guidCompany feeds only the update path; the insert passes the
                                ' service's CompanyGUID column directly, null included.
                                If drRemote.Item("CompanyGUID") Is DBNull.Value Then
                                    guidCompany = Guid.NewGuid
                                Else
                                    guidCompany = CType(drRemote.Item("CompanyGUID"), Guid)
                                End If
                                If lngLocalID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT xCompanies ON; INSERT xCompanies (CompanyID, CompanyCode, CompanyName, CompanyABN, CompanyDate, CompanyIsActive, CompanyNote, CompanyTypeID, CompanyWebsite, CompanyGUID) VALUES (@CompanyID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID); SET IDENTITY_INSERT xCompanies OFF;"

                                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                        SQLCommand.Parameters.AddWithValue("@CompanyID", drRemote("CompanyID"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyCode", drRemote("CompanyCode"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyName", drRemote("CompanyName"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyABN", drRemote("CompanyABN"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyDate", drRemote("CompanyDate"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyIsActive", drRemote("CompanyIsActive"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyNote", drRemote("CompanyNote"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyTypeID", drRemote("CompanyTypeID"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyWebsite", drRemote("CompanyWebsite"))
                                        SQLCommand.Parameters.AddWithValue("@CompanyGUID", drRemote("CompanyGUID"))

                                        SQLCommand.ExecuteNonQuery()
                                    End Using
                                Else
                                    clsxCompanies.Update(SQLConnection, CLng(drRemote.Item("CompanyID")), CStr(drRemote.Item("CompanyCode")), CStr(drRemote.Item("CompanyName")), CStr(drRemote.Item("CompanyABN")), CDate(drRemote.Item("CompanyDate")), CBool(drRemote.Item("CompanyIsActive")), CStr(drRemote.Item("CompanyNote")), CInt(drRemote.Item("CompanyTypeID")), CStr(drRemote.Item("CompanyWebsite")), CType(guidCompany, Global.System.Guid?))
                                End If

                            Next
                            SQLConnection.Close()
                        End Using

                    Catch ex As Exception
                        ' Assigns rather than appends, quoting the last lookup result in
                        ' lngLocalID. On the success path, bg_Sync_RunWorkerCompleted clears
                        ' m_strErrorMsg, so this text is shown only if the run later ends
                        ' cancelled.
                        m_strErrorMsg = "COMPANY - " & lngLocalID & ":" & ex.Message & vbNewLine
                    Finally
                        ds.Dispose()
                    End Try

                    'xDepartments
                    strSQL = "SELECT * FROM xDepartment"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count

                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Department..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            ' Departments are matched by DepartmentID and come before contacts,
                            ' which reference them.
                            lngLocalID = clsxDepartment.CheckID(SQLConnection, CLng(drRemote.Item("DepartmentID")))

                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT xDepartment ON; INSERT xDepartment (DepartmentID, DepartmentCode, DepartmentName) VALUES (@DepartmentID, @DepartmentCode, @DepartmentName); SET IDENTITY_INSERT xDepartment OFF;"
                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@DepartmentID", drRemote("DepartmentID"))
                                    SQLCommand.Parameters.AddWithValue("@DepartmentCode", drRemote("DepartmentCode"))
                                    SQLCommand.Parameters.AddWithValue("@DepartmentName", drRemote("DepartmentName"))

                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            Else
                                clsxDepartment.Update(SQLConnection, CLng(drRemote.Item("DepartmentID")), CStr(drRemote.Item("DepartmentCode")), CStr(drRemote.Item("DepartmentName")))
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()

                    'xSalutation
                    strSQL = "SELECT * FROM xSalutation"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count

                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Salutation..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            ' Salutations are matched by SalutationID; contacts inserted later
                            ' reference them.
                            lngLocalID = clsxSalutation.CheckID(SQLConnection, CLng(drRemote.Item("SalutationID")))
                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT xSalutation ON; INSERT xSalutation (SalutationID, SalutationName) VALUES (@SalutationID, @SalutationName); SET IDENTITY_INSERT xSalutation OFF;"
                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@SalutationID", drRemote("SalutationID"))
                                    SQLCommand.Parameters.AddWithValue("@SalutationName", drRemote("SalutationName"))
                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            Else
                                clsxSalutation.Update(SQLConnection, CLng(drRemote.Item("SalutationID")), CStr(drRemote.Item("SalutationName")))
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()

                    Dim strRegion As String
                    Dim strZone As String
                    Dim strSite As String


                    ' Same Default* reading and wildcard rule as in bg_SyncAsset_DoWork. Here the
                    ' filters limit the two maintenance stages to schedules and records used by
                    ' assets inside the configured area.
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        strRegion = clsxConfigurations.GetValue(SQLConnection, "DefaultRegion")
                        strZone = clsxConfigurations.GetValue(SQLConnection, "DefaultZone")
                        strSite = clsxConfigurations.GetValue(SQLConnection, "DefaultSite")
                        SQLConnection.Close()
                    End Using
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

                    'eaMaintenanceOccurs
                    strSQL = "SELECT eaMaintenanceOccurs.MaintenanceOccursID, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') AND (eaRegion.RegionName LIKE '" & Replace(strRegion, "'", "''") & "')"

                    ' The join runs from asset through maintenance to schedule, so a schedule used
                    ' by several matching assets comes back once per asset. The first occurrence
                    ' is inserted, and the repeats find it already present.
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Maintenance Schedule..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            lngLocalID = clseaMaintenanceOccurs.GetID(SQLConnection, CLng(drRemote.Item("MaintenanceOccursID")))
                            ' Schedules that already exist locally are left as they are; this
                            ' stage has no update branch.
                            If lngLocalID = 0 Then

                                strSQL = "SET IDENTITY_INSERT eaMaintenanceOccurs ON; INSERT eaMaintenanceOccurs (MaintenanceOccursID, MaintenanceOccursDescription, MaintenanceOccursNoOfDays, MaintenanceOccursNoOfMonths, MaintenanceOccursIsActive, MaintenanceOccursNoOfWeeks, MaintenanceOccursDayOfTheWeek, MaintenanceOccursUseMonthMethod1, MaintenanceOccursTabSelected) VALUES (@MaintenanceOccursID, @MaintenanceOccursDescription, @MaintenanceOccursNoOfDays, @MaintenanceOccursNoOfMonths, @MaintenanceOccursIsActive, @MaintenanceOccursNoOfWeeks, @MaintenanceOccursDayOfTheWeek, @MaintenanceOccursUseMonthMethod1, @MaintenanceOccursTabSelected); SET IDENTITY_INSERT eaMaintenanceOccurs OFF;"

                                Using sqlcommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursID", drRemote("MaintenanceOccursID"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursDescription", drRemote("MaintenanceOccursDescription"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursNoOfDays", drRemote("MaintenanceOccursNoOfDays"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursNoOfMonths", drRemote("MaintenanceOccursNoOfMonths"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursIsActive", drRemote("MaintenanceOccursIsActive"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursNoOfWeeks", drRemote("MaintenanceOccursNoOfWeeks"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursDayOfTheWeek", drRemote("MaintenanceOccursDayOfTheWeek"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursUseMonthMethod1", drRemote("MaintenanceOccursUseMonthMethod1"))
                                    sqlcommand.Parameters.AddWithValue("@MaintenanceOccursTabSelected", drRemote("MaintenanceOccursTabSelected"))
                                    sqlcommand.ExecuteNonQuery()
                                End Using
                            End If
                        Next
                        SQLConnection.Close()
                    End Using

                    ds.Dispose()

                    'eaMaintenance
                    strSQL = "SELECT eaMaintenance.MaintenanceID, eaMaintenance.MaintenanceInstructions, eaMaintenance.MaintenanceOccursID, eaMaintenance.MaintenanceStartDate, eaMaintenance.MaintenanceAssignedToID, eaMaintenance.MaintenanceWarrantyEnds, eaMaintenance.MaintenanceWarrantyBegins, eaMaintenance.MaintenanceWarrantyProvider, eaMaintenance.MaintenanceIsActive FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID WHERE (eaSite.SiteName LIKE '" & Replace(strSite, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strZone, "'", "''") & "') AND (eaRegion.RegionName LIKE '" & Replace(strRegion, "'", "''") & "')"

                    ' Maintenance records use the same join without the schedule table. They are
                    ' only inserted, never refreshed, and a record shared by several matching
                    ' assets is inserted once. The schedule stage runs first, so each record's
                    ' MaintenanceOccursID is already local.
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Maintenance..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            lngLocalID = clseaMaintenance.GetID(SQLConnection, CLng(drRemote.Item("MaintenanceID")))
                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaMaintenance ON; INSERT eaMaintenance (MaintenanceID, MaintenanceInstructions, MaintenanceOccursID, MaintenanceStartDate, MaintenanceAssignedToID, MaintenanceWarrantyEnds, MaintenanceWarrantyBegins, MaintenanceWarrantyProvider, MaintenanceIsActive) VALUES (@MaintenanceID, @MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive); SET IDENTITY_INSERT eaMaintenance OFF;"
                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceID", drRemote("MaintenanceID"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceInstructions", drRemote("MaintenanceInstructions"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceOccursID", drRemote("MaintenanceOccursID"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceStartDate", drRemote("MaintenanceStartDate"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceAssignedToID", drRemote("MaintenanceAssignedToID"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceWarrantyEnds", drRemote("MaintenanceWarrantyEnds"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceWarrantyBegins", drRemote("MaintenanceWarrantyBegins"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceWarrantyProvider", drRemote("MaintenanceWarrantyProvider"))
                                    SQLCommand.Parameters.AddWithValue("@MaintenanceIsActive", drRemote("MaintenanceIsActive"))
                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()


                    ' Contacts and users are copied only when their settings read 'true' in any
                    ' letter case; a missing setting compares unequal and leaves that stage out.
                    Dim strEnableSyncContacts As String
                    Dim strEnableSyncUsers As String
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        strEnableSyncContacts = clsxConfigurations.GetValue(SQLConnection, "EnableSyncContacts")
                        strEnableSyncUsers = clsxConfigurations.GetValue(SQLConnection, "EnableSyncUsers")
                        SQLConnection.Close()
                    End Using
                    'xContacts
                    If LCase(strEnableSyncContacts) = "true" Then
                        strSQL = "SELECT * FROM xContacts"
                        ds = ws.GetDataSet(strSQL, strEncrypted)
                        k = 0
                        lngRecordCount = ds.Tables(0).Rows.Count
                        Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                            SQLConnection.Open()
                            For Each drRemote As DataRow In ds.Tables(0).Rows
                                k += 1
                                bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Contact..." & k.ToString() & " / " & lngRecordCount)
                                If bg_Sync.CancellationPending Then
                                    e.Cancel = True
                                    Exit Sub
                                End If


                                ' Matched by ContactID; inserts keep the service's ContactGUID and
                                ' a null ContactIsJob.
                                lngLocalID = clsxContacts.CheckID(SQLConnection, CLng(drRemote.Item("ContactID")))
                                If lngLocalID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT xContacts ON; INSERT xContacts (ContactID, ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee, ContactGUID, ContactIsJob) VALUES (@ContactID, @ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactIsEmployee, @ContactGUID, @ContactIsJob); SET IDENTITY_INSERT xContacts OFF;"
                                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                        With SQLCommand
                                            .Parameters.AddWithValue("@ContactID", drRemote.Item("ContactID"))
                                            .Parameters.AddWithValue("@ContactCode", drRemote.Item("ContactCode"))
                                            .Parameters.AddWithValue("@ContactPosition", drRemote.Item("ContactPosition"))
                                            .Parameters.AddWithValue("@ContactFirstName", drRemote.Item("ContactFirstName"))
                                            .Parameters.AddWithValue("@ContactLastName", drRemote.Item("ContactLastName"))
                                            .Parameters.AddWithValue("@ContactInitials", drRemote.Item("ContactInitials"))
                                            .Parameters.AddWithValue("@ContactPhone1", drRemote.Item("ContactPhone1"))
                                            .Parameters.AddWithValue("@ContactPhone2", drRemote.Item("ContactPhone2"))
                                            .Parameters.AddWithValue("@ContactMobile", drRemote.Item("ContactMobile"))
                                            .Parameters.AddWithValue("@ContactFax", drRemote.Item("ContactFax"))
                                            .Parameters.AddWithValue("@ContactEmail", drRemote.Item("ContactEmail"))
                                            .Parameters.AddWithValue("@ContactNote", drRemote.Item("ContactNote"))
                                            .Parameters.AddWithValue("@ContactIsActive", drRemote.Item("ContactIsActive"))
                                            .Parameters.AddWithValue("@SalutationID", drRemote.Item("SalutationID"))
                                            .Parameters.AddWithValue("@CompanyID", drRemote.Item("CompanyID"))
                                            .Parameters.AddWithValue("@DepartmentID", drRemote.Item("DepartmentID"))
                                            .Parameters.AddWithValue("@ContactIsEmployee", drRemote.Item("ContactIsEmployee"))
                                            .Parameters.AddWithValue("@ContactGUID", drRemote.Item("ContactGUID"))
                                            If drRemote.Item("ContactIsJob") Is DBNull.Value Then
                                                .Parameters.AddWithValue("@ContactIsJob", DBNull.Value)
                                            Else
                                                .Parameters.AddWithValue("@ContactIsJob", drRemote.Item("ContactIsJob"))
                                            End If
                                        End With
                                        SQLCommand.ExecuteNonQuery()
                                    End Using
                                Else
                                    ' On the update path a null ContactIsJob becomes False, while
                                    ' the insert path above keeps it null.
                                    Dim blnContactIsJob As Boolean = False

                                    If Not drRemote.Item("ContactIsJob") Is DBNull.Value Then
                                        blnContactIsJob = CBool(drRemote.Item("ContactIsJob"))
                                    End If
                                    clsxContacts.Update(SQLConnection, CInt(drRemote.Item("ContactID")), CStr(drRemote.Item("ContactCode")), CStr(drRemote.Item("ContactPosition")), CStr(drRemote.Item("ContactFirstName")), CStr(drRemote.Item("ContactLastName")), CStr(drRemote.Item("ContactInitials")), CStr(drRemote.Item("ContactPhone1")), CStr(drRemote.Item("ContactPhone2")), CStr(drRemote.Item("ContactMobile")), CStr(drRemote.Item("ContactFax")), CStr(drRemote.Item("ContactEmail")), CStr(drRemote.Item("ContactNote")), CBool(drRemote.Item("ContactIsActive")), CInt(drRemote.Item("SalutationID")), CInt(drRemote.Item("CompanyID")), CInt(drRemote.Item("DepartmentID")), Nothing, CBool(drRemote.Item("ContactIsEmployee")), CType(drRemote.Item("ContactGUID"), Global.System.Guid?), CType(blnContactIsJob, Global.System.Boolean?))
                                End If
                            Next
                            SQLConnection.Close()
                        End Using
                        ds.Dispose()
                    End If

                    'xUsers
                    If LCase(strEnableSyncUsers) = "true" Then
                        strSQL = "SELECT * FROM xUsers"
                        ds = ws.GetDataSet(strSQL, strEncrypted)
                        k = 0
                        lngRecordCount = ds.Tables(0).Rows.Count
                        Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                            SQLConnection.Open()
                            For Each drRemote As DataRow In ds.Tables(0).Rows
                                k += 1
                                bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "User..." & k.ToString() & " / " & lngRecordCount)
                                If bg_Sync.CancellationPending Then
                                    e.Cancel = True
                                    Exit Sub
                                End If


                                ' Users are matched by UserName. A new name is inserted with the
                                ' service's UserID only when that ID is still free locally, and is
                                ' skipped otherwise. An existing user only has UserIsActive
                                ' refreshed, so local passwords and privileges are not
                                ' overwritten.
                                lngLocalID = clsxUsers.GetID(SQLConnection, CStr(drRemote.Item("UserName")))
                                If lngLocalID = 0 Then
                                    If clsxUsers.CheckID(SQLConnection, CLng(drRemote.Item("UserID"))) = False Then
                                        strSQL = "SET IDENTITY_INSERT xUsers ON; INSERT xUsers (UserID, UserName, UserPassword, UserIsActive, PrivilegeID) VALUES (@UserID, @UserName, @UserPassword, @UserIsActive, @PrivilegeID); SET IDENTITY_INSERT xUsers OFF;"
                                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                            SQLCommand.Parameters.AddWithValue("@UserID", drRemote("UserID"))
                                            SQLCommand.Parameters.AddWithValue("@UserName", drRemote("UserName"))
                                            SQLCommand.Parameters.AddWithValue("@UserPassword", drRemote("UserPassword"))
                                            SQLCommand.Parameters.AddWithValue("@UserIsActive", drRemote("UserIsActive"))
                                            SQLCommand.Parameters.AddWithValue("@PrivilegeID", drRemote("PrivilegeID"))
                                            SQLCommand.ExecuteNonQuery()
                                        End Using
                                    End If
                                Else
                                    clsxUsers.Update(SQLConnection, CLng(drRemote.Item("UserID")), New SqlClient.SqlParameter("@UserIsActive", CBool(drRemote.Item("UserIsActive"))))
                                End If
                            Next
                            SQLConnection.Close()
                        End Using
                        ds.Dispose()
                    End If


                    strSQL = "SELECT * FROM eaAssetCategory"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Syncing Category..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If


                            ' Categories are matched by AssetCategoryDescription; insert and
                            ' update both use the service's AssetCategoryID.
                            lngLocalID = clseaAssetCategory.GetID(SQLConnection, CStr(drRemote.Item("AssetCategoryDescription")))
                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaAssetCategory ON; INSERT eaAssetCategory (AssetCategoryID, AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode) VALUES (@AssetCategoryID, @AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode); SET IDENTITY_INSERT eaAssetCategory OFF;"
                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@AssetCategoryID", drRemote("AssetCategoryID"))
                                    SQLCommand.Parameters.AddWithValue("@AssetCategoryDescription", drRemote("AssetCategoryDescription"))
                                    SQLCommand.Parameters.AddWithValue("@AssetCategoryIsActive", drRemote("AssetCategoryIsActive"))
                                    SQLCommand.Parameters.AddWithValue("@AssetCategoryCode", drRemote("AssetCategoryCode"))
                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            Else
                                clseaAssetCategory.Update(SQLConnection, CLng(drRemote.Item("AssetCategoryID")), CStr(drRemote.Item("AssetCategoryDescription")), CBool(drRemote.Item("AssetCategoryIsActive")), CStr(drRemote.Item("AssetCategoryCode")))
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()

                    strSQL = "SELECT * FROM eaAssetType"
                    ds = ws.GetDataSet(strSQL, strEncrypted)
                    k = 0
                    lngRecordCount = ds.Tables(0).Rows.Count
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            k += 1
                            bg_Sync.ReportProgress(CInt((100 * k) / lngRecordCount), "Syncing Type..." & k.ToString() & " / " & lngRecordCount)
                            If bg_Sync.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            ' Asset types are matched by AssetTypeID and come after categories and
                            ' companies, whose IDs they carry.
                            lngLocalID = clseaAssetType.GetID(SQLConnection, CLng(drRemote.Item("AssetTypeID")))
                            If lngLocalID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaAssetType ON; INSERT eaAssetType (AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive) VALUES (@AssetTypeID, @AssetTypeName, @AssetTypeDescription, @AssetTypeModel, @AssetTypeLength, @AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, @AssetTypeCheckoutLength, @AssetCategoryID, @AssetManufacturerID, @CompanyID, @AssetTypeIsActive); SET IDENTITY_INSERT eaAssetType OFF;"
                                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeID", drRemote("AssetTypeID"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeName", drRemote("AssetTypeName"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeDescription", drRemote("AssetTypeDescription"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeModel", drRemote("AssetTypeModel"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeLength", drRemote("AssetTypeLength"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeWidth", drRemote("AssetTypeWidth"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeHeight", drRemote("AssetTypeHeight"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeWeight", drRemote("AssetTypeWeight"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeCheckoutLength", drRemote("AssetTypeCheckoutLength"))
                                    SQLCommand.Parameters.AddWithValue("@AssetCategoryID", drRemote("AssetCategoryID"))
                                    SQLCommand.Parameters.AddWithValue("@AssetManufacturerID", drRemote("AssetManufacturerID"))
                                    SQLCommand.Parameters.AddWithValue("@CompanyID", drRemote("CompanyID"))
                                    SQLCommand.Parameters.AddWithValue("@AssetTypeIsActive", drRemote("AssetTypeIsActive"))
                                    SQLCommand.ExecuteNonQuery()
                                End Using
                            Else
                                clseaAssetType.Update(SQLConnection, CLng(drRemote.Item("AssetTypeID")), CStr(drRemote.Item("AssetTypeName")), CStr(drRemote.Item("AssetTypeDescription")), CStr(drRemote.Item("AssetTypeModel")), CInt(drRemote.Item("AssetTypeLength")), CInt(drRemote.Item("AssetTypeWidth")), CInt(drRemote.Item("AssetTypeHeight")), CInt(drRemote.Item("AssetTypeWeight")), CInt(drRemote.Item("AssetTypeCheckoutLength")), CInt(drRemote.Item("AssetCategoryID")), CInt(drRemote.Item("AssetManufacturerID")), CInt(drRemote.Item("CompanyID")), CBool(drRemote.Item("AssetTypeIsActive")))
                            End If
                        Next
                        SQLConnection.Close()
                    End Using
                    ds.Dispose()

                    ' A cancel request arriving after the last per-row check still marks the run
                    ' cancelled, which stops bg_Sync_RunWorkerCompleted from starting
                    ' bg_SyncAsset.
                    If bg_Sync.CancellationPending Then e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ' Appends to whatever a company error left behind. Setting e.Cancel makes
            ' RunWorkerCompleted report Cancelled, so the text is shown and the asset phase is not
            ' started.
            m_strErrorMsg &= " - " & ex.Message
            e.Cancel = True
            Exit Sub
        Finally
            ' Disposes only a proxy this run created; a run that stopped before the address check
            ' leaves ws untouched.
            If blnOpen Then ws.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same display as the other two handlers; in this phase every percentage comes from k and the
    ''' row count and stays within 0 to 100.
    ''' </summary>
    Private Sub bg_Sync_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bg_Sync.ProgressChanged

        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & CStr(e.UserState)

        If e.ProgressPercentage > 100 Then
            lblProductPercentage.Text = 100.ToString() & "% complete."
            pbProducts.Value = 100
        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() & "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If
    End Sub
    ''' <summary>
    ''' A finished, uncancelled download clears m_strErrorMsg, dropping any recorded company error,
    ''' and starts bg_SyncAsset, whose completion closes the form. A cancelled run shows the message
    ''' and starts no asset phase.
    ''' </summary>
    Private Sub bg_Sync_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bg_Sync.RunWorkerCompleted
        If e.Error Is Nothing Then
            If e.Cancelled Then
                If Not String.IsNullOrEmpty(m_strErrorMsg) Then
                    MessageBox.Show(m_strErrorMsg)
                End If
            Else
                m_strErrorMsg = ""
                bg_SyncAsset_Start()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Upload worker used when this install is headquarters. It pushes local tables through the
    ''' proxy's HQUpload methods and closes the form when done.
    ''' </summary>
    Private WithEvents bg_HQSync As New BackgroundWorker

    ''' <summary>
    ''' On one fixed machine name it first rewrites SyncHQURL to a fixed address and asks for
    ''' confirmation; answering No closes the form without uploading.
    ''' </summary>
    Private Sub bg_HQSync_Start()
        If SystemInformation.ComputerName = "dev-pc.example" Then
            clsxConfigurations.Update("SyncHQURL", New SqlClient.SqlParameter("@ConfigurationValue", "http://203.0.113.10:8914"))
            If MessageBox.Show("Do you want to continue? " & gConnectionString, "Sync", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Me.Close()
                Return
            End If
        End If

        ' Same flag setup as bg_SyncAsset_Start, so ReportProgress and CancelAsync work on this
        ' worker.
        bg_HQSync.WorkerSupportsCancellation = True
        bg_HQSync.WorkerReportsProgress = True
        bg_HQSync.RunWorkerAsync()  'Start thread.
    End Sub
    Private Sub bg_HQSync_Cancel()
        bg_HQSync.CancelAsync()     'Cancel thread.
    End Sub
    ''' <summary>
    ''' Uploads local data stage by stage. Small tables go up whole. Contacts, locations, schedules,
    ''' maintenance, asset types and assets go in batches of 1000, found through a 'sync' suffix or
    ''' value placed in one text column and removed locally as each batch is read; inventory is
    ''' paged by stock or by ID instead. From regions on, each stage runs only if the previous
    ''' upload returned True, and a False at the end marks the run cancelled so its error text is
    ''' shown.
    ''' </summary>
    Private Sub bg_HQSync_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bg_HQSync.DoWork
        'Running in another thread.
        'try catch to abort thread.
        Dim strCurrentDate As String
        Dim strEncrypted As String
        Dim ds As DataSet
        Dim strSQL As String
        Dim strEnable As String
        Dim blnResult As Boolean
        Dim k As Integer = 0
        Dim strLocation As String
        Dim strZone As String

        Try
            'EnableSyncToHQ
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                strEnable = clsxConfigurations.GetValue(SQLConnection, "EnableSyncToHQ")
                ' Same rule as in bg_Sync_DoWork: a missing setting is stored as 'False'.
                If String.IsNullOrEmpty(strEnable) Then
                    strEnable = False
                    clsxConfigurations.Insert(SQLConnection, "EnableSyncToHQ", strEnable, "Enable Sync To HQ")
                End If
                SQLConnection.Close()
            End Using

            ' With the setting off, the worker returns at once, uncancelled, and the completion
            ' handler closes the form without uploading anything.
            If CBool(strEnable) Then
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    m_strURL = clsxConfigurations.GetValue(SQLConnection, "SyncHQURL")
                    If String.IsNullOrEmpty(m_strURL) Then
                        m_strURL = "..."
                        clsxConfigurations.Insert(SQLConnection, "SyncHQURL", m_strURL, "HQ URL")
                    End If
                    SQLConnection.Close()
                End Using

                If IsURLValid(m_strURL) Then
                    ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
                    ws.Timeout = 30000


                    ws.Url = m_strURL
                    strCurrentDate = ws.GetDateForDevice
                    ' Token for this run, built once from the service's date and passed to every
                    ' upload.
                    strEncrypted = DESEncryptString(DESDecryptString("") & strCurrentDate)
                End If
            Else
                Exit Sub
            End If


            bg_HQSync.ReportProgress(10, "Users...")
            If bg_HQSync.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            ' All users go up in one DataSet; the department stage runs only if HQUploadUser
            ' returned True.
            strSQL = "SELECT UserID, UserName, UserPassword, UserIsActive, PrivilegeID FROM xUsers"

            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                    ds = New DataSet
                    SQLDataAdapter.Fill(ds, "xUsers")
                End Using
                SQLConnection.Close()
            End Using

            ' m_strErrorMsg is handed to each upload call along with the token and the data.
            blnResult = ws.HQUploadUser(strEncrypted, ds, m_strErrorMsg)
            ds.Dispose()

            If blnResult = True Then
                bg_HQSync.ReportProgress(70, "Departments...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                blnResult = False
                strSQL = "SELECT DepartmentID, DepartmentCode, DepartmentName FROM xDepartment"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "xDepartment")
                    End Using
                    SQLConnection.Close()
                End Using

                blnResult = ws.HQUploadDepartment(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            ' Salutations run whatever the user and department results were, and their result
            ' replaces blnResult; the contact loop below may replace it again before it gates the
            ' region stage.
            bg_HQSync.ReportProgress(10, "Salutation...")
            If bg_HQSync.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            strSQL = "SELECT SalutationID, SalutationName FROM xSalutation"
            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                    ds = New DataSet
                    SQLDataAdapter.Fill(ds, "xSalutation")
                End Using
                SQLConnection.Close()
            End Using

            blnResult = ws.HQUploadSalutation(strEncrypted, ds, m_strErrorMsg)
            ds.Dispose()

            'CONTACT
            bg_HQSync.ReportProgress(10, "Contact...")
            If bg_HQSync.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If

            ' Appends the marker to every contact's note; a contact counts as pending while its
            ' note ends in 'sync'.
            strSQL = "UPDATE xContacts SET ContactNote = ContactNote + N'sync'"

            Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                SQLConnection.Open()
                Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                    SQLCommand.ExecuteNonQuery()
                End Using
                SQLConnection.Close()
            End Using
            ' Batch loop: read up to 1000 marked contacts, strip the marker from each locally,
            ' then upload the batch. Stripping is what takes them out of the next TOP(1000). 2500
            ' contacts go as 1000, 1000 and 500, and the short batch ends the loop; with exactly
            ' 2000, a third, empty read ends it. A False upload result also stops the loop.
            k = 0
            Do
                k += 1
                strSQL = "SELECT TOP(1000) ContactID, ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee, ContactGUID, ContactIsJob FROM xContacts WHERE ContactNote LIKE '%sync'"

                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "xContacts")
                    End Using

                    For Each drRemote As DataRow In ds.Tables(0).Rows
                        ' Replace with CompareMethod.Binary removes the lowercase marker
                        ' case-sensitively from the stored note. The DataSet row itself is not
                        ' changed, so the uploaded batch carries the notes as read, marker
                        ' included.
                        clsxContacts.Update(SQLConnection, CLng(drRemote.Item("ContactID")), New SqlClient.SqlParameter("@ContactNote", Replace(CStr(drRemote("ContactNote")), "sync", "", , , CompareMethod.Binary)))
                    Next
                    SQLConnection.Close()
                End Using
                ' With no marked contacts left, blnResult keeps its previous value: the salutation
                ' result on the first pass, or the last upload's result later.
                If ds.Tables(0).Rows.Count <= 0 Then Exit Do
                blnResult = ws.HQUploadContact(strEncrypted, ds, m_strErrorMsg)
                If blnResult = False Then Exit Do
                ' A batch under 1000 means the table is exhausted; the DataSet is disposed only on
                ' the path that reads again.
                If ds.Tables(0).Rows.Count < 1000 Then Exit Do
                ds.Dispose()

                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
            Loop

            ' The region upload runs only when the contact loop ended with blnResult True; each
            ' following stage is gated the same way on the one before.
            If blnResult = True Then
                bg_HQSync.ReportProgress(20, "Region...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                blnResult = False
                strSQL = "SELECT RegionID, RegionName, RegionDescription, RegionNote, RegionIsActive FROM eaRegion"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "eaRegion")
                    End Using
                    SQLConnection.Close()
                End Using

                blnResult = ws.HQUploadRegion(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If blnResult = True Then
                bg_HQSync.ReportProgress(30, "Zone...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                blnResult = False
                strSQL = "SELECT ZoneID, RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive FROM eaZone"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "eaZone")
                    End Using
                    SQLConnection.Close()
                End Using

                blnResult = ws.HQUploadZone(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If
            If blnResult = True Then
                bg_HQSync.ReportProgress(40, "Site...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                blnResult = False
                ' Sites go up with their connection string, GUID and SiteIsHQ flag as stored
                ' locally.
                strSQL = "SELECT SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID, SiteConnectionString, SiteGUID, SiteIsHQ FROM eaSite"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "eaSite")
                    End Using
                    SQLConnection.Close()
                End Using

                blnResult = ws.HQUploadSite(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If blnResult = True Then
                bg_HQSync.ReportProgress(50, "Location...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If


                ' Same marker scheme as for contacts, applied to LocationNotes.
                strSQL = "UPDATE eaLocation SET LocationNotes = LocationNotes + N'sync'"

                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        SQLCommand.ExecuteNonQuery()
                    End Using
                    SQLConnection.Close()
                End Using
                k = 0
                ' blnResult starts False here, so when no location carries the marker the loop
                ' ends False, every later stage is skipped, and the run ends cancelled. The same
                ' holds for the schedule, maintenance and asset type loops below.
                blnResult = False
                Do


                    strSQL = "SELECT TOP(1000) LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive FROM eaLocation WHERE (LocationNotes LIKE '%sync')"


                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            ds = New DataSet
                            SQLDataAdapter.Fill(ds, "eaLocation")
                        End Using

                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            clseaLocation.Update(SQLConnection, CLng(drRemote.Item("LocationID")), New SqlClient.SqlParameter("@LocationNotes", Replace(CStr(drRemote("LocationNotes")), "sync", "", , , CompareMethod.Binary)))
                        Next
                        SQLConnection.Close()
                    End Using
                    If ds.Tables(0).Rows.Count <= 0 Then
                        Exit Do
                    Else
                        ' Locations are uploaded batch by batch; a False result stops the loop and
                        ' gates the remaining stages.
                        blnResult = ws.HQUploadLocation(strEncrypted, ds, m_strErrorMsg)
                        If blnResult = False Then Exit Do
                        If ds.Tables(0).Rows.Count < 1000 Then Exit Do
                        ds.Dispose()
                    End If
                    If bg_HQSync.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Loop
            End If

            If blnResult = True Then
                bg_HQSync.ReportProgress(55, "Category...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                blnResult = False
                strSQL = "SELECT AssetCategoryID, AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode FROM eaAssetCategory"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using sqlcommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim sqldataadapter = New SqlClient.SqlDataAdapter(sqlcommand)
                        ds = New DataSet
                        sqldataadapter.Fill(ds, "eaAssetCategory")
                    End Using
                    SQLConnection.Close()
                End Using

                blnResult = ws.HQUploadCategory(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If blnResult = True Then
                bg_HQSync.ReportProgress(60, "Company Type...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                blnResult = False
                strSQL = "SELECT CompanyTypeID, CompanyTypeName, CompanyTypeShow FROM xCompanyTypes"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "xCompanyTypes")
                    End Using
                    SQLConnection.Close()
                End Using

                blnResult = ws.HQUploadCompanyType(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If blnResult = True Then
                bg_HQSync.ReportProgress(65, "Company...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                blnResult = False
                strSQL = "SELECT CompanyID, CompanyCode, CompanyName, CompanyABN, CompanyDate, CompanyIsActive, CompanyNote, CompanyTypeID, CompanyWebsite, CompanyGUID FROM xCompanies"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "xCompanies")
                    End Using
                    SQLConnection.Close()
                End Using

                blnResult = ws.HQUploadCompany(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If blnResult = True Then
                bg_HQSync.ReportProgress(70, "Condition...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                blnResult = False
                ' Conditions are uploaded whole; the branch download in bg_Sync_DoWork has no
                ' matching stage for them.
                strSQL = "SELECT ConditionID, ConditionDescription, ConditionIsActive FROM eaCondition"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                        ds = New DataSet
                        SQLDataAdapter.Fill(ds, "eaCondition")
                    End Using
                    SQLConnection.Close()
                End Using


                blnResult = ws.HQUploadCondition(strEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If


            If blnResult = True Then
                bg_HQSync.ReportProgress(75, "Maintenance...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                ' Marker on MaintenanceOccursDescription, batched like contacts and locations.
                strSQL = "UPDATE eaMaintenanceOccurs SET MaintenanceOccursDescription = MaintenanceOccursDescription + N'sync'"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        SQLCommand.ExecuteNonQuery()
                    End Using
                    SQLConnection.Close()
                End Using
                k = 0
                blnResult = False
                Do

                    strSQL = "SELECT TOP(1000) MaintenanceOccursID, MaintenanceOccursDescription, MaintenanceOccursNoOfDays, MaintenanceOccursNoOfMonths, MaintenanceOccursIsActive, MaintenanceOccursNoOfWeeks, MaintenanceOccursDayOfTheWeek, MaintenanceOccursUseMonthMethod1, MaintenanceOccursTabSelected FROM eaMaintenanceOccurs WHERE (MaintenanceOccursDescription LIKE '%sync')"
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            ds = New DataSet
                            SQLDataAdapter.Fill(ds, "eaMaintenanceOccurs")
                        End Using
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            clseaMaintenanceOccurs.Update(SQLConnection, CLng(drRemote.Item("MaintenanceOccursID")), New SqlClient.SqlParameter("@MaintenanceOccursDescription", Replace(CStr(drRemote("MaintenanceOccursDescription")), "sync", "", , , CompareMethod.Binary)))
                        Next
                        ds.AcceptChanges()
                        SQLConnection.Close()
                    End Using
                    If ds.Tables(0).Rows.Count <= 0 Then
                        Exit Do
                    Else
                        blnResult = ws.HQUploadMaintenanceOccurs(strEncrypted, ds, m_strErrorMsg)
                        If blnResult = False Then Exit Do
                        If ds.Tables(0).Rows.Count < 1000 Then Exit Do
                        ds.Dispose()
                    End If

                    If bg_HQSync.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Loop
            End If


            If blnResult = True Then
                bg_HQSync.ReportProgress(80, "Maintenance...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                ' Marker on MaintenanceInstructions, batched the same way.
                strSQL = "UPDATE eaMaintenance SET MaintenanceInstructions = MaintenanceInstructions + N'sync'"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        SQLCommand.ExecuteNonQuery()
                    End Using
                    SQLConnection.Close()
                End Using
                k = 0
                blnResult = False
                Do


                    strSQL = "SELECT TOP(1000) MaintenanceID, MaintenanceInstructions, MaintenanceOccursID, MaintenanceStartDate, MaintenanceAssignedToID, MaintenanceWarrantyEnds, MaintenanceWarrantyBegins, MaintenanceWarrantyProvider, MaintenanceIsActive FROM eaMaintenance WHERE (MaintenanceInstructions LIKE '%sync')"
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            ds = New DataSet
                            SQLDataAdapter.Fill(ds, "eaMaintenance")
                        End Using
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            clseaMaintenance.Update(SQLConnection, CLng(drRemote.Item("MaintenanceID")), New SqlClient.SqlParameter("@MaintenanceInstructions", Replace(CStr(drRemote("MaintenanceInstructions")), "sync", "", , , CompareMethod.Binary)))
                        Next
                        SQLConnection.Close()
                    End Using
                    If ds.Tables(0).Rows.Count <= 0 Then Exit Do

                    blnResult = ws.HQUploadMaintenance(strEncrypted, ds, m_strErrorMsg)
                    If blnResult = False Then Exit Do
                    If ds.Tables(0).Rows.Count < 1000 Then Exit Do
                    ds.Dispose()

                    If bg_HQSync.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Loop
            End If


            If blnResult = True Then
                bg_HQSync.ReportProgress(85, "Asset Type...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                blnResult = False

                ' Marker on AssetTypeModel; unlike the other batch loops, this one does not poll
                ' CancellationPending between batches.
                strSQL = "UPDATE eaAssetType SET AssetTypeModel = AssetTypeModel + N'sync'"
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        SQLCommand.ExecuteNonQuery()
                    End Using
                    SQLConnection.Close()
                End Using

                Do
                    strSQL = "SELECT TOP(1000) AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive FROM eaAssetType WHERE (AssetTypeModel LIKE '%sync')"
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            ds = New DataSet
                            SQLDataAdapter.Fill(ds, "eaAssetType")
                        End Using
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            clseaAssetType.Update(SQLConnection, CLng(drRemote.Item("AssetTypeID")), New SqlClient.SqlParameter("@AssetTypeModel", Replace(CStr(drRemote("AssetTypeModel")), "sync", "", , , CompareMethod.Binary)))
                        Next
                        SQLConnection.Close()
                    End Using
                    If ds.Tables(0).Rows.Count <= 0 Then Exit Do
                    blnResult = ws.HQUploadAssetType(strEncrypted, ds, m_strErrorMsg)
                    If blnResult = False Then Exit Do
                    If ds.Tables(0).Rows.Count < 1000 Then Exit Do
                    ds.Dispose()
                Loop
            End If

            ' Assets are selected differently: instead of being appended, the marker replaces
            ' AssetAdditionalInfo outright. This applies to assets at any location whose name
            ' contains the dispatch key and to every asset in one fixed region.
            ' SyncDispatchLocationKey defaults to 'Dispatch' when absent and is stored so later
            ' runs read the same key.
            If blnResult = True Then
                Dim strTransitLocation As String
                Dim lngLocationID As Long
                Dim lngRecordCount As Integer
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    strLocation = clsxConfigurations.GetValue(SQLConnection, "SyncDispatchLocationKey")
                    If String.IsNullOrEmpty(strLocation) Then
                        strLocation = "Dispatch"
                        clsxConfigurations.Insert(SQLConnection, "SyncDispatchLocationKey", strLocation, "Sync Dispatch Location Key")
                    End If

                    strSQL = "UPDATE eaAsset SET AssetAdditionalInfo = N'sync' FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID WHERE (eaLocation.LocationName Like @LocationName)"
                    Using sqlcommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        ' The key is wrapped in % on both sides, so 'Dispatch' matches 'Main
                        ' Dispatch Bay' as well as 'Dispatch'.
                        sqlcommand.Parameters.AddWithValue("@LocationName", "%" & strLocation & "%")
                        sqlcommand.ExecuteNonQuery()
                    End Using
                    ' Every asset in the region with a fixed name is marked too, whatever its
                    ' location.
                    strSQL = "UPDATE eaAsset SET AssetAdditionalInfo = N'sync' FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName = @Name)"
                    Using sqlcommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                        sqlcommand.Parameters.AddWithValue("@Name", "SFI")
                        sqlcommand.ExecuteNonQuery()
                    End Using

                    SQLConnection.Close()
                End Using



                ' k is 0 on entry, because the maintenance stage reset it and the asset type loop
                ' does not count, so batch n reports 90 + n. From the eleventh batch on, the value
                ' passes 100 and the handler shows 100.
                Do
                    k += 1

                    ' LocationName, SiteID and SiteName come from the joins, so each asset can be
                    ' routed without further lookups.
                    strSQL = "SELECT TOP (1000) eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetPicture, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, eaAsset.AssetItemCode, eaAsset.AssetItemBarCode, eaLocation.LocationName, eaSite.SiteID, eaSite.SiteName FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID WHERE (AssetAdditionalInfo Like '%sync')"
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            ds = New DataSet
                            SQLDataAdapter.Fill(ds, "eaAsset")
                        End Using


                        lngRecordCount = ds.Tables(0).Rows.Count
                        For Each drAsset As DataRow In ds.Tables(0).Rows

                            ' Assets at a dispatch location, matched case-insensitively anywhere
                            ' in the name, move locally to '<SiteName>-Transit' in the same site.
                            ' For example, site 'North' gives 'North-Transit', created on first
                            ' use. Other assets keep their LocationID.
                            If InStr(UCase(drAsset.Item("LocationName")), UCase(strLocation)) > 0 Then
                                strTransitLocation = drAsset("SiteName") & "-Transit"
                                ' The transit location is looked up by name; when absent, it is
                                ' inserted in the asset's site and the returned ID is used.
                                lngLocationID = clseaLocation.GetID(SQLConnection, strTransitLocation)
                                If lngLocationID = 0 Then
                                    lngLocationID = clseaLocation.Insert(SQLConnection, CLng(drAsset.Item("SiteID")), strTransitLocation, strTransitLocation, "", True)
                                End If
                            Else
                                lngLocationID = CLng(drAsset.Item("LocationID"))
                            End If

                            ' Only the in-memory row is blanked, so the uploaded asset carries an
                            ' empty AssetUserDefined5 while the local column keeps its value.
                            drAsset.Item("AssetUserDefined5") = ""

                            ' Local update: AssetUserDefined15 gets Now, the marker is stripped
                            ' and the routed LocationID is applied. Because the mark replaced the
                            ' whole column, stripping leaves AssetAdditionalInfo empty. The
                            ' uploaded row still shows the location and marker as read.
                            clseaAsset.Update(SQLConnection, CLng(drAsset.Item("AssetID")), New SqlClient.SqlParameter("@AssetUserDefined15", Now), New SqlClient.SqlParameter("@AssetAdditionalInfo", Replace(CStr(drAsset.Item("AssetAdditionalInfo")), "sync", "", , , CompareMethod.Binary)), New SqlClient.SqlParameter("@LocationID", lngLocationID))

                        Next
                        ' AcceptChanges makes the blanked AssetUserDefined5 part of the rows'
                        ' current, Unchanged state before the upload.
                        ds.AcceptChanges()
                        SQLConnection.Close()
                    End Using


                    ' lngRecordCount is this batch's size. A short batch ends the loop after its
                    ' upload, and an empty one ends it with blnResult unchanged from the asset
                    ' type stage.
                    If ds.Tables(0).Rows.Count > 0 Then

                        blnResult = ws.HQUploadAsset(strEncrypted, ds, m_strErrorMsg)
                        If blnResult = False Then
                            Exit Do
                        Else


                            If lngRecordCount < 1000 Then
                                Exit Do
                            End If

                        End If
                    Else
                        If lngRecordCount < 1000 Then
                            Exit Do
                        End If
                    End If
                    ds.Dispose()

                    bg_HQSync.ReportProgress(90 + k, "Asset...")


                    If bg_HQSync.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Loop
                bg_HQSync.ReportProgress(100, "Asset...")


                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If


            End If

            ' Pulls from the service, with the dispatch key's quotes doubled, every non-consumable
            ' asset not at a dispatch location. Its LocationID is copied into the matching local
            ' row with a fresh AssetUserDefined15, so the service's locations override local ones.
            ' blnResult is set True afterwards, whatever rows came back.
            If blnResult = True Then
                bg_HQSync.ReportProgress(90, "Asset...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
                blnResult = False

                strSQL = "SELECT eaAsset.LocationID, eaAsset.AssetID FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID WHERE (Not (eaLocation.LocationName Like '%" & Replace(strLocation, "'", "''") & "%')) AND (eaAsset.AssetIsConsumable = 0) "

                ds = ws.GetDataSet(strSQL, strEncrypted)

                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)

                    SQLConnection.Open()
                    For Each drAsset As DataRow In ds.Tables(0).Rows
                        clseaAsset.Update(SQLConnection, CLng(drAsset.Item("AssetID")), New SqlClient.SqlParameter("@LocationID", drAsset.Item("LocationID")), New SqlClient.SqlParameter("@AssetUserDefined15", Now))
                    Next
                    SQLConnection.Close()
                End Using


                blnResult = True
            End If


            If blnResult = True Then
                bg_HQSync.ReportProgress(80, "Inventory...")
                If bg_HQSync.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                ' ZoneExcludeResetZero defaults to a fixed zone name when absent and is stored.
                ' Inventory outside that zone is uploaded and zeroed locally; inventory inside it
                ' is uploaded without changes.
                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    strZone = clsxConfigurations.GetValue(SQLConnection, "ZoneExcludeResetZero")
                    If String.IsNullOrEmpty(strZone) Then
                        strZone = "SFI"
                        clsxConfigurations.Insert(SQLConnection, "ZoneExcludeResetZero", strZone, "Zone Exclude Reset Zero")
                    End If
                    SQLConnection.Close()
                End Using
                blnResult = False

                Do

                    ' Takes up to 1000 rows outside the zone that still hold stock. Zeroing them
                    ' locally before the upload is what removes them from the next read, so the
                    ' loop advances without paging. The DataSet keeps the quantities as read, so
                    ' the upload carries the stock being handed over.
                    strSQL = "SELECT TOP(1000) iInventory.InventoryID, iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, iInventory.InventoryPackedQty, iInventory.InventoryInStockQty, iInventory.AssetID, iInventory.InventoryUnit, iInventory.InventoryCost, iInventory.LocationID, iInventory.DepartmentID, iInventory.InventorySync, eaZone.ZoneName FROM iInventory INNER JOIN eaLocation ON iInventory.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID WHERE (Not (eaZone.ZoneName Like @ZoneName)) And (iInventory.InventoryInStockQty > 0)"

                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()
                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            SQLCommand.Parameters.AddWithValue("@ZoneName", strZone)
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            ds = New DataSet
                            SQLDataAdapter.Fill(ds, "iInventory")
                        End Using
                        For Each drRemote As DataRow In ds.Tables(0).Rows
                            clsiInventory.Update(SQLConnection, CLng(drRemote.Item("InventoryID")), New SqlClient.SqlParameter("@InventoryInStockQty", 0))
                        Next
                        SQLConnection.Close()
                    End Using
                    ' An empty read counts as success, and so does a short batch once its upload
                    ' has succeeded.
                    If ds.Tables(0).Rows.Count <= 0 Then
                        blnResult = True
                        Exit Do
                    Else

                        blnResult = ws.HQUploadInventory(strEncrypted, ds, m_strErrorMsg)
                        If blnResult = False Then Exit Do
                        If ds.Tables(0).Rows.Count < 1000 Then
                            blnResult = True
                            Exit Do
                        End If
                        ds.Dispose()
                    End If
                Loop
            End If


            If blnResult = True Then


                blnResult = False
                ' Zone inventory is not modified, so it is paged by key instead: each read takes
                ' IDs above the last one uploaded, in ID order. Example: a batch ending at
                ' InventoryID 2417 makes the next read start at 2418, and a batch under 1000 rows
                ' ends the loop as success.
                Dim lngLastInventoryID As Long = 0
                Do
                    strSQL = "SELECT TOP(1000) iInventory.InventoryID, iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, iInventory.InventoryPackedQty, iInventory.InventoryInStockQty, iInventory.AssetID, iInventory.InventoryUnit, iInventory.InventoryCost, iInventory.LocationID, iInventory.DepartmentID, iInventory.InventorySync, eaZone.ZoneName FROM iInventory INNER JOIN eaLocation ON iInventory.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID WHERE (eaZone.ZoneName Like @ZoneName) AND (iInventory.InventoryID > @LastInventoryID) ORDER BY iInventory.InventoryID"
                    Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                        SQLConnection.Open()

                        Using SQLCommand As New SqlClient.SqlCommand(strSQL, SQLConnection)
                            SQLCommand.Parameters.AddWithValue("@ZoneName", strZone)
                            SQLCommand.Parameters.AddWithValue("@LastInventoryID", lngLastInventoryID)
                            Dim SQLDataAdapter = New SqlClient.SqlDataAdapter(SQLCommand)
                            ds = New DataSet
                            SQLDataAdapter.Fill(ds, "iInventory")
                        End Using
                        SQLConnection.Close()
                    End Using
                    If ds.Tables(0).Rows.Count <= 0 Then
                        blnResult = True
                        Exit Do
                    Else
                        blnResult = ws.HQUploadInventory(strEncrypted, ds, m_strErrorMsg)
                        If blnResult = False Then Exit Do
                        If ds.Tables(0).Rows.Count < 1000 Then
                            blnResult = True

                            Exit Do
                        End If

                        ' The last row's InventoryID, which is the highest in the batch because
                        ' the query orders by it.
                        lngLastInventoryID = CLng(ds.Tables(0).Rows(ds.Tables(0).Rows.Count - 1).Item("InventoryID"))
                        ds.Dispose()
                    End If


                Loop
            End If


            ' Any stage that left blnResult False ends the run cancelled, so the completion
            ' handler shows whatever the upload calls or earlier steps put into m_strErrorMsg
            ' before closing the form.
            If blnResult = False Then
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            ' Appends on a new line when an upload or earlier step already left text; otherwise
            ' starts the message.
            If String.IsNullOrEmpty(m_strErrorMsg) Then
                m_strErrorMsg = ex.Message
            Else
                m_strErrorMsg &= vbNewLine & ex.Message
            End If

            e.Cancel = True
            Exit Sub
        End Try
    End Sub
    Private Function CheckLastMoveTransaction(ByVal SqlConnection As SqlClient.SqlConnection, ByVal lngAssetID As Long, ByVal dtLastSync As DateTime) As Boolean
        'get date when Asset Move
        'if LastSync before Move Date Return True, Else False
        Dim blnResult As Boolean = False

        Dim strSQL As String = "SELECT TOP (1) eaTransaction.TransactionDate FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID WHERE (eaTransactionTypes.TransactionTypeDescription = @TransactionTypeDescription) And (eaTransaction.AssetID = @AssetID) ORDER BY eaTransaction.TransactionDate DESC"
        Dim dtMoveDate As DateTime
        Using SqlCommand As New SqlClient.SqlCommand(strSQL, SqlConnection)
            With SqlCommand
                .Parameters.AddWithValue("@AssetID", lngAssetID)
                .Parameters.AddWithValue("@TransactionTypeDescription", "Move")
            End With

            Dim dr As SqlClient.SqlDataReader
            dr = SqlCommand.ExecuteReader
            While dr.Read
                If dr.Item(0) IsNot DBNull.Value Then
                    dtMoveDate = CDate(dr.Item(0))
                End If
            End While
            dr.Close()
        End Using

        If DateDiff(DateInterval.Minute, dtMoveDate, dtLastSync) < 0 Then
            blnResult = True
        End If

        Return blnResult
    End Function
    ''' <summary>
    ''' Asset progress of 90 + k can pass 100; this clamp keeps the label and bar at 100 in that
    ''' case.
    ''' </summary>
    Private Sub bg_HQSync_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bg_HQSync.ProgressChanged

        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & CStr(e.UserState)

        If e.ProgressPercentage > 100 Then
            lblProductPercentage.Text = 100.ToString() & "% complete."
            pbProducts.Value = 100
        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() & "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If
    End Sub
    ''' <summary>
    ''' Closes the form on every outcome; a cancelled run first shows m_strErrorMsg when it has
    ''' text, and a successful one clears it.
    ''' </summary>
    Private Sub bg_HQSync_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bg_HQSync.RunWorkerCompleted

        If e.Error Is Nothing Then
            If e.Cancelled Then

                If Not String.IsNullOrEmpty(m_strErrorMsg) Then
                    MessageBox.Show(m_strErrorMsg)
                End If

            Else
                m_strErrorMsg = ""

            End If


        End If

        Me.Close()
    End Sub
    ''' <summary>
    ''' Arms the one-shot timer; about 100 ms after Load, the Tick handler decides which sync runs.
    ''' </summary>
    Private Sub frmSync_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        m_tmr.Interval = 100
        m_tmr.Enabled = True
    End Sub

    ''' <summary>
    ''' Disabling and disposing the timer inside its own Tick means the startup code runs once.
    ''' </summary>
    Private Sub m_tmr_Tick(sender As Object, e As EventArgs) Handles m_tmr.Tick
        m_tmr.Enabled = False
        m_tmr.Dispose()

        Dim strRegion As String = ""
        Dim strZone As String = ""
        Dim strSite As String = ""

        Try

            ' g_strHeadQuarter is converted with CBool, so it must hold text CBool accepts, such
            ' as 'True' or 'False'. Any other value throws into the empty Catch, and no worker
            ' starts.
            If CBool(g_strHeadQuarter) Then
                bg_HQSync_Start()
            Else

                Using SQLConnection As New SqlClient.SqlConnection(gConnectionString)
                    SQLConnection.Open()
                    strRegion = clsxConfigurations.GetValue(SQLConnection, "DefaultRegion")
                    strZone = clsxConfigurations.GetValue(SQLConnection, "DefaultZone")
                    strSite = clsxConfigurations.GetValue(SQLConnection, "DefaultSite")
                    SQLConnection.Close()
                End Using

                bg_Sync_Start()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Bulk-copies the first table of ds into eaTransaction over one connection and returns the
    ''' difference between two reads of objCommand, taken before and after the copy. ExecuteScalar
    ''' yields the first TransactionID the query returns, and Convert.ToInt32 turns an empty result
    ''' into 0. An exception from WriteToServer is caught and ignored, as is any other exception in
    ''' the outer Try, so the function always returns a number.
    ''' </summary>
    Public Function TransactionsBulkInsert(ByVal ds As DataSet) As Long
        Dim lngFrom As Long
        Dim lngTo As Long

        Try
            Dim SQL As String = "SELECT TransactionID FROM eaTransaction"
            Using objConnection As New SqlClient.SqlConnection(gConnectionString)
                objConnection.Open()
                Dim objCommand As New SqlClient.SqlCommand(SQL, objConnection)
                lngFrom = Convert.ToInt32(objCommand.ExecuteScalar())
                ' With no ColumnMappings, SqlBulkCopy maps columns by position, so the first table
                ' of ds must list its columns in eaTransaction's order.
                Using bulkCopy As New SqlClient.SqlBulkCopy(objConnection)
                    bulkCopy.DestinationTableName = "eaTransaction"
                    Try
                        ' Write from the source to the destination.
                        bulkCopy.WriteToServer(ds.Tables(0))
                    Catch ex As Exception
                    End Try
                End Using
                lngTo = Convert.ToInt32(objCommand.ExecuteScalar())

            End Using

        Catch ex As Exception

        End Try

        ' The result is lngTo minus lngFrom; when the outer Catch fires before both reads, the
        ' missing one stays 0.
        Return lngTo - lngFrom

    End Function

End Class

' Synchronises the local SQL Server database with a headquarters web service through three
' BackgroundWorker passes, chosen by the first Tick of a timer that Load starts. When
' g_strHeadQuarter is True, bg_HQSync uploads the local reference tables, assets and stock to HQ
' in dependency order and then closes the form. Otherwise bg_Sync downloads reference tables from
' HQ. Only if it ends without cancellation does its completion handler start bg_SyncAsset, which
' reconciles assets, transactions and consumables for the device's configured region, zone and
' site. The passes share the service object, the HQ URL and the error text through form fields,
' and all report to one status label, percentage label and progress bar.
Imports System.ComponentModel

Public Class frmSync_V2

    ''' <summary>
    ''' Timer that fires once. Load arms it, and its Tick handler disables and disposes it before
    ''' choosing which worker pass to start, so the choice is made from the message loop after Load
    ''' has returned.
    ''' </summary>
    Private WithEvents m_tmr As New Timer

    ''' <summary>
    ''' Downloads reference tables from HQ. Its completion handler is the only place that starts
    ''' bg_SyncAsset, and it does so only when this pass ends neither cancelled nor with an
    ''' unhandled error.
    ''' </summary>
    Private WithEvents bg_Sync As New BackgroundWorker
    ''' <summary>
    ''' Error text written by the DoWork handlers on worker threads and read on the UI thread by the
    ''' completion handlers, which show it in a MessageBox after a cancelled run.
    ''' bg_Sync_RunWorkerCompleted clears it before chaining into the asset pass.
    ''' bg_HQSync_RunWorkerCompleted clears it after a clean run.
    ''' </summary>
    Dim m_strErrorMsg As String
    Dim m_blnAll As Boolean = False
    ''' <summary>
    ''' Placed after "Syncing: " in the status line by all three ProgressChanged handlers.
    ''' </summary>
    Dim m_strDescription As String
    ''' <summary>
    ''' Service object shared by the three passes. Each DoWork assigns a new instance, sets its Url
    ''' from m_strURL and sends a freshly built key with every call. bg_SyncAsset disposes it in
    ''' Finally every time, bg_Sync only when bUseHQ is set, and bg_HQSync does not dispose it.
    ''' </summary>
    Dim ws As wsRAM.Cyrofen_Asset_Web_Service_V101
    ''' <summary>
    ''' HQ address, read from the SyncHQURL setting by bg_Sync or bg_HQSync. bg_SyncAsset never
    ''' reads the setting itself. It relies on the value left here by bg_Sync and stops at once when
    ''' it is empty or equals the "..." literal that is stored when the setting is missing.
    ''' </summary>
    Dim m_strURL As String
    ''' <summary>
    ''' Asset, transaction and consumable pass, started only from bg_Sync_RunWorkerCompleted after a
    ''' clean download pass.
    ''' </summary>
    Private WithEvents bg_SyncAsset As New BackgroundWorker

    ' #Region "---------------------------------------- Big Asset Transfer -------------------------------------------------------------------------"

    Private Sub bg_SyncAsset_Start()
        ' Both flags must be set before RunWorkerAsync. ReportProgress and CancelAsync throw
        ' InvalidOperationException on a worker that does not allow them. RunWorkerAsync also
        ' throws if this worker is still busy from an earlier start.
        bg_SyncAsset.WorkerSupportsCancellation = True
        bg_SyncAsset.WorkerReportsProgress = True
        bg_SyncAsset.RunWorkerAsync()
    End Sub

    Private Sub bg_SyncAsset_Cancel()
        ' Only requests cancellation. DoWork notices it at its next per-row CancellationPending
        ' check, sets e.Cancel and leaves. Rows already inserted, updated or deleted in the local
        ' database or at HQ stay as they are.
        bg_SyncAsset.CancelAsync()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, and the order of its steps matters. Every local asset is first
    ''' marked 'sync' in AssetUserDefined5. HQ's in-area asset rows then overwrite that column with
    ''' HQ's value on insert or update, so only assets HQ did not return keep the mark. Their
    ''' transactions are uploaded in batches and deleted, and then the marked assets are deleted.
    ''' Next, assets outside the configured area are handed back to HQ when a site is set, and
    ''' finally consumable stock is merged from HQ. Any exception stores its message and ends the
    ''' pass as cancelled.
    ''' </summary>
    Private Sub bg_SyncAsset_DoWork(sender As Object, e As DoWorkEventArgs) Handles bg_SyncAsset.DoWork
        Try
            Dim strKeyPlain As String
            Dim strKeyEncrypted As String
            Dim strTimePlain As String

            ' A new instance for each run. The Finally at the end disposes it on every exit path,
            ' including the Exit Sub statements used for cancellation.
            ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
            ws.Timeout = 30000

            ' Or evaluates both sides, and VB compares Nothing as an empty string, so an unset
            ' field takes the exit without an exception. This happens, for example, when
            ' EnableSyncToHQ was not True and bg_Sync never read the URL. The pass then ends
            ' uncancelled without touching either database, and the completion handler closes the
            ' form.
            If String.IsNullOrEmpty(m_strURL) Or m_strURL = "..." Then
                Exit Sub
            Else
                ws.Url = m_strURL
            End If

            ' Every call below sends a key built from HQ's GetDateForDevice reply. That reply is
            ' joined to the decrypted value and the result is encrypted again. The key can only be
            ' computed after Url is set, and it is rebuilt on each run.
            strTimePlain = ws.GetDateForDevice
            strKeyPlain = mdlEncryption.DESDecryptString("")
            strKeyEncrypted = mdlEncryption.DESEncryptString(strKeyPlain & strTimePlain)

            Dim strDefaultRegionName As String
            Dim strDefaultZoneName As String
            Dim strDefaultSiteiName As String

            'Load current device location region
            Using gDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                gDBConnection.Open()
                strDefaultRegionName = clsxConfigurations.GetValue(gDBConnection, "DefaultRegion")
                strDefaultZoneName = clsxConfigurations.GetValue(gDBConnection, "DefaultZone")
                strDefaultSiteiName = clsxConfigurations.GetValue(gDBConnection, "DefaultSite")
                gDBConnection.Close()
            End Using

            ' An empty setting, or one still holding the "..." literal, becomes the LIKE wildcard
            ' '%', which matches every name. Example: DefaultRegion empty and DefaultZone "North"
            ' give RegionName LIKE '%' AND ZoneName LIKE 'North', so every zone called North in
            ' any region is synced.
            If String.IsNullOrEmpty(strDefaultRegionName) Then
                strDefaultRegionName = "%"
            ElseIf strDefaultRegionName = "..." Then
                strDefaultRegionName = "%"
            End If

            ' Same rule for the zone name.
            If String.IsNullOrEmpty(strDefaultZoneName) Then
                strDefaultZoneName = "%"
            ElseIf strDefaultZoneName = "..." Then
                strDefaultZoneName = "%"
            End If

            ' Same rule for the site name. A site left at '%' also turns off the hand-back of
            ' out-of-area assets further down, which runs only for a named site.
            If String.IsNullOrEmpty(strDefaultSiteiName) Then
                strDefaultSiteiName = "%"
            ElseIf strDefaultSiteiName = "..." Then
                strDefaultSiteiName = "%"
            End If

            Dim strSQL As String

            'Set all Current Assets to Sync.
            strSQL = "UPDATE eaAsset SET AssetUserDefined5 = N'sync'"
            ' Every local asset is marked before the download so that the later steps can find the
            ' assets HQ did not return. HQ's rows overwrite AssetUserDefined5 when they are
            ' inserted or updated, and every unmatched asset keeps 'sync'. The transaction query
            ' and the asset delete below both select on that mark.
            Using dbo As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                dbo.Open()

                Using dbc As New SqlClient.SqlCommand(strSQL, dbo)
                    dbc.ExecuteNonQuery()
                End Using

                dbo.Close()
            End Using


            'Get data from HQ
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID, eaAsset.DepartmentID, eaAsset.AssetSerialNo, eaAsset.ConditionID, eaAsset.AssetAdditionalInfo, eaAsset.MaintenanceID, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsMaintained, eaAsset.AssetDueBackDate, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance, eaAsset.AssetIsConsumable, eaAsset.AssetCategoryCode, eaAsset.AssetItemCode, eaAsset.AssetItemBarCode FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName Like '" & Replace(strDefaultRegionName, "'", "''") & "') And (eaZone.ZoneName LIKE '" & Replace(strDefaultZoneName, "'", "''") & "') And (eaSite.SiteName LIKE '" & Replace(strDefaultSiteiName, "'", "''") & "')"
            ' HQ runs this query text. Replace doubles single quotes in the area names so they
            ' stay inside the literals: a site named St John's becomes 'St John''s'. The first
            ' table of the result holds HQ's assets located in the configured area.
            Dim ds As DataSet = ws.GetDataSet(strSQL, strKeyEncrypted)
            ' These two counters drive progress. 100 * jRowCount / jRows is floating-point
            ' division converted to Integer, so row 1 of 3 reports 33 and row 2 reports 67, and
            ' the last row always reports 100. An empty result never enters the loop, so no
            ' division by zero occurs.
            Dim jRowCount As Integer = 0
            Dim jRows As Integer = ds.Tables(0).Rows.Count
            Dim lngID As Long

            Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Connection.Open()

                'Get values
                For Each Item As DataRow In ds.Tables(0).Rows
                    jRowCount = jRowCount + 1

                    ' The status text reads, for example, "Syncing Assets...5 / 20". The
                    ' percentage goes through the same ProgressChanged handler as the other
                    ' passes.
                    bg_SyncAsset.ReportProgress(100 * jRowCount / jRows, "Syncing Assets..." & jRowCount.ToString & " / " & jRows)

                    ' Cancellation is checked after the row is reported and before it is written,
                    ' so the reported row is not applied. Exit Sub still passes through Finally,
                    ' which disposes the service object.
                    If bg_SyncAsset.CancellationPending = True Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Assets are matched by AssetNo. A result of zero means no local asset has
                    ' HQ's number, so the row is inserted with HQ's own AssetID.
                    lngID = clseaAsset.GetID(Connection, Item.Item("AssetNo"))
                    If lngID = 0 Then
                        'Insert asset into db.
                        strSQL = "SET IDENTITY_INSERT eaAsset ON; INSERT eaAsset (AssetID, LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, MaintenanceID, AssetUserDefined1, AssetUserDefined3, AssetUserDefined2, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, AssetNextMaintenance, AssetIsConsumable, AssetCategoryCode, AssetItemCode, AssetItemBarCode) VALUES (@AssetID, @LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, @MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, @AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, @AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, @AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode); SET IDENTITY_INSERT eaAsset OFF;"
                        ' IDENTITY_INSERT is switched on and off in the same batch as the INSERT,
                        ' so HQ's AssetID is kept as the local key. If that ID is already used
                        ' locally under another AssetNo, the insert fails and the outer Catch ends
                        ' the whole pass as cancelled.
                        Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                            oCommand.Parameters.AddWithValue("@AssetID", Item.Item("AssetID"))
                            oCommand.Parameters.AddWithValue("@LocationID", Item.Item("LocationID"))
                            oCommand.Parameters.AddWithValue("@DepartmentID", Item.Item("DepartmentID"))
                            oCommand.Parameters.AddWithValue("@AssetSerialNo", Item.Item("AssetSerialNo"))
                            oCommand.Parameters.AddWithValue("@ConditionID", Item.Item("ConditionID"))
                            oCommand.Parameters.AddWithValue("@AssetAdditionalInfo", Item.Item("AssetAdditionalInfo"))
                            If Item.Item("MaintenanceID") Is DBNull.Value Then
                                oCommand.Parameters.AddWithValue("@MaintenanceID", DBNull.Value)
                            Else
                                oCommand.Parameters.AddWithValue("@MaintenanceID", Item.Item("MaintenanceID"))
                            End If
                            oCommand.Parameters.AddWithValue("@AssetUserDefined1", Item.Item("AssetUserDefined1"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined3", Item.Item("AssetUserDefined3"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined2", Item.Item("AssetUserDefined2"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined4", Item.Item("AssetUserDefined4"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined5", Item.Item("AssetUserDefined5"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined6", Item.Item("AssetUserDefined6"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined7", Item.Item("AssetUserDefined7"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined8", Item.Item("AssetUserDefined8"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined9", Item.Item("AssetUserDefined9"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined10", Item.Item("AssetUserDefined10"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined11", Item.Item("AssetUserDefined11"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined12", Item.Item("AssetUserDefined12"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined13", Item.Item("AssetUserDefined13"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined14", Item.Item("AssetUserDefined14"))
                            oCommand.Parameters.AddWithValue("@AssetUserDefined15", Item.Item("AssetUserDefined15"))
                            oCommand.Parameters.AddWithValue("@AssetTypeID", Item.Item("AssetTypeID"))
                            oCommand.Parameters.AddWithValue("@AssetNo", Item.Item("AssetNo"))
                            oCommand.Parameters.AddWithValue("@AssetIsDisposed", Item.Item("AssetIsDisposed"))
                            oCommand.Parameters.AddWithValue("@AssetIsMaintained", Item.Item("AssetIsMaintained"))
                            oCommand.Parameters.AddWithValue("@AssetDueBackDate", Item.Item("AssetDueBackDate"))
                            oCommand.Parameters.AddWithValue("@AssetIsCheckedOut", Item.Item("AssetIsCheckedOut"))
                            oCommand.Parameters.AddWithValue("@AssetNextMaintenance", Item.Item("AssetNextMaintenance"))
                            oCommand.Parameters.AddWithValue("@AssetIsConsumable", Item.Item("AssetIsConsumable"))
                            oCommand.Parameters.AddWithValue("@AssetCategoryCode", Item.Item("AssetCategoryCode"))
                            oCommand.Parameters.AddWithValue("@AssetItemCode", Item.Item("AssetItemCode"))
                            If Item.Item("AssetItemBarCode") Is DBNull.Value Then
                                oCommand.Parameters.AddWithValue("@AssetItemBarCode", DBNull.Value)
                            Else
                                oCommand.Parameters.AddWithValue("@AssetItemBarCode", Item.Item("AssetItemBarCode"))
                            End If
                            oCommand.ExecuteNonQuery()
                        End Using
                    Else
                        ' An asset that already exists takes only HQ's disposal flag and HQ's
                        ' AssetUserDefined5. The second value replaces the 'sync' mark set above,
                        ' which keeps the asset out of the upload and delete steps. The update is
                        ' addressed by HQ's AssetID, although the match was made on AssetNo.
                        clseaAsset.Update(Connection, Item.Item("AssetID"), {
                                          New SqlClient.SqlParameter("@AssetIsDisposed", Item.Item("AssetIsDisposed")),
                                          New SqlClient.SqlParameter("@AssetUserDefined5", Item.Item("AssetUserDefined5"))
                                          })
                    End If
                Next

                Connection.Close()
            End Using
            ds.Dispose()

            'MAIN USER - ADD
            lngID = 0
            ' This lookup runs at HQ, not locally. The first column of the first returned row is
            ' taken, so when several contacts have the first name Sync, whichever HQ returns first
            ' is used.
            strSQL = "SELECT ContactID FROM xContacts WHERE (ContactFirstName Like 'Sync')"
            ds = ws.GetDataSet(strSQL, strKeyEncrypted)
            If ds.Tables(0).Rows.Count > 0 Then
                lngID = ds.Tables(0).Rows(0).Item(0)
            End If

            ' When HQ has no such contact, one is inserted at HQ and its ID is read back with the
            ' same query. If that second query also returns nothing, lngID stays 0 and the
            ' transactions are sent with ContactID 0.
            If lngID = 0 Then
                'Add Sync contact.
                strSQL = "INSERT INTO xContacts (ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee) VALUES (N'Sync', N'', N'Sync', N'...', N'', N'', N'', N'', N'', N'', N'', 0, 1, 1, 1, 1); SELECT SCOPE_IDENTITY();"
                ws.ExecuteNonquery(strSQL, strKeyEncrypted)

                'Requery for ContactID
                strSQL = "SELECT ContactID FROM xContacts WHERE (ContactFirstName Like 'Sync')"
                ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                lngID = 0
                If ds.Tables(0).Rows.Count > 0 Then
                    lngID = ds.Tables(0).Rows(0).Item(0)
                End If
            End If

            '******************************************************************
            '* TRANSACTIONS
            '******************************************************************
            For x As Integer = 0 To 100

                ' The loop makes up to 101 passes (x = 0 to 100) of at most 1000 rows each, so one
                ' run moves at most 101,000 transactions. Each pass opens its own connection,
                ' which is also used for the name lookups and the deletes.
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    'Get data to be transfer to HQ.
                    strSQL = "Select TOP(1000) eaTransaction.TransactionID, eaTransaction.TransactionDate, eaTransaction.TransactionLocationToID, eaTransaction.TransactionLocationFromID, eaTransaction.AssetID, eaTransaction.UserID, eaTransaction.ReasonID, eaTransaction.TransactionComments, eaTransaction.TransactionTypeID, eaTransaction.TransactionPO, eaTransaction.TransactionInvoice, eaTransaction.TransactionAssignedTo, eaTransaction. TransactionCost, eaTransaction.TransactionAssignedType, eaTransaction.ContactID, eaTransaction.TransactionIsCurrent, eaTransaction.TransactionIsCost, eaTransaction.TransactionIsUpdated, eaTransaction.TransactionDue FROM eaTransaction INNER JOIN eaAsset On eaTransaction.AssetID = eaAsset.AssetID WHERE (eaAsset.AssetUserDefined5 Like @AssetUserDefined5) AND (AssetIsConsumable = 0) ORDER BY eaTransaction.AssetID"
                    ' Picks transactions of non-consumable assets that still carry the 'sync'
                    ' mark, ordered by AssetID. Uploaded rows are deleted at the end of each pass,
                    ' so the next TOP(1000) returns the following batch rather than the same rows.
                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        oCommand.Parameters.AddWithValue("@AssetUserDefined5", "sync")
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "tTransactions")
                    End Using

                    'Convert Contact Names to ContactID that Sync.
                    For Each Item As DataRow In ds.Tables(0).Rows
                        ' The original contact is kept as its local name in TransactionPO, and
                        ' ContactID is replaced by the HQ Sync contact found above. Each change is
                        ' made only to the DataRow that is sent, not to the local table.
                        Item.Item("TransactionPO") = clsxContacts.GetName(Connection, Item.Item("ContactID"))
                        Item.Item("ContactID") = lngID
                        ' Nulls in these three columns are filled with False, False and the
                        ' current local time before sending. The stored local rows keep their
                        ' nulls.
                        If Item.Item("TransactionIsCost") Is DBNull.Value Then Item.Item("TransactionIsCost") = False
                        If Item.Item("TransactionIsUpdated") Is DBNull.Value Then Item.Item("TransactionIsUpdated") = False
                        If Item.Item("TransactionDue") Is DBNull.Value Then Item.Item("TransactionDue") = Now()
                    Next

                    'Upload Data to HQ.
                    If ds.Tables(0).Rows.Count > 0 Then
                        ' TransactionsTransfer returns a count. The rows are deleted locally only
                        ' when the count equals the number sent. Example: 1000 sent and 998
                        ' accepted ends the loop with all 1000 still stored locally, and the asset
                        ' delete below still runs.
                        Dim iRecords As Integer = ws.TransactionsTransfer(ds, strKeyEncrypted)
                        If iRecords <> ds.Tables(0).Rows.Count Then
                            'HQ has not taken them all: they stay on the tablet.
                            Exit For
                        End If
                    Else
                        'Exit loop
                        Exit For
                    End If

                    'MODIFED: Delete transactions from tablet if syncing with HQ only. 
                    For Each Item As DataRow In ds.Tables(0).Rows
                        ' Deletes through the pass's connection, one call per TransactionID of the
                        ' batch just accepted.
                        clseaTransaction.Delete(Connection, Item("TransactionID"))
                    Next
                    Connection.Close()
                End Using

                ' A new DataSet is created at the start of every pass, so this one is no longer
                ' needed.
                ds.Dispose()

            Next

            'Delete Assets that Sync from tablet.
            strSQL = "DELETE FROM eaAsset WHERE (AssetUserDefined5 = @AssetUserDefined5)"
            ' Runs whatever the outcome of the transaction loop. It removes every local asset
            ' still marked 'sync', that is, every asset HQ did not return for the configured area.
            Using dbo As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                dbo.Open()
                Using dbc As New SqlClient.SqlCommand(strSQL, dbo)
                    dbc.Parameters.AddWithValue("@AssetUserDefined5", "sync")
                    dbc.ExecuteNonQuery()
                End Using
                dbo.Close()
            End Using


            'Upload Assets out of Region.
            strSQL = "SELECT eaAsset.AssetID, eaAsset.LocationID FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName NOT LIKE @RegionName) Or (eaZone.ZoneName NOT LIKE @ZoneName) Or (eaSite.SiteName NOT LIKE @SiteName)"
            ' Selects local assets whose region, zone or site name fails its pattern. NOT LIKE '%'
            ' never holds, so only configured names can exclude an asset. Example: with
            ' DefaultSite "Depot A" and the other two at '%', every asset at any other site is
            ' picked.
            Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                oConnection.Open()

                Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                    With oCommand
                        ' These are the same patterns used for the download, with the
                        ' empty-or-literal values already turned into '%'.
                        .Parameters.AddWithValue("@RegionName", strDefaultRegionName)
                        .Parameters.AddWithValue("@ZoneName", strDefaultZoneName)
                        .Parameters.AddWithValue("@SiteName", strDefaultSiteiName)
                    End With

                    Dim da As New SqlClient.SqlDataAdapter(oCommand)
                    ' Fill adds these rows to ds under the table name tTransactions, and the loop
                    ' below reads ds.Tables(0).
                    da.Fill(ds, "tTransactions")
                End Using

                oConnection.Close()
            End Using

            ' The hand-back runs only when a specific site is configured. With the site at '%' the
            ' out-of-area assets stay on the device untouched.
            If strDefaultSiteiName <> "%" Then
                Using oConnect As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    oConnect.Open()
                    For Each Item As DataRow In ds.Tables(0).Rows
                        'Set Current Location as asset that needs to be moved back to HQ.
                        strSQL = "UPDATE eaAsset SET LocationID = " & Item.Item("LocationID") & " WHERE (AssetID = " & Item.Item("AssetID") & ")"
                        ' HQ's copy of the asset is moved to the location the device holds for it.
                        ' Both IDs are numbers taken from the row and concatenated into the
                        ' statement, and the statement runs at HQ.
                        ws.ExecuteNonquery(strSQL, strKeyEncrypted)

                        'Get Transactions for that asset.
                        strSQL = "SELECT TransactionID, TransactionDate, TransactionLocationToID, TransactionLocationFromID, AssetID, UserID, ReasonID, TransactionComments, TransactionTypeID, TransactionPO, TransactionInvoice, TransactionAssignedTo, TransactionCost, TransactionAssignedType, ContactID, TransactionIsCurrent, TransactionIsCost, TransactionIsUpdated, TransactionDue FROM eaTransaction WHERE (AssetID = " & Item.Item("AssetID") & ")"
                        Dim dsTrans As DataSet
                        ' This asset's transactions are read locally with no 'sync' or consumable
                        ' filter, so every transaction of the asset is sent.
                        Using oCommand As New SqlClient.SqlCommand(strSQL, oConnect)
                            Dim da As New SqlClient.SqlDataAdapter(oCommand)
                            dsTrans = New DataSet
                            da.Fill(dsTrans, "tTransactions")
                        End Using

                        ' The same rewrite as in the batch upload: the contact's name goes into
                        ' TransactionPO, the HQ Sync contact into ContactID, and null flags and
                        ' due dates get their defaults.
                        For Each rowtrans As DataRow In dsTrans.Tables(0).Rows
                            'Convert Contact Names to ContactID that Sync.
                            rowtrans.Item("TransactionPO") = clsxContacts.GetName(oConnect, rowtrans.Item("ContactID"))
                            rowtrans.Item("ContactID") = lngID
                            If rowtrans.Item("TransactionIsCost") Is DBNull.Value Then rowtrans.Item("TransactionIsCost") = False
                            If rowtrans.Item("TransactionIsUpdated") Is DBNull.Value Then rowtrans.Item("TransactionIsUpdated") = False
                            If rowtrans.Item("TransactionDue") Is DBNull.Value Then rowtrans.Item("TransactionDue") = Now()
                        Next

                        'Upload Data to HQ.
                        If dsTrans.Tables(0).Rows.Count > 0 Then
                            Dim iRecords As Integer = ws.TransactionsTransfer(dsTrans, strKeyEncrypted)
                            ' If every row is accepted, the local copies are deleted and the asset
                            ' is deleted next. If fewer are accepted, Continue For skips the asset
                            ' delete, so the asset and its transactions stay for the next run. An
                            ' asset with no transactions skips the upload and is deleted straight
                            ' away.
                            If iRecords = dsTrans.Tables(0).Rows.Count Then
                                'Transaction have been send to HQ: delete them from tablet.
                                For Each rowtrans As DataRow In dsTrans.Tables(0).Rows
                                    clseaTransaction.Delete(oConnect, rowtrans.Item("TransactionID"))
                                Next
                            Else
                                'HQ has not taken them all: the asset and its transactions stay on the tablet.
                                Continue For
                            End If
                        End If

                        'Delete Asset from tablet.
                        clseaAsset.Delete(oConnect, Item.Item("AssetID"))
                    Next

                    oConnect.Close()
                End Using
            End If

            '2024-05
            '******************************************************************
            '* CONSUMABLES
            '******************************************************************
            strSQL = "SELECT iInventory.InventoryID, iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, iInventory.InventoryReorderStockQty, iInventory.InventoryPackedQty, iInventory.InventoryInStockQty, iInventory.AssetID, iInventory.InventoryUnit, iInventory.InventoryCost, iInventory.LocationID, iInventory.DepartmentID, eaLocation.LocationName FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID ON eaLocation.LocationID = iInventory.LocationID WHERE (eaRegion.RegionName Like '" & Replace(strDefaultRegionName, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strDefaultZoneName, "'", "''") & "') AND (eaSite.SiteName LIKE '" & Replace(strDefaultSiteiName, "'", "''") & "')"
            ' Downloads the HQ inventory rows whose own iInventory location lies in the configured
            ' area, together with the location name. The same doubled-quote patterns are used as
            ' for the asset download.
            ds = ws.GetDataSet(strSQL, strKeyEncrypted)
            jRowCount = 0
            ' The counters are reset for the consumable loop and give the same percentage
            ' arithmetic as the asset loop.
            jRows = ds.Tables(0).Rows.Count
            Using vDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                vDBConnection.Open()

                'Get values
                For Each Item As DataRow In ds.Tables(0).Rows
                    jRowCount = jRowCount + 1

                    ' Status text such as "Syncing Consumable...3 / 40". The cancellation check
                    ' below works as in the asset loop.
                    bg_SyncAsset.ReportProgress(100 * jRowCount / jRows, "Syncing Consumable..." & jRowCount.ToString & " / " & jRows)

                    If bg_SyncAsset.CancellationPending = True Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' Inventory rows are matched by InventoryID. A missing row is inserted with
                    ' HQ's ID under IDENTITY_INSERT, and every HQ column is copied as it is,
                    ' including HQ's stock quantity.
                    lngID = clsiInventory.GetID(vDBConnection, Item.Item("InventoryID"))
                    If lngID = 0 Then
                        'Add Scanned Product.
                        strSQL = "SET IDENTITY_INSERT iInventory ON; INSERT iInventory (InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) VALUES (@InventoryID, @InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID); SET IDENTITY_INSERT iInventory OFF;"
                        Using cmdInsert As New SqlClient.SqlCommand(strSQL, vDBConnection)
                            cmdInsert.Parameters.AddWithValue("@InventoryID", Item.Item("InventoryID"))
                            cmdInsert.Parameters.AddWithValue("@InventoryMinStockQty", Item.Item("InventoryMinStockQty"))
                            cmdInsert.Parameters.AddWithValue("@InventoryMaxStockQty", Item.Item("InventoryMaxStockQty"))
                            cmdInsert.Parameters.AddWithValue("@InventoryReorderStockQty", Item.Item("InventoryReorderStockQty"))
                            cmdInsert.Parameters.AddWithValue("@InventoryPackedQty", Item.Item("InventoryPackedQty"))
                            cmdInsert.Parameters.AddWithValue("@InventoryInStockQty", Item.Item("InventoryInStockQty"))
                            cmdInsert.Parameters.AddWithValue("@AssetID", Item.Item("AssetID"))
                            cmdInsert.Parameters.AddWithValue("@InventoryUnit", Item.Item("InventoryUnit"))
                            cmdInsert.Parameters.AddWithValue("@InventoryCost", Item.Item("InventoryCost"))
                            cmdInsert.Parameters.AddWithValue("@LocationID", Item.Item("LocationID"))
                            cmdInsert.Parameters.AddWithValue("@DepartmentID", Item.Item("DepartmentID"))
                            cmdInsert.ExecuteNonQuery()
                        End Using
                    Else
                        'Update current stock level. Note that they may be negative.
                        Dim intStockQty As Integer = clsiInventory.GetStockQty(vDBConnection, Item.Item("InventoryID"))
                        ' An existing row gets the local stock plus HQ's stock, and takes HQ's
                        ' minimum and maximum. Examples: local 3 plus HQ 5 gives 8, and local -2
                        ' plus HQ 5 gives 3. HQ's stock for the area is zeroed after this loop.
                        clsiInventory.Update(vDBConnection, Item.Item("InventoryID"), {
                                             New SqlClient.SqlParameter("@InventoryInStockQty", intStockQty + Item.Item("InventoryInStockQty")),
                                             New SqlClient.SqlParameter("@InventoryMinStockQty", Item.Item("InventoryMinStockQty")),
                                             New SqlClient.SqlParameter("@InventoryMaxStockQty", Item.Item("InventoryMaxStockQty"))
                                             })

                        strSQL = "UPDATE iInventory SET InventoryInStockQty = 0 WHERE (InventoryID = " & Item.Item("InventoryID") & ")"
                    End If
                Next
                vDBConnection.Close()
            End Using
            ds.Dispose()

            'Set all assets to zero when this location is no longer this device location.
            strSQL = "UPDATE iInventory SET InventoryInStockQty = 0 FROM iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaRegion.RegionName Like '" & Replace(strDefaultRegionName, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strDefaultZoneName, "'", "''") & "') AND (eaSite.SiteName LIKE '" & Replace(strDefaultSiteiName, "'", "''") & "')"
            ' Runs at HQ after the merge and sets the stock of the area's inventory to zero there.
            ' This join goes through the asset's location, while the download used the iInventory
            ' location. If this call fails, the local stock already includes HQ's quantities.
            ws.ExecuteNonquery(strSQL, strKeyEncrypted)
            '2024-05 end

        Catch ex As Exception
            ' Any failure ends the pass as cancelled and stores its message, so the completion
            ' handler clears TopMost and shows it.
            m_strErrorMsg = ex.Message
            e.Cancel = True
        Finally
            ws.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Values above 100 are shown as 100, because setting pbProducts.Value
    ''' beyond the bar's range throws an exception.
    ''' </summary>
    Private Sub bg_SyncAsset_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bg_SyncAsset.ProgressChanged
        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & e.UserState
        If e.ProgressPercentage > 100 Then
            lblProductPercentage.Text = 100.ToString() + "% complete."
            pbProducts.Value = 100
        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() + "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If
    End Sub

    ''' <summary>
    ''' An unhandled error in e.Error does nothing extra. A cancelled run, from a failure or a
    ''' request, clears TopMost and then shows any stored message. The form closes in every case,
    ''' which ends the sync that started from Load.
    ''' </summary>
    Private Sub bg_SyncAsset_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bg_SyncAsset.RunWorkerCompleted
        If Not e.Error Is Nothing Then
            'Reset
        ElseIf e.Cancelled Then
            Me.TopMost = False
            If Not String.IsNullOrEmpty(m_strErrorMsg) Then
                MessageBox.Show(m_strErrorMsg)
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared check that sends one request and closes its response. Any exception from GetResponse,
    ''' including the WebException raised for HTTP error statuses, gives False. New Uri runs before
    ''' the Try, so an empty or malformed string throws to the caller, and in both DoWork handlers
    ''' that reaches their outer Catch.
    ''' </summary>
    Public Shared Function IsURLValid(ByVal strURL As String) As Boolean
        Dim wrtRequest As Net.WebRequest = Net.WebRequest.Create(New Uri(strURL))
        Dim blnIsValid As Boolean = False
        Try
            wrtRequest.GetResponse.Close()
            wrtRequest = Nothing
            blnIsValid = True
        Catch ex As Exception
            wrtRequest = Nothing
            blnIsValid = False
        End Try
        IsURLValid = blnIsValid
    End Function

    '#End Region

    '#Region "---------------------------------------- HQ - Sync -------------------------------------------------------------------------"

    Public Sub bg_Sync_Start()
        ' Public, unlike the other two starters, and called from m_tmr_Tick. The flags are set for
        ' the same reasons as in bg_SyncAsset_Start.
        bg_Sync.WorkerSupportsCancellation = True
        bg_Sync.WorkerReportsProgress = True
        bg_Sync.RunWorkerAsync()
    End Sub

    Private Sub bg_Sync_Cancel()
        ' Requests cancellation only. The per-row checks in bg_Sync_DoWork act on it.
        bg_Sync.CancelAsync()
    End Sub

    ''' <summary>
    ''' Downloads HQ reference tables one at a time with parents first: regions, zones, sites,
    ''' locations, companies, departments, salutations, the area's maintenance schedules and plans,
    ''' contacts and users when enabled, then categories and types. Each row is inserted with HQ's
    ''' key when missing locally, or else updated. If EnableSyncToHQ is not True or the URL does not
    ''' answer, nothing is downloaded. The pass then ends uncancelled, so the asset pass still
    ''' starts.
    ''' </summary>
    Private Sub bg_Sync_DoWork(sender As Object, e As DoWorkEventArgs) Handles bg_Sync.DoWork
        ' Records whether the service object was created here, so that Finally disposes it only in
        ' that case.
        Dim bUseHQ As Boolean = False
        Try
            'Get HQ details.
            Dim strKeyPlain As String
            Dim strKeyEncrypted As String
            Dim strTimePlain As String
            Dim strSQL As String
            Dim strEnableSyncToHQ As String

            Using gDBConnection2 As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                gDBConnection2.Open()

                '2024-05: Moved here
                'Check if this is HQ.
                strEnableSyncToHQ = clsxConfigurations.GetValue(gDBConnection2, "EnableSyncToHQ")
                ' A missing setting is created as False. Assigning the Boolean stores the text
                ' "False", and the comparison with True below converts the text to Boolean. Only
                ' text that converts to True starts the download, and text that cannot convert
                ' throws, which ends the pass as cancelled.
                If String.IsNullOrEmpty(strEnableSyncToHQ) Then
                    strEnableSyncToHQ = False
                    clsxConfigurations.Insert(gDBConnection2, "EnableSyncToHQ", strEnableSyncToHQ, "Enable Sync To HQ")
                End If
                gDBConnection2.Close()
            End Using

            ' Any value other than True jumps to the end of the Try, and the pass finishes
            ' uncancelled.
            If strEnableSyncToHQ = True Then

                Using gDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    gDBConnection.Open()
                    'Check if this is HQ.
                    m_strURL = clsxConfigurations.GetValue(gDBConnection, "SyncHQURL")
                    ' A missing SyncHQURL is created holding the "..." literal. IsURLValid then
                    ' has to judge that literal.
                    If String.IsNullOrEmpty(m_strURL) Then
                        m_strURL = "..."
                        clsxConfigurations.Insert(gDBConnection, "SyncHQURL", m_strURL, "HQ URL")
                    End If
                    gDBConnection.Close()
                End Using

                ' An address that does not answer leaves bUseHQ False and skips every download.
                ' This too ends the pass without cancellation, so bg_SyncAsset still runs with
                ' m_strURL set.
                If IsURLValid(m_strURL) Then
                    bUseHQ = True
                    ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
                    ws.Timeout = 30000
                    ws.Url = m_strURL
                    ' The key is built as in bg_SyncAsset, computed once here and sent with every
                    ' GetDataSet below.
                    strTimePlain = ws.GetDateForDevice
                    strKeyPlain = mdlEncryption.DESDecryptString("")
                    strKeyEncrypted = mdlEncryption.DESEncryptString(strKeyPlain & strTimePlain)

                    Dim ds As DataSet


                    '------ Region ----------------------------

                    strSQL = "SELECT * FROM eaRegion"
                    ' The whole HQ table is fetched. Regions are stored first because the zones
                    ' fetched next refer to them through RegionID.
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    Dim jRowCount As Integer = 0
                    Dim jRows As Integer = ds.Tables(0).Rows.Count

                    Dim lngID As Long
                    Dim clsMyID As Guid

                    Using gDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        gDBConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            ' The percentage is computed as in the asset loop, with status text
                            ' such as "Region...3 / 12".
                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Region..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' Regions are matched by HQ's RegionID. A zero result inserts the
                                ' row with that ID under IDENTITY_INSERT, so local keys equal HQ's
                                ' keys. Otherwise the local row takes HQ's name, description, note
                                ' and active flag.
                                lngID = clseaRegion.CheckID(gDBConnection, Item.Item("RegionID"))

                                If lngID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT eaRegion ON; INSERT eaRegion (RegionID, RegionName, RegionDescription, RegionNote, RegionIsActive) VALUES (@RegionID, @RegionName, @RegionDescription, @RegionNote, @RegionIsActive); SET IDENTITY_INSERT eaRegion OFF;"
                                    Using dbcmd As New SqlClient.SqlCommand(strSQL, gDBConnection)
                                        dbcmd.Parameters.AddWithValue("@RegionID", Item.Item("RegionID"))
                                        dbcmd.Parameters.AddWithValue("@RegionName", Item.Item("RegionName"))
                                        dbcmd.Parameters.AddWithValue("@RegionDescription", Item.Item("RegionDescription"))
                                        dbcmd.Parameters.AddWithValue("@RegionNote", Item.Item("RegionNote"))
                                        dbcmd.Parameters.AddWithValue("@RegionIsActive", Item.Item("RegionIsActive"))
                                        dbcmd.ExecuteNonQuery()
                                    End Using
                                Else
                                    'Update System with HQ.
                                    clseaRegion.Update(gDBConnection, Item.Item("RegionID"), Item.Item("RegionName"), Item.Item("RegionDescription"), Item.Item("RegionNote"), Item.Item("RegionIsActive"))
                                End If
                            End If
                        Next
                        gDBConnection.Close()
                    End Using
                    ds.Dispose()

                    '------ Zone ----------------------------
                    strSQL = "SELECT * FROM eaZone"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count

                    Using gDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        gDBConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Zone..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' Zones follow the same ID-keyed insert-or-update as regions. The
                                ' update also moves a zone to HQ's RegionID.
                                lngID = clseaZone.CheckID(gDBConnection, Item.Item("ZoneID"))

                                If lngID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT eaZone ON; INSERT eaZone (ZoneID, RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive) VALUES (@ZoneID, @RegionID, @ZoneName, @ZoneDescription, @ZoneNote, @ZoneIsActive); SET IDENTITY_INSERT eaZone OFF;"
                                    Using dbcmd As New SqlClient.SqlCommand(strSQL, gDBConnection)
                                        dbcmd.Parameters.AddWithValue("@ZoneID", Item.Item("ZoneID"))
                                        dbcmd.Parameters.AddWithValue("@RegionID", Item.Item("RegionID"))
                                        dbcmd.Parameters.AddWithValue("@ZoneName", Item.Item("ZoneName"))
                                        dbcmd.Parameters.AddWithValue("@ZoneDescription", Item.Item("ZoneDescription"))
                                        dbcmd.Parameters.AddWithValue("@ZoneNote", Item.Item("ZoneNote"))
                                        dbcmd.Parameters.AddWithValue("@ZoneIsActive", Item.Item("ZoneIsActive"))
                                        dbcmd.ExecuteNonQuery()
                                    End Using
                                Else
                                    'Update System with HQ.
                                    clseaZone.Update(gDBConnection, Item.Item("ZoneID"), Item.Item("RegionID"), Item.Item("ZoneName"), Item.Item("ZoneDescription"), Item.Item("ZoneNote"), Item.Item("ZoneIsActive"))
                                End If
                            End If
                        Next
                        gDBConnection.Close()
                    End Using
                    ds.Dispose()

                    '------ Site ----------------------------
                    strSQL = "SELECT * FROM eaSite"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count
                    Using gDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        gDBConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Site..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' Sites follow the same ID-keyed insert-or-update as regions and
                                ' zones.
                                lngID = clseaSite.CheckID(gDBConnection, Item.Item("SiteID"))

                                ' A HQ site without a GUID gets a new one, generated again on
                                ' every run while HQ's value stays null. Both the insert and the
                                ' update force a blank connection string and SiteIsHQ False on the
                                ' device.
                                If Item.Item("SiteGUID") Is DBNull.Value Then
                                    clsMyID = Guid.NewGuid
                                Else
                                    clsMyID = Item.Item("SiteGUID")
                                End If

                                If lngID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT eaSite ON; INSERT eaSite (SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID, SiteConnectionString, SiteGUID, SiteIsHQ) VALUES (@SiteID, @SiteName, @SiteDescription, @SiteNotes, @SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ); SET IDENTITY_INSERT eaSite OFF;"
                                    Using dbcmd As New SqlClient.SqlCommand(strSQL, gDBConnection)
                                        dbcmd.Parameters.AddWithValue("@SiteID", Item.Item("SiteID"))
                                        dbcmd.Parameters.AddWithValue("@SiteName", Item.Item("SiteName"))
                                        dbcmd.Parameters.AddWithValue("@SiteDescription", Item.Item("SiteDescription"))
                                        dbcmd.Parameters.AddWithValue("@SiteNotes", Item.Item("SiteNotes"))
                                        dbcmd.Parameters.AddWithValue("@SiteIsActive", Item.Item("SiteIsActive"))
                                        dbcmd.Parameters.AddWithValue("@ZoneID", Item.Item("ZoneID"))
                                        dbcmd.Parameters.AddWithValue("@SiteConnectionString", "")
                                        dbcmd.Parameters.AddWithValue("@SiteGUID", clsMyID)
                                        dbcmd.Parameters.AddWithValue("@SiteIsHQ", False)
                                        dbcmd.ExecuteNonQuery()
                                    End Using
                                Else
                                    'Update System with HQ.
                                    clseaSite.Update(gDBConnection, Item.Item("SiteID"), Item.Item("SiteName"), Item.Item("SiteDescription"), Item.Item("SiteNotes"), Item.Item("SiteIsActive"), Item.Item("ZoneID"), "", clsMyID, False)
                                End If
                            End If
                        Next
                        gDBConnection.Close()
                    End Using
                    ds.Dispose()

                    '------ Location ----------------------------
                    strSQL = "SELECT * FROM eaLocation"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count

                    Using gDBConnect As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        gDBConnect.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Location..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            Else
                                ' Locations follow the same ID-keyed insert-or-update. Assets
                                ' downloaded later in bg_SyncAsset refer to these LocationIDs.
                                lngID = clseaLocation.CheckID(gDBConnect, Item.Item("LocationID"))

                                If lngID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT eaLocation ON; INSERT eaLocation (LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive) VALUES (@LocationID, @SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive); SET IDENTITY_INSERT eaLocation OFF;"
                                    Using dbcmd As New SqlClient.SqlCommand(strSQL, gDBConnect)
                                        dbcmd.Parameters.AddWithValue("@LocationID", Item.Item("LocationID"))
                                        dbcmd.Parameters.AddWithValue("@SiteID", Item.Item("SiteID"))
                                        dbcmd.Parameters.AddWithValue("@LocationName", Item.Item("LocationName"))
                                        dbcmd.Parameters.AddWithValue("@LocationDescription", Item.Item("LocationDescription"))
                                        dbcmd.Parameters.AddWithValue("@LocationNotes", Item.Item("LocationNotes"))
                                        dbcmd.Parameters.AddWithValue("@LocationIsActive", Item.Item("LocationIsActive"))
                                        dbcmd.ExecuteNonQuery()
                                    End Using
                                Else
                                    'Update System with HQ.
                                    clseaLocation.Update(gDBConnect, Item.Item("LocationID"), Item.Item("SiteID"), Item.Item("LocationName"), Item.Item("LocationDescription"), Item.Item("LocationNotes"), Item.Item("LocationIsActive"))
                                End If
                            End If
                        Next
                        gDBConnect.Close()
                    End Using
                    ds.Dispose()

                    '------ xCompanies ----------------------------
                    strSQL = "SELECT * FROM xCompanies"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count

                    ' Companies have their own Try. A failure replaces m_strErrorMsg with "COMPANY
                    ' - ", the last lngID and the message, and the pass goes on with departments.
                    ' Cancellation uses Exit Try, so Finally still disposes ds, and the next
                    ' per-row check in the department loop stops the pass.
                    Try
                        Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                            oConnection.Open()

                            For Each Item As DataRow In ds.Tables(0).Rows
                                jRowCount = jRowCount + 1

                                bg_Sync.ReportProgress(100 * jRowCount / jRows, "Company..." & jRowCount.ToString & " / " & jRows)

                                If bg_Sync.CancellationPending = True Then
                                    e.Cancel = True
                                    Exit Try
                                End If

                                ' Companies are matched by CompanyName rather than ID. The update
                                ' addresses the row by HQ's CompanyID.
                                lngID = clsxCompanies.GetID(oConnection, Item("CompanyName"))

                                ' clsMyID is used only by the update. The insert passes HQ's
                                ' CompanyGUID column as it is.
                                If Item.Item("CompanyGUID") Is DBNull.Value Then
                                    clsMyID = Guid.NewGuid
                                Else
                                    clsMyID = Item.Item("CompanyGUID")
                                End If

                                If lngID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT xCompanies ON; INSERT xCompanies (CompanyID, CompanyCode, CompanyName, CompanyABN, CompanyDate, CompanyIsActive, CompanyNote, CompanyTypeID, CompanyWebsite, CompanyGUID) VALUES (@CompanyID, @CompanyCode, @CompanyName, @CompanyABN, @CompanyDate, @CompanyIsActive, @CompanyNote, @CompanyTypeID, @CompanyWebsite, @CompanyGUID); SET IDENTITY_INSERT xCompanies OFF;"
                                    Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                                        oCommand.Parameters.AddWithValue("@CompanyID", Item.Item("CompanyID"))
                                        oCommand.Parameters.AddWithValue("@CompanyCode", Item.Item("CompanyCode"))
                                        oCommand.Parameters.AddWithValue("@CompanyName", Item.Item("CompanyName"))
                                        oCommand.Parameters.AddWithValue("@CompanyABN", Item.Item("CompanyABN"))
                                        oCommand.Parameters.AddWithValue("@CompanyDate", Item.Item("CompanyDate"))
                                        oCommand.Parameters.AddWithValue("@CompanyIsActive", Item.Item("CompanyIsActive"))
                                        oCommand.Parameters.AddWithValue("@CompanyNote", Item.Item("CompanyNote"))
                                        oCommand.Parameters.AddWithValue("@CompanyTypeID", Item.Item("CompanyTypeID"))
                                        oCommand.Parameters.AddWithValue("@CompanyWebsite", Item.Item("CompanyWebsite"))
                                        oCommand.Parameters.AddWithValue("@CompanyGUID", Item.Item("CompanyGUID"))
                                        oCommand.ExecuteNonQuery()
                                    End Using
                                Else
                                    'Update System with HQ.
                                    clsxCompanies.Update(oConnection, Item.Item("CompanyID"), Item.Item("CompanyCode"), Item.Item("CompanyName"), Item.Item("CompanyABN"), Item.Item("CompanyDate"), Item.Item("CompanyIsActive"), Item.Item("CompanyNote"), Item.Item("CompanyTypeID"), Item.Item("CompanyWebsite"), clsMyID)
                                End If
                            Next
                            oConnection.Close()
                        End Using
                    Catch ex As Exception
                        m_strErrorMsg = "COMPANY - " & lngID & ":" & ex.Message & vbNewLine
                    Finally
                        ds.Dispose()
                    End Try

                    '------ xDepartment ----------------------------
                    strSQL = "SELECT * FROM xDepartment"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count
                    Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        oConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Department..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            ' Departments are matched by DepartmentID. An existing row takes HQ's
                            ' code and name.
                            lngID = clsxDepartment.CheckID(oConnection, Item("DepartmentID"))

                            If lngID = 0 Then
                                strSQL = "SET IDENTITY_INSERT xDepartment ON; INSERT xDepartment (DepartmentID, DepartmentCode, DepartmentName) VALUES (@DepartmentID, @DepartmentCode, @DepartmentName); SET IDENTITY_INSERT xDepartment OFF;"
                                Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                                    oCommand.Parameters.AddWithValue("@DepartmentID", Item.Item("DepartmentID"))
                                    oCommand.Parameters.AddWithValue("@DepartmentCode", Item.Item("DepartmentCode"))
                                    oCommand.Parameters.AddWithValue("@DepartmentName", Item.Item("DepartmentName"))
                                    oCommand.ExecuteNonQuery()
                                End Using
                            Else
                                'Update System with HQ.
                                clsxDepartment.Update(oConnection, Item.Item("DepartmentID"), Item.Item("DepartmentCode"), Item.Item("DepartmentName"))
                            End If
                        Next
                        oConnection.Close()
                    End Using
                    ds.Dispose()

                    '------ xSalutation ----------------------------
                    strSQL = "SELECT * FROM xSalutation"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count
                    Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        oConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Salutation..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            ' Salutations are matched by SalutationID. An existing row takes HQ's
                            ' name.
                            lngID = clsxSalutation.CheckID(oConnection, Item("SalutationID"))

                            If lngID = 0 Then
                                strSQL = "SET IDENTITY_INSERT xSalutation ON; INSERT xSalutation (SalutationID, SalutationName) VALUES (@SalutationID, @SalutationName); SET IDENTITY_INSERT xSalutation OFF;"
                                Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                                    oCommand.Parameters.AddWithValue("@SalutationID", Item.Item("SalutationID"))
                                    oCommand.Parameters.AddWithValue("@SalutationName", Item.Item("SalutationName"))
                                    oCommand.ExecuteNonQuery()
                                End Using
                            Else
                                'Update System with HQ.
                                clsxSalutation.Update(oConnection, Item.Item("SalutationID"), Item.Item("SalutationName"))
                            End If
                        Next
                        oConnection.Close()
                    End Using
                    ds.Dispose()

                    '------ eaMaintenanceOccurs ----------------------------
                    Dim strRegionName As String
                    Dim strZoneName As String
                    Dim strSiteName As String

                    ' The area defaults are read again and turned into '%' by the same
                    ' empty-or-literal rule as in bg_SyncAsset. They limit the maintenance
                    ' downloads to schedules and plans used by assets in the area.
                    Using dbConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        dbConnection.Open()
                        strRegionName = clsxConfigurations.GetValue(dbConnection, "DefaultRegion")
                        strZoneName = clsxConfigurations.GetValue(dbConnection, "DefaultZone")
                        strSiteName = clsxConfigurations.GetValue(dbConnection, "DefaultSite")
                        dbConnection.Close()
                    End Using

                    If String.IsNullOrEmpty(strRegionName) Then
                        strRegionName = "%"
                    ElseIf strRegionName = "..." Then
                        strRegionName = "%"
                    End If

                    If String.IsNullOrEmpty(strZoneName) Then
                        strZoneName = "%"
                    ElseIf strZoneName = "..." Then
                        strZoneName = "%"
                    End If

                    If String.IsNullOrEmpty(strSiteName) Then
                        strSiteName = "%"
                    ElseIf strSiteName = "..." Then
                        strSiteName = "%"
                    End If

                    ' The joins through eaAsset return one row per asset, so a schedule shared by
                    ' several assets appears several times. Once the first copy is inserted, the
                    ' GetID check before each insert skips the repeats. Example: 5 assets on one
                    ' weekly schedule give 5 rows and 1 insert.
                    strSQL = "SELECT eaMaintenanceOccurs.MaintenanceOccursID, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, eaMaintenanceOccurs.MaintenanceOccursIsActive, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaSite.SiteName LIKE '" & Replace(strSiteName, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strZoneName, "'", "''") & "') AND (eaRegion.RegionName LIKE '" & Replace(strRegionName, "'", "''") & "')"

                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count

                    Using dbConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        dbConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Maintenance Schedule..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            lngID = clseaMaintenanceOccurs.GetID(dbConnection, Item("MaintenanceOccursID"))
                            ' Schedules that already exist locally are left unchanged, because
                            ' this block only inserts.
                            If lngID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaMaintenanceOccurs ON; INSERT eaMaintenanceOccurs (MaintenanceOccursID, MaintenanceOccursDescription, MaintenanceOccursNoOfDays, MaintenanceOccursNoOfMonths, MaintenanceOccursIsActive, MaintenanceOccursNoOfWeeks, MaintenanceOccursDayOfTheWeek, MaintenanceOccursUseMonthMethod1, MaintenanceOccursTabSelected) VALUES (@MaintenanceOccursID, @MaintenanceOccursDescription, @MaintenanceOccursNoOfDays, @MaintenanceOccursNoOfMonths, @MaintenanceOccursIsActive, @MaintenanceOccursNoOfWeeks, @MaintenanceOccursDayOfTheWeek, @MaintenanceOccursUseMonthMethod1, @MaintenanceOccursTabSelected); SET IDENTITY_INSERT eaMaintenanceOccurs OFF;"
                                Using dbCommand As New SqlClient.SqlCommand(strSQL, dbConnection)
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursID", Item.Item("MaintenanceOccursID"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursDescription", Item.Item("MaintenanceOccursDescription"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursNoOfDays", Item.Item("MaintenanceOccursNoOfDays"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursNoOfMonths", Item.Item("MaintenanceOccursNoOfMonths"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursIsActive", Item.Item("MaintenanceOccursIsActive"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursNoOfWeeks", Item.Item("MaintenanceOccursNoOfWeeks"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursDayOfTheWeek", Item.Item("MaintenanceOccursDayOfTheWeek"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursUseMonthMethod1", Item.Item("MaintenanceOccursUseMonthMethod1"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursTabSelected", Item.Item("MaintenanceOccursTabSelected"))
                                    dbCommand.ExecuteNonQuery()
                                End Using
                            End If
                        Next

                        dbConnection.Close()
                    End Using

                    ds.Dispose()

                    '------ eaMaintenance ----------------------------
                    strSQL = "SELECT eaMaintenance.MaintenanceID, eaMaintenance.MaintenanceInstructions, eaMaintenance.MaintenanceOccursID, eaMaintenance.MaintenanceStartDate, eaMaintenance.MaintenanceAssignedToID, eaMaintenance.MaintenanceWarrantyEnds, eaMaintenance.MaintenanceWarrantyBegins, eaMaintenance.MaintenanceWarrantyProvider, eaMaintenance.MaintenanceIsActive FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID WHERE (eaSite.SiteName LIKE '" & Replace(strSiteName, "'", "''") & "') AND (eaZone.ZoneName LIKE '" & Replace(strZoneName, "'", "''") & "') AND (eaRegion.RegionName LIKE '" & Replace(strRegionName, "'", "''") & "')"

                    ' Plans come after schedules because they refer to them through
                    ' MaintenanceOccursID. The same one-row-per-asset repetition is handled by the
                    ' GetID check.
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count

                    Using dbConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        dbConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Maintenance..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            lngID = clseaMaintenance.GetID(dbConnection, Item("MaintenanceID"))
                            ' As with schedules, a plan already present locally is not updated.
                            If lngID = 0 Then
                                strSQL = "SET IDENTITY_INSERT eaMaintenance ON; INSERT eaMaintenance (MaintenanceID, MaintenanceInstructions, MaintenanceOccursID, MaintenanceStartDate, MaintenanceAssignedToID, MaintenanceWarrantyEnds, MaintenanceWarrantyBegins, MaintenanceWarrantyProvider, MaintenanceIsActive) VALUES (@MaintenanceID, @MaintenanceInstructions, @MaintenanceOccursID, @MaintenanceStartDate, @MaintenanceAssignedToID, @MaintenanceWarrantyEnds, @MaintenanceWarrantyBegins, @MaintenanceWarrantyProvider, @MaintenanceIsActive); SET IDENTITY_INSERT eaMaintenance OFF;"
                                Using dbCommand As New SqlClient.SqlCommand(strSQL, dbConnection)
                                    dbCommand.Parameters.AddWithValue("@MaintenanceID", Item.Item("MaintenanceID"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceInstructions", Item.Item("MaintenanceInstructions"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceOccursID", Item.Item("MaintenanceOccursID"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceStartDate", Item.Item("MaintenanceStartDate"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceAssignedToID", Item.Item("MaintenanceAssignedToID"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceWarrantyEnds", Item.Item("MaintenanceWarrantyEnds"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceWarrantyBegins", Item.Item("MaintenanceWarrantyBegins"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceWarrantyProvider", Item.Item("MaintenanceWarrantyProvider"))
                                    dbCommand.Parameters.AddWithValue("@MaintenanceIsActive", Item.Item("MaintenanceIsActive"))
                                    dbCommand.ExecuteNonQuery()
                                End Using
                            End If
                        Next
                        dbConnection.Close()
                    End Using

                    ds.Dispose()

                    '------ xContacts ----------------------------
                    Dim strContacts As String
                    Dim strUsers As String

                    Using oc As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        oc.Open()
                        ' Contacts and users are downloaded only when their setting reads "true"
                        ' in any letter case. Any other value, including a missing setting, skips
                        ' that table.
                        strContacts = clsxConfigurations.GetValue(oc, "EnableSyncContacts")
                        strUsers = clsxConfigurations.GetValue(oc, "EnableSyncUsers")
                        oc.Close()
                    End Using
                    If LCase(strContacts) = "true" Then
                        strSQL = "SELECT * FROM xContacts"
                        ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                        jRowCount = 0
                        jRows = ds.Tables(0).Rows.Count

                        Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                            oConnection.Open()

                            For Each Item As DataRow In ds.Tables(0).Rows
                                jRowCount = jRowCount + 1

                                bg_Sync.ReportProgress(100 * jRowCount / jRows, "Contact..." & jRowCount.ToString & " / " & jRows)

                                If bg_Sync.CancellationPending = True Then
                                    e.Cancel = True
                                    Exit Sub
                                End If

                                'Insert contact data into system.
                                lngID = clsxContacts.GetID(oConnection, Item.Item("ContactCode"))

                                ' Contacts are matched by ContactCode. A new contact is inserted
                                ' with HQ's ContactID. An existing contact takes only
                                ' ContactIsActive, converted with CBool, and the update is
                                ' addressed by HQ's ContactID.
                                If lngID = 0 Then
                                    strSQL = "SET IDENTITY_INSERT xContacts ON; INSERT xContacts (ContactID, ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee, ContactGUID, ContactIsJob) VALUES (@ContactID, @ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactIsEmployee, @ContactGUID, @ContactIsJob); SET IDENTITY_INSERT xContacts OFF;"
                                    Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                                        oCommand.Parameters.AddWithValue("@ContactID", Item.Item("ContactID"))
                                        oCommand.Parameters.AddWithValue("@ContactCode", Item.Item("ContactCode"))
                                        oCommand.Parameters.AddWithValue("@ContactPosition", Item.Item("ContactPosition"))
                                        oCommand.Parameters.AddWithValue("@ContactFirstName", Item.Item("ContactFirstName"))
                                        oCommand.Parameters.AddWithValue("@ContactLastName", Item.Item("ContactLastName"))
                                        oCommand.Parameters.AddWithValue("@ContactInitials", Item.Item("ContactInitials"))
                                        oCommand.Parameters.AddWithValue("@ContactPhone1", Item.Item("ContactPhone1"))
                                        oCommand.Parameters.AddWithValue("@ContactPhone2", Item.Item("ContactPhone2"))
                                        oCommand.Parameters.AddWithValue("@ContactMobile", Item.Item("ContactMobile"))
                                        oCommand.Parameters.AddWithValue("@ContactFax", Item.Item("ContactFax"))
                                        oCommand.Parameters.AddWithValue("@ContactEmail", Item.Item("ContactEmail"))
                                        oCommand.Parameters.AddWithValue("@ContactNote", Item.Item("ContactNote"))
                                        oCommand.Parameters.AddWithValue("@ContactIsActive", Item.Item("ContactIsActive"))
                                        oCommand.Parameters.AddWithValue("@SalutationID", Item.Item("SalutationID"))
                                        oCommand.Parameters.AddWithValue("@CompanyID", Item.Item("CompanyID"))
                                        oCommand.Parameters.AddWithValue("@DepartmentID", Item.Item("DepartmentID"))
                                        oCommand.Parameters.AddWithValue("@ContactIsEmployee", Item.Item("ContactIsEmployee"))
                                        oCommand.Parameters.AddWithValue("@ContactGUID", Item.Item("ContactGUID"))
                                        If Item.Item("ContactIsJob") Is DBNull.Value Then
                                            oCommand.Parameters.AddWithValue("@ContactIsJob", DBNull.Value)
                                        Else
                                            oCommand.Parameters.AddWithValue("@ContactIsJob", Item.Item("ContactIsJob"))
                                        End If
                                        oCommand.ExecuteNonQuery()
                                    End Using
                                Else
                                    'Update System with HQ.
                                    clsxContacts.Update(oConnection, Item.Item("ContactID"), {
                                    New SqlClient.SqlParameter("@ContactIsActive", CBool(Item.Item("ContactIsActive")))
                                    })
                                End If
                            Next
                            oConnection.Close()
                        End Using
                        ds.Dispose()
                    End If

                    '------ xUsers ----------------------------
                    If LCase(strUsers) = "true" Then
                        strSQL = "SELECT * FROM xUsers"
                        ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                        jRowCount = 0
                        jRows = ds.Tables(0).Rows.Count

                        Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                            oConnection.Open()

                            For Each Item As DataRow In ds.Tables(0).Rows
                                jRowCount = jRowCount + 1

                                bg_Sync.ReportProgress(100 * jRowCount / jRows, "User..." & jRowCount.ToString & " / " & jRows)

                                If bg_Sync.CancellationPending = True Then
                                    e.Cancel = True
                                    Exit Sub
                                End If

                                'Insert xUser data into system.
                                lngID = clsxUsers.GetID(oConnection, Item.Item("UserName"))
                                ' Users are matched by UserName. When the name is new but HQ's
                                ' UserID is already used locally, the row is skipped without any
                                ' error. An existing user takes only UserIsActive.
                                If lngID = 0 Then
                                    If clsxUsers.CheckID(oConnection, Item.Item("UserID")) = False Then
                                        strSQL = "SET IDENTITY_INSERT xUsers ON; INSERT xUsers (UserID, UserName, UserPassword, UserIsActive, PrivilegeID) VALUES (@UserID, @UserName, @UserPassword, @UserIsActive, @PrivilegeID); SET IDENTITY_INSERT xUsers OFF;"
                                        Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                                            oCommand.Parameters.AddWithValue("@UserID", Item.Item("UserID"))
                                            oCommand.Parameters.AddWithValue("@UserName", Item.Item("UserName"))
                                            oCommand.Parameters.AddWithValue("@UserPassword", Item.Item("UserPassword"))
                                            oCommand.Parameters.AddWithValue("@UserIsActive", Item.Item("UserIsActive"))
                                            oCommand.Parameters.AddWithValue("@PrivilegeID", Item.Item("PrivilegeID"))
                                            oCommand.ExecuteNonQuery()
                                        End Using
                                    End If
                                Else
                                    'Update System with HQ.
                                    clsxUsers.Update(oConnection, Item.Item("UserID"), {
                                    New SqlClient.SqlParameter("@UserIsActive", CBool(Item.Item("UserIsActive")))
                                    })
                                End If
                            Next
                            oConnection.Close()
                        End Using
                        ds.Dispose()
                    End If

                    '------ eaAssetCategory ----------------------------
                    strSQL = "SELECT * FROM eaAssetCategory"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count

                    Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        oConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Syncing Category..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            ' Categories are matched by description. The update is addressed by
                            ' HQ's AssetCategoryID and also takes HQ's code and active flag.
                            lngID = clseaAssetCategory.GetID(oConnection, Item.Item("AssetCategoryDescription"))

                            If lngID = 0 Then
                                'Insert assetcategory data into system.
                                strSQL = "SET IDENTITY_INSERT eaAssetCategory ON; INSERT eaAssetCategory (AssetCategoryID, AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode) VALUES (@AssetCategoryID, @AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode); SET IDENTITY_INSERT eaAssetCategory OFF;"
                                Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                                    oCommand.Parameters.AddWithValue("@AssetCategoryID", Item.Item("AssetCategoryID"))
                                    oCommand.Parameters.AddWithValue("@AssetCategoryDescription", Item.Item("AssetCategoryDescription"))
                                    oCommand.Parameters.AddWithValue("@AssetCategoryIsActive", Item.Item("AssetCategoryIsActive"))
                                    oCommand.Parameters.AddWithValue("@AssetCategoryCode", Item.Item("AssetCategoryCode"))
                                    oCommand.ExecuteNonQuery()
                                End Using
                            Else
                                'Update System with HQ.
                                clseaAssetCategory.Update(oConnection, Item.Item("AssetCategoryID"), Item.Item("AssetCategoryDescription"), Item.Item("AssetCategoryIsActive"), Item.Item("AssetCategoryCode"))
                            End If
                        Next
                        oConnection.Close()
                    End Using

                    ds.Dispose()

                    '------ eaAssetType ----------------------------
                    strSQL = "SELECT * FROM eaAssetType"
                    ds = ws.GetDataSet(strSQL, strKeyEncrypted)
                    jRowCount = 0
                    jRows = ds.Tables(0).Rows.Count

                    Using oConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        oConnection.Open()

                        For Each Item As DataRow In ds.Tables(0).Rows
                            jRowCount = jRowCount + 1

                            bg_Sync.ReportProgress(100 * jRowCount / jRows, "Syncing Type..." & jRowCount.ToString & " / " & jRows)

                            If bg_Sync.CancellationPending = True Then
                                e.Cancel = True
                                Exit Sub
                            End If

                            ' Types are matched by AssetTypeName and come after categories, which
                            ' they refer to through AssetCategoryID. The update is addressed by
                            ' HQ's AssetTypeID.
                            lngID = clseaAssetType.GetID(oConnection, Item.Item("AssetTypeName"))

                            If lngID = 0 Then
                                'Insert assettype data into system.
                                strSQL = "SET IDENTITY_INSERT eaAssetType ON; INSERT eaAssetType (AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive) VALUES (@AssetTypeID, @AssetTypeName, @AssetTypeDescription, @AssetTypeModel, @AssetTypeLength, @AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, @AssetTypeCheckoutLength, @AssetCategoryID, @AssetManufacturerID, @CompanyID, @AssetTypeIsActive); SET IDENTITY_INSERT eaAssetType OFF;"
                                Using oCommand As New SqlClient.SqlCommand(strSQL, oConnection)
                                    oCommand.Parameters.AddWithValue("@AssetTypeID", Item.Item("AssetTypeID"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeName", Item.Item("AssetTypeName"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeDescription", Item.Item("AssetTypeDescription"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeModel", Item.Item("AssetTypeModel"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeLength", Item.Item("AssetTypeLength"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeWidth", Item.Item("AssetTypeWidth"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeHeight", Item.Item("AssetTypeHeight"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeWeight", Item.Item("AssetTypeWeight"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeCheckoutLength", Item.Item("AssetTypeCheckoutLength"))
                                    oCommand.Parameters.AddWithValue("@AssetCategoryID", Item.Item("AssetCategoryID"))
                                    oCommand.Parameters.AddWithValue("@AssetManufacturerID", Item.Item("AssetManufacturerID"))
                                    oCommand.Parameters.AddWithValue("@CompanyID", Item.Item("CompanyID"))
                                    oCommand.Parameters.AddWithValue("@AssetTypeIsActive", Item.Item("AssetTypeIsActive"))
                                    oCommand.ExecuteNonQuery()
                                End Using
                            Else
                                'Update System with HQ.
                                clseaAssetType.Update(oConnection, Item.Item("AssetTypeID"), Item.Item("AssetTypeName"), Item.Item("AssetTypeDescription"), Item.Item("AssetTypeModel"), Item.Item("AssetTypeLength"), Item.Item("AssetTypeWidth"), Item.Item("AssetTypeHeight"), Item.Item("AssetTypeWeight"), Item.Item("AssetTypeCheckoutLength"), Item.Item("AssetCategoryID"), Item.Item("AssetManufacturerID"), Item.Item("CompanyID"), Item.Item("AssetTypeIsActive"))
                            End If
                        Next
                        oConnection.Close()
                    End Using

                    ds.Dispose()

                    ' A request that arrives after the last loop's checks still marks the pass as
                    ' cancelled, so the completion handler does not start the asset pass.
                    If bg_Sync.CancellationPending = True Then
                        e.Cancel = True
                    End If
                End If
            End If 'EnableSyncToHQ = True Then

        Catch ex As Exception
            ' Appends to any text left by the company step, so both messages can reach the
            ' MessageBox.
            m_strErrorMsg = m_strErrorMsg & " - " & ex.Message
            e.Cancel = True
        Finally
            ' Disposed only when this pass created it. On paths that stop before the URL check, ws
            ' is not touched here.
            If bUseHQ Then ws.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same clamping as the asset-pass handler. The two workers share these controls, but only one
    ''' runs at a time, because bg_SyncAsset starts only after bg_Sync has completed.
    ''' </summary>
    Private Sub bg_Sync_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bg_Sync.ProgressChanged
        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & e.UserState
        If e.ProgressPercentage > 100 Then
            lblProductPercentage.Text = 100.ToString() + "% complete."
            pbProducts.Value = 100
        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() + "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If
    End Sub

    ''' <summary>
    ''' Links the passes. A clean finish clears the error text and starts bg_SyncAsset, while a
    ''' cancelled finish shows the stored text, if any. An unhandled error does neither. This
    ''' handler never closes the form and leaves that to bg_SyncAsset_RunWorkerCompleted.
    ''' </summary>
    Private Sub bg_Sync_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bg_Sync.RunWorkerCompleted
        If e.Error Is Nothing Then
            If Not e.Cancelled Then
                'Run Sync Asset.
                m_strErrorMsg = ""
                bg_SyncAsset_Start()
            Else
                If Not String.IsNullOrEmpty(m_strErrorMsg) Then
                    MessageBox.Show(m_strErrorMsg)
                End If
            End If
        End If
    End Sub

    '#End Region

    '#Region "---------------------------------------- HQ - UPLOAD -------------------------------------------------------------------------"

    Private WithEvents bg_HQSync As New BackgroundWorker
    ''' <summary>
    ''' Started from m_tmr_Tick when g_strHeadQuarter is True. The flags are set for the same
    ''' reasons as in the other starters.
    ''' </summary>
    Private Sub bg_HQSync_Start()
        bg_HQSync.WorkerSupportsCancellation = True
        bg_HQSync.WorkerReportsProgress = True
        bg_HQSync.RunWorkerAsync()
    End Sub

    Private Sub bg_HQSync_Cancel()
        bg_HQSync.CancelAsync()
    End Sub

    ''' <summary>
    ''' Uploads local tables to HQ one HQUpload call at a time, each call returning a success flag
    ''' and receiving m_strErrorMsg. Most steps run only when the previous one succeeded. Asset
    ''' types, assets and inventory go in batches of 1000: their rows are marked first, and each
    ''' batch is unmarked locally before it is sent. If the last step fails, or any exception
    ''' occurs, the pass ends cancelled.
    ''' </summary>
    Private Sub bg_HQSync_DoWork(sender As Object, e As DoWorkEventArgs) Handles bg_HQSync.DoWork
        Try
            'Get HQ details.
            Dim strKeyEncrypted As String
            Dim strSQL As String

            'Connect to HQ (GET KEY)
            Dim strEnableSyncToHQ As String

            Using gDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                gDBConnection.Open()

                'Check if this is HQ.
                strEnableSyncToHQ = clsxConfigurations.GetValue(gDBConnection, "EnableSyncToHQ")
                If String.IsNullOrEmpty(strEnableSyncToHQ) Then
                    strEnableSyncToHQ = False
                    clsxConfigurations.Insert(gDBConnection, "EnableSyncToHQ", strEnableSyncToHQ, "Enable Sync To HQ")
                End If
                gDBConnection.Close()
            End Using

            If strEnableSyncToHQ = True Then
                Using gDBConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    gDBConnection.Open()

                    'Check if this is HQ.
                    m_strURL = clsxConfigurations.GetValue(gDBConnection, "SyncHQURL")
                    If String.IsNullOrEmpty(m_strURL) Then
                        m_strURL = "..."
                        clsxConfigurations.Insert(gDBConnection, "SyncHQURL", m_strURL, "HQ URL")
                    End If

                    gDBConnection.Close()
                End Using

                'Connect to HQ
                If IsURLValid(m_strURL) Then
                    ' The service object and key are assigned only when the setting is True and
                    ' the URL answers. The key is built in the same way as in the other passes.
                    ws = New wsRAM.Cyrofen_Asset_Web_Service_V101
                    ws.Timeout = 30000
                    ws.Url = m_strURL
                    Dim strTimePlain As String = ws.GetDateForDevice
                    Dim strKeyPlain As String = mdlEncryption.DESDecryptString("")
                    strKeyEncrypted = mdlEncryption.DESEncryptString(strKeyPlain & strTimePlain)
                End If
            End If

            '------ xUsers ----------------------------
            bg_HQSync.ReportProgress(10, "Users...")

            ' This is the first of the per-step cancellation checks. Each step checks once before
            ' it reads, and the asset loop also checks between batches.
            If bg_HQSync.CancellationPending = True Then
                e.Cancel = True
                Exit Sub
            End If

            Dim ds As DataSet
            strSQL = "SELECT UserID, UserName, UserPassword, UserIsActive, PrivilegeID FROM xUsers"
            ' Each step reads its whole local table into a new DataSet whose table is named after
            ' the source, and sends it in one call.
            Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Connection.Open()
                Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                    Dim da As New SqlClient.SqlDataAdapter(oCommand)
                    ds = New DataSet
                    da.Fill(ds, "xUsers")
                End Using
                Connection.Close()
            End Using
            ' The Users result gates only the Departments step. Salutation and Contact run
            ' regardless and overwrite bSuccess, so the chain from Region onward depends on the
            ' Contact upload alone.
            Dim bSuccess As Boolean = ws.HQUploadUser(strKeyEncrypted, ds, m_strErrorMsg)
            ds.Dispose()

            '------ xDepartment ----------------------------

            If bSuccess Then
                ' Each step reports a fixed percentage (10, 70, 10, 10, 20 and so on), so the bar
                ' can move backwards between steps.
                bg_HQSync.ReportProgress(70, "Departments...")
                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' Reset before the upload, so the flag reflects only this step's result.
                bSuccess = False
                strSQL = "SELECT DepartmentID, DepartmentCode, DepartmentName FROM xDepartment"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()
                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "xDepartment")
                    End Using
                    Connection.Close()
                End Using
                bSuccess = ws.HQUploadDepartment(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ xSalutation ----------------------------
            bg_HQSync.ReportProgress(10, "Salutation...")
            If bg_HQSync.CancellationPending = True Then
                e.Cancel = True
                Exit Sub
            End If

            strSQL = "SELECT SalutationID, SalutationName FROM xSalutation"
            Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Connection.Open()

                Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                    Dim da As New SqlClient.SqlDataAdapter(oCommand)
                    ds = New DataSet
                    da.Fill(ds, "xSalutation")
                End Using

                Connection.Close()
            End Using
            ' Runs whatever the earlier results were. Its result is replaced by the Contact upload
            ' that follows.
            bSuccess = ws.HQUploadSalutation(strKeyEncrypted, ds, m_strErrorMsg)
            ds.Dispose()


            '------ xContacts ----------------------------
            bg_HQSync.ReportProgress(10, "Contact...")

            If bg_HQSync.CancellationPending = True Then
                e.Cancel = True
                Exit Sub
            End If

            strSQL = "SELECT ContactID, ContactCode, ContactPosition, ContactFirstName, ContactLastName, ContactInitials, ContactPhone1, ContactPhone2, ContactMobile, ContactFax, ContactEmail, ContactNote, ContactIsActive, SalutationID, CompanyID, DepartmentID, ContactIsEmployee, ContactGUID, ContactIsJob FROM xContacts"

            Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                Connection.Open()

                Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                    Dim da As New SqlClient.SqlDataAdapter(oCommand)
                    ds = New DataSet
                    da.Fill(ds, "xContacts")
                End Using

                Connection.Close()
            End Using

            ' The Contact result decides whether the Region step and everything after it run.
            bSuccess = ws.HQUploadContact(strKeyEncrypted, ds, m_strErrorMsg)
            ds.Dispose()

            ' From here, each step runs only if the step before it returned True. One False result
            ' keeps bSuccess False through all later steps, and the check at the bottom then
            ' cancels the pass.
            If bSuccess Then
                bg_HQSync.ReportProgress(20, "Region...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT RegionID, RegionName, RegionDescription, RegionNote, RegionIsActive FROM eaRegion"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaRegion")
                    End Using

                    Connection.Close()
                End Using

                bSuccess = ws.HQUploadRegion(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If bSuccess Then
                bg_HQSync.ReportProgress(30, "Zone...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT ZoneID, RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive FROM eaZone"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaZone")
                    End Using

                    Connection.Close()
                End Using

                bSuccess = ws.HQUploadZone(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If bSuccess Then
                bg_HQSync.ReportProgress(40, "Site...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID, SiteConnectionString, SiteGUID, SiteIsHQ FROM eaSite"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaSite")
                    End Using

                    Connection.Close()
                End Using

                ' Sends the site's connection string and SiteIsHQ as stored locally. The download
                ' pass, by contrast, writes a blank string and False.
                bSuccess = ws.HQUploadSite(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            If bSuccess Then
                bg_HQSync.ReportProgress(50, "Location...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive FROM eaLocation"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaLocation")
                    End Using

                    Connection.Close()
                End Using

                bSuccess = ws.HQUploadLocation(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ eaAssetCategory ----------------------------
            If bSuccess Then
                bg_HQSync.ReportProgress(55, "Category...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT AssetCategoryID, AssetCategoryDescription, AssetCategoryIsActive, AssetCategoryCode FROM eaAssetCategory"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaAssetCategory")
                    End Using

                    Connection.Close()
                End Using

                bSuccess = ws.HQUploadCategory(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ xCompanyType ----------------------------
            If bSuccess Then
                bg_HQSync.ReportProgress(60, "Company Type...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT CompanyTypeID, CompanyTypeName, CompanyTypeShow FROM xCompanyTypes"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "xCompanyTypes")
                    End Using

                    Connection.Close()
                End Using

                ' Company types and conditions are uploaded here, but bg_Sync does not download
                ' either of them.
                bSuccess = ws.HQUploadCompanyType(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ xCompanies ----------------------------
            If bSuccess Then
                bg_HQSync.ReportProgress(65, "Company...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT CompanyID, CompanyCode, CompanyName, CompanyABN, CompanyDate, CompanyIsActive, CompanyNote, CompanyTypeID, CompanyWebsite, CompanyGUID FROM xCompanies"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "xCompanies")
                    End Using

                    Connection.Close()
                End Using

                bSuccess = ws.HQUploadCompany(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ eaCondition ----------------------------
            If bSuccess Then
                bg_HQSync.ReportProgress(70, "Condition...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False
                strSQL = "SELECT ConditionID, ConditionDescription, ConditionIsActive FROM eaCondition"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaCondition")
                    End Using

                    Connection.Close()
                End Using

                bSuccess = ws.HQUploadCondition(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ eaMaintenanceOccurs ----------------------------
            If bSuccess Then
                bg_HQSync.ReportProgress(75, "Maintenance...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT MaintenanceOccursID, MaintenanceOccursDescription, MaintenanceOccursNoOfDays, MaintenanceOccursNoOfMonths, MaintenanceOccursIsActive, MaintenanceOccursNoOfWeeks, MaintenanceOccursDayOfTheWeek, MaintenanceOccursUseMonthMethod1, MaintenanceOccursTabSelected FROM eaMaintenanceOccurs"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaMaintenanceOccurs")
                    End Using

                    Connection.Close()
                End Using

                ' The whole local schedule table is sent, while the download pass fetches only the
                ' schedules used in the area.
                bSuccess = ws.HQUploadMaintenanceOccurs(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ eaMaintenance ----------------------------
            If bSuccess Then
                bg_HQSync.ReportProgress(80, "Maintenance...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                strSQL = "SELECT MaintenanceID, MaintenanceInstructions, MaintenanceOccursID, MaintenanceStartDate, MaintenanceAssignedToID, MaintenanceWarrantyEnds, MaintenanceWarrantyBegins, MaintenanceWarrantyProvider, MaintenanceIsActive FROM eaMaintenance"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        Dim da As New SqlClient.SqlDataAdapter(oCommand)
                        ds = New DataSet
                        da.Fill(ds, "eaMaintenance")
                    End Using

                    Connection.Close()
                End Using

                bSuccess = ws.HQUploadMaintenance(strKeyEncrypted, ds, m_strErrorMsg)
                ds.Dispose()
            End If

            '------ eaAssetType ----------------------------
            If bSuccess Then
                bg_HQSync.ReportProgress(85, "Asset Type...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                'Setup master asset.
                strSQL = "UPDATE eaAssetType SET AssetTypeModel = AssetTypeModel + N'sync'"
                ' Adds 'sync' to every AssetTypeModel to mark all asset types for upload. A NULL
                ' model stays NULL after the concatenation, so LIKE '%sync' never matches it and
                ' that type is never sent. Example: the model "X100" becomes "X100sync" and, after
                ' its batch, "X100" again.
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        oCommand.ExecuteNonQuery()
                    End Using

                    Connection.Close()
                End Using

                'Send Data
                Do
                    ' The selected rows keep the suffixed model in the DataSet, because only the
                    ' database rows are updated below. The upload sends the DataSet as it was
                    ' read.
                    strSQL = "SELECT TOP(1000) AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID, CompanyID, AssetTypeIsActive FROM eaAssetType WHERE (AssetTypeModel LIKE '%sync')"
                    Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        Connection.Open()

                        Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                            Dim da As New SqlClient.SqlDataAdapter(oCommand)
                            ds = New DataSet
                            da.Fill(ds, "eaAssetType")
                        End Using

                        For Each Item As DataRow In ds.Tables(0).Rows
                            ' Replace removes every "sync" in the text, not just the added suffix:
                            ' "Async1" becomes "Async1sync" and then "A1". Unmarking before the
                            ' upload is what makes the next TOP(1000) return the following batch.
                            ' A batch whose upload fails is already unmarked and is not tried
                            ' again in this run.
                            clseaAssetType.Update(Connection, Item.Item("AssetTypeID"), {
                                                  New SqlClient.SqlParameter("@AssetTypeModel", Replace(Item.Item("AssetTypeModel"), "sync", ""))
                                                  })
                        Next
                        Connection.Close()
                    End Using

                    ' The loop ends on an empty batch, a failed upload or a batch of fewer than
                    ' 1000 rows. Examples: 2500 marked types go as 1000, 1000 and 500. With
                    ' exactly 2000, the third batch is empty and bSuccess keeps True from the
                    ' second. With no asset types at all, it stays False and the pass ends
                    ' cancelled.
                    If ds.Tables(0).Rows.Count <= 0 Then
                        Exit Do
                    End If

                    bSuccess = ws.HQUploadAssetType(strKeyEncrypted, ds, m_strErrorMsg)
                    If bSuccess = False Then
                        Exit Do
                    End If
                    If ds.Tables(0).Rows.Count < 1000 Then
                        Exit Do
                    End If
                    ds.Dispose()
                Loop
            End If

            '------ eaAsset ----------------------------
            Dim iPercent As Integer = 0
            If bSuccess Then
                bg_HQSync.ReportProgress(90, "Asset...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                bSuccess = False

                ' Assets use the same marking scheme on AssetAdditionalInfo. The NULL case and the
                ' Replace behaviour work as for asset types, and the loop has the same three
                ' exits.
                strSQL = "UPDATE eaAsset SET AssetAdditionalInfo = AssetAdditionalInfo + N'sync'"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        oCommand.ExecuteNonQuery()
                    End Using

                    Connection.Close()
                End Using

                Do
                    ' Counts batches for the progress value 90 + iPercent. After 10 batches it
                    ' reports 100, and after 11 it reports 101, which the handler shows as 100.
                    iPercent = iPercent + 1

                    strSQL = "SELECT TOP(1000) AssetID, LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, MaintenanceID, AssetUserDefined1, AssetUserDefined3, AssetUserDefined2, AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, AssetNextMaintenance, AssetIsConsumable, AssetCategoryCode, AssetItemCode, AssetItemBarCode FROM eaAsset WHERE (AssetAdditionalInfo LIKE '%sync')"
                    Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        Connection.Open()

                        Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                            Dim da As New SqlClient.SqlDataAdapter(oCommand)
                            ds = New DataSet
                            da.Fill(ds, "eaAsset")
                        End Using

                        For Each Item As DataRow In ds.Tables(0).Rows
                            clseaAsset.Update(Connection, Item.Item("AssetID"), {
                                              New SqlClient.SqlParameter("@AssetAdditionalInfo", Replace(Item.Item("AssetAdditionalInfo"), "sync", ""))
                                              })
                        Next
                        Connection.Close()
                    End Using

                    If ds.Tables(0).Rows.Count <= 0 Then
                        Exit Do
                    End If

                    bSuccess = ws.HQUploadAsset(strKeyEncrypted, ds, m_strErrorMsg)

                    If bSuccess = False Then
                        Exit Do
                    End If

                    If ds.Tables(0).Rows.Count < 1000 Then
                        Exit Do
                    End If
                    ds.Dispose()

                    bg_HQSync.ReportProgress(CInt(90 + iPercent), "Asset...")
                    If bg_HQSync.CancellationPending = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Loop

                ' Reports 100 however the loop ended. The check that follows still lets a late
                ' request cancel the pass.
                bg_HQSync.ReportProgress(100, "Asset...")
                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

            End If

            If bSuccess Then
                ' Inventory runs only when the asset step succeeded. Its fixed value of 80 moves
                ' the bar back from 100.
                bg_HQSync.ReportProgress(80, "Inventory...")

                If bg_HQSync.CancellationPending = True Then
                    e.Cancel = True
                    Exit Sub
                End If

                ' Every row is marked through InventorySync, but the batch query selects on stock
                ' above zero. Each selected row gets InventorySync '' and stock 0 locally before
                ' the upload, and that zeroing is what moves the loop forward. Rows with zero or
                ' negative stock keep 'sync' and are never sent.
                strSQL = "UPDATE iInventory SET InventorySync = 'sync'"
                Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Connection.Open()

                    Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                        oCommand.ExecuteNonQuery()
                    End Using

                    Connection.Close()
                End Using

                'Send Data
                bSuccess = False
                Do
                    ' Example: 1200 rows with stock go as 1000 and then 200. The DataSet still
                    ' holds the quantities as read, so HQ receives the stock that was zeroed
                    ' locally.
                    strSQL = "SELECT TOP (1000) InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID FROM iInventory WHERE InventoryInStockQty > 0"
                    Using Connection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                        Connection.Open()

                        Using oCommand As New SqlClient.SqlCommand(strSQL, Connection)
                            Dim da As New SqlClient.SqlDataAdapter(oCommand)
                            ds = New DataSet
                            da.Fill(ds, "iInventory")
                        End Using

                        For Each Item As DataRow In ds.Tables(0).Rows
                            clsiInventory.Update(Connection, Item.Item("InventoryID"), {
                            New SqlClient.SqlParameter("@InventorySync", ""),
                            New SqlClient.SqlParameter("@InventoryInStockQty", 0)
                            })
                        Next

                        Connection.Close()
                    End Using

                    If ds.Tables(0).Rows.Count <= 0 Then
                        Exit Do
                    End If

                    bSuccess = ws.HQUploadInventory(strKeyEncrypted, ds, m_strErrorMsg)

                    If bSuccess = False Then
                        Exit Do
                    End If
                    If ds.Tables(0).Rows.Count < 1000 Then
                        Exit Do
                    End If
                    ds.Dispose()
                Loop
            End If

            ' The result of the last step that ran decides the outcome. False marks the pass as
            ' cancelled, and the completion handler then shows m_strErrorMsg.
            If bSuccess = False Then
                e.Cancel = True
            End If

        Catch ex As Exception
            ' The exception's message is not stored. The completion handler shows only text
            ' already in m_strErrorMsg.
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Same clamping as the other two progress handlers. The asset batches in bg_HQSync are the
    ''' case that goes over 100.
    ''' </summary>
    Private Sub bg_HQSync_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bg_HQSync.ProgressChanged
        lblProductStatus.Text = "Syncing: " & m_strDescription & "  " & e.UserState
        If e.ProgressPercentage > 100 Then
            lblProductPercentage.Text = 100.ToString() + "% complete."
            pbProducts.Value = 100
        Else
            lblProductPercentage.Text = e.ProgressPercentage.ToString() + "% complete."
            pbProducts.Value = e.ProgressPercentage
        End If
    End Sub

    ''' <summary>
    ''' A cancelled run shows any stored message, and a clean run clears the text. The form closes
    ''' in every case, including after an unhandled error.
    ''' </summary>
    Private Sub bg_HQSync_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bg_HQSync.RunWorkerCompleted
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


    'End #Region

    Private Sub frmSync_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A 100 ms one-shot. The Tick arrives on the UI thread once the form's message loop runs,
        ' so the workers are started from there and their progress and completion events return to
        ' it.
        m_tmr.Interval = 100
        m_tmr.Enabled = True
    End Sub

    Private Sub m_tmr_Tick(sender As Object, e As EventArgs) Handles m_tmr.Tick
        'Hide Timer.
        m_tmr.Enabled = False
        ' Disabled and disposed first, so the handler runs only once.
        m_tmr.Dispose()

        Dim strRegionName As String = ""
        Dim strZoneName As String = ""
        Dim strSiteName As String = ""

        Try
            ' When this is true, only the upload pass runs, and its completion handler closes the
            ' form. Otherwise the download chain of bg_Sync followed by bg_SyncAsset runs.
            If g_strHeadQuarter = True Then
                bg_HQSync_Start()
            Else
                'Sync Assets.
                Using dbConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    ' Reads the three area defaults, which bg_Sync and bg_SyncAsset read again for
                    ' their own queries.
                    dbConnection.Open()
                    strRegionName = clsxConfigurations.GetValue(dbConnection, "DefaultRegion")
                    strZoneName = clsxConfigurations.GetValue(dbConnection, "DefaultZone")
                    strSiteName = clsxConfigurations.GetValue(dbConnection, "DefaultSite")
                    dbConnection.Close()
                End Using

                If Not String.IsNullOrEmpty(strRegionName) Then
                    If strRegionName = "..." Then

                    End If
                End If
                If Not String.IsNullOrEmpty(strZoneName) Then
                    If strZoneName = "..." Then

                    End If
                End If
                If Not String.IsNullOrEmpty(strSiteName) Then
                    If strSiteName = "..." Then

                    End If
                End If

                ' Starts the download pass. The asset pass follows from its completion handler.
                bg_Sync_Start()
            End If

        Catch ex As Exception

        End Try
    End Sub

    'INTERNAL TRANSFER ASSETS SILENTLY
    Public Function TransactionsBulkInsert(ds As DataSet) As Long

        ' Returns how many rows eaTransaction gained across a bulk copy of ds.Tables(0), by
        ' counting the table before and after. No column mappings are set, so SqlBulkCopy maps
        ' columns by position. Errors from the copy are swallowed, so a failed copy returns 0.
        ' Rows added by other sessions in between are counted too. Example: 500 rows before and
        ' 520 after returns 20.
        Dim strSQL As String
        Dim lngTotalRowsBefore As Long
        Dim lngTotalRowsAfter As Long

        Try

            strSQL = "SELECT COUNT(*) FROM eaTransaction"

            Using Connection As New SqlClient.SqlConnection(gConnectionString)
                Connection.Open()

                'Set up your DB Commands 
                Dim Command As New SqlClient.SqlCommand(strSQL, Connection)

                ' COUNT(*) is converted to Int32 and widened to Long. The same command object is
                ' run again after the copy.
                lngTotalRowsBefore = Convert.ToInt32(Command.ExecuteScalar())

                Using bulkCopy As New SqlClient.SqlBulkCopy(Connection)
                    ' Writes into the table on the already open connection. The source table's
                    ' column order must match eaTransaction's column order.
                    bulkCopy.DestinationTableName = "eaTransaction"
                    Try
                        ' Write from the source to the destination.
                        bulkCopy.WriteToServer(ds.Tables(0))
                    Catch ex As Exception

                    End Try
                End Using

                ' The second count is taken on the same connection after the copy, whether or not
                ' the copy succeeded.
                lngTotalRowsAfter = Convert.ToInt32(Command.ExecuteScalar())

            End Using

        Catch ex As Exception

        End Try

        ' Both counts start at 0. A failure before the first count returns 0, and a failure in the
        ' second count returns minus the first count. Example: 500 rows before and a failed second
        ' count returns -500.
        Return lngTotalRowsAfter - lngTotalRowsBefore
    End Function

End Class

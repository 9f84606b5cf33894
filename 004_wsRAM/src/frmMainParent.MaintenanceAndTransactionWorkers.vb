' Runs background database housekeeping for the main form through four BackgroundWorker fields,
' each with a Start that enables cancellation and launches it and a Stop that requests
' cancellation. The maintenance job recomputes assets' next maintenance dates from their schedule
' start dates once at least two whole days have passed since its stored marker. The transactions
' job deletes repeated check-ins in a window ending today, and the checkout job copies a contact
' from the preceding check-out onto unprocessed check-ins. Progress markers live in
' clsxConfigurations, and each DoWork opens its own connection from gConnectionString. IconName
' applies stored labels to the explorer bar.
Imports System.Threading
Imports Valtatia.ExLabel.SDK

Partial Public Class frmMainParent
    Inherits System.Windows.Forms.Form

    '############################################################################
    '#
    '#   BACKGROUND MAINTENANCE CHECK
    '#
    '############################################################################

    Private WithEvents bgMaintenance As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Cancellation is enabled before launch because CancelAsync throws when
    ''' WorkerSupportsCancellation is False. RunWorkerAsync throws if the worker is already busy, so
    ''' this must not be called while a pass is running.
    ''' </summary>
    Private Sub bgMaintenance_Start()
        bgMaintenance.WorkerSupportsCancellation = True
        bgMaintenance.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' CancelAsync only sets CancellationPending and does not stop a pass that is already running.
    ''' Any exception it raises, such as from a worker that was never created, is swallowed.
    ''' </summary>
    Private Sub bgMaintenance_Stop()
        Try
            bgMaintenance.CancelAsync()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Recalculates AssetNextMaintenance for maintained, undisposed assets whose schedule start
    ''' date lies between the day before the stored marker and today. Four passes, one for each
    ''' MaintenanceOccursTabSelected value from 1 to 4, add 3, 6, 12 and 24 months to that start
    ''' date. The marker is moved to now only after all four passes finish. Any exception is
    ''' swallowed and leaves the marker unchanged, so the next run covers the same window again.
    ''' </summary>
    Private Sub bgMaintenance_DoWork(ByVal sender As Object,
                                     ByVal e As System.ComponentModel.DoWorkEventArgs) _
        Handles bgMaintenance.DoWork

        Dim m_SqlConnection As SqlClient.SqlConnection

        Try
            ' This one open connection is shared by every read and update in the four passes. The
            ' Finally block closes it, even when the method leaves early through Exit Sub.
            m_SqlConnection = New SqlClient.SqlConnection(gConnectionString)
            m_SqlConnection.Open()

            '| CHECK AND UPDATE NEXT DATE ADJUSTMENT |
            Dim strTransactionNextDateAdjustment As String = clsxConfigurations.GetValue(m_SqlConnection, "MaintenanceNextDateAdjustment")
            ' When no marker is stored, it is created as ten years ago. The first run is therefore
            ' always due, and its window reaches back ten years and a day. The DateTime is
            ' converted implicitly to a string in the current culture format.
            If String.IsNullOrEmpty(strTransactionNextDateAdjustment) Then
                strTransactionNextDateAdjustment = Now.AddYears(-10)
                clsxConfigurations.Insert(m_SqlConnection, "MaintenanceNextDateAdjustment", strTransactionNextDateAdjustment, "ALL")
            End If

            ' CDate parses in the current culture, which is the same culture that writes the
            ' marker with CStr(Now) at the end of this method. A marker in another date format can
            ' fail here or parse to a different date, and any failure is swallowed by the Catch.
            Dim datTransactionNextDateAdjustment As DateTime = CDate(strTransactionNextDateAdjustment)
            Dim tsDateDifference As TimeSpan = Now - datTransactionNextDateAdjustment
            ' TimeSpan.Days drops the partial day. A marker 1 day and 23 hours old gives 1 and the
            ' pass is skipped, while one exactly 2 days old gives 2 and the pass runs.
            Dim intDaysDifference As Integer = tsDateDifference.Days

            If intDaysDifference <= 1 Then
                Exit Sub
            End If

            Dim MainSQL As String
            ' This is the tab 1 pass. The window runs from midnight of the day before the marker
            ' to 23:59:59 today, so it overlaps the previous run by a day. For example, a marker
            ' on the 10th and a run on the 14th give a window from the 9th at 00:00:00 to the 14th
            ' at 23:59:59. Both bounds are written as yyyy-MM-dd text and converted by SQL Server
            ' CONVERT with style 102.
            MainSQL = "SELECT eaAsset.AssetID, " _
                    & "eaAsset.AssetNo, " _
                    & "eaAsset.AssetNextMaintenance, " _
                    & "eaMaintenance.MaintenanceStartDate, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursDescription, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursTabSelected, " _
                    & "eaMaintenance.MaintenanceID " _
                    & "FROM eaAsset " _
                    & "INNER JOIN eaMaintenance " _
                    & "ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " _
                    & "INNER JOIN eaMaintenanceOccurs " _
                    & "ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " _
                    & "WHERE(eaAsset.AssetIsMaintained = 1) " _
                    & "And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 1) " _
                    & "And (eaAsset.AssetIsDisposed = 0) " _
                    & "AND (eaMaintenance.MaintenanceStartDate " _
                    & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment.AddDays(-1), "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                    & "ORDER BY eaMaintenanceOccurs.MaintenanceOccursTabSelected"
            Dim m_SqlCommand As New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
            Dim adpAsset As New SqlClient.SqlDataAdapter(m_SqlCommand)
            Dim dstAsset As New DataSet
            ' The connection is already open, so Fill leaves it open for the updates that follow.
            adpAsset.Fill(dstAsset, "eaAsset")

            Dim MaintenanceNextDate As DateTime

            ' Each row's next maintenance date is its start date plus 3 months, written through
            ' clseaAsset.Update by AssetID. AddMonths clamps to the end of a shorter month, so a
            ' start on the 31st that lands in a 30-day month becomes the 30th.
            For dr As Integer = 0 To dstAsset.Tables(0).Rows.Count - 1
                ' Rows whose start date reads as empty are skipped and keep their current
                ' AssetNextMaintenance.
                If Not String.IsNullOrEmpty(dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")) Then
                    MaintenanceNextDate = dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")
                    MaintenanceNextDate = MaintenanceNextDate.AddMonths(3)
                    clseaAsset.Update(m_SqlConnection,
                                      dstAsset.Tables(0).Rows(dr)("AssetID"),
                                      New SqlClient.SqlParameter("@AssetNextMaintenance", MaintenanceNextDate)
                                      )
                End If
            Next dr
            ' Clear and Dispose release this pass's rows before the variable is reassigned for the
            ' next pass.
            dstAsset.Clear()
            dstAsset.Dispose()

            ' This is the tab 2 pass, with the same columns and window, adding 6 months.
            MainSQL = "SELECT eaAsset.AssetID, " _
                    & "eaAsset.AssetNo, " _
                    & "eaAsset.AssetNextMaintenance, " _
                    & "eaMaintenance.MaintenanceStartDate, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursDescription, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursTabSelected, " _
                    & "eaMaintenance.MaintenanceID " _
                    & "FROM eaAsset " _
                    & "INNER JOIN eaMaintenance " _
                    & "ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " _
                    & "INNER JOIN eaMaintenanceOccurs " _
                    & "ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " _
                    & "WHERE(eaAsset.AssetIsMaintained = 1) " _
                    & "And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 2) " _
                    & "And (eaAsset.AssetIsDisposed = 0) " _
                    & "AND (eaMaintenance.MaintenanceStartDate " _
                    & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment.AddDays(-1), "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                    & "ORDER BY eaMaintenanceOccurs.MaintenanceOccursTabSelected"
            m_SqlCommand = New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
            adpAsset = New SqlClient.SqlDataAdapter(m_SqlCommand)
            dstAsset = New DataSet
            adpAsset.Fill(dstAsset, "eaAsset")

            For dr As Integer = 0 To dstAsset.Tables(0).Rows.Count - 1
                If Not String.IsNullOrEmpty(dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")) Then
                    MaintenanceNextDate = dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")
                    MaintenanceNextDate = MaintenanceNextDate.AddMonths(6)
                    clseaAsset.Update(m_SqlConnection,
                                      dstAsset.Tables(0).Rows(dr)("AssetID"),
                                      New SqlClient.SqlParameter("@AssetNextMaintenance", MaintenanceNextDate)
                                      )
                End If
            Next dr
            dstAsset.Clear()
            dstAsset.Dispose()

            ' This is the tab 3 pass, with the same columns and window, adding 12 months.
            MainSQL = "SELECT eaAsset.AssetID, " _
                    & "eaAsset.AssetNo, " _
                    & "eaAsset.AssetNextMaintenance, " _
                    & "eaMaintenance.MaintenanceStartDate, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursDescription, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursTabSelected, " _
                    & "eaMaintenance.MaintenanceID " _
                    & "FROM eaAsset " _
                    & "INNER JOIN eaMaintenance " _
                    & "ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " _
                    & "INNER JOIN eaMaintenanceOccurs " _
                    & "ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " _
                    & "WHERE(eaAsset.AssetIsMaintained = 1) " _
                    & "And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 3) " _
                    & "And (eaAsset.AssetIsDisposed = 0) " _
                    & "AND (eaMaintenance.MaintenanceStartDate " _
                    & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment.AddDays(-1), "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                    & "ORDER BY eaMaintenanceOccurs.MaintenanceOccursTabSelected"
            m_SqlCommand = New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
            adpAsset = New SqlClient.SqlDataAdapter(m_SqlCommand)
            dstAsset = New DataSet
            adpAsset.Fill(dstAsset, "eaAsset")

            For dr As Integer = 0 To dstAsset.Tables(0).Rows.Count - 1
                If Not String.IsNullOrEmpty(dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")) Then
                    MaintenanceNextDate = dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")
                    MaintenanceNextDate = MaintenanceNextDate.AddMonths(12)
                    clseaAsset.Update(m_SqlConnection,
                                      dstAsset.Tables(0).Rows(dr)("AssetID"),
                                      New SqlClient.SqlParameter("@AssetNextMaintenance", MaintenanceNextDate)
                                      )
                End If
            Next dr
            dstAsset.Clear()
            dstAsset.Dispose()

            ' This is the tab 4 pass, adding 24 months. It is the only pass that also calls
            ' clseaMaintenance.Update.
            MainSQL = "SELECT eaAsset.AssetID, " _
                    & "eaAsset.AssetNo, " _
                    & "eaAsset.AssetNextMaintenance, " _
                    & "eaMaintenance.MaintenanceStartDate, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursDescription, " _
                    & "eaMaintenanceOccurs.MaintenanceOccursTabSelected, " _
                    & "eaMaintenance.MaintenanceID " _
                    & "FROM eaAsset " _
                    & "INNER JOIN eaMaintenance " _
                    & "ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " _
                    & "INNER JOIN eaMaintenanceOccurs " _
                    & "ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " _
                    & "WHERE(eaAsset.AssetIsMaintained = 1) " _
                    & "And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) " _
                    & "And (eaAsset.AssetIsDisposed = 0) " _
                    & "AND (eaMaintenance.MaintenanceStartDate " _
                    & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment.AddDays(-1), "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                    & "ORDER BY eaMaintenanceOccurs.MaintenanceOccursTabSelected"
            m_SqlCommand = New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
            adpAsset = New SqlClient.SqlDataAdapter(m_SqlCommand)
            dstAsset = New DataSet
            adpAsset.Fill(dstAsset, "eaAsset")

            For dr As Integer = 0 To dstAsset.Tables(0).Rows.Count - 1
                If Not String.IsNullOrEmpty(dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")) Then
                    MaintenanceNextDate = dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")
                    MaintenanceNextDate = MaintenanceNextDate.AddMonths(24)
                    clseaAsset.Update(m_SqlConnection,
                                      dstAsset.Tables(0).Rows(dr)("AssetID"),
                                      New SqlClient.SqlParameter("@AssetNextMaintenance", MaintenanceNextDate)
                                      )
                    ' Only this tab-4 pass writes back to eaMaintenance. It stores the date read
                    ' from MaintenanceStartDate as the MaintenanceStartDate, and uses that same
                    ' column as the base for the next date.
                    clseaMaintenance.Update(m_SqlConnection,
                                            dstAsset.Tables(0).Rows(dr)("MaintenanceID"),
                                            New SqlClient.SqlParameter("@MaintenanceStartDate", CDate(dstAsset.Tables(0).Rows(dr)("MaintenanceStartDate")))
                                            )
                End If
            Next dr
            dstAsset.Clear()
            dstAsset.Dispose()

            ' The marker is advanced to now as a current-culture string, and this line is reached
            ' only when all four passes complete. Next dates depend only on start dates, so when a
            ' failure forces the next run to repeat the window, it writes the same values again.
            clsxConfigurations.Update(m_SqlConnection, "MaintenanceNextDateAdjustment", CStr(Now), "ALL")

        Catch ex As Exception

        Finally
            ' These calls run on every path, including the early Exit Sub and any swallowed
            ' exception.
            m_SqlConnection.Close()
            m_SqlConnection.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Disposes the worker when DoWork ended without an unhandled exception, whether or not it was
    ''' flagged as cancelled, since both branches do the same thing. e.Error is set only when an
    ''' exception escapes DoWork, for example from its Finally block.
    ''' </summary>
    Private Sub bgMaintenance_RunWorkerCompleted(ByVal sender As Object,
                                                 ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
        Handles bgMaintenance.RunWorkerCompleted

        If e.Error Is Nothing Then
            If e.Cancelled Then

                bgMaintenance.Dispose()

            Else

                bgMaintenance.Dispose()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads rows from clsaIcon whose IconForm matches this form's Name and, for each row, sets
    ''' Text and Visible on the explorer bar item at the given group and item. The load sits outside
    ''' the Try, so its exceptions reach the caller. Inside the loop, a bad index or an
    ''' unconvertible value ends the loop at that row: earlier rows stay applied and later ones are
    ''' not applied.
    ''' </summary>
    Private Sub IconName()
        Dim rsIcon As DataSet
        rsIcon = clsaIcon.GetDataSetLike(
            New SqlClient.SqlParameter("@IconForm", Me.Name))
        Try
            Dim tGroup As Int32
            Dim tItem As Int32
            Dim tText As String
            Dim tVisible As Boolean
            For dr As Integer = 0 To rsIcon.Tables(0).Rows.Count - 1
                ' IconGroup and IconItem are used as positional indexes into Groups and Items, so
                ' they must match the bar's current layout order.
                tGroup = rsIcon.Tables(0).Rows(dr)("IconGroup")
                tItem = rsIcon.Tables(0).Rows(dr)("IconItem")
                tText = rsIcon.Tables(0).Rows(dr)("IconText")
                tVisible = rsIcon.Tables(0).Rows(dr)("IconVisible")

                UltraExplorerBar1.Groups(tGroup).Items(tItem).Text = tText
                UltraExplorerBar1.Groups(tGroup).Items(tItem).Visible = tVisible
            Next dr
        Catch ex As Exception

        End Try
    End Sub

    '############################################################################
    '#
    '#   BACKGROUND TRANSACTIONS CHECK
    '#
    '############################################################################

    Private WithEvents bgTransactions As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' As with the maintenance worker, cancellation is enabled before launch, and RunWorkerAsync
    ''' throws if the worker is already busy.
    ''' </summary>
    Private Sub bgTransactions_Start()
        bgTransactions.WorkerSupportsCancellation = True
        bgTransactions.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' The transactions pass polls CancellationPending between transactions and between assets, so
    ''' it stops at its next check. Exceptions from CancelAsync are swallowed.
    ''' </summary>
    Private Sub bgTransactions_Stop()
        Try
            bgTransactions.CancelAsync()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For each asset with a check-in or check-out dated from six months before the stored
    ''' TransactionLastCheck through today, this walks that asset's check-ins and check-outs in date
    ''' order. It deletes every check-in that follows another check-in with no check-out between
    ''' them. For the sequence in, in, out, in, in, it keeps, deletes, passes the check-out, keeps,
    ''' then deletes. Finally it stamps TransactionLastCheck with now.
    ''' </summary>
    Private Sub bgTransactions_DoWork(ByVal sender As Object,
                                 ByVal e As System.ComponentModel.DoWorkEventArgs) _
        Handles bgTransactions.DoWork

        Dim MainSQL As String
        Dim datTransactionNextDateAdjustment As DateTime
        Dim dstAsset As DataSet
        Dim dstTransactions As DataSet
        Dim tAssetID As Integer = 0

        Dim blnCheckInOut As Boolean = False

        Try

            '| CALCULATE DATES |
            datTransactionNextDateAdjustment = CDate(clsxConfigurations.GetValue("TransactionLastCheck")).AddMonths(-6)

            Using m_SqlConnection As New SqlClient.SqlConnection(gConnectionString)
                m_SqlConnection.Open()

                ' AND binds tighter than OR, so the WHERE reads as a check-in within the window OR
                ' a check-out within the window. GROUP BY returns each asset once.
                MainSQL = "SELECT eaTransaction.AssetID " _
                        & "FROM eaTransaction " _
                        & "INNER JOIN eaTransactionTypes " _
                        & "ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " _
                        & "WHERE (eaTransactionTypes.TransactionTypeDescription = N'check in') " _
                        & "AND (eaTransaction.TransactionDate " _
                        & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment, "yyyy-MM-dd") & " 00:00:00', 102) " _
                        & "AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                        & "OR (eaTransactionTypes.TransactionTypeDescription = N'check out') " _
                        & "AND (eaTransaction.TransactionDate " _
                        & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment, "yyyy-MM-dd") & " 00:00:00', 102) " _
                        & "AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                        & "GROUP BY eaTransaction.AssetID " _
                        & "ORDER BY eaTransaction.AssetID"
                Dim m_SqlCommand As New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
                Dim adpAsset As New SqlClient.SqlDataAdapter(m_SqlCommand)
                dstAsset = New DataSet
                ' The asset list is fully loaded before the loop, so the deletes below do not
                ' change which assets are visited.
                adpAsset.Fill(dstAsset, "tblAssetID")


                For drAsset As Integer = 0 To dstAsset.Tables(0).Rows.Count - 1
                    tAssetID = dstAsset.Tables(0).Rows(drAsset)("AssetID")

                    ' The per-asset query uses the same predicate. Its ordering by TransactionDate
                    ' is what the in/out pairing below relies on, and @AssetID appears in both OR
                    ' branches but binds to one parameter.
                    MainSQL = "SELECT eaTransaction.TransactionID, " _
                            & "eaTransaction.TransactionDate, " _
                            & "eaTransaction.AssetID, " _
                            & "eaTransactionTypes.TransactionTypeDescription " _
                            & "FROM eaTransaction " _
                            & "INNER JOIN eaTransactionTypes " _
                            & "ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " _
                            & "WHERE (eaTransaction.AssetID = @AssetID) " _
                            & "AND (eaTransactionTypes.TransactionTypeDescription = N'check in') " _
                            & "AND (eaTransaction.TransactionDate " _
                            & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment, "yyyy-MM-dd") & " 00:00:00', 102) " _
                            & "AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                            & "OR (eaTransaction.AssetID = @AssetID) " _
                            & "AND (eaTransactionTypes.TransactionTypeDescription = N'check out') " _
                            & "AND (eaTransaction.TransactionDate " _
                            & "BETWEEN CONVERT(DATETIME, '" & Format(datTransactionNextDateAdjustment, "yyyy-MM-dd") & " 00:00:00', 102) " _
                            & "AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) " _
                            & "ORDER BY eaTransaction.AssetID, eaTransaction.TransactionDate"
                    m_SqlCommand = New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
                    m_SqlCommand.Parameters.AddWithValue("@AssetID", tAssetID).Value = tAssetID
                    adpAsset = New SqlClient.SqlDataAdapter(m_SqlCommand)
                    dstTransactions = New DataSet
                    adpAsset.Fill(dstTransactions, "tblTransactions")

                    ' The flag is reset to True for each asset, so an asset's first check-in in
                    ' the window is always kept, even if its last event before the window was also
                    ' a check-in.
                    blnCheckInOut = True
                    For drTrans As Integer = 0 To dstTransactions.Tables(0).Rows.Count - 1
                        If bgTransactions.CancellationPending Then
                            Exit For
                        End If

                        With dstTransactions.Tables(0).Rows(drTrans)
                            ' LCase makes the match case-insensitive. Only check-in and check-out
                            ' rows are fetched, so Case Else is a check-out and sets the flag
                            ' again.
                            Select Case LCase(.Item("TransactionTypeDescription"))
                                Case "check in"
                                    ' A check-in seen while the flag is False directly follows
                                    ' another check-in and is deleted from the database. The row
                                    ' stays in dstTransactions, so the loop's indexing is
                                    ' unaffected.
                                    If blnCheckInOut = False Then
                                        clseaTransaction.Delete(m_SqlConnection, dstTransactions.Tables(0).Rows(drTrans)("TransactionID"))
                                    End If
                                    blnCheckInOut = False
                                Case Else
                                    blnCheckInOut = True

                            End Select
                        End With
                    Next drTrans

                    ' A cancellation seen inside the transaction loop also ends the asset loop
                    ' here.
                    If bgTransactions.CancellationPending Then
                        Exit For
                    End If


                Next drAsset

                '| UPDATE THE LAST TRANSACTION CHECK DATE |
                clsxConfigurations.Update(m_SqlConnection,
                                          "TransactionLastCheck",
                                          New SqlClient.SqlParameter("@ConfigurationValue", Now)
                                          )

                m_SqlConnection.Close()
            End Using

            ' Setting e.Cancel makes RunWorkerCompleted report Cancelled.
            If bgTransactions.CancellationPending Then
                e.Cancel = True
            End If

        Catch ex As Exception
            ' Any exception becomes a cancelled completion rather than an error, so
            ' RunWorkerCompleted sees e.Error as Nothing.
            e.Cancel = True
        End Try
    End Sub

    Private Sub bgTransactions_RunWorkerCompleted(ByVal sender As Object,
                                         ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
        Handles bgTransactions.RunWorkerCompleted
        ' Disposes the worker however DoWork ended.
        bgTransactions.Dispose()
    End Sub

    '############################################################################
    '#
    '#   BACKGROUND TRANSACTION CHECKOUT
    '#
    '############################################################################

    Private WithEvents bgTransaction As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' The launch is wrapped in Try, so a call while the worker is busy or missing fails silently
    ''' instead of raising.
    ''' </summary>
    Private Sub bgTransaction_Start()
        Try
            bgTransaction.WorkerSupportsCancellation = True
            bgTransaction.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Requests cancellation, then blocks the calling thread for one second so DoWork can reach a
    ''' CancellationPending check before the worker is disposed. CancelAsync needs
    ''' WorkerSupportsCancellation, which Start sets.
    ''' </summary>
    Private Sub bgTransaction_Stop()
        bgTransaction.CancelAsync()
        Thread.Sleep(1000)
        bgTransaction.Dispose()
    End Sub

    ''' <summary>
    ''' Handles each check-in whose TransactionIsUpdated is NULL or 0. It gives the check-in the
    ''' ContactID of the latest check-out for the same asset at or before its TransactionDate. It
    ''' then sets TransactionIsUpdated to True whether or not a contact was found, so later runs
    ''' skip that check-in.
    ''' </summary>
    Private Sub bgTransaction_DoWork(ByVal sender As Object,
                                     ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgTransaction.DoWork
        Dim MainSQL As String
        Dim dstTransactions As DataSet
        Dim tAssetID As Long
        Dim tTransactionID As Long
        Dim tTransactionDate As DateTime
        Dim tContactID As Long

        ' This lookup sits before the Try, so a failure here escapes DoWork and reaches
        ' RunWorkerCompleted as e.Error rather than as a cancellation.
        Dim tCheckOutTypeID As Long = clsDatabaseFunctions.TransactionTypeID("Check Out")

        Try

            '| GET LIST OF TRANSACTIONS |
            MainSQL = "SELECT eaTransaction.TransactionID, " _
                    & "eaTransaction.AssetID, " _
                    & "eaTransaction.TransactionDate " _
                    & "FROM eaTransaction " _
                    & "INNER JOIN eaTransactionTypes " _
                    & "ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " _
                    & "WHERE (eaTransaction.TransactionIsUpdated IS NULL) " _
                    & "AND (eaTransactionTypes.TransactionTypeDescription = N'check in') " _
                    & "OR (eaTransaction.TransactionIsUpdated = 0) " _
                    & "AND (eaTransactionTypes.TransactionTypeDescription = N'Check In') " _
                    & "ORDER BY eaTransaction.AssetID, eaTransaction.TransactionDate"
            ' The candidate list is fully loaded into a DataSet and its connection closed before
            ' the second connection below runs the per-row lookups and updates.
            Using m_SqlConnection As New SqlClient.SqlConnection(gConnectionString)
                Dim m_SqlCommand As New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
                m_SqlConnection.Open()
                dstTransactions = New DataSet
                Dim adpAsset As New SqlClient.SqlDataAdapter(m_SqlCommand)
                adpAsset.Fill(dstTransactions, "eaTransaction")
                m_SqlConnection.Close()
            End Using

            '| GET CONTACT ID FOR TRANSACTION |
            Using m_SqlConnection As New SqlClient.SqlConnection(gConnectionString)
                m_SqlConnection.Open()

                For dr As Integer = 0 To dstTransactions.Tables(0).Rows.Count - 1

                    tAssetID = dstTransactions.Tables(0).Rows(dr)("AssetID")
                    tTransactionID = dstTransactions.Tables(0).Rows(dr)("TransactionID")
                    tTransactionDate = dstTransactions.Tables(0).Rows(dr)("TransactionDate")
                    tContactID = 0

                    '| FIND CONTACTID FOR PREVIOUS CHECK OUT |
                    MainSQL = "SELECT TOP (1) ContactID " _
                            & "FROM eaTransaction " _
                            & "WHERE (AssetID = @AssetID) " _
                            & "AND (TransactionTypeID = @TransactionTypeID) " _
                            & "AND (TransactionDate " _
                            & "BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) " _
                            & "AND CONVERT(DATETIME, '" & Format(tTransactionDate, "yyyy-MM-dd HH:mm:ss") & "', 102)) " _
                            & "ORDER BY TransactionDate DESC"
                    Dim m_SqlCommand As New SqlClient.SqlCommand(MainSQL, m_SqlConnection)

                    With m_SqlCommand
                        .Parameters.AddWithValue("@AssetID", tAssetID).Value = tAssetID
                        .Parameters.AddWithValue("@TransactionTypeID", tCheckOutTypeID).Value = tCheckOutTypeID
                    End With

                    ' At most one row comes back, and a NULL ContactID leaves tContactID at 0. The
                    ' reader is closed before the UPDATE because, without MARS, a SqlConnection
                    ' can have only one open reader.
                    Dim adrAsset As SqlClient.SqlDataReader = m_SqlCommand.ExecuteReader

                    While adrAsset.Read
                        If adrAsset.Item(0) IsNot DBNull.Value Then
                            tContactID = adrAsset.Item(0)
                        End If
                    End While
                    adrAsset.Close()
                    m_SqlCommand.Dispose()

                    '| UPDATE THE EXISTING TRANSACTION |
                    If tContactID > 0 Then
                        MainSQL = "UPDATE eaTransaction " _
                                   & "SET ContactID = @ContactID, " _
                                   & "TransactionIsUpdated = @TransactionIsUpdated " _
                                   & "WHERE (TransactionID = @TransactionID)"
                    Else
                        MainSQL = "UPDATE eaTransaction " _
                                 & "SET TransactionIsUpdated = @TransactionIsUpdated " _
                                 & "WHERE (TransactionID = @TransactionID)"
                    End If

                    ' @ContactID is added in both cases. The flag-only statement simply does not
                    ' refer to it.
                    Using m_SqlCommand2 As New SqlClient.SqlCommand(MainSQL, m_SqlConnection)
                        m_SqlCommand2.Parameters.AddWithValue("@TransactionID", tTransactionID)
                        m_SqlCommand2.Parameters.AddWithValue("@ContactID", tContactID)
                        m_SqlCommand2.Parameters.AddWithValue("@TransactionIsUpdated", True)
                        m_SqlCommand2.ExecuteNonQuery()
                    End Using

                    ' Cancellation is checked after each row is written, so a stopped run leaves
                    ' finished rows marked and the remaining rows for a later run.
                    If bgTransaction.CancellationPending Then
                        Exit For
                    End If

                Next dr

                m_SqlConnection.Close()
            End Using


            If bgTransaction.CancellationPending Then
                e.Cancel = True
            End If

        Catch ex As Exception
            ' As in the transactions worker, exceptions end as a cancelled completion. Rows
            ' already updated before the failure stay updated.
            e.Cancel = True
        End Try

    End Sub

    Private Sub bgTransaction_RunWorkerCompleted(ByVal sender As Object,
                                                 ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgTransaction.RunWorkerCompleted
        ' Disposes the worker after any completion.
        bgTransaction.Dispose()
    End Sub

    '############################################################################
    '#
    '#   BACKGROUND WARNINGS CHECK
    '#
    '############################################################################

    Private WithEvents bgWarnings As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Cancellation is enabled before launch, and RunWorkerAsync throws if the worker is already
    ''' busy.
    ''' </summary>
    Private Sub bgWarnings_Start()
        bgWarnings.WorkerSupportsCancellation = True
        bgWarnings.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Only requests cancellation. Exceptions from CancelAsync, such as from a worker that was
    ''' never created, are swallowed.
    ''' </summary>
    Private Sub bgWarnings_Stop()

        Try
            bgWarnings.CancelAsync()
        Catch ex As Exception

        End Try

    End Sub

End Class

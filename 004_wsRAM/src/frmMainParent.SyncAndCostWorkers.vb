' Runs the form's background database jobs on BackgroundWorker instances: a warnings loop, a loop
' that copies jobs from a second database into locations, a cost-table sync loop, two one-run cost
' corrections, and a database restore. The cost jobs run as a chain: bg_CorrectCost closes and
' de-duplicates cost rows, and its completion starts bg_CorrectCostMoveBetweenLocations, which
' ends overlapping open costs. That worker's completion in turn starts bgSynchCost, which keeps
' adding and relocating cost rows until cancelled. The _Start methods turn on cancellation before
' RunWorkerAsync, and the stop methods call CancelAsync. The looping workers poll
' CancellationPending between steps and set e.Cancel, so their completion handlers see Cancelled
' and dispose the worker. Exceptions leaving DoWork reach the completion handler as e.Error, which
' logs them with the worker's name.
Imports System.Data.SqlClient

Partial Public Class frmMainParent
    Inherits Form

    ''' <summary>
    ''' Field for the restore worker; WithEvents lets the Handles clauses further down bind its
    ''' DoWork and RunWorkerCompleted events to whatever instance is assigned to it.
    ''' </summary>
    Private WithEvents bgRestore As System.ComponentModel.BackgroundWorker

#Region " Background Workers "

#Region "bgWarningsCorrectCostMoveToStore"

#Region " Warning backgroundworker - Contains all warning checks: maintenance, checked out, stock level "

#Region " Background Worker "

    ''' <summary>
    ''' Runs the three warning checks in a fixed order with a one-second pause after each, and looks
    ''' for cancellation between them. A stop request therefore takes effect within one check and
    ''' one pause, not only at the end of a full cycle. Apart from cancellation, only an exception
    ''' leaves the loop.
    ''' </summary>
    Private Sub bgWarnings_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWarnings.DoWork
        Try
            Do
                Call CheckOverdueMaintenance()
                System.Windows.Forms.Application.DoEvents()
                ' The sleep runs on the worker's thread, so the one-second pause does not block
                ' the form's own thread.
                System.Threading.Thread.Sleep(1000)
                System.Windows.Forms.Application.DoEvents()
                If bgWarnings.CancellationPending Then Exit Do
                Call CheckOverDueCheckedOut()
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(1000)
                System.Windows.Forms.Application.DoEvents()
                If bgWarnings.CancellationPending Then Exit Do
                Call CheckStockLevel()
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(1000)
                System.Windows.Forms.Application.DoEvents()
            Loop Until bgWarnings.CancellationPending = True
            ' Setting e.Cancel is what makes the completion handler see Cancelled rather than a
            ' normal finish.
            If bgWarnings.CancellationPending Then e.Cancel = True
        Catch CheckMaintenanceEX As Exception
            ' Any exception ends the loop and is passed on, so it arrives as e.Error.
            Throw
        End Try
    End Sub

    Private Sub bgWarnings_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWarnings.RunWorkerCompleted
        ' A failure arrives here as e.Error and is logged; a cancellation arrives as Cancelled.
        ' Only a cancellation disposes the worker.
        If e.Error IsNot Nothing Then LogError("frmMainParent - bgWarnings:" & e.Error.Message)
        If e.Error Is Nothing Then
            If e.Cancelled Then
                bgWarnings.Dispose()
                Exit Sub
            End If
        End If
    End Sub

#End Region

#End Region

#End Region


#Region " bgCorrectCost "

    Private WithEvents bg_CorrectCost As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Cancellation has to be enabled before the run starts, because CancelAsync raises
    ''' InvalidOperationException on a worker that does not support it. RunWorkerAsync also raises
    ''' if this worker is still busy, so a second start during a run fails.
    ''' </summary>
    Private Sub bg_CorrectCost_Start()
        bg_CorrectCost.WorkerSupportsCancellation = True
        bg_CorrectCost.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Any exception from CancelAsync is swallowed, so calling this stop method never raises.
    ''' </summary>
    Private Sub bg_CorrectCost_Stop()
        Try
            bg_CorrectCost.CancelAsync()
        Catch bg_CorrectCostEX As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Runs once on a single open connection, in two passes. The first pass closes every open cost
    ''' whose location is inactive. The second removes surplus cost rows that share an asset and a
    ''' start date, keeping one row per pair.
    ''' </summary>
    Private Sub bg_CorrectCost_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_CorrectCost.DoWork
        Try
            Using mySqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim SQLString As String
                Dim mySqlCommand As SqlCommand
                Dim mySqlAdapter As SqlDataAdapter
                Dim myDataSet As DataSet
                Dim guidCostID As Guid
                Dim dtCostDate As Date

                mySqlConnection.Open()


                ' Selects costs that are still open (no end date) at a location whose
                ' LocationIsActive equals the parameter. The parameter is set to False just below,
                ' so only inactive locations match.
                SQLString = "SELECT aCost.CostID, aCost.CostStartDate, aCost.CostEndDate, aCost.LocationID, aCost.AssetID, aCost.CostRate, " &
                                    "aCost.CostIsActive, aCost.CostTotal, eaLocation.LocationName, eaLocation.LocationIsActive " &
                            "FROM aCost INNER JOIN " &
                                    "eaLocation ON aCost.LocationID = eaLocation.LocationID " &
                            "WHERE (aCost.CostEndDate IS NULL) AND (eaLocation.LocationIsActive = @LocationIsActive) " &
                            "ORDER BY aCost.AssetID"
                mySqlCommand = New SqlClient.SqlCommand(SQLString, mySqlConnection)
                mySqlCommand.Parameters.AddWithValue("@LocationIsActive", False).Value = False


                myDataSet = New DataSet
                mySqlAdapter = New SqlClient.SqlDataAdapter(mySqlCommand)
                ' The data set is new, so Tables(0) in the loop is the table filled here.
                mySqlAdapter.Fill(myDataSet, "aCost")
                For x = 0 To myDataSet.Tables(0).Rows.Count - 1

                    guidCostID = If(myDataSet.Tables(0).Rows(x).Item("CostID") Is Nothing, New Guid, DirectCast(myDataSet.Tables(0).Rows(x).Item("CostID"), Guid))
                    ' A null start date in any selected row fails the conversion to Date, which
                    ' ends the whole run through the outer Catch.
                    dtCostDate = myDataSet.Tables(0).Rows(x).Item("CostStartDate")

                    ' The cost is closed at its own start time, leaving a span of zero length. For
                    ' example, a cost at an inactive location that started at 09:05 gets an end of
                    ' 09:05 and CostIsActive 0.
                    SQLString = "UPDATE aCost SET CostEndDate = CONVERT(DATETIME, @CostEndDate, 102), " &
                                   "CostIsActive = 0 WHERE (CostID = @CostID)"
                    Using mySqlCommandUpdate As New SqlClient.SqlCommand(SQLString, mySqlConnection)
                        ' The date is sent as text in yyyy-MM-dd HH:mm:ss form and turned back
                        ' into DATETIME by SQL Server's CONVERT. Seconds are kept, so the end
                        ' matches the start to the second.
                        mySqlCommandUpdate.Parameters.AddWithValue("@CostEndDate", Format(dtCostDate, "yyyy-MM-dd HH:mm:ss"))
                        mySqlCommandUpdate.Parameters.AddWithValue("@CostID", guidCostID)
                        mySqlCommandUpdate.ExecuteNonQuery()
                    End Using
                Next
                myDataSet.Dispose()


                ' Finds each asset and start date pair that appears on more than one cost row,
                ' open or closed, including rows closed by the first pass just above.
                SQLString = "SELECT CostStartDate, AssetID, COUNT(*) AS Count " &
                            "FROM aCost " &
                            "GROUP BY CostStartDate, AssetID " &
                            "HAVING (COUNT(*) > 1)"
                mySqlCommand = New SqlClient.SqlCommand(SQLString, mySqlConnection)
                mySqlAdapter = New SqlDataAdapter(mySqlCommand)
                Dim myDataSet1 As DataSet
                myDataSet = New DataSet
                mySqlAdapter.Fill(myDataSet, "tTransactions")
                Dim lngAssetID As Long
                Dim dtCostStartDate As Date
                ' Each duplicate group is read again in full, so its rows can be ordered and all
                ' but the last removed.
                For x0 As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                    lngAssetID = myDataSet.Tables(0).Rows(x0).Item("AssetID")
                    dtCostStartDate = myDataSet.Tables(0).Rows(x0).Item("CostStartDate")


                    ' BETWEEN with the same value at both ends matches only rows whose start
                    ' equals the group's start date, to the second as sent.
                    SQLString = "SELECT CostID, CostStartDate, CostEndDate, LocationID, AssetID, CostRate, " &
                                        "CostIsActive, CostTotal " &
                                "FROM aCost " &
                                "WHERE (AssetID = @AssetID) AND " &
                                        "(CostStartDate BETWEEN CONVERT(DATETIME, @CostStartDate, 102) AND " &
                                                            "CONVERT(DATETIME, @CostStartDate, 102)) " &
                                "ORDER BY CASE WHEN CostEndDate IS NULL THEN 1 ELSE 0 END"


                    mySqlCommand = New SqlClient.SqlCommand(SQLString, mySqlConnection)
                    mySqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
                    mySqlCommand.Parameters.AddWithValue("@CostStartDate", Format(dtCostStartDate, "yyyy-MM-dd HH:mm:ss"))
                    mySqlAdapter = New SqlClient.SqlDataAdapter(mySqlCommand)
                    myDataSet1 = New DataSet
                    mySqlAdapter.Fill(myDataSet1, "aCost")

                    ' The loop runs to Count - 2, so the last row returned survives. Three rows
                    ' with the same asset and start delete the first two, and a single matched row
                    ' deletes nothing. The query returns open rows last, so an open row survives
                    ' when there is one.
                    For x1 As Integer = 0 To myDataSet1.Tables(0).Rows.Count - 2 'keep the last record
                        guidCostID = If(myDataSet1.Tables(0).Rows(x1).Item("CostID") Is Nothing, New Guid, DirectCast(myDataSet1.Tables(0).Rows(x1).Item("CostID"), Guid))
                        ' Each delete runs on the same open connection used for the reads in this
                        ' method.
                        Call clsaCost.Delete(mySqlConnection, guidCostID)
                    Next
                Next
                myDataSet.Dispose()
                myDataSet1.Dispose()



                mySqlConnection.Close()
            End Using

        Catch bg_CorrectCostEX As Exception
            Throw
        End Try
    End Sub

    Private Sub bg_CorrectCost_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_CorrectCost.RunWorkerCompleted
        ' DoWork never sets e.Cancel and passes every exception on, so the chain goes on only
        ' when it returns without error. This worker runs first, then bg_CorrectCostMoveBetweenLocations, then
        ' bgSynchCost. An error is logged.
        If e.Error IsNot Nothing Then LogError("frmMainParent - bg_CorrectCost:" & e.Error.Message)
        If e.Error Is Nothing Then
            If e.Cancelled Then
                bg_CorrectCost.Dispose()
                Exit Sub
            End If
            bg_CorrectCost.Dispose()
            bg_CorrectCostMoveBetweenLocations_Start()
        End If
    End Sub

#End Region


#Region " bgSynch " 'synch customer and locations from mobility

    Private WithEvents bgSynch As System.ComponentModel.BackgroundWorker
    Private Sub bgSynch_Start()
        bgSynch.WorkerSupportsCancellation = True
        bgSynch.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Requests a stop; the DoWork loop exits at its next cancellation check, possibly partway
    ''' through the job list.
    ''' </summary>
    Private Sub bgSynch_Stop()
        Try
            bgSynch.CancelAsync()
        Catch bgSynchEX As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the job list from the mobility database into the location tree on every pass, with no
    ''' pause between passes, until a stop is requested. Each pass first makes sure the fixed chain
    ''' exists: the AUSTRALIA region, the W.A. zone, the *WAREHOUSE site and the STORE location. It
    ''' then ensures a site for each suburb and a location for each job code, all under that zone.
    ''' </summary>
    Private Sub bgSynch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgSynch.DoWork
        Dim myDataSet As New DataSet
        Dim i As Integer
        Dim strSQLString As String
        Try
            Do
                'Read jobs from mobility
                strSQLString = "SELECT tblJob.tJobCode, lstSuburb.tSuburb " &
                                "FROM tblJob INNER JOIN " &
                                            "lstSuburb ON tblJob.iSuburb = lstSuburb.iSuburbID " &
                                "ORDER BY lstSuburb.tSuburb, tblJob.tJobCode"
                ' The mobility connection is opened only for this read and closed before any
                ' writes. All writes then go through the helper classes.
                Using mySqlConnectionMobility As New SqlClient.SqlConnection(ApplicationVariables.g_strConnectionStringSynch)
                    Dim mySqlCommand As New SqlClient.SqlCommand(strSQLString, mySqlConnectionMobility)
                    mySqlConnectionMobility.Open()
                    Dim mySqlAdapter1 As New SqlClient.SqlDataAdapter(mySqlCommand)
                    ' The data set is created once before the loop and cleared before each fill.
                    ' Rows are only inserted below when their lookup returns zero or less.
                    myDataSet.Clear()
                    mySqlAdapter1.Fill(myDataSet, "tblJob")
                    mySqlConnectionMobility.Close()
                End Using

                If bgSynch.CancellationPending Then
                    Exit Do
                End If
                ' The ID returned by Insert is kept, so a region created here is used straight
                ' away by the zone lookup below. The zone and site steps follow the same pattern
                ' down the chain.
                Dim intRegionID As Long = clseaRegion.GetID("AUSTRALIA", 0)
                If intRegionID <= 0 Then
                    intRegionID = clseaRegion.Insert("AUSTRALIA", "AUSTRALIA", "", True)
                End If
                If bgSynch.CancellationPending Then
                    Exit Do
                End If
                Dim intZoneID = clseaZone.GetIDInRegion(intRegionID, "W.A.", 0)
                If intZoneID <= 0 Then
                    intZoneID = clseaZone.Insert(intRegionID, "W.A.", "W.A.", "", True)
                End If
                If bgSynch.CancellationPending Then
                    Exit Do
                End If
                Dim intSiteID As Long = clseaSite.GetIDInZone(intZoneID, "*WAREHOUSE", 0)
                If intSiteID <= 0 Then
                    intSiteID = clseaSite.Insert("*WAREHOUSE", "*WAREHOUSE", "", True, intZoneID, Nothing, Nothing, Nothing)
                End If
                If bgSynch.CancellationPending Then
                    Exit Do
                End If
                ' The STORE location's ID is not kept; this step only makes sure STORE exists
                ' under the warehouse site.
                If clsDatabaseFunctions.LocationGetID("STORE", intSiteID) <= 0 Then
                    Call clseaLocation.Insert(intSiteID, "STORE", "STORE", "", True)
                End If

                If bgSynch.CancellationPending Then
                    Exit Do
                End If

                'Add suburb and jobs as soon as field for job number and suburb are found in mobility tables
                For i = 0 To myDataSet.Tables(0).Rows.Count - 1
                    ' intSiteID now holds the suburb's site instead of the warehouse site. Rows
                    ' arrive ordered by suburb and then job code, so all jobs for one suburb are
                    ' handled one after another against the same site.
                    intSiteID = clseaSite.GetIDInZone(intZoneID, myDataSet.Tables(0).Rows(i).Item("tSuburb"), 0)
                    If intSiteID <= 0 Then
                        intSiteID = clseaSite.Insert(myDataSet.Tables(0).Rows(i).Item("tSuburb"), myDataSet.Tables(0).Rows(i).Item("tSuburb"), "", True, intZoneID, Nothing, Nothing, Nothing)
                    End If
                    ' Exit For leaves only the row loop; the Loop Until below then sees the same
                    ' pending flag and ends the Do.
                    If bgSynch.CancellationPending Then
                        Exit For
                    End If
                    If clsDatabaseFunctions.LocationGetID(myDataSet.Tables(0).Rows(i).Item("tJobCode"), intSiteID) <= 0 Then
                        Call clseaLocation.Insert(intSiteID, myDataSet.Tables(0).Rows(i).Item("tJobCode"), myDataSet.Tables(0).Rows(i).Item("tJobCode"), "", True)
                    End If
                    If bgSynch.CancellationPending Then
                        Exit For
                    End If
                Next
            Loop Until bgSynch.CancellationPending = True
            ' The only way out of the Do without an exception is a cancellation, so this sets
            ' e.Cancel, and the completion handler then disposes the worker.
            If bgSynch.CancellationPending Then e.Cancel = True
        Catch bgSynchEX As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' This worker is not part of the cost chain; nothing is started after it finishes.
    ''' </summary>
    Private Sub bgSynch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgSynch.RunWorkerCompleted
        If e.Error IsNot Nothing Then LogError("frmMainParent - bgSynch:" & e.Error.Message)
        If e.Error Is Nothing Then
            If e.Cancelled Then
                bgSynch.Dispose()
                Exit Sub
            End If
        End If
    End Sub

#End Region

#Region " bgSynchCost " 'populate acost table

    Private WithEvents bgSynchCost As System.ComponentModel.BackgroundWorker
    Private Sub bgSynchCost_Start()
        bgSynchCost.WorkerSupportsCancellation = True
        bgSynchCost.RunWorkerAsync()
    End Sub
    Private Sub bgSynchCost_Stop()
        Try
            bgSynchCost.CancelAsync()
        Catch bgSynchEX As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the cost table in step with asset moves by repeating three steps until a stop is
    ''' requested. First it opens or relocates a cost for each recent Move To transaction. Next it
    ''' relocates active costs for assets that now sit in a location named store. Last, it
    ''' recomputes totals through clsaCost.UpdateTotalCost. The Do has no condition, so only a
    ''' cancellation or an exception ends it, and there is no pause between passes.
    ''' </summary>
    Private Sub bgSynchCost_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgSynchCost.DoWork
        Dim SQLString As String = ""
        Dim myDataSet As DataSet
        ' This is read once and outside the Try. A value that cannot convert to Date raises out of
        ' DoWork and arrives as e.Error, which the completion handler logs.
        Dim dtSynchStartDate As Date = clsxConfigurations.GetValue("LastCostSynch")
        Try

            Do

                'This functionstores cost even though asset is moved to store
                'This functions finds the final location of an asset after each location change, i.e. moting through out its path
                SQLString = "SELECT eaTransaction.TransactionDate, eaTransaction.AssetID, " &
                                        "eaTransactionTypes.TransactionTypeDescription, eaAsset.AssetUserDefined6, eaLocation.LocationName, " &
                                        "eaTransaction.TransactionComments, eaTransaction.TransactionLocationToID " &
                            "FROM eaTransaction INNER JOIN " &
                                        "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN " &
                                        "eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " &
                                        "eaLocation ON eaAsset.LocationID = eaLocation.LocationID " &
                            "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, @SynchStartDate" &
                                                                        ", 102) AND CONVERT(DATETIME, @SynchEndDate, 102)) AND " &
                                        "(eaLocation.LocationName <> N'STORE') AND (eaTransaction.TransactionComments LIKE N'%Move To%') AND " &
                                        "(eaTransaction.TransactionIsCost IS NULL) AND (eaLocation.LocationIsActive = 1)"
                ' The query takes transactions from the last synch time up to now that meet four
                ' conditions. Their comment contains Move To, their TransactionIsCost is null, and
                ' the asset's current location, joined through eaAsset rather than the
                ' transaction's target, is active and not named STORE.
                Using mySqlConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Dim mySqlCommand As New SqlClient.SqlCommand(SQLString, mySqlConnection)
                    ' Both bounds are cut to whole minutes. With the clock at 14:37:52 the end
                    ' bound is 14:37:00, so a transaction at 14:37:30 is left for a later pass,
                    ' while BETWEEN still includes one at exactly 14:37:00.
                    mySqlCommand.Parameters.AddWithValue("@SynchStartDate", Format(dtSynchStartDate, "yyyy-MM-dd HH:mm:00"))
                    mySqlCommand.Parameters.AddWithValue("@SynchEndDate", Format(Now(), "yyyy-MM-dd HH:mm:00"))
                    mySqlConnection.Open()
                    myDataSet = New DataSet
                    Dim mySqlAdapter As New SqlClient.SqlDataAdapter(mySqlCommand)
                    mySqlAdapter.Fill(myDataSet, "eaTransaction")
                    mySqlConnection.Close()
                End Using

                If bgSynchCost.CancellationPending Then
                    Exit Do
                End If

                'add costs to tables
                Dim guidCostID As Guid
                Dim x As Integer
                ' One connection is held open for every lookup and write in this batch, instead of
                ' one connection per row.
                Using mySqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    mySqlConnection.Open()
                    ' Each row runs in its own Try with an empty Catch, so a failing row is
                    ' skipped and the remaining rows still run.
                    For x = 0 To myDataSet.Tables(0).Rows.Count - 1
                        Try
                            Application.DoEvents()
                            ' Only moves whose target location passes the status check get a cost;
                            ' other rows are passed over without changes.
                            If clseaLocation.GetStatus(mySqlConnection, myDataSet.Tables(0).Rows(x).Item("TransactionLocationToID")) = True Then
                                guidCostID = clsaCost.CheckRecord(mySqlConnection, myDataSet.Tables(0).Rows(x).Item("AssetID"), myDataSet.Tables(0).Rows(x).Item("TransactionLocationToID"), True)
                                ' For a Guid, Nothing is Guid.Empty, so this branch runs when
                                ' CheckRecord returns an empty ID. A new cost is then inserted
                                ' from the transaction date, target location, asset and
                                ' AssetUserDefined6. Otherwise the existing cost's ID goes to
                                ' UpdateLocation.
                                If guidCostID = Nothing Then
                                    Call clsaCost.Insert(mySqlConnection, myDataSet.Tables(0).Rows(x).Item("TransactionDate"), Nothing, myDataSet.Tables(0).Rows(x).Item("TransactionLocationToID"), myDataSet.Tables(0).Rows(x).Item("AssetID"), myDataSet.Tables(0).Rows(x).Item("AssetUserDefined6"), True, Nothing)
                                Else
                                    'update location
                                    Call clsaCost.UpdateLocation(mySqlConnection, guidCostID)
                                End If
                            End If
                            Application.DoEvents()
                            If bgSynchCost.CancellationPending Then
                                Exit For
                            End If
                        Catch LoopEX As Exception
                        End Try
                    Next
                    mySqlConnection.Close()
                End Using
                myDataSet.Clear()
                myDataSet.Dispose()

                If bgSynchCost.CancellationPending Then
                    Exit Do
                End If

                'update cost with correct location
                SQLString = "SELECT aCost.CostID " &
                            "FROM aCost INNER JOIN " &
                                        "eaAsset ON aCost.AssetID = eaAsset.AssetID INNER JOIN " &
                                        "eaLocation ON eaAsset.LocationID = eaLocation.LocationID " &
                            "WHERE (eaAsset.LocationID - aCost.LocationID <> 0) AND " &
                                    "(eaLocation.LocationName LIKE N'store') AND " &
                                    "(aCost.CostIsActive = 1)"
                ' Picks active costs whose location differs from the asset's current location, but
                ' only when that current location is named store. LIKE without wildcards compares
                ' the whole name, so case sensitivity follows the database collation.
                Using mySqlConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Dim mySqlCommand As New SqlClient.SqlCommand(SQLString, mySqlConnection)
                    mySqlConnection.Open()
                    myDataSet = New DataSet
                    Dim mySqlAdapter As New SqlClient.SqlDataAdapter(mySqlCommand)
                    mySqlAdapter.Fill(myDataSet, "aCost")
                    mySqlConnection.Close()
                End Using

                If bgSynchCost.CancellationPending Then
                    Exit Do
                End If

                Using mySqlConnection1 As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                    Dim mySqlCommand1 As New SqlClient.SqlCommand(SQLString, mySqlConnection1)
                    mySqlConnection1.Open()
                    ' Each cost found is passed to UpdateLocation on a connection held open for
                    ' the whole batch, with a cancellation check after each one.
                    For x = 0 To myDataSet.Tables(0).Rows.Count - 1
                        Application.DoEvents()
                        'need to check new and old location status
                        guidCostID = If(myDataSet.Tables(0).Rows(x).Item("CostID") Is Nothing, New Guid, DirectCast(myDataSet.Tables(0).Rows(x).Item("CostID"), Guid))
                        Call clsaCost.UpdateLocation(mySqlConnection1, guidCostID)
                        Application.DoEvents()
                        If bgSynchCost.CancellationPending Then
                            Exit For
                        End If
                    Next
                    mySqlConnection1.Close()
                End Using

                'update total cost 
                Call clsaCost.UpdateTotalCost()
                If bgSynchCost.CancellationPending Then
                    Exit Do
                End If

                Application.DoEvents()


            Loop

            ' This point is reached only through a cancellation exit, so e.Cancel is always set
            ' here.
            If bgSynchCost.CancellationPending Then e.Cancel = True
        Catch bgSynchCostEX As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' This is the last worker in the cost chain, so nothing is started after it.
    ''' </summary>
    Private Sub bgSynchCost_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgSynchCost.RunWorkerCompleted
        If e.Error IsNot Nothing Then LogError("frmMainParent - bgSynchCost:" & e.Error.Message)
        If e.Error Is Nothing Then
            If e.Cancelled Then
                bgSynchCost.Dispose()
                Exit Sub
            End If
        End If
    End Sub

#End Region


#Region " bg_CorrectCostMoveBetweenLocations - corrects cost when assets are moved between locations "

    Private WithEvents bg_CorrectCostMoveBetweenLocations As System.ComponentModel.BackgroundWorker
    Private Sub bg_CorrectCostMoveBetweenLocations_Start()
        bg_CorrectCostMoveBetweenLocations.WorkerSupportsCancellation = True
        bg_CorrectCostMoveBetweenLocations.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Swallows any exception from CancelAsync, as the other stop methods do.
    ''' </summary>
    Private Sub bg_CorrectCostMoveBetweenLocations_Cancel()
        Try
            bg_CorrectCostMoveBetweenLocations.CancelAsync()
        Catch bg_CorrectCostMoveBetweenLocationsEX As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs once. For each asset with more than one open cost, it gives each open cost an end date
    ''' at the first later move to a different location. A cost with no such move stays open.
    ''' </summary>
    Private Sub bg_CorrectCostMoveBetweenLocations_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bg_CorrectCostMoveBetweenLocations.DoWork

        Dim SQLString As String
        Dim myDataSet As New DataSet
        Try

            Using mySqlConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                mySqlConnection.Open()
                ' Only assets with two or more open costs are visited; an asset with a single open
                ' cost is left untouched.
                SQLString = "SELECT AssetID, COUNT(*) AS Count " &
                            "FROM aCost " &
                            "WHERE(CostEndDate Is NULL) " &
                            "GROUP BY AssetID " &
                            "HAVING (COUNT(*) > 1)"
                Dim mySqlCommand = New SqlClient.SqlCommand(SQLString, mySqlConnection)
                Dim mySqlAdapter As New SqlClient.SqlDataAdapter(mySqlCommand)
                mySqlAdapter.Fill(myDataSet, "aCost")
                Dim lngAssetID As Long
                Dim myDataSet1 As DataSet
                Dim dtCostStartDate As Date
                Dim intLocationID As Integer
                Dim guidCostID As Guid
                For x As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                    lngAssetID = myDataSet.Tables(0).Rows(x).Item("AssetID")

                    ' The asset's open costs are read oldest first, and each one is checked on its
                    ' own against that asset's transactions.
                    SQLString = "SELECT CostID, CostStartDate, CostEndDate, LocationID, AssetID, CostRate, " &
                                        "CostIsActive, CostTotal " &
                                "FROM aCost " &
                                "WHERE (AssetID = @AssetID) AND " &
                                        "(CostEndDate IS NULL) " &
                                "ORDER BY CostStartDate"


                    mySqlCommand = New SqlClient.SqlCommand(SQLString, mySqlConnection)
                    mySqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
                    mySqlAdapter = New SqlClient.SqlDataAdapter(mySqlCommand)
                    myDataSet1 = New DataSet
                    mySqlAdapter.Fill(myDataSet1, "tTransactions")

                    For x1 As Integer = 0 To myDataSet1.Tables(0).Rows.Count - 1
                        dtCostStartDate = myDataSet1.Tables(0).Rows(x1).Item("CostStartDate")
                        intLocationID = myDataSet1.Tables(0).Rows(x1).Item("LocationID")
                        guidCostID = If(myDataSet1.Tables(0).Rows(x1).Item("CostID") Is Nothing, New Guid, DirectCast(myDataSet1.Tables(0).Rows(x1).Item("CostID"), Guid))


                        ' Reads every transaction for the asset from the window start up to now,
                        ' oldest first, so the first match in the loop below is the earliest
                        ' qualifying move.
                        SQLString = "SELECT TransactionID, TransactionDate, TransactionLocationToID, TransactionLocationFromID, AssetID, UserID, ReasonID, TransactionComments, " &
                                        "TransactionTypeID, TransactionPO, TransactionInvoice, TransactionAssignedTo, TransactionCost, TransactionAssignedType, ContactID, " &
                                        "TransactionIsCurrent, TransactionIsCost, TransactionIsUpdated " &
                                "FROM eaTransaction " &
                                "WHERE (AssetID = @AssetID) AND " &
                                        "(TransactionDate BETWEEN CONVERT(DATETIME, @DateFrom, 102) AND " &
                                                            "CONVERT(DATETIME, @DateTo, 102)) " &
                                "ORDER BY TransactionDate"

                        mySqlCommand = New SqlClient.SqlCommand(SQLString, mySqlConnection)
                        mySqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
                        ' The window opens ten minutes before the cost start, so a move logged
                        ' shortly before the cost row is still read; the loop below passes over
                        ' it. A cost starting at 09:05 reads transactions from 08:55 up to now.
                        mySqlCommand.Parameters.AddWithValue("@DateFrom", Format(dtCostStartDate.AddMinutes(-10), "yyyy-MM-dd HH:mm:ss"))
                        mySqlCommand.Parameters.AddWithValue("@DateTo", Format(Now(), "yyyy-MM-dd HH:mm:ss"))
                        mySqlAdapter = New SqlClient.SqlDataAdapter(mySqlCommand)
                        Dim myDataSet2 As New DataSet
                        mySqlAdapter.Fill(myDataSet2, "tTransactions")

                        ' Example: an asset has open costs at location 5 from 09:00 and at
                        ' location 7 from 11:00, and one move to location 7 at 11:00. The first
                        ' cost reads from 08:50, meets the 11:00 move to 7 and ends at 11:00. The
                        ' second cost reads from 10:50 and sees the same move, but it targets its
                        ' own location 7, so the cost stays open.
                        For x2 As Integer = 0 To myDataSet2.Tables(0).Rows.Count - 1
                            ' The first transaction in date order, not before the cost start, that
                            ' targets another location ends this cost at that transaction's date.
                            ' Later transactions are not looked at.
                            If intLocationID <> myDataSet2.Tables(0).Rows(x2).Item("TransactionLocationToID") AndAlso CDate(myDataSet2.Tables(0).Rows(x2).Item("TransactionDate")) >= dtCostStartDate Then
                                Dim dtCostEndDate As Date = myDataSet2.Tables(0).Rows(x2).Item("TransactionDate")
                                ' The end date goes to clsaCost.Update as a typed SqlParameter
                                ' named @CostEndDate, on the connection shared by this whole run.
                                Call clsaCost.Update(mySqlConnection, guidCostID, New SqlClient.SqlParameter("@CostEndDate", dtCostEndDate))
                                Exit For
                            End If
                        Next

                    Next

                Next
                mySqlConnection.Close()
            End Using


        Catch CheckMaintenanceEX As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' A run that ends without error disposes this worker before starting bgSynchCost. A cancelled
    ''' run disposes it and starts nothing.
    ''' </summary>
    Private Sub bg_CorrectCostMoveBetweenLocations_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg_CorrectCostMoveBetweenLocations.RunWorkerCompleted
        If e.Error IsNot Nothing Then LogError("frmMainParent - bg_CorrectCostMoveBetweenLocations:" & e.Error.Message)
        If e.Error Is Nothing Then
            If e.Cancelled Then
                bg_CorrectCostMoveBetweenLocations.Dispose()
                Exit Sub
            End If
            bg_CorrectCostMoveBetweenLocations.Dispose()
            bgSynchCost_Start()
        End If
    End Sub

#End Region


#Region " bgRestore "

    ''' <summary>
    ''' The backup file path travels as the worker's argument, so DoWork reads it from e.Argument
    ''' rather than from a shared field.
    ''' </summary>
    Private Sub bgRestore_Start(ByVal strBackupFile As String)
        bgRestore.WorkerSupportsCancellation = True
        bgRestore.RunWorkerAsync(strBackupFile)
    End Sub

    ''' <summary>
    ''' Restores the backup file File > Database > Restore picked over this window's catalog, with
    ''' the restore of frmSQLBackupRestore_Auto (through master, single user while it runs).
    ''' </summary>
    Private Sub bgRestore_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgRestore.DoWork
        Using frmRestore As New frmSQLBackupRestore_Auto(gConnectionString, "Restore", CStr(e.Argument))
            ' The database restored is the Initial Catalog named in gConnectionString, which is
            ' the same connection string handed to the restore form above.
            frmRestore.RestoreDatabase(New SqlConnectionStringBuilder(gConnectionString).InitialCatalog, CStr(e.Argument))
        End Using
        ' The path is handed back as the result, so the completion message can name the file.
        e.Result = e.Argument
    End Sub

    ''' <summary>
    ''' There is no Cancelled branch, and DoWork never sets e.Cancel, so every run ends in one of
    ''' these two message boxes. A failure is logged before it is shown.
    ''' </summary>
    Private Sub bgRestore_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgRestore.RunWorkerCompleted
        If e.Error Is Nothing Then
            MessageBox.Show("Database restored from " & CStr(e.Result) & ".", "Restore", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            LogError("frmMainParent - bgRestore:" & e.Error.Message)
            MessageBox.Show("Restore failed - " & e.Error.Message, "Restore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region

#End Region

End Class

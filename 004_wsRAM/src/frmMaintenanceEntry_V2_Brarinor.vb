' Records completed maintenance against assets. A location tree and search fields filter a grid of
' maintained assets that are not disposed. The user ticks rows and picks who did the work, the
' condition, cost, mileage and completion date. Save then writes a transaction for each ticked
' asset and recomputes its next due date. PopulateDG is the single grid loader, and load, search,
' tree double-click, asset selection and Save all reach it through the shared region, zone, site
' and location fields. Globals such as gAssetID, gEmployeeID, gCompanyID and gMaintenanceWarning
' pass values between this form, its dialogs and the parent, and a background worker can wait on
' an RFID reader to fill the asset box.
#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports Infragistics.Win

#End Region

Public Class frmMaintenanceEntry_V2_Brarinor

#Region " Variables "
    ''' <summary>
    ''' Set only by the constructor that takes a form. Load reads its WindowState, and Save casts it
    ''' to frmMainParent, so both depend on it being set.
    ''' </summary>
    Private FormParent As Form
    Private WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Location filters handed to PopulateDG. Each is used as a LIKE prefix with "%" appended, so
    ''' an empty value matches any name. They are set from the global defaults, reset in
    ''' populate_tvLocationMenu and overwritten by a tree double-click.
    ''' </summary>
    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    ''' <summary>
    ''' Starts empty and is not set from any default, so only a tree double-click on a
    ''' location-level node fills it.
    ''' </summary>
    Private m_strLocation As String = ""

    ''' <summary>
    ''' Runs the blocking RFID wait off the UI thread; its DoWork and RunWorkerCompleted handlers
    ''' are below.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker


#End Region

#Region " Constructer "
    ''' <summary>
    ''' Stores the calling form for Load and Save, and seeds the region, zone and site filters from
    ''' the global defaults.
    ''' </summary>
    Public Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite

    End Sub

    ''' <summary>
    ''' Seeds the same filter defaults but leaves FormParent as Nothing, while Load and Save both
    ''' read FormParent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite

    End Sub

#End Region

#Region " Private Functions/Methods "

#Region " RFiD "
    ' Start Monitor
    Private Sub CallRFiDMonitor()
        ' The button text doubles as the reader state: "Waiting..." while the worker runs, "Read
        ' Tag" when idle, and btnReadTag_Click branches on it. If the worker is already busy,
        ' RunWorkerAsync throws and the empty Catch swallows it, so the button stays disabled
        ' until the running job completes.
        Try


            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."

            ' Lets the disabled button and its new text repaint before the worker starts.
            Application.DoEvents()

            ' No argument is passed, so e.Argument in DoWork is Nothing.
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception

        End Try
    End Sub

    ' Use to stop Thread
    Private Sub StopThread()

        ' Called from FormClosing. Only Dispose is called; no cancel request is sent to the
        ' running wait.
        BackgroundWorker1.Dispose()


    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Runs on the worker thread. The string from WaitForRFiDData becomes e.Result, which
        ' RunWorkerCompleted reads on the UI thread.
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        ' This is called on a separate (non-UI thread)
        e.Result = WaitForRFiDData(e.Argument, worker, e)


    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' Runs on the UI thread, so controls can be set directly. An error shows its message, a
        ' cancel does nothing, and a result is trimmed and cut to the first intRFiDCodeLength
        ' characters with the 1-based Mid. With length 8, " AB123456XYZ " becomes "AB123456".
        If e.Error IsNot Nothing Then
            'work failed.  This will not be a cross thread exception, and an invoke is not needed
            MsgBox(e.Error.Message)


        ElseIf e.Cancelled Then
            'work cancelled.  This will not be a cross thread exception, and an invoke is not needed

        Else
            txtAsset.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)

        End If

        ' Reached in all three outcomes, so the button always returns to its idle state and text.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"

    End Sub

    ''' <summary>
    ''' Executes on the worker thread, so it must not touch form controls. It blocks in
    ''' clsReadRFiD.MonitorSerialPort and returns that string as the function result.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String

        Dim objclsReadRFiD As clsReadRFiD = New clsReadRFiD

        WaitForRFiDData = objclsReadRFiD.MonitorSerialPort()

    End Function

#End Region

#Region " Populate "

    ''' <summary>
    ''' Builds the grid in four stages. It picks and runs a dated or undated asset query, adds a
    ''' Selected column, drops assets whose odometer schedule is not yet due by distance, then binds
    ''' the result to dg. blnSelected sets the starting tick of every row.
    ''' </summary>
    Private Sub PopulateDG(ByVal strRegionName As String, ByVal strZoneName As String, ByVal strSiteName As String, ByVal strLocationName As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal blnIsCheckedOut As Boolean, ByVal blnSelected As Boolean, ByVal blnDoDate As Boolean)


        Dim blnTemp As Boolean = blnSelected
        Dim ds As DataSet = New DataSet

        Dim sSQL As String
        Dim cmd As SqlCommand
        Dim dr As DataRow
        Dim dt As DataSet

        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim intCurrentMileage As Integer
        Dim intMaintenanceCycleKm As Integer

        Dim lastTransactionMileAge As String
        Dim arrDeletedItems As ArrayList = New ArrayList

        Dim strMaintenanceNoDaysAdvancedWarning As String



        Try

            Dim dtmNow As DateTime

            ' Warning mode, requested by Load, limits rows to assets whose next maintenance falls
            ' between a fixed early date and the end of the day N days from now, so overdue and
            ' soon-due assets are listed.
            If gMaintenanceWarning = True Then

                Dim intRec As Integer = 1

                ' Default
                Try


                    ' N comes from the MaintenanceWarningNoDaysAdvance setting. An empty value
                    ' becomes 1, and a value CInt cannot convert throws into the empty Catch,
                    ' leaving intRec at its default of 1.
                    strMaintenanceNoDaysAdvancedWarning = clsxConfigurations.GetValue("MaintenanceWarningNoDaysAdvance")
                    If String.IsNullOrEmpty(strMaintenanceNoDaysAdvancedWarning) Then strMaintenanceNoDaysAdvancedWarning = 1
                    intRec = CInt(strMaintenanceNoDaysAdvancedWarning)

                Catch ex As Exception

                End Try
               
                ' The upper date bound is spliced into the SQL text, while the name filters and
                ' flags are parameters; the string stays open so the date can be appended below.
                sSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, xDepartment.DepartmentName, " _
                & "eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " _
                & "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON " _
                & "eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " _
                & "eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaLocation.LocationName LIKE @LocationName) AND (eaSite.SiteName LIKE @SiteName) AND " _
                & "(eaAsset.AssetNo LIKE @AssetNo) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND  (eaAsset.AssetIsDisposed = @AssetIsDisposed) AND " _
                & "(eaAsset.AssetIsMaintained = @AssetIsMaintained) AND (eaAsset.AssetNextMaintenance BETWEEN CONVERT(DATETIME, " _
                & "'2000-01-01 00:00:00',  102) AND CONVERT(DATETIME, '"


                dtmNow = Now()

                ' With N = 1 the bound is tomorrow 23:59:59, so an asset due today, tomorrow or
                ' overdue is kept, and one due in two days is not. Rows are ordered by due date.
                sSQL = sSQL & Format(dtmNow.AddDays(intRec), "yyyy-MM-dd") & " 23:59:59', 102)) " _
                & "AND (eaZone.ZoneName LIKE @ZoneName) AND (eaRegion.RegionName LIKE @RegionName) AND (eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut) ORDER BY eaAsset.AssetNextMaintenance"


            Else

                ' Undated mode uses the same columns, joins and parameters with no date limit,
                ' still ordered by due date.
                sSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, xDepartment.DepartmentName, " _
                & "eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " _
                & "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON " _
                & "eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " _
                & "eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaAsset.AssetIsDisposed = @AssetIsDisposed) AND (eaRegion.RegionName LIKE @RegionName) AND " _
                & "(eaZone.ZoneName LIKE @ZoneName) AND (eaAsset.AssetNo LIKE @AssetNo) AND (eaSite.SiteName LIKE @SiteName) AND (eaLocation.LocationName LIKE @LocationName) AND " _
                & "(eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND (eaAsset.AssetIsMaintained = @AssetIsMaintained) AND (eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut) " _
                & "ORDER BY eaAsset.AssetNextMaintenance"


            End If



            ' The Using block closes the connection after Fill, while ds keeps the loaded rows.
            Using conn As New SqlConnection(gConnectionString)


                ' create the command object
                cmd = New SqlCommand(sSQL, conn)

                ' open the connection
                conn.Open()

                With cmd
                    ' Each text filter gets a trailing "%", giving a prefix match. An empty filter
                    ' becomes "%" and matches any non-null name, and a "%" or "_" typed by the
                    ' user acts as a LIKE wildcard.
                    .Parameters.AddWithValue("@RegionName", strRegionName & "%").Value = strRegionName & "%"
                    .Parameters.AddWithValue("@ZoneName", strZoneName & "%").Value = strZoneName & "%"
                    .Parameters.AddWithValue("@SiteName", strSiteName & "%").Value = strSiteName & "%"
                    .Parameters.AddWithValue("@LocationName", strLocationName & "%").Value = strLocationName & "%"
                    .Parameters.AddWithValue("@AssetNo", strAssetNo & "%").Value = strAssetNo & "%"
                    .Parameters.AddWithValue("@AssetTypeDescription", strAssetTypeDescription & "%").Value = strAssetTypeDescription & "%"
                    ' Disposed and maintained are fixed, and AssetIsCheckedOut must equal the
                    ' checkbox, so one load lists either checked-out or not-checked-out assets,
                    ' never both.
                    .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                    .Parameters.AddWithValue("@AssetIsMaintained", True).Value = True
                    .Parameters.AddWithValue("@AssetIsCheckedOut", blnIsCheckedOut).Value = blnIsCheckedOut

                End With

                ' create a data adapter
                Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)

                ' Use the DataAdapter to fill the DataSet
                da.Fill(ds, "table1")

            End Using

            ' The column type comes from blnTemp, which makes it Boolean. dg_InitializeLayout,
            ' dg_InitializeRow and Save all expect this column.
            ds.Tables(0).Columns.Add("Selected", blnTemp.GetType())

            For Each dr In ds.Tables(0).Rows

                dr("Selected") = blnTemp

            Next dr

            ' Odometer pass: for each listed asset, find its schedules whose tab value is 4 and
            ' compare the distance since the last recorded reading with the cycle length.
            If ds.Tables(0).Rows.Count > 0 Then


                ' Need to check for maintenance Due KM previous warning kms
                For Each du As DataRow In ds.Tables(0).Rows

                    dt = New DataSet

                    ' AssetID is concatenated from the loaded row, and CurrentOdo is an alias for
                    ' AssetUserDefined10. An asset with no tab-4 schedule returns no rows and is
                    ' left alone.
                    sSQL = "SELECT     dbo.eaAsset.AssetID, dbo.eaMaintenance.MaintenanceID, dbo.eaMaintenanceOccurs.MaintenanceOccursID, " _
                                & "dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected, " _
                                & "dbo.eaMaintenanceOccurs.MaintenanceOccursDescription, dbo.eaAsset.AssetUserDefined10 AS CurrentOdo " _
                                & "FROM         dbo.eaMaintenance INNER JOIN " _
                                & "dbo.eaMaintenanceOccurs ON dbo.eaMaintenance.MaintenanceOccursID = dbo.eaMaintenanceOccurs.MaintenanceOccursID INNER JOIN " _
                                & "dbo.eaAsset ON dbo.eaMaintenance.MaintenanceID = dbo.eaAsset.MaintenanceID " _
                                & "WHERE     (dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) AND (dbo.eaAsset.AssetID = " & du("AssetID") & ")"


                    dt = clsGeneralMethods.returnSQLDataset(sSQL, "TableMileageMaintenance")


                    ' Loop through dt
                    For Each dr In dt.Tables(0).Rows

                        ' Newest first, so Rows(0) below is the latest transaction of type 1 for
                        ' that asset.
                        sSQL = "SELECT TransactionID, TransactionDate, AssetID, TransactionComments, TransactionTypeID FROM dbo.eaTransaction WHERE(TransactionTypeID = 1) And (AssetID =" & dr("AssetID") & ") " _
                            & "ORDER BY TransactionDate DESC "

                        Dim dsMileageMaintenanceOverDue As DataSet = New DataSet

                        dsMileageMaintenanceOverDue = clsGeneralMethods.returnSQLDataset(sSQL, "TableMileageMaintenanceOverDue")

                        If Not dsMileageMaintenanceOverDue Is Nothing Then

                            ' First TransactionComments ie  80/06/2014 Mileage 54321
                            If Not dsMileageMaintenanceOverDue.Tables(0) Is Nothing Then

                                If dsMileageMaintenanceOverDue.Tables(0).Rows.Count > 0 Then

                                    ' Only that newest comment is examined; older transactions are
                                    ' not searched for a reading.
                                    lastTransactionMileAge = dsMileageMaintenanceOverDue.Tables(0).Rows(0)("TransactionComments")

                                    ' Looks for the " Mileage " text that Save appends to the
                                    ' transaction description, followed by the reading.
                                    j = lastTransactionMileAge.IndexOf("Mileage")

                                    ' A tail that is not a number, or an asset with no odometer
                                    ' value, counts as no reading, and the asset stays listed.
                                    If j >= 0 AndAlso IsNumeric(lastTransactionMileAge.Substring(j + 8)) AndAlso IsNumeric(dr("CurrentOdo")) Then

                                        ' "Mileage" is 7 characters plus one space, so the reading
                                        ' starts 8 past j. In "... Mileage 54321" the tail is
                                        ' "54321".
                                        i = lastTransactionMileAge.Substring(j + 8)


                                        ' CurrentOdo comes from eaAsset.AssetUserDefined10, and
                                        ' for this schedule type MaintenanceOccursDescription
                                        ' holds the cycle length in km, which must convert to
                                        ' Integer or the whole load fails.
                                        intCurrentMileage = dr("CurrentOdo")

                                        intMaintenanceCycleKm = CInt(dr("MaintenanceOccursDescription"))

                                        ' Hides the asset while the distance since the last
                                        ' reading is below the cycle. With a last reading of
                                        ' 54321, an odometer of 60000 and a cycle of 10000, the
                                        ' distance is 5679 and the asset is hidden. With an
                                        ' odometer of 64400 the distance is 10079 and it stays.
                                        If intCurrentMileage - i < intMaintenanceCycleKm Then


                                            ' An asset can be added more than once when it has
                                            ' several tab-4 schedules; Contains below handles the
                                            ' duplicates.
                                            arrDeletedItems.Add(dr("AssetID"))

                                        End If

                                    End If


                                End If

                            End If

                        End If


                    Next

                Next

                ' Select() returns an array snapshot, so deleting rows while looping does not
                ' change the collection being enumerated. Deleted rows drop out of the bound view.
                For Each dr In ds.Tables(0).Select

                    If arrDeletedItems.Contains(dr("AssetID")) Then
                        dr.Delete()
                    End If

                Next dr

            End If


            ' The grid is rebound only after every step has succeeded, so an exception earlier
            ' leaves the previous rows showing.
            With dg

                .DataSource = ds.Tables(0)
                .PerformAction(UltraWinGrid.UltraGridAction.FirstRowInGrid)

            End With

            ' Pumps pending messages so the binding settles before dg.Rows.Count is read for the
            ' position text.
            Application.DoEvents()
            txtGridLocation.Text = 1 & " of " & dg.Rows.Count

        Catch ex As Exception

            ' Any failure in the queries, the odometer pass or the binding ends the load here with
            ' one message.
            MessageBox.Show("PopulateDG:" & ex.Message)

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Column keys must match the columns returned by PopulateDG plus the added Selected column, or
    ''' the lookup throws. Every visible data column is set to NoEdit, which leaves Selected as the
    ''' column the user can change.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        With dg

            .DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
            .DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

            .DisplayLayout.Bands(0).Columns("AssetID").Hidden = True


            .DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
            .DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
            .DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetItemBarCode").Width = 70
            .DisplayLayout.Bands(0).Columns("AssetItemBarCode").Header.Caption = "Barcode"
            .DisplayLayout.Bands(0).Columns("AssetItemBarCode").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 80
            .DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
            .DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
            .DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
            .DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("SiteName").Width = 100
            .DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
            .DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("LocationName").Width = 70
            ' The location header uses the global g_strLocationName, not a fixed caption.
            .DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName
            .DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True

            .DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
            .DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
            .DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
            .DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
            .DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
            .DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
            .DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Width = 70
            .DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Header.Caption = "Due"
            ' Shows only the date part of the due date, as day/month/year.
            .DisplayLayout.Bands(0).Columns("AssetNextMaintenance").Format = "dd/MM/yyyy"
            .DisplayLayout.Bands(0).Columns("AssetNextMaintenance").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .DisplayLayout.Bands(0).Columns("Selected").Width = 50

        End With

    End Sub

    ''' <summary>
    ''' Checked-out assets are drawn red on silver and their Selected cell is locked. Save only
    ''' handles ticked rows, so these cannot be ticked for saving from the grid.
    ''' </summary>
    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow

        If CBool(e.Row.Cells("AssetIsCheckedOut").Value) = True Then

            e.Row.CellAppearance.ForeColor = Color.Red
            e.Row.CellAppearance.BackColor = Color.Silver
            e.Row.Cells("Selected").Activation = UltraWinGrid.Activation.NoEdit

        End If

    End Sub

    ''' <summary>
    ''' Returns focus to the asset box whenever the pointer leaves the grid, so typed input lands
    ''' there.
    ''' </summary>
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Only the condition list is filled here; the assigned-to list is filled when osCheckedOutTo
    ''' changes.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateCondition()

    End Sub

    Private Sub PopulateCondition()
        ' populate Condition dropdown

        Try

            Dim ds As DataSet
            ds = clsDatabaseFunctions.ConditionGetDataset("", True)

            ' The grid combo shows ConditionDescription and stores ConditionID, which Save reads
            ' as the new condition.
            cbCondition.DataSource = ds.Tables(0)

            cbCondition.ValueMember = "ConditionID"
            cbCondition.DisplayMember = "ConditionDescription"
            cbCondition.DataBind()

            ' Preselects the condition whose ID is returned for "Good".
            cbCondition.Value = clsDatabaseFunctions.ConditionGetID("Good")

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Any option value other than "Employee" loads companies.
    ''' </summary>
    Private Sub PopulateAssignedTo()

        Try

            If osCheckedOutTo.Value = "Employee" Then
                PopulateAssignedToEmployee()
            Else
                PopulateAssignedOutToCompany()
            End If


        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateCondition :" & ex.Message)
        End Try

    End Sub

    Private Sub PopulateAssignedToEmployee()

        ' populate Employee dropdown

        Try

            Dim ds As DataSet = clsxContacts.GetEmployeeDataset()

            cbAssignedTo.DataSource = ds.Tables(0)

            ' In employee mode cbAssignedTo.Value is a ContactID. In company mode it is a
            ' CompanyID, and Save builds its contact query on that difference.
            cbAssignedTo.ValueMember = "ContactID"
            cbAssignedTo.DisplayMember = "ContactLastName"
            cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateEmployees :" & ex.Message)
        End Try

    End Sub

    Private Sub PopulateAssignedOutToCompany()
        ' populate Company dropdown

        Try

            Dim ds As DataSet = clsxCompanies.GetDataSetSort("CompanyName")

            cbAssignedTo.DataSource = ds.Tables(0)

            cbAssignedTo.ValueMember = "CompanyID"
            cbAssignedTo.DisplayMember = "CompanyName"
            cbAssignedTo.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateAssignedOutToCompany :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The employee layout reaches columns 0 to 3 by position, so GetEmployeeDataset must return at
    ''' least four columns, with first and last names in the first two. The company layout hides
    ''' column 0 and captions column 1 as the name.
    ''' </summary>
    Private Sub cbAssignedTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAssignedTo.InitializeLayout

        If osCheckedOutTo.Value = "Employee" Then

            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "First Name"
            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Last Name"
            cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Width = 0
            cbAssignedTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Width = 0
            cbAssignedTo.DisplayLayout.Bands(0).Columns(3).Hidden = True

        Else

            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "id"
            cbAssignedTo.DisplayLayout.Bands(0).Columns(0).Hidden = True
            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Width = 150
            cbAssignedTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Name"


        End If

    End Sub

#End Region

#Region " Search "

    ''' <summary>
    ''' Uses the current tree filters, the asset number and description text as prefixes, and the
    ''' checked-out box, with rows unticked. It runs the dated query only while gMaintenanceWarning
    ''' is True, and Load clears that flag after its first load.
    ''' </summary>
    Private Sub Search()

        PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtAssetDescription.Text, chkIsCheckedOut.Checked, False, False)


    End Sub

#End Region

#End Region

#Region " Events "

#Region " Buttons "

#Region " Search Events "

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' The asset dialog returns its choice through gAssetID, where 0 means nothing was picked.
    ''' </summary>
    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim frmAssetSelect As New frmAssetSelect

            frmAssetSelect.ShowDialog()

            If gAssetID <> 0 Then
                PopulateAfterAssetSelect()
            End If

        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        Finally

        End Try

    End Sub

#End Region

#Region " Grid Navigation "

    ''' <summary>
    ''' Each navigation button acts only when there are at least two rows. The position text is
    ''' 1-based: ActiveRow.Index 0 shows "1 of N".
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click

        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

#Region " Form "

    ''' <summary>
    ''' Disposes the RFID worker as the form closes.
    ''' </summary>
    Private Sub frmMaintenanceEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()

    End Sub

    ''' <summary>
    ''' Load order matters. The tree is built first because it resets the filter fields, the combos
    ''' are filled next, and the grid is loaded last from those filters.
    ''' </summary>
    Private Sub frmMaintenanceEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Follows the parent's maximized state; FormParent must be set or this line throws.
        If FormParent.WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If

        lblStatus.Visible = False

        populate_tvLocationMenu()

        ' Clears any asset ID left by another form so a stale selection is not used.
        gAssetID = 0

        PopulateComboBoxes()

        ' Setting the option raises ValueChanged when the value differs, which fills the
        ' assigned-to list for employees.
        osCheckedOutTo.Value = "Employee"

        ClearFields()


        ' gMaintenanceWarning is one-shot: the first load uses the dated warning query, then the
        ' flag is cleared so later searches list all due dates.
        If gMaintenanceWarning = True Then

            PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation, txtAsset.Text, txtAssetDescription.Text, chkIsCheckedOut.Checked, False, True)
            ' turn off
            gMaintenanceWarning = False

        Else

            ' The location filter gets "Rosh" appended before the "%" prefix wildcard. With an
            ' empty location the pattern becomes "Rosh%", so only locations whose name starts with
            ' that text are listed. The same filter is used after asset selection and after Save.
            PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation & "Rosh", txtAsset.Text, txtAssetDescription.Text, chkIsCheckedOut.Checked, False, True)

        End If



        ' With RFID enabled, the reader wait starts as soon as the form loads; otherwise the read
        ' button is hidden.
        If blnRFiDIsEnable Then
            CallRFiDMonitor()


        Else

            btnReadTag.Visible = False

        End If

        txtAsset.Focus()


    End Sub

    ''' <summary>
    ''' Looks up the asset number for gAssetID, puts it in the asset box, and reloads the grid
    ''' filtered by it. If no row comes back, Rows(0) throws and the message is shown.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Try

            Dim strSearch As String = ""

            strSearch = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0)("AssetNo")

            txtAsset.Text = strSearch

            PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation & "Rosh", txtAsset.Text, txtAssetDescription.Text, chkIsCheckedOut.Checked, False, False)

        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        Finally

        End Try

    End Sub


    ''' <summary>
    ''' Builds a Root, Region, Zone, Site, Location tree from the active rows of four tables, then
    ''' selects the default node.
    ''' </summary>
    Private Sub populate_tvLocationMenu()

        Dim dsRegion As New DataSet
        Dim dsZone As New DataSet
        Dim dsSite As New DataSet
        Dim dsLocation As New DataSet
        Dim strSQL As String
        Dim dv As DataView
        Dim dvZone As DataView
        Dim dvSite As DataView
        Dim dvLocation As DataView

        Using conn As New SqlConnection(gConnectionString)
            Dim cmd As SqlCommand
            Dim cmdZone As SqlCommand
            Dim cmdSite As SqlCommand
            Dim cmdLocation As SqlCommand

            ' All four fills share one open connection. Each query keeps only active rows, sorted
            ' by name.
            conn.Open()

            strSQL = "SELECT RegionID, RegionName, RegionIsActive FROM eaRegion WHERE(RegionIsActive = 1) ORDER BY RegionName"


            cmd = New SqlCommand(strSQL, conn)
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            da.Fill(dsRegion, "eaRegion")

            strSQL = "SELECT ZoneID, ZoneName, ZoneIsActive, RegionID FROM eaZone WHERE(ZoneIsActive = 1)ORDER BY ZoneName"


            cmdZone = New SqlCommand(strSQL, conn)
            Dim daZone As SqlDataAdapter = New SqlDataAdapter(cmdZone)
            daZone.Fill(dsZone, "eaZone")

            strSQL = "SELECT SiteID, SiteName, SiteIsActive, ZoneID FROM eaSite WHERE(SiteIsActive = 1)ORDER BY SiteName"


            cmdSite = New SqlCommand(strSQL, conn)
            Dim daSite As SqlDataAdapter = New SqlDataAdapter(cmdSite)
            daSite.Fill(dsSite, "eaSite")

            strSQL = "SELECT LocationID, LocationName, LocationIsActive, SiteID FROM eaLocation WHERE(LocationIsActive = 1)ORDER BY LocationName"


            cmdLocation = New SqlCommand(strSQL, conn)
            Dim daLocation As SqlDataAdapter = New SqlDataAdapter(cmdLocation)
            daLocation.Fill(dsLocation, "eaLocation")

            conn.Close()

        End Using

        ' The views are filtered in memory for each parent node, so there are four queries in
        ' total rather than one per node.
        dv = New DataView(dsRegion.Tables(0))
        dvZone = New DataView(dsZone.Tables(0))
        dvSite = New DataView(dsSite.Tables(0))
        dvLocation = New DataView(dsLocation.Tables(0))

        ' The root carries g_strMenuHeader and becomes element 0 when the double-click handler
        ' splits a node path.
        Dim currentNode = New TreeNode(g_strMenuHeader)
        tvLocationMenu.Nodes.Add(currentNode)

        Dim rowView As DataRowView
        Dim rowViewZone As DataRowView
        Dim rowViewSite As DataRowView
        Dim rowViewLocation As DataRowView

        For Each rowView In dv

            ' The name is both the node key and its text. Nodes.Find looks nodes up by this key,
            ' so the same name under two parents gives two nodes with one key.
            Dim tnRegion As TreeNode = tvLocationMenu.Nodes(0).Nodes.Add(rowView("RegionName"), rowView("RegionName"))

            ' RowFilter is rebuilt from the numeric parent ID on each pass; zones, sites and
            ' locations are nested the same way.
            dvZone.RowFilter = "RegionID = " & rowView("RegionID")
            dvZone.Sort = "ZoneName"

            For Each rowViewZone In dvZone

                Dim tnZone As TreeNode = tnRegion.Nodes.Add(rowViewZone("ZoneName"), rowViewZone("ZoneName"))


                dvSite.RowFilter = "ZoneID = " & rowViewZone("ZoneID")
                dvSite.Sort = "SiteName"


                For Each rowViewSite In dvSite

                    Dim tnSite As TreeNode = tnZone.Nodes.Add(rowViewSite("SiteName"), rowViewSite("SiteName"))


                    dvLocation.RowFilter = "SiteID = " & rowViewSite("SiteID")
                    dvLocation.Sort = "LocationName"

                    For Each rowViewLocation In dvLocation

                        tnSite.Nodes.Add(rowViewLocation("LocationName"), rowViewLocation("LocationName"))

                    Next

                Next

            Next

        Next


        ' The DataSets are disposed once the tree is built; the nodes hold only the name strings.
        dsRegion.Dispose()
        dsZone.Dispose()
        dsSite.Dispose()
        dsLocation.Dispose()

        ' Restores the filter fields to the defaults, so the first grid load in Load matches the
        ' node chosen below. m_strLocation is not changed here.
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite

        ' Default selection tries the site first, then the zone, then the region, taking the first
        ' branch whose name is non-empty and found. Only a default site node is also coloured red.
        If tvLocationMenu.Nodes.Count > 0 Then

            If Not String.IsNullOrEmpty(g_strDefaultSite) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultSite, True).Length > 0 Then

                ' Find searches the whole tree by key and takes the first hit. A name that no node
                ' has is passed over.
                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultSite, True)(0)
                tvLocationMenu.SelectedNode.Expand()
                tvLocationMenu.SelectedNode.ForeColor = Color.Red

            ElseIf Not String.IsNullOrEmpty(g_strDefaultZone) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultZone, True).Length > 0 Then

                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultZone, True)(0)
                tvLocationMenu.SelectedNode.Expand()

            ElseIf Not String.IsNullOrEmpty(g_strDefaultRegion) AndAlso tvLocationMenu.Nodes.Find(g_strDefaultRegion, True).Length > 0 Then

                tvLocationMenu.SelectedNode = tvLocationMenu.Nodes.Find(g_strDefaultRegion, True)(0)
                tvLocationMenu.SelectedNode.Expand()

            End If


        End If

        tvLocationMenu.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the node selected by the double-click and converts its path into the four filters. All
    ''' four are cleared first, so choosing a zone drops any site or location filter left from
    ''' before.
    ''' </summary>
    Private Sub tvLocationMenu_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick

        Try

            Dim strPath As String = tvLocationMenu.SelectedNode.FullPath
            Dim astrSubStrings() As String

            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""


            ' Splits on the TreeView default path separator "\". For "Header\North\Z1\SiteA" this
            ' gives region North, zone Z1, site SiteA and no location. A node name containing "\"
            ' would shift the levels.
            astrSubStrings = Split(strPath, "\")

            For i As Integer = 0 To astrSubStrings.Length - 1

                '\Root\Region\Zone\Site\Location
                ' 0    1      2     3     4
                Select Case i

                    Case 1
                        m_strRegion = astrSubStrings(i)
                    Case 2
                        m_strZone = astrSubStrings(i)
                    Case 3
                        m_strSite = astrSubStrings(i)
                    Case 4
                        m_strLocation = astrSubStrings(i)
                End Select

            Next

            ' The wait cursor covers the search and is restored in Finally; errors are ignored by
            ' the empty Catch.
            Cursor.Current = Cursors.WaitCursor
            Search()

        Catch ex As Exception

        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


#End Region

    ''' <summary>
    ''' Changing between employee and company reloads the list and clears the shown text, since an
    ''' ID from one list has no meaning in the other.
    ''' </summary>
    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged

        PopulateAssignedTo()
        cbAssignedTo.Text = ""

    End Sub

    ''' <summary>
    ''' The selection dialogs return their choice through gEmployeeID or gCompanyID. Each is reset
    ''' to 0 after being read so the next use starts empty, and the company ID is also reset before
    ''' its dialog opens.
    ''' </summary>
    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click


        If osCheckedOutTo.Value = "Employee" Then

            Dim frmEmployeeSelect As New frmEmployeeSelect

            frmEmployeeSelect.ShowDialog()

            If gEmployeeID <> 0 Then
                cbAssignedTo.Value = gEmployeeID
                gEmployeeID = 0
            End If

        Else

            gCompanyID = 0

            Dim frmCompanySelect As New frmCompanySelect

            frmCompanySelect.ShowDialog()

            If gCompanyID <> 0 Then
                cbAssignedTo.Value = gCompanyID
                gCompanyID = 0
            End If

        End If


    End Sub

    ''' <summary>
    ''' Dispatches on the explorer-bar item text: "Save" records maintenance for the ticked rows,
    ''' and "Export Excel" writes the grid to a file.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Dim lngTransactionTypeID As Long
        Dim lngAssetID As Long
        Dim lngNewLoanID As Long
        Dim lngUserID As Long
        Dim lngNewLocation As Long
        Dim strNewLocationDescription As String
        Dim lngSiteID As Long
        Dim strUser As String
        Dim dsLoanee As DataSet
        Dim lngNewContact As Long
        Dim lngNewCondition As Long
        Dim lngCompanyID As Long
        Dim dsCompany As DataSet
        Dim lngDepartmentID As Integer
        Dim intSalID As Integer

        ' Both IDs are fetched on every click, but they are only used when a contact must be
        ' created for a company.
        intSalID = clsxSalutation.GetID("Mr")
        lngDepartmentID = clsDatabaseFunctions.DepartmentGetRecordID("DEFAULT")


        Try

            Select Case e.Item.Text

                Case "Save"

                    ' Nothing is written unless validation passes, though the grid refresh and
                    ' overdue check further down still run.
                    If validateform() = True Then


                        ' Cells(0) is AssetID because it is the first column of the PopulateDG
                        ' query.
                        For i As Integer = 0 To dg.Rows.Count - 1

                            If CBool(dg.Rows(i).Cells("Selected").Value) = True Then

                                lngAssetID = dg.Rows(i).Cells(0).Value

                                ' The chosen contact (or the chosen company's contacts) is compared
                                ' with the contact assigned to the asset's maintenance. No match
                                ' means someone else did the work, and the user must confirm.
                                dsLoanee = clsGeneralMethods.returnSQLDataset("SELECT xContacts.ContactID, xContacts.ContactFirstName, xContacts.ContactLastName FROM eaMaintenance INNER JOIN xContacts ON eaMaintenance.MaintenanceAssignedToID = xContacts.ContactID INNER JOIN eaAsset ON eaMaintenance.MaintenanceID = eaAsset.MaintenanceID WHERE(eaAsset.AssetID = " & lngAssetID & ") And (xContacts." & If(osCheckedOutTo.Value = "Company", "CompanyID", "ContactID") & " = " & CLng(cbAssignedTo.Value) & ")", "table")

                                ' A match means the chosen person or company is the one assigned,
                                ' and that contact's name and ID are used for the transaction.
                                If dsLoanee.Tables(0).Rows.Count > 0 Then

                                    strUser = dsLoanee.Tables(0).Rows(0)("ContactFirstName") & ", " & dsLoanee.Tables(0).Rows(0)("ContactLastName")
                                    lngNewContact = dsLoanee.Tables(0).Rows(0)("ContactID")

                                Else
                                    ' Answering No leaves the whole handler. Rows handled earlier
                                    ' in the loop stay saved, and the clear, refresh and overdue
                                    ' check are skipped.
                                    If MessageBox.Show("Maintenance was not done by assigned personel. Did you want to proceed?", "Maintnence Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                        Exit Sub
                                    End If

                                    ' Company mode looks the company up by its display text and
                                    ' reuses its first contact. When it has no contacts, a new
                                    ' contact is created, with both name fields set to the company
                                    ' name, the "Mr" salutation and the DEFAULT department.
                                    If osCheckedOutTo.Value = "Company" Then

                                        strUser = cbAssignedTo.Text
                                        lngCompanyID = clsxCompanies.GetID(strUser)
                                        dsCompany = clsxCompanies.GetContactID(lngCompanyID)

                                        If dsCompany.Tables(0).Rows.Count = 0 Then

                                            lngNewContact = clsxContacts.Insert(strUser.Trim(), "", strUser.Trim(), "", "", "", "", "", "", "", "Created by system for maitenance", True, intSalID, lngCompanyID, lngDepartmentID, Nothing, False, Nothing, Nothing)

                                        ElseIf dsCompany.Tables(0).Rows.Count = 1 Then

                                            lngNewContact = dsCompany.Tables(0).Rows(0)("ContactID")

                                        Else

                                            lngNewContact = dsCompany.Tables(0).Rows(0)("ContactID")

                                        End If

                                    Else ' Is Employee

                                        ' Employee mode uses the chosen ContactID directly and
                                        ' fetches the name only for the description text; a
                                        ' missing contact gives an empty name.
                                        lngNewContact = cbAssignedTo.Value

                                        Dim sSQL = "SELECT ContactFirstName, ContactLastName FROM xContacts WHERE ContactID = " & CLng(cbAssignedTo.Value)

                                        dsLoanee.Clear()
                                        dsLoanee = clsGeneralMethods.returnSQLDataset(sSQL, "table")

                                        If dsLoanee.Tables(0).Rows.Count <= 0 Then
                                            strUser = ""
                                        Else
                                            strUser = dsLoanee.Tables(0).Rows(0)("ContactFirstName") & ", " & dsLoanee.Tables(0).Rows(0)("ContactLastName")
                                        End If

                                    End If

                                End If

                                ' The description takes the form "dd/MM/yyyy - By : First,
                                ' Last(comment) Mileage 54321", with the comment and mileage parts
                                ' present only when filled in.
                                lngUserID = gUserID
                                lngTransactionTypeID = 1
                                If String.IsNullOrEmpty(txtDescription.Text) Then
                                    strNewLocationDescription = Format(calCompletionDate.Value, "dd/MM/yyyy") & " - By : " & strUser
                                Else
                                    strNewLocationDescription = Format(calCompletionDate.Value, "dd/MM/yyyy") & " - By : " & strUser & "(" & txtDescription.Text & ")"
                                End If

                                ' This " Mileage " tail is the text PopulateDG parses from the
                                ' newest transaction comment when it decides whether an
                                ' odometer-scheduled asset is due.
                                If txtMileage.Text.Length > 0 Then
                                    strNewLocationDescription = strNewLocationDescription & " Mileage " & txtMileage.Text
                                End If

                                lngNewLoanID = 0
                                lngNewLocation = 0
                                lngNewCondition = CLng(cbCondition.Value)
                                lngSiteID = 0

                                ' An empty cost becomes 0 before CLng, and CLng rounds a
                                ' fractional cost to a whole number.
                                If txtCost.Text = "" Then
                                    txtCost.Text = 0
                                End If

                                '' insert into eaTransaction
                                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(enumTransactionTypes.AssetToMaintenance), calCompletionDate.Value, 0, 0, lngAssetID, lngUserID, lngTransactionTypeID, strNewLocationDescription, CLng(txtCost.Text), cbAssignedTo.Value, txtPO.Text, "", osCheckedOutTo.Value, lngNewContact, Nothing)

                                '' update maintenance next occurence

                                '' 1. Get MaintenanceID From eaAsset
                                '' 2. Update eaMaintenance with StartDate
                                '' 3. Update eaAsset with AssetNextMaintenance

                                ' True if the MaintenanceID exists
                                If clsDatabaseFunctions.MaintenanceCheckIfSet(lngAssetID) = True Then

                                    ' The schedule's start date becomes the completion date. The
                                    ' MaintenanceID is read from the asset row.
                                    clsDatabaseFunctions.MaintenanceUpdateStartDate(clseaAsset.GetDataSet(lngAssetID).Tables(0).Rows(0)("MaintenanceID"), calCompletionDate.Value)
                                    ' Sets the condition only
                                    clseaAsset.Update(lngAssetID, New SqlParameter("@ConditionID", lngNewCondition))

                                    ' The lowercased Customer setting picks the next-date
                                    ' calculation: one configured value uses
                                    ' CalculateMaintenance_Calvevik and all others use
                                    ' CalculateMaintenance.
                                    Dim strCustomer As String = LCase(clsxConfigurations.GetValue("Customer"))

                                    If strCustomer = "calvevik" Then

                                        CalculateMaintenance_Calvevik(lngAssetID)

                                    Else

                                        CalculateMaintenance(lngAssetID)

                                    End If



                                End If


                            End If

                        Next

                        ' Reached only after the loop finishes for all rows and validation has
                        ' passed.
                        ClearFields()
                        lblStatus.Text = "Maintance Saved..."
                        lblStatus.Visible = True

                    End If

                    ' Refreshes the grid even when validation failed, then asks the parent to
                    ' recheck overdue maintenance. The cast throws unless FormParent is a
                    ' frmMainParent, and the outer Catch shows that error.
                    PopulateDG(m_strRegion, m_strZone, m_strSite, m_strLocation & "Rosh", txtAsset.Text, txtAssetDescription.Text, chkIsCheckedOut.Checked, False, False)

                    Dim frmMainParent As frmMainParent = CType(FormParent, frmMainParent)

                    frmMainParent.CheckOverdueMaintenance()

                Case "Export Excel"
                    ' A new dialog is built for each export. Cancelling leaves FileName empty, so
                    ' no report is created.
                    SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog

                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    SaveFileDialog1.ShowDialog()

                    ' If a file is selected, create the report.
                    If SaveFileDialog1.FileName <> "" Then

                        CreateReport(SaveFileDialog1.FileName)

                    End If

            End Select

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Exports dg as it stands to the chosen file through the grid's Excel exporter. The wait
    ''' cursor is restored in Finally even when the export fails.
    ''' </summary>
    Private Sub CreateReport(ByVal strFilelocation As String)

        ' declarations
        Dim dt As DataSet = New DataSet
        Dim strLocation As String = gLocationName
        Dim strSiteName As String = gSiteName
        Dim strFirstName As String = gFirstName
        Dim strLastName As String = gLastName

        Cursor.Current = Cursors.WaitCursor

        Try

            UltraGridExcelExporter1.Export(dg, strFilelocation)
            dt.Dispose()

        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows one message and returns False. An empty
    ''' cost is set to 0 first.
    ''' </summary>
    Private Function validateform() As Boolean
        Dim blnOK As Boolean = True
        Try
            If txtCost.Text = "" Then txtCost.Text = 0
            If calCompletionDate.Value Is System.DBNull.Value Then
                blnOK = False
                MessageBox.Show("Completion Date must not be empty")
            ElseIf cbAssignedTo.Value = 0 Then
                blnOK = False
                MessageBox.Show("Assigned To must not be empty")
            ElseIf cbCondition.Value = 0 Then
                blnOK = False
                MessageBox.Show("Condition must not be empty")
            ElseIf txtCost.Text = "" Then
                txtCost.Text = 0
            ElseIf IsNumeric(txtCost.Text) = False Then
                blnOK = False
                MessageBox.Show("Cost must be numeric")
            ElseIf IsNumeric(txtMileage.Text) = False AndAlso txtMileage.Text.Length > 0 Then
                blnOK = False
                MessageBox.Show("Mileage must be numeric")
            End If
        Catch ex As Exception
            blnOK = False
            MessageBox.Show("Error Validate Form" & ex.Message)
        End Try

        Return blnOK

    End Function

    ''' <summary>
    ''' Resets the entry fields after a save and on load. Completion defaults to now, and the
    ''' assigned-to value to 0, which validateform rejects; condition and mileage are left as they
    ''' are.
    ''' </summary>
    Private Sub ClearFields()
        Try

            calCompletionDate.Value = Date.Now
            cbAssignedTo.Value = 0
            txtCost.Text = 0
            txtDescription.Text = ""
            txtAsset.Text = ""


        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click

        Try

            ' The button text tells which action applies: "Read Tag" starts a new wait after
            ' clearing the asset box, and any other text requests a cancel of the running one.
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()

            End If

        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try


    End Sub

#End Region


    ''' <summary>
    ''' Variant chosen in Save from the Customer setting. Tab 0 reads a fixed date, and tabs 1 to 4
    ''' add 3, 6 or 12 months or 2 years to now. There is no odometer case, and exceptions are
    ''' shown.
    ''' </summary>
    Private Sub CalculateMaintenance_Calvevik(ByVal lngID As Long)
        ' Get All the maintenance records for this ID and cacluate the next



        Dim dsX As DataSet

        Dim intRow As Integer


        Dim dtmNextOccurs As DateTime


        Try


            ' Returns one row per schedule of the asset, and only while the asset is marked as
            ' maintained. With zero rows nothing is written.
            dsX = clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, " _
                & "eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, eaMaintenanceOccurs.MaintenanceOccursIsActive, " _
                & "eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = " _
                & "eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaAsset.AssetIsMaintained = 1) AND " _
                & "(eaAsset.AssetID = " & lngID & ")", "table1")

            For intRow = 0 To dsX.Tables(0).Rows.Count - 1

                Select Case dsX.Tables(0).Rows(intRow)("MaintenanceOccursTabSelected")

                    Case 0 ' maintenance description

                        ' Tab 0 reads a fixed date stored as text in MaintenanceOccursDescription.
                        ' Text that CDate cannot convert throws, and the message is shown.
                        dtmNextOccurs = CDate(dsX.Tables(0).Rows(intRow)("MaintenanceOccursDescription"))

                    Case 1 ' 3 months

                        dtmNextOccurs = Now.AddMonths(3)

                    Case 2 ' 6 months

                        dtmNextOccurs = Now.AddMonths(6)

                    Case 3 ' 12 months

                        dtmNextOccurs = Now.AddYears(1)

                    Case 4 ' 2 years

                        dtmNextOccurs = Now.AddYears(2)

                    Case Else


                End Select

                ' Writes the computed date at noon to the asset row.
                clsGeneralMethods.nonquerySQL("UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(dtmNextOccurs, "yyyy-MM-dd") & " 12:00:00', 102) WHERE(AssetID = " & dsX.Tables(0).Rows(intRow)("AssetID") & ")")

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Maintenance")
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Writes the next due date for one asset from its schedule type. Dates are computed from now,
    ''' not from the completion date or the stored start date. Any exception is shown, and the
    ''' transaction and start date written by the caller stay in place.
    ''' </summary>
    Private Sub CalculateMaintenance(ByVal lngID As Long)
        ' Get All the maintenance records for this ID and cacluate the next



        Dim dsX As DataSet
        Dim intRow As Integer


        Dim dtmNextOccurs As DateTime
        Dim intBalance As Integer
        Dim intDayOffset As Integer
        Dim intNoOfMonths As Integer


        Try


            ' Returns one row per schedule of the asset, and only while the asset is marked as
            ' maintained. With zero rows nothing is updated.
            dsX = clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, " _
                & "eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, eaMaintenanceOccurs.MaintenanceOccursIsActive, " _
                & "eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected, eaAsset.AssetNextMaintenance FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = " _
                & "eaMaintenance.MaintenanceID INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaAsset.AssetIsMaintained = 1) AND " _
                & "(eaAsset.AssetID = " & lngID & ")", "table1")

            Dim intMaintenanceOccursDayOfTheWeek As Integer
            For intRow = 0 To dsX.Tables(0).Rows.Count - 1

                Select Case dsX.Tables(0).Rows(intRow)("MaintenanceOccursTabSelected")

                    Case 0 ' maintenance description

                        dtmNextOccurs = CDate(dsX.Tables(0).Rows(intRow)("MaintenanceOccursDescription"))

                    Case 1

                        ' Weekly schedule: the number of weeks is converted to days.
                        intBalance = CInt(dsX.Tables(0).Rows(intRow)("MaintenanceOccursNoOfWeeks") * 7) ' days

                        intMaintenanceOccursDayOfTheWeek = CInt(dsX.Tables(0).Rows(intRow)("MaintenanceOccursDayOfTheWeek")) 'Sunday = 8

                        ' The offset always lands on a Monday: the coming Monday from Tuesday to
                        ' Saturday, the next Monday from a Monday, and from a Sunday the Monday
                        ' after the coming one. On a Wednesday with 2 weeks, 5 + 14 gives 19 days
                        ' ahead, a Monday.
                        Select Case Date.Now.DayOfWeek
                            Case DayOfWeek.Sunday

                                intDayOffset = 8

                            Case DayOfWeek.Monday

                                intDayOffset = 7

                            Case DayOfWeek.Tuesday

                                intDayOffset = 6

                            Case DayOfWeek.Wednesday

                                intDayOffset = 5

                            Case DayOfWeek.Thursday

                                intDayOffset = 4

                            Case DayOfWeek.Friday

                                intDayOffset = 3

                            Case DayOfWeek.Saturday

                                intDayOffset = 2

                        End Select

                        ' now add weeks

                        dtmNextOccurs = Date.Now.AddDays(intDayOffset + intBalance)

                    Case 2

                        ' Monthly schedule: MaintenanceOccursNoOfDays is read as a count (intDay),
                        ' and MaintenanceOccursDayOfTheWeek picks the method, 0 for a day of the
                        ' month and any other value for weeks after the first Monday.
                        intNoOfMonths = dsX.Tables(0).Rows(intRow)("MaintenanceOccursNoOfMonths")
                        Dim intDay As Integer = dsX.Tables(0).Rows(intRow)("MaintenanceOccursNoOfDays") ' weeks
                        Dim intWeekDay As Integer = dsX.Tables(0).Rows(intRow)("MaintenanceOccursDayOfTheWeek") ' Sunday = 0

                        ' intDay weeks expressed as days, used only in the Monday method below.
                        intBalance = CInt(dsX.Tables(0).Rows(intRow)("MaintenanceOccursNoOfDays") * 7) 'days

                        If intWeekDay = 0 Then ' Last Day of the previous Month

                            ' This gives day intDay of the month intNoOfMonths ahead. On the 20th
                            ' with 1 month and day 15, the 15th plus one month is next month's
                            ' 15th.
                            Dim intDayTomake0 As Integer = Now.Day - intDay
                            ' If intDay is greater than today's day, the move is forward: on the
                            ' 20th with day 25, the date moves 5 days ahead before the months are
                            ' added.
                            dtmNextOccurs = Now.AddDays(0 - intDayTomake0).AddMonths(intNoOfMonths)

                        Else

                            ' This moves to the 1st of the month intNoOfMonths ahead.
                            Dim intDayTomake0 As Integer = Now.Day - 1
                            dtmNextOccurs = Now.AddDays(0 - intDayTomake0).AddMonths(intNoOfMonths)

                            ' This adds the days to the following Monday, and intBalance then
                            ' adds intDay weeks. If the 1st is a Wednesday and intDay is 1: 5 + 7
                            ' = 12, giving the 13th.
                            Select Case dtmNextOccurs.DayOfWeek
                                Case DayOfWeek.Sunday

                                    intDayOffset = 8 + intDay

                                Case DayOfWeek.Monday

                                    intDayOffset = 7 + intDay

                                Case DayOfWeek.Tuesday

                                    intDayOffset = 6 + intDay

                                Case DayOfWeek.Wednesday

                                    intDayOffset = 5 + intDay

                                Case DayOfWeek.Thursday

                                    intDayOffset = 4 + intDay

                                Case DayOfWeek.Friday

                                    intDayOffset = 3 + intDay

                                Case DayOfWeek.Saturday

                                    intDayOffset = 2 + intDay

                            End Select

                            ' The + intDay in each offset is cancelled by - intDay here, so the
                            ' Monday offset and intBalance are all that move the date.
                            dtmNextOccurs = dtmNextOccurs.AddDays(intDayOffset - intDay + intBalance)

                        End If


                    Case 3

                        ' Yearly schedule: one year from now.
                        dtmNextOccurs = Now.AddYears(1)


                    Case 4

                        ' Tab 4 is the odometer schedule that PopulateDG checks. Setting the due
                        ' date to yesterday keeps the asset inside the warning window, so the
                        ' distance check alone decides whether it is listed.
                        dtmNextOccurs = Now.AddDays(-1)


                    Case Else


                End Select


                ' Writes the computed date at noon for each returned row, so with several
                ' schedules the last row's date is the one left on the asset.
                clsGeneralMethods.nonquerySQL("UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(dtmNextOccurs, "yyyy-MM-dd") & " 12:00:00', 102) WHERE(AssetID = " & dsX.Tables(0).Rows(intRow)("AssetID") & ")")

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Maintenance")
        Finally

        End Try

    End Sub

End Class

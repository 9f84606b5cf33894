' Lists assets that are still checked out and whose due-back date is before today, filtered by a
' region, zone, site and location cascade plus department, asset type and asset number, and lets
' the user tick rows and check them in. On load the form first reduces duplicate current check-out
' transactions, fills the filter combos, runs the grid query, and starts a background worker that
' waits for an RFID tag. The tag text is trimmed and cut to intRFiDCodeLength characters before it
' goes into the asset box. The cascade and the selector dialogs exchange choices through shared
' globals such as gRegionID, gZoneID, gSiteID and gAssetID. Each check-in clears the asset's
' checked-out flag and writes a transaction, and the grid is then queried again.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Data.SqlClient

Public Class frmCheckOutWarning

    ''' <summary>
    ''' The worker runs the serial-port wait off the UI thread. Its DoWork and RunWorkerCompleted
    ''' handlers are attached with Handles, so the field must stay WithEvents.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' The button text doubles as a state flag that btnReadTag_Click reads. DoEvents repaints
    ''' "Waiting..." before the worker starts. RunWorkerAsync throws if the worker is already busy,
    ''' and that exception is swallowed, so the Waiting state stays until the running read
    ''' completes.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            Application.DoEvents()
            ' No argument is passed, so e.Argument in DoWork is Nothing and WaitForRFiDData
            ' receives Nothing for strRFiDData.
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called from FormClosing, so the worker is disposed as the form goes away.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and must not touch controls. The string that WaitForRFiDData
    ''' returns becomes e.Result, which RunWorkerCompleted reads.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim LongTaskWorker As System.ComponentModel.BackgroundWorker = sender
        e.Result = WaitForRFiDData(e.Argument, LongTaskWorker, e)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Runs after the read ends. An error is shown in a message box, a cancelled run leaves
        ' txtAsset as it was, and any other result is written to the asset box. In all three cases
        ' the button is re-armed below.
        If (e.Error IsNot Nothing) Then
            ' the background worker raised an exception
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            ' Trim removes the outer spaces, and Mid then keeps the first intRFiDCodeLength
            ' characters. For example, "  ABC123XYZ " with a length of 6 gives "ABC123". A result
            ' shorter than the length is kept whole.
            txtAsset.Text = Mid(Trim(e.Result), 1, mdlStartUp.intRFiDCodeLength)
        End If

        ' Restoring the text "Read Tag" is what lets the next click in btnReadTag_Click start a
        ' new read rather than request a cancel.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub

    ''' <summary>
    ''' Blocks the calling worker thread in MonitorSerialPort on a new clsReadRFiD and returns that
    ''' string unchanged. Trimming and truncation happen later in RunWorkerCompleted.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objRFid As New clsReadRFiD

        WaitForRFiDData = objRFid.MonitorSerialPort

    End Function

    ''' <summary>
    ''' Fills the grid with assets that are checked out, not disposed, and past due, and that have a
    ''' current Check Out transaction. Each text filter is a prefix LIKE, so an empty filter becomes
    ''' LIKE '%' and matches everything. boolSelected sets the tick box on every row: the search and
    ''' clear buttons pass False, and the select button passes True. Any error is reported in a
    ''' message box and leaves the previous grid contents bound.
    ''' </summary>
    Private Sub PopulateDG(ByVal strRegionName As String, ByVal strZoneName As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean)

        dg.Visible = True
        Dim drw As DataRow
        Dim dsAssets As DataSet
        Dim selected As Boolean = boolSelected
        Dim sqlString As String
        Dim lngTransactionType As Long

        Try
            ' The ID is looked up by its description and written into the WHERE clause. The join
            ' to eaTransaction and xContacts supplies the name of the contact holding the asset.
            ' An asset with two current Check Out transactions would appear twice, which is why
            ' the form's Load handler runs TransactionIsCurrentUpdate first.
            lngTransactionType = clsDatabaseFunctions.TransactionTypeID("Check Out")

            ' Apostrophes in each filter are doubled, so "Site's" becomes "Site''s" inside the
            ' literal. The upper bound is yesterday's date formatted yyyy-MM-dd plus 23:59:59, the
            ' last second of yesterday. An item due back today therefore is not listed until
            ' tomorrow. Style 102 tells CONVERT to read the date in yyyy.mm.dd order.
            sqlString = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetSerialNo, xContacts.ContactFirstName, xContacts.ContactLastName " & _
                  "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
                  "WHERE (xDepartment.DepartmentName LIKE '" & Replace(strDepartmentName, "'", "''") & "%') AND (eaAssetCategory.AssetCategoryDescription LIKE '" & Replace(strCategoryDescription, "'", "''") & "%') AND (eaAssetType.AssetTypeDescription LIKE '" & Replace(strAssetTypeDescription, "'", "''") & "%') AND (eaAsset.AssetIsDisposed = 0) AND (eaAsset.AssetNo LIKE '" & Replace(strAssetNo, "'", "''") & "%') AND (eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now.AddDays(-1), "yyyy-MM-dd") & " 23:59:59', 102)) AND (eaAsset.AssetSerialNo LIKE '%') AND (eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.TransactionTypeID = " & lngTransactionType & ") AND (eaSite.SiteName LIKE N'" & Replace(strSiteName, "'", "''") & "%') AND (eaLocation.LocationName LIKE N'" & Replace(strLocationName, "'", "''") & "%') AND (eaRegion.RegionName LIKE '" & Replace(strRegionName, "'", "''") & "%') AND (eaZone.ZoneName LIKE '" & Replace(strZoneName, "'", "''") & "%')"
            dsAssets = clsGeneralMethods.returnSQLDataset(sqlString, "table1")

            ' This column exists only client-side, after the fill. Its type comes from
            ' selected.GetType, which is Boolean. The grid shows it as the tick box that
            ' UltraExplorerBar1_ItemClick reads by the name "Selected".
            dsAssets.Tables(0).Columns.Add("Selected", selected.GetType)

            For Each drw In dsAssets.Tables(0).Rows
                ' Every row gets the same value. A later tick or untick of all rows requires a new
                ' query through PopulateDG.
                drw("Selected") = selected ' false on clear selected on populate
            Next

            ' Binding raises dg_InitializeLayout, which finds columns by name. The names in the
            ' SELECT above must therefore match that handler.
            dg.DataSource = dsAssets.Tables(0)
            If dsAssets.Tables(0).Rows.Count <> 0 Then
                ' Activating the first row gives the navigation buttons an ActiveRow to move from
                ' and matches the "1 of N" counter.
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count

            Else
                txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' AllowUpdate is true for the band, but every query column is set to NoEdit or hidden. The
    ''' Selected tick box is thus the only column left editable.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        '--- Format the grid
        With dg.DisplayLayout
            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded3
        End With

        With dg.DisplayLayout.Bands(0)
            .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

            ' AssetID is hidden but still in the row data. The check-in handler reads it as cell
            ' 0, which depends on AssetID staying first in the SELECT.
            .Columns("AssetID").Hidden = True

            .Columns("AssetNo").Width = 50
            .Columns("AssetNo").Header.Caption = "Asset No"
            .Columns("AssetNo").CellActivation = Activation.NoEdit

            .Columns("AssetTypeDescription").Width = 100
            .Columns("AssetTypeDescription").Header.Caption = "Description"
            .Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

            .Columns("RegionName").Width = 50
            .Columns("RegionName").Header.Caption = "Region"
            .Columns("RegionName").CellActivation = Activation.NoEdit

            .Columns("ZoneName").Width = 50
            .Columns("ZoneName").Header.Caption = "Zone"
            .Columns("ZoneName").CellActivation = Activation.NoEdit

            .Columns("SiteName").Width = 50
            .Columns("SiteName").Header.Caption = "Site"
            .Columns("SiteName").CellActivation = Activation.NoEdit

            .Columns("LocationName").Width = 50
            .Columns("LocationName").Header.Caption = "Location"
            .Columns("LocationName").CellActivation = Activation.NoEdit

            .Columns("DepartmentName").Width = 50
            .Columns("DepartmentName").Header.Caption = "Department"
            .Columns("DepartmentName").CellActivation = Activation.NoEdit

            .Columns("AssetCategoryDescription").Width = 100
            .Columns("AssetCategoryDescription").Header.Caption = "Category"
            .Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

            .Columns("AssetSerialNo").Hidden = True

            .Columns("ContactFirstName").Width = 50
            .Columns("ContactFirstName").Header.Caption = "First Name"
            .Columns("ContactFirstName").CellActivation = Activation.NoEdit

            .Columns("ContactLastName").Width = 50
            .Columns("ContactLastName").Header.Caption = "Last Name"
            .Columns("ContactLastName").CellActivation = Activation.NoEdit

        End With

    End Sub

    ''' <summary>
    ''' Focus returns to txtAsset each time the pointer leaves the grid, so typed text lands in the
    ''' asset filter.
    ''' </summary>
    Private Sub dg_MouseLeave(sender As Object, e As System.EventArgs) Handles dg.MouseLeave
        txtAsset.Focus()

    End Sub


    ''' <summary>
    ''' Loads every active region. The zone, site and location combos and their buttons are disabled
    ''' until a region is chosen, and the ValueChanged handlers re-enable them one level at a time.
    ''' </summary>
    Private Sub PopulateRegion()

        Try
            cmbZone.Enabled = False
            cbSite.Enabled = False
            cbLocation.Enabled = False
            btnZone.Enabled = False
            btnSite.Enabled = False
            btnLocation.Enabled = False

            ' The "%" pattern matches every region name, so only the active flag limits the list.
            Dim dsRegion As DataSet = clseaRegion.GetDataSetLike(New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True))

            cmbRegion.DataSource = dsRegion
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Columns are found by name, so they must match what clseaRegion returns. Only the name and
    ''' description stay visible in the drop-down.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout

        cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200

        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True
    End Sub

    ''' <summary>
    ''' gRegionID is a shared global that PopulateZone reads, so it is set before that call.
    ''' Choosing a region reloads zones and blanks and disables site and location, so no lower
    ''' choice from an old region remains.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(sender As Object, e As System.EventArgs) Handles cmbRegion.ValueChanged
        gRegionID = cmbRegion.Value
        PopulateZone()
        cmbZone.Text = ""
        cmbZone.Enabled = True
        btnZone.Enabled = True

        cbSite.Text = ""
        cbSite.Enabled = False
        btnSite.Enabled = False

        cbLocation.Text = ""
        cbLocation.Enabled = False
        btnLocation.Enabled = False

        ' The two DoEvents calls let the combo changes above repaint before the handler returns.
        Application.DoEvents()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Filters by the global gRegionID, which cmbRegion_ValueChanged sets first. A failure is shown
    ''' in a message box, whereas the site and location loaders only log.
    ''' </summary>
    Private Sub PopulateZone()
        Try

            Dim dsZone As DataSet = clseaZone.GetDataSet(gRegionID, "", True)

            cmbZone.DataSource = dsZone
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Both ID columns are hidden, so the drop-down shows only the zone name and description.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout

        cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True

        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 200
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 300
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True
    End Sub

    ''' <summary>
    ''' Sets gZoneID for PopulateSite, reloads sites, and enables the site controls. Location is
    ''' blanked and disabled until a site is picked.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(sender As Object, e As System.EventArgs) Handles cmbZone.ValueChanged
        gZoneID = cmbZone.Value
        PopulateSite()
        cbSite.Text = ""
        cbSite.Enabled = True
        btnSite.Enabled = True

        cbLocation.Text = ""
        cbLocation.Enabled = False
        btnLocation.Enabled = False

        Application.DoEvents()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Binds Tables(0) rather than the DataSet. On failure the data source is cleared and the error
    ''' goes to LogError, so the site list simply becomes empty.
    ''' </summary>
    Private Sub PopulateSite()
        Try

            Dim dsSite As DataSet = clseaSite.GetDataSet(gZoneID, "", True)

            cbSite.DataSource = dsSite.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

        Catch ex As Exception
            cbSite.DataSource = Nothing
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the ID, notes, active and ZoneID columns by name, leaving the name and description
    ''' visible.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout

        cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Name"

        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 300

        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Description"
        cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        cbSite.AlwaysInEditMode = True

    End Sub

    ''' <summary>
    ''' Sets gSiteID, the global that PopulateLocation reads, before reloading locations and
    ''' enabling the location controls.
    ''' </summary>
    Private Sub cbSite_ValueChanged(sender As Object, e As System.EventArgs) Handles cbSite.ValueChanged
        gSiteID = cbSite.Value
        PopulateLocation()
        cbLocation.Text = ""
        cbLocation.Enabled = True
        btnLocation.Enabled = True
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Filters by gSiteID. As with sites, a failure clears the list and is only logged.
    ''' </summary>
    Private Sub PopulateLocation()
        Try

            Dim dsLocation As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)

            cbLocation.DataSource = dsLocation.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

        Catch ex As Exception
            cbLocation.DataSource = Nothing
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are set by position: 0, 1 and 4 are hidden, 2 is the name and 3 is the description.
    ''' A change in clseaLocation's column order would change what is shown here.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True

    End Sub

    ''' <summary>
    ''' Unlike the higher levels, no global is set here. The search reads the location through
    ''' cbLocation.Text.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(sender As Object, e As System.EventArgs) Handles cbLocation.ValueChanged
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The region is loaded last, and PopulateRegion leaves zone, site and location disabled until
    ''' a region is chosen.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateDepartmentCode()
        PopulateAssetType()
        PopulateRegion()
    End Sub

    Private Sub PopulateDepartmentCode()
        Try


            Dim ds As DataSet = clsDatabaseFunctions.DepartmentGetDataset("")

            cbDepartment.DataSource = ds
            cbDepartment.ValueMember = "DepartmentID"
            cbDepartment.DisplayMember = "DepartmentName"
            cbDepartment.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error Populating PopulateDepartmentCode :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 is both zero-width and hidden, so only columns 1 and 2 show in the drop-down.
    ''' </summary>
    Private Sub cbDepartment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbDepartment.InitializeLayout
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbDepartment.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 100
    End Sub

    Private Sub PopulateAssetType()
        Try

            Dim ds As DataSet = clsDatabaseFunctions.AssetTypeGetDataset("", "")
            cbType.DataSource = ds.Tables(0)
            cbType.ValueMember = "AssetTypeID"
            cbType.DisplayMember = "AssetTypeName"
            cbType.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error Populating PopulateAssetType :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides columns 3 to 11 by index, which requires the asset type dataset to have at least 12
    ''' columns. With fewer columns, the layout event throws when the grid binds.
    ''' </summary>
    Private Sub cbType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbType.InitializeLayout
        cbType.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbType.DisplayLayout.Bands(0).Columns(2).Width = 150
        cbType.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(4).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(4).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(5).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(5).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(6).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(6).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(7).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(7).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(8).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(8).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(9).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(9).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(10).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(10).Hidden = True
        cbType.DisplayLayout.Bands(0).Columns(11).Width = 0
        cbType.DisplayLayout.Bands(0).Columns(11).Hidden = True
    End Sub

    ''' <summary>
    ''' The four navigation buttons act only when there are two or more rows. With one row, the "1
    ''' of 1" set by PopulateDG stays. ActiveRow.Index is zero-based, so +1 gives the counter, and
    ''' LastRowInGrid on 5 rows gives "5 of 5". Any error, such as there being no active row, is
    ''' ignored.
    ''' </summary>
    Private Sub btnGridStart_Click(sender As System.Object, e As System.EventArgs) Handles btnGridStart.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.PrevRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridNext_Click(sender As System.Object, e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.NextRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(sender As System.Object, e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The serial number and category arguments are "", so those filters match everything. Passing
    ''' False leaves every row unticked.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click

        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
        lblStatus.Visible = False
    End Sub

    ''' <summary>
    ''' frmAssetSelect returns its choice through gAssetID, and 0 means nothing was chosen. Only
    ''' txtAsset is filled, and the grid is not queried again until Search is pressed.
    ''' </summary>
    Private Sub btnAsset_Click(sender As System.Object, e As System.EventArgs) Handles btnAsset.Click
        Try
            lblStatus.Visible = False
            Dim frm As New frmAssetSelect
            frm.ShowDialog()
            If gAssetID <> 0 Then
                PopulateAfterAssetSelect()
            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog reports through gAssetTypeID, and the combo is set only for a non-zero ID.
    ''' </summary>
    Private Sub btnAssetType_Click(sender As System.Object, e As System.EventArgs) Handles btnAssetType.Click
        Dim frm As New frmAssetTypeSelect
        frm.ShowDialog()
        If gAssetTypeID <> 0 Then
            cbType.Value = gAssetTypeID
        End If
    End Sub

    ''' <summary>
    ''' Setting cbSite.Value raises cbSite_ValueChanged, which reloads the locations for that site.
    ''' </summary>
    Private Sub btnSite_Click(sender As System.Object, e As System.EventArgs) Handles btnSite.Click
        Dim frm As New frmSiteSelect
        frm.ShowDialog()
        If gSiteID <> 0 Then
            cbSite.Value = gSiteID
        End If
    End Sub

    ''' <summary>
    ''' gSiteID is taken from the combo before the dialog opens. A site must be chosen first, so the
    ''' method returns with a prompt when it is 0.
    ''' </summary>
    Private Sub btnLocation_Click(sender As System.Object, e As System.EventArgs) Handles btnLocation.Click
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If

        Dim frm As New frmLocationSelect
        frm.ShowDialog()
        If gLocationID <> 0 Then
            cbLocation.Value = gLocationID
        End If
    End Sub

    ''' <summary>
    ''' The dialog reports through gDepartmentID, and the combo changes only for a non-zero ID.
    ''' </summary>
    Private Sub btnDeptCode_Click(sender As System.Object, e As System.EventArgs) Handles btnDeptCode.Click

        Dim frm As New frmDepartmentSelect
        frm.ShowDialog()
        If gDepartmentID <> 0 Then
            cbDepartment.Value = gDepartmentID
        End If
    End Sub

    ''' <summary>
    ''' Runs the same query as Search, with every tick cleared, and keeps the filter texts as they
    ''' are.
    ''' </summary>
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
        lblStatus.Visible = False
    End Sub

    ''' <summary>
    ''' Runs the query again with boolSelected True, so every listed asset starts ticked for
    ''' check-in.
    ''' </summary>
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, True)
        lblStatus.Visible = False

    End Sub

    ''' <summary>
    ''' Finds assets with more than one current Check Out transaction. For each one, it lists those
    ''' transactions oldest first by TransactionDate and sets TransactionIsCurrent to 0 on all but
    ''' the last. As a result, only the newest stays current. Any error stops the remaining work
    ''' silently, and updates already run stay in place.
    ''' </summary>
    Private Sub TransactionIsCurrentUpdate()
        'This sub is used to correct any user errors and static updates or static saves.
        Try
            Dim sqlString As String
            Dim dsOuterLoop As DataSet
            sqlString = "SELECT eaTransaction.AssetID, COUNT(*) AS Count " & _
         "FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
         "WHERE (eaTransaction.TransactionIsCurrent = 1) AND (eaTransactionTypes.TransactionTypeDescription = N'Check Out') " & _
         "GROUP BY eaTransaction.AssetID HAVING (COUNT(*) > 1) " & _
         "ORDER BY eaTransaction.AssetID"
            dsOuterLoop = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, sqlString, Nothing)

            Dim dsInnerLoop As DataSet
            Dim intLoopCount As Integer
            ' Each outer row is one AssetID whose count of current check-outs is above 1.
            For intLoopCount = 0 To dsOuterLoop.Tables(0).Rows.Count - 1

                sqlString = "SELECT eaTransaction.TransactionID " & _
         "FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
         "WHERE(eaTransaction.TransactionIsCurrent = 1) AND (eaTransactionTypes.TransactionTypeDescription = N'Check Out') " & _
         "AND (eaTransaction.AssetID = " & dsOuterLoop.Tables(0).Rows(intLoopCount).Item("AssetID") & ") " & _
         "ORDER BY eaTransaction.TransactionDate"
                dsInnerLoop = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, sqlString, Nothing)

                Dim intLoopCount2 As Integer
                ' The loop stops at Count - 2, so the newest row is kept. For example, 3 current
                ' rows clear indexes 0 and 1 and keep index 2. When dates tie, ORDER BY does not
                ' fix which of the equal rows is last.
                For intLoopCount2 = 0 To dsInnerLoop.Tables(0).Rows.Count - 2

                    sqlString = "UPDATE eaTransaction " & _
                    "SET TransactionIsCurrent = 0 " & _
                    "WHERE(TransactionID = " & dsInnerLoop.Tables(0).Rows(intLoopCount2).Item("TransactionID") & ")"
                    SQLHelper.ExecuteNonQuery(gConnectionString, CommandType.Text, sqlString)

                Next

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Records a check-in for one asset with the reason "No Reason" and a note prefixed by the
    ''' current time, followed by the cleaned txtNotes text. Both location variables start at 0 and
    ''' are passed to GetPreviousLocation. The to-location value after that call is the location
    ''' written on the transaction. The flag update and the insert are separate calls, so if the
    ''' insert throws, the flag change already made remains and the error is shown.
    ''' </summary>
    Private Sub doCheckIn(ByVal intCurrentAssetID As Long)
        Try
            Dim lngAssetID, lngUserID, lngReasonID, lngToLocationID, lngFromLocationID As Long

            lngAssetID = intCurrentAssetID
            lngUserID = gUserID
            lngReasonID = FindReasonID("No Reason")
            Dim strNotes As String = txtNotes.Text
            lngToLocationID = 0
            lngFromLocationID = 0

            strNotes = "Item was Checked In at " & System.DateTime.Now & " -" & clsGeneralMethods.CleanInput(txtNotes.Text)

            ' Runs before the checked-out flag is cleared, so the location lookup sees the asset
            ' as still checked out.
            clseaAsset.GetPreviousLocation(lngAssetID, lngFromLocationID, lngToLocationID)

            clseaAsset.Update(lngAssetID, New SqlParameter("@AssetIsCheckedOut", False))
            clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), System.DateTime.Now, lngToLocationID, 0, lngAssetID, lngUserID, lngReasonID, strNotes, 0, 0, "", "", "", gDefaultContactID, Nothing)

        Catch ex As Exception
            MessageBox.Show("Error doCheckIn " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Disposing the worker on close is the only cleanup this form does for the RFID wait.
    ''' </summary>
    Private Sub frmCheckIn_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        StopThread()
    End Sub

    ''' <summary>
    ''' Duplicate current transactions are reduced before the grid query, so each asset is listed
    ''' once. gAssetID is reset so an earlier selection does not carry over. The RFID wait starts
    ''' last, after the combos and grid are filled.
    ''' </summary>
    Private Sub frmCheckIn_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        TransactionIsCurrentUpdate()
        gAssetID = 0
        chkIsCheckedOut.Checked = True
        PopulateComboBoxes()
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
        lblStatus.Visible = False
        'Start the thread that will wait for the Serial Port.
        CallRFiDMonitor()

    End Sub

    ''' <summary>
    ''' Looks up the asset number for gAssetID and takes row 0. If the lookup returns no row, the
    ''' exception is shown and txtAsset keeps its old text.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Dim strAsset As String = ""
        Try
            lblStatus.Visible = False
            dg.Visible = True
            strAsset = clseaAsset.GetDataSet(gAssetID).Tables(0).Rows(0).Item("AssetNo")
            txtAsset.Text = strAsset
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only the "Check In" item acts. Every row whose Selected cell is True is checked in, with its
    ''' AssetID taken from cell 0. After any item, the grid is queried again with the ticks cleared
    ''' and the input boxes are blanked. The query runs before txtAsset is cleared, so the grid
    ''' still reflects the old asset filter until the next search.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim intCurrentAssetID As Long
        Dim strAction As String
        Try

            strAction = e.Item.Text
            Select Case strAction
                Case Is = "Check In"
                    intCurrentAssetID = 0
                    For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.dg.Rows
                        ' Each ticked row causes its own doCheckIn call. An error in one is shown
                        ' and the loop carries on with the next row.
                        If row.Cells("Selected").Value = True Then
                            intCurrentAssetID = row.Cells(0).Value
                            'This will put an entry into the Transactions Table and make the Asset Available to Check out.
                            doCheckIn(intCurrentAssetID)
                        End If
                    Next
            End Select

            PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
            lblStatus.Visible = True
            txtNotes.Text = ""
            txtAsset.Text = ""
            txtGridLocation.Text = ""
            txtPurchaseOrder.Text = ""
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The button text is the state. "Read Tag" means no read is running, so the box is cleared and
    ''' a new read starts. Any other text requests a cancel. CancelAsync only raises a request, and
    ''' RunWorkerCompleted restores the button when the worker ends.
    ''' </summary>
    Private Sub btnReadTag_Click(sender As System.Object, e As System.EventArgs) Handles btnReadTag.Click
        Try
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

End Class

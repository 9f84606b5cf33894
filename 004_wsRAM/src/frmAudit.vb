' Runs a form that reads an asset code from an RFID reader on a background worker, fills cascading
' region and zone pickers, and loads three grids: consumable inventory filtered by site, location,
' region, zone and asset-number prefix; missing stock for a location; and discrepancy items with
' an added check column. The region picker's change handler stores the chosen ID in the shared
' gRegionID before PopulateZone reads it, and clears and disables site and location again. Each
' grid load binds the fetched data, moves to the first cell and writes a "1 of N" position into a
' text box. Each grid's InitializeLayout handler hides key columns and sets captions by column
' key, except the discrepancy grid, which is laid out by column position. An RFID read disables
' the read button until the completion handler restores it.
Imports ZenlaRixBusinessFramework.SQLHelper
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Valtatia.ExLabel.SDK
Imports Chilkat
Imports System.Net.Mail
Imports Infragistics.Win.UltraWinGrid.ExcelExport

Partial Public Class frmAudit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public text that starts as "Unset" until other code assigns it.
    ''' </summary>
    Public strPrintText As String = "Unset"
    Private WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Created with the form, so the DoWork and RunWorkerCompleted handlers below are attached
    ''' through its Handles clauses.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Same as the default constructor, but also keeps the calling form in FormParent.
    ''' </summary>
    Public Sub New(ByVal frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

    ''' <summary>
    ''' Starts an RFID read without blocking the form. The button is disabled first, so a second
    ''' read can't be started while the worker is busy; RunWorkerAsync throws if it is called on a
    ''' busy worker.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            ' Lets the "Waiting..." caption paint before the worker starts.
            Application.DoEvents()
            Me.BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disposes the worker. It does not call CancelAsync, so no cancellation is requested.
    ''' </summary>
    Private Sub StopThread()
        Me.BackgroundWorker1.Dispose()
    End Sub
    ''' <summary>
    ''' Runs on a worker thread. Its return value becomes e.Result, which is read in
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        e.Result = WaitForRFiDData(e.Argument, worker, e)
    End Sub
    ''' <summary>
    ''' Raised when the read finishes. A worker started from the form's thread raises this on that
    ''' thread, so controls can be updated here. The button is restored in all three outcomes:
    ''' error, cancelled and success.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
         Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception from the reader arrives here as e.Error and is shown. On cancellation the
        ' asset box is left as it was.
        If (e.Error IsNot Nothing) Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            ' Do Something with the result e.Result
            txtAsset.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)
        End If
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub
    ''' <summary>
    ''' Returns whatever clsReadRFiD.MonitorSerialPort returns. The worker is started without an
    ''' argument and the method reads none of its parameters. It runs off the form's thread, so it
    ''' must not touch controls.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objReadRFiD As New clsReadRFiD
        Return objReadRFiD.MonitorSerialPort
    End Function
    ''' <summary>
    ''' Fills dgInventory from one parameterised query. The site, location and asset-number
    ''' arguments feed the filter, while region and zone come from the pickers' text. The remaining
    ''' arguments do not enter the query.
    ''' </summary>
    Private Sub PopulateInventory(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, _
                                  ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, _
                                  ByVal strAssetNo As String)
        Try
            Dim strSQL As String
            ' Site, location, region and zone match exactly, and an empty one matches any. AssetNo
            ' is a prefix match, so "A1" also matches "A10" and "A123". Only consumable
            ' assets are returned. Every join is INNER, so an inventory row with no matching
            ' department, location, site, zone or region is left out.
            strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, " & _
                    "eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " & _
                    "iInventory.InventoryInStockQty FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaAssetCategory INNER " & _
                    "JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID " & _
                    "INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN xDepartment ON " & _
                    "iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN eaRegion INNER JOIN eaZone ON eaRegion.RegionID = eaZone.RegionID ON eaSite.ZoneID = eaZone.ZoneID " & _
                    "WHERE (@SiteName = '' OR eaSite.SiteName = @SiteName) AND (@LocationName = '' OR eaLocation.LocationName = @LocationName) AND (eaAsset.AssetNo LIKE @AssetNo + '%') AND " & _
                    "(@RegionName = '' OR eaRegion.RegionName = @RegionName) AND (@ZoneName = '' OR eaZone.ZoneName = @ZoneName) AND (eaAsset.AssetIsConsumable = 1) " & _
                    "ORDER BY eaAsset.AssetNo"
            ' If() turns a Nothing text into an empty string, so every parameter always has a
            ' value; ADO.NET leaves a parameter with a Nothing value unsupplied. Region and zone
            ' filter on the pickers' text, not their IDs.
            Dim sparms As SqlParameter() = {New SqlParameter("@SiteName", If(strSiteName, "")), _
                                            New SqlParameter("@LocationName", If(strLocationName, "")), _
                                            New SqlParameter("@AssetNo", If(strAssetNo, "")), _
                                            New SqlParameter("@RegionName", If(cmbRegion.Text, "")), _
                                            New SqlParameter("@ZoneName", If(cmbZone.Text, ""))}
            ' Returns one table of matching rows, ordered by asset number.
            Dim ds As System.Data.DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, sparms)
            If Not ds Is Nothing Then
                dgInventory.DataSource = ds
                ' With no rows, nothing is selected and the position text keeps its previous
                ' value.
                If ds.Tables(0).Rows.Count <> 0 Then
                    dgInventory.PerformAction(UltraGridAction.FirstCellInGrid)
                    Application.DoEvents()
                    txtGridLocation1.Text = CStr(1) & " of " & CStr((dgInventory.Rows.Count))
                End If
            End If
        Catch ex As Exception
            ' Errors here are written to the log under this prefix, not shown to the user.
            LogError("frmAssetView - PopulateDG:" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column keys must match the query's column names; indexing a key the result lacks throws.
    ''' Updates are allowed on the band, but every visible column is then set to NoEdit, and the
    ''' rest are hidden, so the user cannot edit any cell.
    ''' </summary>
    Private Sub dgInventory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgInventory.InitializeLayout
        dgInventory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded3
        dgInventory.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgInventory.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dgInventory.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        dgInventory.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgInventory.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgInventory.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgInventory.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dgInventory.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dgInventory.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("LocationName").Width = 50
        ' The location column's caption comes from the shared label g_strLocationName rather than
        ' a fixed word.
        dgInventory.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName
        dgInventory.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("RegionName").Hidden = True
        dgInventory.DisplayLayout.Bands(0).Columns("ZoneName").Hidden = True
        dgInventory.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        dgInventory.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dgInventory.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dgInventory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgInventory.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 30
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = "In Stock"
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Activation.NoEdit
        dgInventory.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

    End Sub
    ''' <summary>
    ''' For each asset that clseaAsset.GetDataSetSelect returns for the site and location, inserts a
    ''' missing-stock record when InventoryCheckIfConsumable returns False for its asset number.
    ''' Consumables are skipped.
    ''' </summary>
    Private Sub PopulateMissingStock(ByVal strSiteName As String, ByVal strLocationName As String)
        Dim lngAssetID As Long = 0
        Dim intLocationToID As Long = 0
        Dim ds As DataSet

        Try
            ds = clseaAsset.GetDataSetSelect(strLocationName, strSiteName, "", "", "", "", "", False)
            For Each r As DataRow In ds.Tables(0).Rows
                lngAssetID = CLng(r("AssetID"))
                If InventoryCheckIfConsumable(r("AssetNo")) = False Then
                    ' The target location ID comes from the cbLocation picker, not from the name
                    ' argument, so the picker and strLocationName must refer to the same location.
                    intLocationToID = cbLocation.Value
                    MissingStockInsert(lngAssetID, intLocationToID)
                End If
            Next
        Catch ex As Exception
            ' The first failure ends the loop. Inserts made before it are not undone.
            MessageBox.Show("PopulateMissingStock:" + ex.Message)
        Finally
            If ds IsNot Nothing Then ds.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the missing-stock rows for one location into dg. It writes the same position box,
    ''' txtGridLocation1, as PopulateInventory, so the last grid loaded sets its text.
    ''' </summary>
    Private Sub populateDG(ByVal intLocationID As Long)
        Dim ds As DataSet
        Try
            ds = MissingStockGetDataset(intLocationID)
            dg.DataSource = ds.Tables(0)
            If ds.Tables(0).Rows.Count <> 0 Then
                dg.PerformAction(UltraGridAction.FirstCellInGrid)
                Application.DoEvents()
                txtGridLocation1.Text = CStr(1) & " of " & CStr((dg.Rows.Count))
            End If
        Catch ex As Exception
            MessageBox.Show("PopulateMissingStock:" + ex.Message)
        Finally
            If ds IsNot Nothing Then ds.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Keys must match the columns returned by MissingStockGetDataset. Unlike the inventory grid,
    ''' no column here is set to NoEdit.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded3
        dg.DisplayLayout.Bands(0).Columns("MissingStockID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("MissingStockLocationID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 50
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
    End Sub
    ''' <summary>
    ''' Loads discrepancy rows for the location in cbLocation, with an empty second argument and the
    ''' given type description. It then adds a Boolean "Selected" column set to the same value in
    ''' every row, so a caller can show all rows ticked or all unticked.
    ''' </summary>
    Private Sub PopulateEnteredItems(ByVal strTypeDescription As String, ByVal boolIsSelected As Boolean)
        ' The fetch runs before the Try, so an exception from it goes to the caller, not to the
        ' message box.
        Dim ds As DataSet = DiscrepancyGetDataset(cbLocation.Value, "", strTypeDescription)


        Try

            Dim blnSelected As Boolean = boolIsSelected
            ' The new column is appended after every column the query returns.
            ds.Tables(0).Columns.Add("Selected", blnSelected.GetType)
            For Each dr As DataRow In ds.Tables(0).Rows
                dr("Selected") = blnSelected
            Next

            dgEnteredItems.DataSource = ds.Tables(0)
            If ds.Tables(0).Rows.Count <> 0 Then
                dgEnteredItems.PerformAction(UltraGridAction.FirstCellInGrid)
                Application.DoEvents()
                txtGridLocation2.Text = CStr(1) & " of " & CStr((dgEnteredItems.Rows.Count))
            End If
        Catch ex As Exception
            MessageBox.Show("PopulateEnteredItems:" + ex.Message)
        Finally
            ds.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Columns are addressed by position, so the first four returned columns are the ones hidden.
    ''' Reordering the query's columns changes what is hidden. The appended Selected column is not
    ''' sized here. Allowing updates on the band lets the user tick Selected, and the other visible
    ''' cells are editable too.
    ''' </summary>
    Private Sub dgEnteredItems_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgEnteredItems.InitializeLayout
        dgEnteredItems.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded3
        dgEnteredItems.DisplayLayout.Bands(0).Columns(0).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dgEnteredItems.DisplayLayout.Bands(0).Columns(1).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(1).Hidden = True
        dgEnteredItems.DisplayLayout.Bands(0).Columns(2).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(2).Hidden = True
        dgEnteredItems.DisplayLayout.Bands(0).Columns(3).Width = 0
        dgEnteredItems.DisplayLayout.Bands(0).Columns(3).Hidden = True
        dgEnteredItems.DisplayLayout.Bands(0).Columns(4).Width = 100
        dgEnteredItems.DisplayLayout.Bands(0).Columns(5).Width = 100
        dgEnteredItems.DisplayLayout.Bands(0).Columns(6).Width = 40
        dgEnteredItems.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
    End Sub

    ''' <summary>
    ''' Returns focus to the asset box whenever the pointer leaves the grid, so typed input goes
    ''' back there.
    ''' </summary>
    Private Sub dgEnteredItems_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgEnteredItems.MouseLeave
        txtAsset.Focus()
    End Sub
#Region "Combo Box"
    ''' <summary>
    ''' Only regions are loaded up front. Zones are loaded when a region is chosen.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateRegion()
    End Sub
    ''' <summary>
    ''' Locks zone, site and location, with their buttons, until a region is picked. It then binds
    ''' the active regions; the "%" name pattern is passed with no text around it.
    ''' </summary>
    Private Sub PopulateRegion()
        Dim ds As DataSet

        Try
            ' Enable or disable the combo boxes
            cmbZone.Enabled = False
            cbSite.Enabled = False
            cbLocation.Enabled = False
            btnZone.Enabled = False
            btnSite.Enabled = False
            btnLocation.Enabled = False

            ' New SqlParameter(1) declares an array with upper bound 1, so it holds the two
            ' parameters listed.
            ds = clseaRegion.GetDataSetLike(New SqlParameter(1) {New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True)})
            cmbRegion.DataSource = ds

            ' ValueMember makes cmbRegion.Value the RegionID, which the change handler copies into
            ' gRegionID. DisplayMember shows the name.
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()
        Catch exc As Exception
            MessageBox.Show("Error Populate Region :" + exc.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Only the name and description are visible in the drop-down. The ID, note and active flag are
    ''' hidden.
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
    ''' gRegionID must be set before PopulateZone, which reads it. The zone is then cleared and
    ''' unlocked, while site and location are cleared and locked, because they depend on the zone.
    ''' Clearing cmbZone.Text also resets the zone filter that PopulateInventory reads.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged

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

        ' Two DoEvents calls let queued messages, such as repaints of the re-enabled controls, run
        ' before the handler returns.
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Binds the active zones (third argument True) of the region in gRegionID, with an empty name
    ''' argument. It relies on cmbRegion_ValueChanged having set gRegionID first.
    ''' </summary>
    Private Sub PopulateZone()
        Dim ds As DataSet

        Try
            ds = clseaZone.GetDataSet(gRegionID, "", True)
            cmbZone.DataSource = ds

            ' As with regions, Value holds the ZoneID and the text shows the zone name.
            ' PopulateInventory filters on that text.
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()
        Catch exc As Exception
            MessageBox.Show("Error Populate Zone :" + exc.Message)
        End Try

    End Sub

#End Region

End Class

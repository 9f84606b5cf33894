' Searches assets by region, zone, site, location, department, category, type, serial and asset
' number, and also fills the asset number from an RFID tag read. Non-consumable assets go into dg
' and consumable inventory rows into dgConsumables, each with an added Selected checkbox column.
' Both loaders build a WHERE clause of LIKE filters, doubling quotes through EscapeSqlText, and
' run it through returnSQLDataset. A tag read runs on BackgroundWorker1: CallRFiDMonitor starts
' it, DoWork calls WaitForRFiDData, and RunWorkerCompleted copies the result into txtAsset.
' dg_InitializeLayout formats the columns that PopulateDG's query returns.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports ZenlaRixBusinessFramework

Partial Public Class frmMove
    Inherits System.Windows.Forms.Form

    Dim strSearchData As String = ""
    Private blnIsConsumable As Boolean = False
    ''' <summary>
    ''' Stores the calling form in FormParent after the designer controls exist, so the controls are
    ''' ready before anything else runs.
    ''' </summary>
    Public Sub New(ByRef frm As System.Windows.Forms.Form)
        InitializeComponent()
        FormParent = frm

    End Sub
    Public Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on DoWork and RunWorkerCompleted attach to this
    ''' instance.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Disabling the button stops a second click from calling RunWorkerAsync while the worker is
    ''' still busy, which the BackgroundWorker rejects. DoEvents repaints the "Waiting..." caption
    ''' before the read starts. No argument is passed, so e.Argument in DoWork is Nothing and CStr
    ''' turns it into an empty string.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            Me.btnReadTag.Enabled = False
            Me.btnReadTag.Text = "Waiting..."
            System.Windows.Forms.Application.DoEvents()
            Me.BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub StopThread()
        Me.BackgroundWorker1.Dispose()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object,
       ByVal e As System.ComponentModel.DoWorkEventArgs) _
       Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker =
           CType(sender, System.ComponentModel.BackgroundWorker)
        ' Runs on a worker thread, so it touches no controls and hands the tag text back only
        ' through e.Result.
        e.Result = WaitForRFiDData(CStr(e.Argument), worker, e)
    End Sub

    ''' <summary>
    ''' Raised after DoWork returns or throws. A read error is shown to the user, and a cancelled
    ''' run leaves txtAsset unchanged.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object,
       ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
       Handles BackgroundWorker1.RunWorkerCompleted
        If Not (e.Error Is Nothing) Then
            MsgBox(e.Error.Message)
        ElseIf Not e.Cancelled Then
            ' Mid keeps at most intRFiDCodeLength characters of the trimmed read. For example, "
            ' ABC123XYZ " with a length of 6 becomes "ABC123", and a shorter read is kept whole.
            Me.txtAsset.Text = Mid(Trim(CStr(e.Result)), 1, intRFiDCodeLength)
        End If
        ' Runs for every outcome, so the button always returns to its idle caption and state.
        Me.btnReadTag.Enabled = True
        Me.btnReadTag.Text = "Read Tag"
    End Sub
    ''' <summary>
    ''' The parameters are not used. The call blocks the worker thread until MonitorSerialPort
    ''' returns, and its string becomes the worker's result.
    ''' </summary>
    Public Function WaitForRFiDData(strRFiDData As String, Worker As System.ComponentModel.BackgroundWorker, e As System.ComponentModel.DoWorkEventArgs) As String
        Dim objclsReadRFiD As New clsReadRFiD()
        Return objclsReadRFiD.MonitorSerialPort()
    End Function
    ''' <summary>
    ''' Doubles each single quote so the value stays inside a SQL string literal; for example,
    ''' O'Brien becomes O''Brien. LIKE wildcards such as % and _ pass through unchanged and still
    ''' act as patterns.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function
    Private Sub PopulateDG(ByVal strRegion As String, ByVal strZone As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolChecked As Boolean)
        Me.dg.Visible = True
        Dim boolValue As Boolean = boolChecked
        Dim strLeftSQL As String = ""

        ' Each filter is wrapped as %value%, so an empty filter matches any non-null value. A row
        ' with NULL in a filtered column is still excluded, because NULL LIKE '%%' is not true.
        ' This query filters on LocationDescription and SiteDescription, while the grid shows
        ' LocationName and SiteName.
        Dim strCriteriaLeft As String = "(eaLocation.LocationDescription LIKE '%" & EscapeSqlText(strLocationName) & "%') AND (eaSite.SiteDescription LIKE '%" & EscapeSqlText(strSiteName) & "%') AND " & _
                                        "(eaAsset.AssetSerialNo LIKE '%" & EscapeSqlText(strSerialNo) & "%') AND " & _
                                        "(xDepartment.DepartmentName LIKE '%" & EscapeSqlText(strDepartmentName) & "%') AND (eaAssetCategory.AssetCategoryDescription LIKE '%" & EscapeSqlText(strCategoryDescription) & "%') AND " & _
                                        "(eaAssetType.AssetTypeDescription LIKE '%" & EscapeSqlText(strAssetTypeDescription) & "%') AND (eaAsset.AssetIsDisposed = 0) AND (eaRegion.RegionName LIKE '%" & EscapeSqlText(strRegion) & "%') AND (eaZone.ZoneName LIKE '%" & EscapeSqlText(strZone) & "%') AND (eaAsset.AssetIsConsumable = 0)"
        ' Asset numbers are separated by "::", and each one is matched without surrounding %. For
        ' example, "A1::B2" gives WHERE (AssetNo LIKE N'A1') AND criteria OR (AssetNo LIKE N'B2')
        ' AND criteria. Because AND binds tighter than OR, each branch carries the full criteria.
        If Not String.IsNullOrEmpty(strAssetNo) Then
            Dim strSplitOR As String()
            strSplitOR = Split(strAssetNo, "::")
            For i As Integer = 0 To strSplitOR.Length - 1
                If String.IsNullOrEmpty(strLeftSQL) Then
                    strLeftSQL = "WHERE (eaAsset.AssetNo LIKE N'" & EscapeSqlText(strSplitOR(i)) & "') AND " & strCriteriaLeft
                Else
                    strLeftSQL = strLeftSQL & " OR (eaAsset.AssetNo LIKE N'" & EscapeSqlText(strSplitOR(i)) & "') AND " & strCriteriaLeft
                End If

            Next
        Else
            strLeftSQL = "WHERE " & strCriteriaLeft
        End If


        Try
            Dim ds As DataSet
            ' The trailing AssetIsConsumable = 0 joins only the last OR branch. That branch
            ' already holds the same test in strCriteriaLeft, so the rows returned are unchanged.
            ds = ZenlaRixBusinessFramework.DatabaseConfiguration.clsGeneralMethods.returnSQLDataset("SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut " & _
   "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                   "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON " & _
                   "eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
    strLeftSQL & " AND (eaAsset.AssetIsConsumable = 0)", "Move")
            ' Selected exists only in the client DataTable, typed Boolean through boolValue. Every
            ' row starts at boolChecked, so the caller can preselect all rows or none.
            ds.Tables(0).Columns.Add("Selected", boolValue.GetType)

            For Each row As DataRow In ds.Tables(0).Rows
                row("Selected") = boolValue
            Next
            ' Binding raises dg_InitializeLayout, which looks up columns by the names in this
            ' SELECT. Renaming or dropping a selected column makes that layout code fail.
            Me.dg.DataSource = ds.Tables(0)

            ' FirstRowFirstCell activates the first row. DoEvents lets the grid finish processing
            ' before its row count feeds the "1 of N" position text.
            If ds.Tables(0).Rows.Count <> 0 Then
                '*** SET SELECTION TYPE TO CELL
                Me.dg.PerformAction(UltraGridAction.FirstRowFirstCell)
                Application.DoEvents()
                Me.txtGridLocation.Text = 1 & " of " & Me.dg.Rows.Count
            Else
                Me.txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            ' The message is prefixed with the method name, and the grid keeps whatever data
            ' source it had before.
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Every key used here must be a column of PopulateDG's result or the added Selected column, or
    ''' the lookup throws.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        Me.dg.DisplayLayout.BorderStyle = UIElementBorderStyle.Dotted

        Me.dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").PerformAutoResize()

        ' For the "EDPIS" customer setting the serial number column is hidden. For every other
        ' customer it gets a caption and is sized to fit.
        Select Case Settings.Customer

            Case "EDPIS"
                Me.dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
            Case Else
                Me.dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
                Me.dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").PerformAutoResize()
        End Select
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").PerformAutoResize()
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        ' Checked Out is shown but locked with NoEdit, even though the band below allows updates.
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.NoEdit
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").PerformAutoResize()

        Me.dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("Selected").Header.Caption = "Selected"
        ' Selected keeps its default activation, and band-level AllowUpdate applies to every
        ' column, so the checkbox can be ticked.
        Me.dg.DisplayLayout.Bands(0).Columns("Selected").ResetCellActivation()
        Me.dg.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True
        Me.dg.DisplayLayout.Bands(0).Columns("Selected").PerformAutoResize()

    End Sub

    ''' <summary>
    ''' When the pointer leaves the grid, focus and a full selection return to txtAsset, so the next
    ''' scan or typed number replaces the old text.
    ''' </summary>
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        Me.txtAsset.SelectAll()
        Me.txtAsset.Focus()
    End Sub
    ''' <summary>
    ''' Mirrors PopulateDG for consumables, with AssetIsConsumable = 1 and the same "::"
    ''' OR-splitting. Filters use LocationName and SiteName. The result has one row per iInventory
    ''' record, with its in-stock quantity, ordered by AssetNo.
    ''' </summary>
    Private Sub PopulateDGConsumables(ByVal strRegion As String, ByVal strZone As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolChecked As Boolean)
        Dim boolValue As Boolean = boolChecked
        Dim strLeftSQL As String = ""
        Dim strCriteriaLeft As String = "(eaLocation.LocationName LIKE '%" & EscapeSqlText(strLocationName) & "%') AND (eaSite.SiteName LIKE '%" & EscapeSqlText(strSiteName) & "%') AND " &
                                        "(eaAsset.AssetSerialNo LIKE '%" & EscapeSqlText(strSerialNo) & "%') AND " &
                                        "(xDepartment.DepartmentName LIKE '%" & EscapeSqlText(strDepartmentName) & "%') AND (eaAssetCategory.AssetCategoryDescription LIKE '%" & EscapeSqlText(strCategoryDescription) & "%') AND " &
                                        "(eaAssetType.AssetTypeDescription LIKE '%" & EscapeSqlText(strAssetTypeDescription) & "%') AND (eaAsset.AssetIsDisposed = 0) AND (eaRegion.RegionName LIKE '%" & EscapeSqlText(strRegion) & "%') AND (eaZone.ZoneName LIKE '%" & EscapeSqlText(strZone) & "%') AND (eaAsset.AssetIsConsumable = 1)"

        If Not String.IsNullOrEmpty(strAssetNo) Then
            Dim strSplitOR As String()
            strSplitOR = Split(strAssetNo, "::")
            For i As Integer = 0 To strSplitOR.Length - 1
                If String.IsNullOrEmpty(strLeftSQL) Then
                    strLeftSQL = "WHERE (eaAsset.AssetNo LIKE N'" & EscapeSqlText(strSplitOR(i)) & "') AND " & strCriteriaLeft
                Else
                    strLeftSQL = strLeftSQL & " OR (eaAsset.AssetNo LIKE N'" & EscapeSqlText(strSplitOR(i)) & "') AND " & strCriteriaLeft
                End If

            Next
        Else
            strLeftSQL = "WHERE " & strCriteriaLeft
        End If
        Try
            Dim ds As DataSet

            ' Nested join syntax places each ON clause after its inner join. Site and location
            ' come through iInventory.LocationID rather than the asset's own location, so one
            ' asset can appear once per stocked location.
            ds = ZenlaRixBusinessFramework.DatabaseConfiguration.clsGeneralMethods.returnSQLDataset("SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, " &
                                                                                  "eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription," &
                                                                                  " iInventory.InventoryInStockQty FROM xDepartment INNER JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = " &
                                                                                  "eaAssetType.AssetTypeID ON xDepartment.DepartmentID = eaAsset.DepartmentID INNER JOIN eaAssetCategory ON " &
                                                                                  "eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN eaSite " &
                                                                                  "INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON " &
                                                                                  "iInventory.LocationID = eaLocation.LocationID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON " &
                                                                                  "eaZone.RegionID = eaRegion.RegionID " & strLeftSQL & " AND (eaAsset.AssetIsConsumable = 1) ORDER BY eaAsset.AssetNo", "Move")
            ' Same client-only Selected column as in PopulateDG, initialised from boolChecked for
            ' every inventory row.
            ds.Tables(0).Columns.Add("Selected", boolValue.GetType)

            For Each row As DataRow In ds.Tables(0).Rows
                row("Selected") = boolValue
            Next
            Me.dgConsumables.DataSource = ds.Tables(0)

            If ds.Tables(0).Rows.Count <> 0 Then
                '*** SET SELECTION TYPE TO CELL
                Me.dgConsumables.PerformAction(UltraGridAction.FirstRowFirstCell)
                Application.DoEvents()
                ' Writes to the same txtGridLocation that PopulateDG uses, so the text reflects
                ' whichever grid was loaded last.
                Me.txtGridLocation.Text = 1 & " of " & Me.dgConsumables.Rows.Count
            Else
                Me.txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show("PopulateDGConsumables:" & ex.Message)
        End Try

    End Sub
End Class

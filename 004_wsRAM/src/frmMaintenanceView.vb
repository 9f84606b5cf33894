' Lists maintained, non-disposed assets in a grid, filtered by region, zone, site, location,
' department, type and asset-number prefixes, and opens maintenance dialogs for the selected row.
' The region, zone, site and location combos cascade. Each change stores its ID in a shared
' ApplicationVariables field, reloads the next combo, and clears and disables the levels below;
' the select buttons fill those same fields through pickers. An optional BackgroundWorker reads
' one RFID tag into the asset box. Without an asset number, PopulateDG shows only assets due up to
' yesterday. In both cases it then drops assets on a TabSelected 4 schedule whose odometer has not
' run a full interval since the reading in their newest type-1 transaction. CalculateMaintenance
' recomputes an asset's next due date from its schedule and writes it back.
Imports System.Windows.Forms
Imports ReadRFID.ReadTag.clsRFiDGST330
Imports System.Data.SqlClient
Imports System.Collections
Imports ReadRFID.ReadTag
Imports Infragistics.Win.UltraWinGrid
Imports FensaFen.clsRFiD

Public Class frmMaintenanceView

    ''' <summary>
    ''' Holds the form passed to the first constructor. Load reads its WindowState, so the form must
    ''' be built through that constructor.
    ''' </summary>
    Dim FormParent As Form
    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub
    ''' <summary>
    ''' Leaves FormParent as Nothing, which Load reads when the form opens.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Background Worker"
#Region "RFiD Reader"
    ''' <summary>
    ''' Runs the RFID read off the UI thread; WithEvents wires the DoWork and RunWorkerCompleted
    ''' handlers below.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Starts one tag read and is called from Load when RFID is enabled. The button is disabled and
    ''' relabelled while the read waits.
    ''' </summary>
    Private Sub CallRFiDMonitor()

        Try
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."

            ' Lets the disabled button and its new caption paint before the worker starts.
            Application.DoEvents()
            ' Starts DoWork with no argument. If the worker is already busy, this call throws and
            ' the empty catch swallows it, so the button stays disabled until the running read
            ' finishes.
            BackgroundWorker1.RunWorkerAsync()


        Catch ex As Exception
        End Try


    End Sub

    Private Sub StopThread()
        ' Runs from FormClosing and disposes the worker as the form closes.
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so it must not touch controls. The tag text goes back through
    ''' e.Result to RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' e.Argument is Nothing here because RunWorkerAsync is called without an argument.
        e.Result = WaitForRFiDData(e.Argument, worker, e)
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread after DoWork returns or throws, so it may update controls.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception from the reader arrives here as e.Error instead of being thrown. Its
        ' message is shown and the asset box is left unchanged.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            ' Trims the raw reader text and keeps at most intRFiDCodeLength leading characters.
            ' Example: with a length of 8 and a result of "  ABCDEFGH1234 ", the box gets
            ' "ABCDEFGH"; a shorter result is kept whole.
            txtAsset.Text = Mid(Trim(e.Result), 1, mdlStartUp.intRFiDCodeLength)
        End If
        ' Restores the button on every path, including errors, so another read can start.
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub

    ''' <summary>
    ''' Blocks until MonitorSerialPort returns, then passes its string back unchanged as the worker
    ''' result. A new reader object is created for each call.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As String

        Dim rfidRead As New clsReadRFiD

        Return rfidRead.MonitorSerialPort()

    End Function
#End Region
#End Region

#Region "Populate Datagrid"
    ''' <summary>
    ''' Builds the asset query, binds the result to dg and resets the row counter. Text filters are
    ''' matched as prefixes, so "" for any of them leaves that filter open. An exception before
    ''' binding is shown in a message box, and the grid keeps its previous data source.
    ''' </summary>
    Private Sub PopulateDG(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String,
                           ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String,
                           ByVal strAssetTypeDescription As String, ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean,
                           ByVal boolDoDate As Boolean, ByVal strZoneName As String, ByVal strRegionName As String)

        Dim dsTransactions As New DataSet
        Dim strCmd As String
        ' Holds the odometer reading parsed from the newest transaction comment of the asset being
        ' checked.
        Dim NumericoData As Integer = 0
        ' Holds the mileage interval taken from that asset's schedule row.
        Dim intNumericoOdoMaintenance As Integer = 0
        ' Collects AssetIDs that have not yet covered their mileage interval; those rows are
        ' deleted from the result before binding.
        Dim arr As New ArrayList

        Try
            ' An empty asset number selects the overdue view, with next maintenance between the
            ' fixed lower bound and the end of yesterday. With an asset number the date limit is
            ' dropped, so the asset shows whether due or not.
            If String.IsNullOrEmpty(strAssetNo) = True Then

                ' This SELECT's column order fixes the indexes used by dg_InitializeLayout and
                ' dg_InitializeRow, so adding or moving a column shifts every caption and the
                ' checked-out test. The upper date bound comes from the client clock at yesterday
                ' 23:59:59, so an asset due today is left out until tomorrow.
                strCmd = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, " & _
                                    "xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance " & _
                                    "FROM eaAsset INNER JOIN " & _
                                    "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                                    "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                                    "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                                    "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
                                    "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                                    "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                                    "INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
                                    "WHERE (eaLocation.LocationName LIKE @LocationName) AND (eaSite.SiteName LIKE @SiteName) " & _
                                    "AND (eaAsset.AssetSerialNo LIKE @SerialNo) " & _
                                    "AND (xDepartment.DepartmentName LIKE @DepartmentName) " & _
                                    "AND (eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription) " & _
                                    "AND (eaAsset.AssetNo LIKE @AssetNo) " & _
                                    "AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND  (eaAsset.AssetIsDisposed = 0) " & _
                                     "AND (eaAsset.AssetIsMaintained = 1) " & _
                                        "AND (eaAsset.AssetNextMaintenance BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', " & _
                                     " 102) AND CONVERT(DATETIME, '" & Format(Now.AddDays(-1), "yyyy-MM-dd") & " 23:59:59', 102)) " & _
                                    "AND (eaZone.ZoneName LIKE @ZoneName) AND (eaRegion.RegionName LIKE @RegionName) " & _
                                    "ORDER BY eaAsset.AssetNextMaintenance"

            Else

                ' Same columns and joins as the overdue query, without the date range. Keep both
                ' column lists identical so the grid layout fits either result.
                strCmd = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, " & _
                                    "xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsCheckedOut, eaAsset.AssetNextMaintenance " & _
                                    "FROM eaAsset INNER JOIN " & _
                                    "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                                    "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                                    "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                                    "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
                                    "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                                    "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                                    "INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
                                    "WHERE (eaLocation.LocationName LIKE @LocationName) AND (eaSite.SiteName LIKE @SiteName) " & _
                                    "AND (eaAsset.AssetSerialNo LIKE @SerialNo) " & _
                                    "AND (xDepartment.DepartmentName LIKE @DepartmentName) " & _
                                    "AND (eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription) " & _
                                    "AND (eaAsset.AssetNo LIKE @AssetNo) " & _
                                    "AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND  (eaAsset.AssetIsDisposed = 0) " & _
                                     "AND (eaAsset.AssetIsMaintained = 1) " & _
                                    "AND (eaZone.ZoneName LIKE @ZoneName) AND (eaRegion.RegionName LIKE @RegionName) " & _
                                    "ORDER BY eaAsset.AssetNextMaintenance"
            End If


            ' The Using block closes this connection after the fill. The per-asset queries below
            ' go through clsGeneralMethods.returnSQLDataset instead.
            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim command As New SqlCommand(strCmd, connection)

                connection.Open()
                With command.Parameters
                    ' Each filter gets a trailing "%", so an empty filter becomes "%", which
                    ' matches any non-null value; a row with NULL in a filtered column drops out
                    ' of every search. Example: a site text of "Nor" matches "North" and
                    ' "Norwich".
                    .AddWithValue("@RegionName", strRegionName & "%").Value = strRegionName & "%"
                    .AddWithValue("@ZoneName", strZoneName & "%").Value = strZoneName & "%"
                    .AddWithValue("@SiteName", strSiteName & "%").Value = strSiteName & "%"
                    .AddWithValue("@LocationName", strLocationName & "%").Value = strLocationName & "%"
                    .AddWithValue("@SerialNo", strSerialNo & "%")
                    .AddWithValue("@DepartmentName", strDepartmentName & "%")
                    .AddWithValue("@CategoryDescription", strCategoryDescription & "%")
                    ' In the overdue view this becomes "%". A typed "A1" matches "A1", "A10" and
                    ' "A123".
                    .AddWithValue("@AssetNo", strAssetNo & "%")
                    .AddWithValue("@AssetTypeDescription", strAssetTypeDescription & "%")
                End With
                Dim adapter As New SqlDataAdapter(command)
                ' The table is named "table1", but the code below reads it as Tables(0).
                adapter.Fill(dsTransactions, "table1")
            End Using

            ' Runs after either query. Each listed asset is looked up again for a schedule with
            ' MaintenanceOccursTabSelected = 4, which carries the odometer in AssetUserDefined10
            ' and the interval in MaintenanceOccursDescription. Assets without such a schedule
            ' return no rows and are never removed.
            If dsTransactions.Tables(0).Rows.Count > 0 Then
                For Each row As DataRow In dsTransactions.Tables(0).Rows
                    Dim dsRPTaT As New DataSet
                    strCmd = "SELECT     dbo.eaAsset.AssetID, dbo.eaMaintenance.MaintenanceID, dbo.eaMaintenanceOccurs.MaintenanceOccursID, " & _
                         "dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected, dbo.eaMaintenanceOccurs.MaintenanceOccursDescription, dbo.eaAsset.AssetUserDefined10 AS CurrentOdo " & _
                         "FROM         dbo.eaMaintenance INNER JOIN dbo.eaMaintenanceOccurs ON dbo.eaMaintenance.MaintenanceOccursID = dbo.eaMaintenanceOccurs.MaintenanceOccursID " & _
                            "INNER JOIN dbo.eaAsset ON dbo.eaMaintenance.MaintenanceID = dbo.eaAsset.MaintenanceID " & _
                          "WHERE     (dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) AND (dbo.eaAsset.AssetID = " & row.Item("AssetID") & ")"

                    ' Issues one query per listed asset, plus one more per schedule row found, so
                    ' a long result costs many round trips.
                    dsRPTaT = clsGeneralMethods.returnSQLDataset(strCmd, "TableMileageMaintenance")

                    Dim dsLastTransactionOverDue As DataSet

                    For Each rowOdoRP As DataRow In dsRPTaT.Tables(0).Rows


                        'Retrieve Transaction of Maintenance mWith Mileage value
                        strCmd = "SELECT TransactionID, TransactionDate, AssetID, TransactionComments, TransactionTypeID " & _
                           "FROM dbo.eaTransaction " & _
                           "WHERE(TransactionTypeID = 1) And (AssetID =" & rowOdoRP.Item("AssetID") & ") " & _
                           "ORDER BY TransactionDate DESC "

                        ' The new DataSet is replaced at once by the returned one; only the
                        ' returned set is read.
                        dsLastTransactionOverDue = New DataSet
                        dsLastTransactionOverDue = clsGeneralMethods.returnSQLDataset(strCmd, "TableMileageMaintenanceOverDue")

                        ' Uses only the newest type-1 transaction, since the query sorts by
                        ' TransactionDate descending. An asset with no such transaction stays
                        ' listed.
                        If dsLastTransactionOverDue IsNot Nothing AndAlso dsLastTransactionOverDue.Tables(0) IsNot Nothing AndAlso dsLastTransactionOverDue.Tables(0).Rows.Count > 0 Then

                            Dim strComment As String
                            ' Assigns the comment straight to a String. A NULL comment fails the
                            ' conversion and ends the whole load through the outer catch.
                            strComment = dsLastTransactionOverDue.Tables(0).Rows(0).Item("TransactionComments")
                            Dim intItemIndex As Integer
                            ' IndexOf is case-sensitive, so only "Mileage" with a capital M is
                            ' found. The number is read from 8 characters on, skipping the 7
                            ' letters and one separator. Example: "Service done. Mileage 45200"
                            ' gives index 14 and reads "45200". Any text after the number makes
                            ' the reading non-numeric.
                            intItemIndex = strComment.IndexOf("Mileage")

                            ' A reading that is not a number, or an asset with no odometer value,
                            ' counts as no reading, and the asset stays listed.
                            If intItemIndex >= 0 AndAlso IsNumeric(strComment.Substring(intItemIndex + 8)) AndAlso IsNumeric(rowOdoRP.Item("CurrentOdo")) Then
                                ' A non-numeric interval throws and ends the whole load in the
                                ' catch, leaving the grid as it was.
                                NumericoData = CInt(strComment.Substring(intItemIndex + 8))
                                ' CurrentOdo comes from AssetUserDefined10 on the asset row; CInt
                                ' turns a decimal reading into an integer.
                                Dim intCurrentOdo As Integer = CInt(rowOdoRP.Item("CurrentOdo"))
                                ' On these schedules the description column holds the mileage
                                ' interval as text, converted implicitly to Integer here.
                                intNumericoOdoMaintenance = rowOdoRP.Item("MaintenanceOccursDescription")

                                'Push AssetID to Array for futher remove from datasource
                                If (intCurrentOdo - NumericoData) < intNumericoOdoMaintenance Then
                                    ' Example: last reading 45200, current 48000, interval 5000
                                    ' gives a gap of 2800, under 5000, so the asset is removed. At
                                    ' 50500 the gap is 5300, the test fails and the asset stays.
                                    ' An odometer below the logged reading gives a negative gap
                                    ' and removes the asset.
                                    arr.Add(rowOdoRP.Item("AssetID"))
                                End If
                            End If

                        End If

                    Next

                Next

                ' Select() returns a separate array of rows, so deleting inside the loop does not
                ' disturb the enumeration.
                Dim resDelete() As DataRow = dsTransactions.Tables(0).Select()

                For Each rowDelete As DataRow In resDelete
                    ' ArrayList.Contains searches linearly, so each row costs one pass over arr.
                    If arr.Contains(rowDelete.Item("AssetID")) = True Then
                        ' Marks the filled row as Deleted. The bound default view hides deleted
                        ' rows, and nothing writes the change to the database.
                        rowDelete.Delete()
                    End If
                Next

            End If

            ' Binding raises InitializeLayout and InitializeRow, which set captions and colour
            ' checked-out rows.
            dg.DataSource = dsTransactions.Tables(0)
            dg.PerformAction(UltraGridAction.FirstRowInGrid)
            Application.DoEvents()
            ' Sets the counter to "1 of" the row count to match FirstRowInGrid, and the navigation
            ' buttons update it later. An empty result reads "1 of 0".
            txtGridLocation.Text = 1 & " of " & dg.Rows.Count

        Catch ex As Exception
            MessageBox.Show("PopulateDG:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Column indexes follow PopulateDG's SELECT order. Columns 0 (AssetID), 2 (serial number) and
    ''' 6 (condition) are hidden; 7 is DepartmentName captioned "Location 2"; 9 is the checked-out
    ''' flag and 10 the due date. Visible columns are NoEdit even though the band allows updates.
    ''' Any error, such as fewer than 11 columns, is swallowed and leaves the layout partly applied.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Try
            dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
            dg.DisplayLayout.Bands(0).Columns(1).Width = 70
            dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Asset No"
            dg.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit

            dg.DisplayLayout.Bands(0).Columns(2).Hidden = True
            dg.DisplayLayout.Bands(0).Columns(3).Width = 100
            dg.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
            dg.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit

            dg.DisplayLayout.Bands(0).Columns(4).Width = 100
            dg.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Site"
            dg.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns(5).Width = 70
            dg.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Location 1"
            dg.DisplayLayout.Bands(0).Columns(5).CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns(6).Hidden = True
            dg.DisplayLayout.Bands(0).Columns(7).Width = 70
            dg.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Location 2"
            dg.DisplayLayout.Bands(0).Columns(7).CellActivation = Activation.NoEdit

            dg.DisplayLayout.Bands(0).Columns(8).Width = 70
            dg.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Category"
            dg.DisplayLayout.Bands(0).Columns(8).CellActivation = Activation.NoEdit

            dg.DisplayLayout.Bands(0).Columns(9).Width = 70
            dg.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Checked Out"
            dg.DisplayLayout.Bands(0).Columns(9).CellActivation = Activation.NoEdit

            dg.DisplayLayout.Bands(0).Columns(10).Width = 70
            dg.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Due"
            ' Fixed as day/month/year whatever the machine's culture.
            dg.DisplayLayout.Bands(0).Columns(10).Format = "dd/MM/yyyy"
            dg.DisplayLayout.Bands(0).Columns(10).CellActivation = Activation.NoEdit

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs once for each row as it is bound.
    ''' </summary>
    Private Sub dg_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dg.InitializeRow
        Try

            ' Cell 9 is AssetIsCheckedOut, so checked-out assets are drawn red on silver. A NULL
            ' flag makes CBool throw, the catch ignores it, and the row keeps the default colours.
            If CBool(e.Row.Cells(9).Value) = True Then
                e.Row.CellAppearance.ForeColor = System.Drawing.Color.Red
                e.Row.CellAppearance.BackColor = System.Drawing.Color.Silver
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Populate ComboBoxes"
    ''' <summary>
    ''' Moving the mouse out of the grid returns focus to the asset box for the next scan or typed
    ''' number.
    ''' </summary>
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Called from Load before the first grid load. Region runs last because it disables zone, site
    ''' and location until a region is picked.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        Call PopulateDepartmentCode()
        Call PopulateAssetType()
        Call PopulateRegion()
    End Sub

#Region "Location"

    Private Sub PopulateRegion()
        Try
            cmbZone.Enabled = False
            cbSite.Enabled = False
            cbLocation.Enabled = False
            btnZone.Enabled = False
            btnSite.Enabled = False
            btnLocation.Enabled = False

            ' Passes "%" with IsActive True to request every active region.
            Dim ds As DataSet = clseaRegion.GetDataSetLike(New SqlClient.SqlParameter("@RegionName", "%"),
                                                        New SqlClient.SqlParameter("@RegionIsActive", True))
            cmbRegion.DataSource = ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            ' Binding raises cmbRegion_InitializeLayout, which hides the ID, note and active
            ' columns by name.
            cmbRegion.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up columns by name, so a missing column throws here; this handler has no catch.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout

        'Disabling columns visibility
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True

    End Sub

    ''' <summary>
    ''' First link of the cascade. It stores the RegionID where PopulateZone reads it, then reloads
    ''' and enables zones. Site and location are cleared and stay disabled until a zone is picked.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(sender As Object, e As EventArgs) Handles cmbRegion.ValueChanged

        ApplicationVariables.gRegionID = cmbRegion.Value

        Call PopulateZone()
        cmbZone.Text = ""
        cmbZone.Enabled = True
        btnZone.Enabled = True

        cbSite.Text = ""
        cbSite.Enabled = False
        btnSite.Enabled = False

        cbLocation.Text = ""
        cbLocation.Enabled = False
        btnLocation.Enabled = False

        ' Lets the combos repaint after their data and enabled states change.
        Application.DoEvents()
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Reads gRegionID, so cmbRegion_ValueChanged or btnZone_Click must set it first. Only active
    ''' zones are requested.
    ''' </summary>
    Private Sub PopulateZone()
        Try
            Dim ds As DataSet = clseaZone.GetDataSet(ApplicationVariables.gRegionID, "", True)
            cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            cmbZone.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub

    Private Sub cmbZone_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout

        'Disabling columns visibility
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
    ''' Second link: stores the ZoneID, reloads that zone's sites and enables them, and clears and
    ''' disables location.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(sender As Object, e As EventArgs) Handles cmbZone.ValueChanged


        ApplicationVariables.gZoneID = cmbZone.Value

        Call PopulateSite()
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
    ''' Binds Tables(0) rather than the DataSet. Errors are logged instead of shown, so a failed
    ''' load leaves the site list as it was.
    ''' </summary>
    Private Sub PopulateSite()
        Try

            Dim ds As DataSet = clseaSite.GetDataSet(ApplicationVariables.gZoneID, "", True)
            cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"

            cbSite.DataBind()

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the ID, notes, active flag and ZoneID columns by name, so any missing column throws.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cbSite.InitializeLayout

        'Disabling columns visibility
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
    ''' Third link: stores the SiteID, loads that site's locations and enables the location
    ''' controls.
    ''' </summary>
    Private Sub cbSite_ValueChanged(sender As Object, e As EventArgs) Handles cbSite.ValueChanged
        ApplicationVariables.gSiteID = cbSite.Value
        Call PopulateLocation()
        cbLocation.Text = ""
        cbLocation.Enabled = True
        btnLocation.Enabled = True
        Application.DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads gSiteID, set by cbSite_ValueChanged or btnLocation_Click. Only active locations are
    ''' requested.
    ''' </summary>
    Private Sub PopulateLocation()
        Try
            Dim ds As DataSet = clseaLocation.GetDataSet(ApplicationVariables.gSiteID, "", "", True)
            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

        Catch ex As Exception
            mdlLogging.LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses column positions, so it depends on the column order returned by
    ''' clseaLocation.GetDataSet. The first, second and fifth columns are hidden; the third and
    ''' fourth show as name and description.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout

        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True

    End Sub
    ''' <summary>
    ''' End of the cascade. No other control depends on the location, so only messages are pumped.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(sender As Object, e As EventArgs) Handles cbLocation.ValueChanged

        Application.DoEvents()
        Application.DoEvents()
    End Sub
#End Region

    ''' <summary>
    ''' Loads all departments; the combo's text is passed to PopulateDG as a department prefix.
    ''' </summary>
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
    ''' Width 0 plus Hidden keeps the first column out of the drop-down; the widths depend on the
    ''' returned column order.
    ''' </summary>
    Private Sub cbDepartment_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cbDepartment.InitializeLayout

        cbDepartment.DisplayLayout.Bands(0).Columns(0).Width = 0

        cbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True

        cbDepartment.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 100

    End Sub

    ''' <summary>
    ''' cbType.Text is displayed from AssetTypeName, yet PopulateDG matches it against
    ''' AssetTypeDescription.
    ''' </summary>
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
    ''' Shows only the second and third columns and hides columns 3 to 11, so the source must return
    ''' at least 12 columns or this handler throws.
    ''' </summary>
    Private Sub cbType_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles cbType.InitializeLayout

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
#End Region

#Region "Enable/Disable Combos"
    ''' <summary>
    ''' Location combo and its select button are switched together so the picker is never available
    ''' without the combo.
    ''' </summary>
    Private Sub DisableLocation()
        'Location
        cbLocation.Enabled = False
        btnLocation.Enabled = False
    End Sub

    Private Sub EnableLocation()
        'Location
        cbLocation.Enabled = True
        btnLocation.Enabled = True
    End Sub

#End Region

#Region "Select Combos"

    ''' <summary>
    ''' Opens the region picker, then copies gRegionID into the combo. A changed value goes through
    ''' cmbRegion_ValueChanged and the cascade.
    ''' </summary>
    Private Sub btnRegion_Click(sender As Object, e As EventArgs) Handles btnRegion.Click
        Dim frm As New frmRegionSelect

        frm.ShowDialog()

        cmbRegion.Value = ApplicationVariables.gRegionID
    End Sub
    ''' <summary>
    ''' Stores the combo's current region before opening the zone picker. A region of 0 means none
    ''' is chosen, and the picker is not shown.
    ''' </summary>
    Private Sub btnZone_Click(sender As Object, e As EventArgs) Handles btnZone.Click
        ApplicationVariables.gRegionID = cmbRegion.Value

        If ApplicationVariables.gRegionID = 0 Then
            MessageBox.Show("Select a Region.")
            Exit Sub
        End If

        Dim frm As New frmZoneSelect

        frm.ShowDialog()

        cmbZone.Value = ApplicationVariables.gZoneID
    End Sub

    ''' <summary>
    ''' Same guard one level down: a zone must be chosen before the site picker opens, and its
    ''' result goes back through cbSite.
    ''' </summary>
    Private Sub btnSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSite.Click
        ApplicationVariables.gZoneID = cmbZone.Value

        If ApplicationVariables.gZoneID = 0 Then
            MessageBox.Show("Select a Zone.")
            Exit Sub
        End If

        Dim frmS As New frmSiteSelect

        frmS.ShowDialog()
        cbSite.Value = ApplicationVariables.gSiteID
    End Sub
    ''' <summary>
    ''' Requires a site before opening the location picker, then applies gLocationID to the location
    ''' combo.
    ''' </summary>
    Private Sub btnLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        ApplicationVariables.gSiteID = cbSite.Value

        If ApplicationVariables.gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If

        Dim frmL As New frmLocationSelect

        frmL.ShowDialog()
        cbLocation.Value = ApplicationVariables.gLocationID
    End Sub

#End Region

#Region "dg GridNavigation"

    ''' <summary>
    ''' Acts only with two or more rows; the counter is rebuilt from the new ActiveRow. Any error,
    ''' such as no active row, is swallowed.
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' AboveRow on the first row leaves it active, so the counter stays at 1.
    ''' </summary>
    Private Sub btnGridPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.AboveRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' BelowRow on the last row leaves it active, so the counter stays at the row count.
    ''' </summary>
    Private Sub btnGridNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.BelowRow)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the last row and shows its one-based position.
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = dg.ActiveRow.Index + 1 & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Actions"

#Region "Filter"
    ''' <summary>
    ''' Always ends by reloading the grid from the current combo texts. An empty asset box only gets
    ''' focus, and PopulateDG then runs the overdue query.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If String.IsNullOrEmpty(txtAsset.Text) = True Then
            txtAsset.Focus()
            Application.DoEvents()

        Else
            Dim strText As String
            ' Barcode input is used as typed. For the RFID hardware setting, text without "U" is
            ' passed through ConvertData, and the converted text replaces the box contents.
            Select Case mdlStartUp.g_strHardware
                Case "Barcode Scanner"

                Case "RFiD GST3300"
                    'Check what South char is contained in data ie: Ü, Æ, ¬, etc
                    If InStr(txtAsset.Text, "U") = 0 Then
                        strText = txtAsset.Text
                        Application.DoEvents()
                        strText = clsRFiDGST330.ConvertData(strText)
                        txtAsset.Text = strText

                        txtAsset.SelectAll()
                        Application.DoEvents()

                    End If

            End Select
        End If


        ' Category and serial-number filters are always open here; location, site, zone and region
        ' come from the combo texts.
        Call PopulateDG(cbLocation.Text, cbSite.Text, "",
                  cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)
    End Sub

    ''' <summary>
    ''' Opens the asset picker. A non-zero gAssetID after it closes fills the asset box and reloads
    ''' the grid through PopulateAfterAssetSelect.
    ''' </summary>
    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frmI As New frmAssetSelect

            frmI.ShowDialog()
            If ApplicationVariables.gAssetID <> 0 Then
                Call PopulateAfterAssetSelect()
            End If

        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the type combo only when the picker leaves a non-zero gAssetTypeID.
    ''' </summary>
    Private Sub btnAssetType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssetType.Click
        Dim frmA As New frmAssetTypeSelect

        frmA.ShowDialog()
        If ApplicationVariables.gAssetTypeID <> 0 Then
            cbType.Value = ApplicationVariables.gAssetTypeID
        End If

    End Sub

    ''' <summary>
    ''' Sets the department combo only when the picker leaves a non-zero gDepartmentID.
    ''' </summary>
    Private Sub btnDeptCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptCode.Click
        Dim frm As New frmDepartmentSelect

        frm.ShowDialog()
        If ApplicationVariables.gDepartmentID <> 0 Then
            cbDepartment.Value = ApplicationVariables.gDepartmentID
        End If

    End Sub
#End Region

#End Region

#Region "Form"
    ''' <summary>
    ''' Disposes the RFID worker as the form closes.
    ''' </summary>
    Private Sub frmMaintenanceEntry_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub
    Private Sub frmMaintenanceEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Matches the parent's maximised state, which needs FormParent from the one-argument
        ' constructor.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' The checkbox is hidden, but its Checked value is still passed to every PopulateDG call.
        chkIsCheckedOut.Visible = False

        ' Clears any asset ID left in the shared field before this form's actions set their own.
        ApplicationVariables.gAssetID = 0

        ' Combos must be bound first, since PopulateDG reads their Text.
        Call PopulateComboBoxes()

        ' With gMaintenanceWarning set, the load leaves location open; otherwise it uses a fixed
        ' location name. The flag is reset, so it affects only one opening.
        If ApplicationVariables.gMaintenanceWarning = True Then
            Call PopulateDG("", cbSite.Text, "",
                   cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False, True, cmbZone.Text, cmbRegion.Text)
            ApplicationVariables.gMaintenanceWarning = False
        Else
            Call PopulateDG("CyrofenAssetSystem", "", "",
                       "", "", txtAsset.Text, "", chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)

        End If

        'Initialise Read Tag Button
        If mdlStartUp.blnRFiDIsEnable = True Then

            ' Starts waiting for a tag at once. The result fills txtAsset but does not reload the
            ' grid by itself.
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If


        ' Runs after either branch above and replaces its result with one filtered on the current
        ' combo texts.
        Call PopulateDG(cbLocation.Text, cbSite.Text, "",
                        cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)
        txtAsset.Focus()
    End Sub
#End Region

#Region "PopulateAfterAssetSelect"
    ''' <summary>
    ''' Looks up AssetNo for gAssetID, shows it, and reloads the grid on that number with zone and
    ''' region still applied. Rows(0) throws if the asset is not found, and the error is reported
    ''' under the btnAsset_Click name.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Try
            Dim strCode As String
            strCode = ""
            Dim ds As DataSet = clseaAsset.GetDataSet(ApplicationVariables.gAssetID)
            strCode = ds.Tables(0).Rows(0)("AssetNo")

            txtAsset.Text = strCode

            Call PopulateDG("", "", "",
                        "", "", txtAsset.Text, "", chkIsCheckedOut.Checked, False, False, cmbZone.Text, cmbRegion.Text)


        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Returns the TransactionID of the asset's newest transaction whose type description is
    ''' 'Maintenance'. It returns 0 when there is none or the query fails.
    ''' </summary>
    Private Function GetLastMaintenance(ByVal lngAssetID As Long) As Long

        Dim strCmd As String
        Dim dr As SqlDataReader


        Try
            GetLastMaintenance = 0
            strCmd = "SELECT TOP (1) eaTransaction.TransactionID " & _
                "FROM eaTransaction INNER JOIN " & _
                "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " & _
                "WHERE (eaTransaction.AssetID = @AssetID) AND (eaTransactionTypes.TransactionTypeDescription = N'Maintenance') " & _
                "ORDER BY eaTransaction.TransactionDate DESC"

            Using connection As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim command As New SqlCommand(strCmd, connection)
                connection.Open()
                command.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
                dr = command.ExecuteReader()

                ' TOP (1) returns at most one row, so this assigns once at most.
                While dr.Read
                    GetLastMaintenance = CLng(dr.Item(0))
                End While

                dr.Close()
            End Using

        Catch ex As Exception
            GetLastMaintenance = 0
        End Try

    End Function

    ''' <summary>
    ''' Both actions store the active row's AssetID (cell 0) in gAssetID before opening a modal
    ''' dialog; the customer setting picks which dialog. Other item texts do nothing.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        Try
            Select Case e.Item.Text
                Case "Add"
                    Try
                        ' Clears gTransactionID for "Add", whereas "Edit Last Entry" fills it from
                        ' GetLastMaintenance.
                        ApplicationVariables.gTransactionID = 0

                        If dg.ActiveRow IsNot Nothing AndAlso dg.ActiveRow.Cells(0).Value IsNot Nothing Then
                            Try
                                ' A value that cannot convert leaves gAssetID at 0, but the dialog
                                ' still opens.
                                ApplicationVariables.gAssetID = dg.ActiveRow.Cells(0).Value
                            Catch ex As Exception
                                ApplicationVariables.gAssetID = 0
                            End Try

                            If mdlStartUp.Settings.Customer = "MELVIMEX" Then
                                Dim frmAddEdit As New frmMaintenanceAddEdit
                                frmAddEdit.ShowDialog()
                            Else
                                Dim ChildForm As New frmMaintenanceEdit
                                ChildForm.ShowDialog()
                            End If

                        Else
                            MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
                        End If
                    Catch ex As Exception
                    End Try
                Case "Edit Last Entry"

                    If dg.ActiveRow IsNot Nothing AndAlso dg.ActiveRow.Cells(0).Value IsNot Nothing Then
                        Try
                            ApplicationVariables.gAssetID = dg.ActiveRow.Cells(0).Value

                            ' Gets 0 when the asset has no maintenance transaction yet.
                            ApplicationVariables.gTransactionID = GetLastMaintenance(ApplicationVariables.gAssetID)

                        Catch ex As Exception
                            ApplicationVariables.gAssetID = 0
                        End Try

                        If mdlStartUp.Settings.Customer = "MELVIMEX" Then
                            Dim frmAddEdit As New frmMaintenanceAddEdit
                            frmAddEdit.ShowDialog()
                        Else
                            Dim ChildForm As New frmMaintenanceEdit
                            ChildForm.ShowDialog()
                        End If

                    Else
                        MsgBox("Need to select record to update.", MsgBoxStyle.OkCancel, "No Record Selected")
                    End If


            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes AssetNextMaintenance for one maintained asset and writes it back at noon on the
    ''' computed day. MaintenanceOccursTabSelected picks the rule: 0 a fixed date, 1 weeks, 2
    ''' months, 3 one year, 4 the day before today. Any error ends the method silently.
    ''' </summary>
    Private Sub CalculateMaintenance(ByVal lngID As Long)

        Dim ds1 As DataSet
        Dim strCmd As String
        Dim r As Integer
        Dim NextMaintenance As Date
        Dim nextWeek As Integer
        Dim intDaysForMonth As Integer
        Dim nextMonth As Integer
        Dim DaysToBeAdded As Integer
        Dim DaysToGoBack As Integer
        Dim intDayOfTheWeek As Integer

        Try

            strCmd = "SELECT eaAsset.AssetID, eaMaintenance.MaintenanceStartDate, eaMaintenanceOccurs.MaintenanceOccursDescription, " & _
                "eaMaintenanceOccurs.MaintenanceOccursNoOfWeeks, eaMaintenanceOccurs.MaintenanceOccursDayOfTheWeek, eaMaintenanceOccurs.MaintenanceOccursNoOfDays, " & _
                "eaMaintenanceOccurs.MaintenanceOccursNoOfMonths, eaMaintenanceOccurs.MaintenanceOccursIsActive, " & _
                "eaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1, eaMaintenanceOccurs.MaintenanceOccursTabSelected, " & _
                "eaAsset.AssetNextMaintenance " & _
                "FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " & _
                "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " & _
                "WHERE (eaAsset.AssetIsMaintained = 1) AND (eaAsset.AssetID = " & lngID & ")"

            'Running Select Statement
            ds1 = clsGeneralMethods.returnSQLDataset(strCmd, "table1")

            ' Each returned row computes its own date and is written separately.
            For r = 0 To ds1.Tables(0).Rows.Count - 1

                Select Case ds1.Tables(0).Rows(r).Item("MaintenanceOccursTabSelected")
                    Case 0 'Date
                        ' The description is converted to a Date; text that does not parse throws,
                        ' and the catch ends the method without an update.
                        NextMaintenance = ds1.Tables(0).Rows(r).Item("MaintenanceOccursDescription")

                    Case 1 'Week

                        ' Converts the week count to days; 2 weeks gives 14.
                        nextWeek = ds1.Tables(0).Rows(r).Item("MaintenanceOccursNoOfWeeks") * 7
                        intDayOfTheWeek = ds1.Tables(0).Rows(r).Item("MaintenanceOccursDayOfTheWeek")


                        ' These offsets always reach a Monday 2 to 8 days ahead: Monday plus 7 is
                        ' next Monday, and Sunday plus 8 skips the next day's Monday. Example: on
                        ' a Wednesday with 2 weeks, 5 + 14 = 19 days lands two weeks after the
                        ' coming Monday.
                        Select Case Date.Now.DayOfWeek
                            Case DayOfWeek.Sunday
                                DaysToBeAdded = 8
                            Case DayOfWeek.Monday
                                DaysToBeAdded = 7
                            Case DayOfWeek.Tuesday
                                DaysToBeAdded = 6
                            Case DayOfWeek.Wednesday
                                DaysToBeAdded = 5
                            Case DayOfWeek.Thursday
                                DaysToBeAdded = 4
                            Case DayOfWeek.Friday
                                DaysToBeAdded = 3
                            Case DayOfWeek.Saturday
                                DaysToBeAdded = 2
                        End Select

                        NextMaintenance = Date.Now.AddDays(DaysToBeAdded + nextWeek)

                    Case 2 'Month

                        ' In the month rule NoOfDays serves twice: as the day of the month when
                        ' DayOfTheWeek is 0, and as a week count otherwise.
                        nextMonth = ds1.Tables(0).Rows(r).Item("MaintenanceOccursNoOfMonths")
                        intDaysForMonth = ds1.Tables(0).Rows(r).Item("MaintenanceOccursNoOfDays")


                        intDayOfTheWeek = ds1.Tables(0).Rows(r).Item("MaintenanceOccursDayOfTheWeek")
                        nextWeek = ds1.Tables(0).Rows(r).Item("MaintenanceOccursNoOfDays") * 7


                        ' In day-of-month mode, subtracting (today's day minus NoOfDays) before
                        ' AddMonths lands on day NoOfDays. Example: on the 20th with 1 month and
                        ' NoOfDays 5, the 5th plus one month gives next month's 5th.
                        If intDayOfTheWeek = 0 Then 'Using the number of days on the month

                            ' When NoOfDays exceeds today's day, DaysToGoBack is negative and the
                            ' date moves forward. Example: on the 3rd with NoOfDays 10, the offset
                            ' is -7, reaching the 10th before months are added.
                            DaysToGoBack = CInt(Now.Day - intDaysForMonth)
                            NextMaintenance = Now.AddDays(-DaysToGoBack).AddMonths(nextMonth)

                        Else 'Using the day of the week

                            ' Moves to the 1st of the current month before adding months, so the
                            ' weekday search starts from the 1st of the target month.
                            DaysToGoBack = Now.Day - 1
                            NextMaintenance = Now.AddDays(-DaysToGoBack).AddMonths(nextMonth)

                            ' Then jumps to the first Monday after the 1st (a Monday 1st goes to
                            ' the 8th), plus NoOfDays weeks from nextWeek. Example: a Wednesday
                            ' 1st with NoOfDays 1 gives 5 + 7 = 12 days, landing on the 13th.
                            Select Case NextMaintenance.DayOfWeek
                                Case DayOfWeek.Sunday
                                    DaysToBeAdded = 8 + intDaysForMonth
                                Case DayOfWeek.Monday
                                    DaysToBeAdded = 7 + intDaysForMonth
                                Case DayOfWeek.Tuesday
                                    DaysToBeAdded = 6 + intDaysForMonth
                                Case DayOfWeek.Wednesday
                                    DaysToBeAdded = 5 + intDaysForMonth
                                Case DayOfWeek.Thursday
                                    DaysToBeAdded = 4 + intDaysForMonth
                                Case DayOfWeek.Friday
                                    DaysToBeAdded = 3 + intDaysForMonth
                                Case DayOfWeek.Saturday
                                    DaysToBeAdded = 2 + intDaysForMonth
                            End Select

                            ' Adding and then subtracting intDaysForMonth cancels out, leaving the
                            ' Monday offset plus nextWeek.
                            NextMaintenance = NextMaintenance.AddDays(DaysToBeAdded - intDaysForMonth + nextWeek)

                        End If


                    Case 3 'Year
                        ' One year from today, whatever the schedule's start date.
                        NextMaintenance = Now.AddYears(1)

                    Case 4 'Date
                        ' Yesterday falls inside PopulateDG's overdue range, so these assets stay
                        ' in the overdue list, where the mileage check decides whether they show.
                        NextMaintenance = Now.AddDays(-1)
                End Select


                ' Writes only the date part, always at 12:00:00. A TabSelected value outside 0 to
                ' 4 writes whatever NextMaintenance held from the previous row, or Date's default
                ' on the first.
                clsGeneralMethods.nonquerySQL("UPDATE eaAsset SET AssetNextMaintenance = CONVERT(DATETIME, '" & Format(NextMaintenance, "yyyy-MM-dd") & " 12:00:00', 102) " & _
                            "WHERE(AssetID = " & ds1.Tables(0).Rows(r).Item("AssetID") & ")")

            Next

        Catch ex As Exception
        End Try

    End Sub


End Class

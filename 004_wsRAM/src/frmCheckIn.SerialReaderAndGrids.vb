' Reads scanned text from a serial scanner on a background worker and loads it into txtAsset,
' fills two Infragistics grids (assets and consumables) from parameterized SQL, and cascades the
' region selection down to the zone, site and location pickers. SerialPortMonitor starts
' BackgroundWorker1. DoWork calls WaitForSerialData on a worker thread, and RunWorkerCompleted
' writes the result into txtAsset on the UI thread. PopulateDG and PopulateDGConsumables each add
' a client-side Selected column before binding, and binding raises the matching InitializeLayout
' handler, which hides, captions and locks columns. Both grids write to txtGridLocation and read
' ApplicationVariables.gConnectionString, and region changes write ApplicationVariables.gRegionID.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmCheckIn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs first so that every designer control exists before the constructor
    ''' stores the caller's form in FormParent.
    ''' </summary>
    Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm

    End Sub

    'check in to site

    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' No argument is passed, so DoWork sees e.Argument as Nothing. RunWorkerAsync throws
    ''' InvalidOperationException while the worker is already busy, and the empty Catch absorbs it,
    ''' so calling this again while a read is pending has no effect.
    ''' </summary>
    Private Sub SerialPortMonitor()
        Try
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only disposes the worker component. It makes no CancelAsync call, and DoWork never checks
    ''' for cancellation.
    ''' </summary>
    Private Sub StopThread()

        BackgroundWorker1.Dispose()

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so it must not touch form controls. The string returned by
    ''' WaitForSerialData goes into e.Result, where RunWorkerCompleted picks it up.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim Worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = WaitForSerialData(e.Argument, Worker, e)
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread, so it can write txtAsset directly. An exception thrown inside
    ''' MonitorSerialPort arrives here as e.Error and is shown in a message box. Otherwise the
    ''' result is trimmed; VB Trim returns an empty string when e.Result is Nothing.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' First, handle the case where an exception was thrown.
        If (e.Error IsNot Nothing) Then
            MsgBox(e.Error.Message)
        ElseIf Not e.Cancelled Then
            ' Handle the case where the operation 
            ' succeeded.
            txtAsset.Text = Trim(e.Result)
        End If


    End Sub

    ''' <summary>
    ''' Builds a new clsScannerSerialPort for each read and returns whatever its MonitorSerialPort
    ''' produces. Because this runs inside DoWork, any wait for serial data blocks the worker thread
    ''' and not the form.
    ''' </summary>
    Public Function WaitForSerialData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As String
        Dim objSR As clsScannerSerialPort
        objSR = New clsScannerSerialPort()


        Return objSR.MonitorSerialPort
    End Function

    'Data Grid


    Private Sub PopulateDG(ByVal strRegionName As String,
                            ByVal strZoneName As String,
                            ByVal strLocationName As String,
                            ByVal strSiteName As String,
                            ByVal strSerialNo As String,
                            ByVal strDepartmentName As String,
                            ByVal strCategoryDescription As String,
                            ByVal strAssetNo As String,
                            ByVal strAssetTypeDescription As String,
                            ByVal boolIsChecked As Boolean,
                            ByVal boolSelected As Boolean)
        ' Every text filter gets a trailing % and is matched with LIKE, so filters are prefix
        ' matches and an empty filter matches any non-null value. For example, a site filter of
        ' "Nor" becomes "Nor%" and matches "North". Every returned row gets its Selected flag set
        ' to boolSelected.
        Dim strSQL As String
        Dim Ds As DataSet

        Dim bolChecked As Boolean = boolSelected
        Dim strWhere As String = ""
        Dim lstParameters As New List(Of SqlParameter)

        Try

            Dim strSubSQLWhere As String

            ' These conditions apply to every branch of the WHERE clause, and they always exclude
            ' disposed assets.
            strSubSQLWhere = "(eaLocation.LocationName LIKE @LocationName)" & _
                             " AND (eaSite.SiteName LIKE @SiteName)" & _
                             " AND (xDepartment.DepartmentName LIKE @DepartmentName)" & _
                             " AND (eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription)" & _
                             " AND (eaAsset.AssetIsDisposed = 0)"

            strSubSQLWhere = strSubSQLWhere & " AND (eaRegion.RegionName LIKE @RegionName)"

            strSubSQLWhere = strSubSQLWhere & " AND (eaZone.ZoneName LIKE @ZoneName)"

            ' In VB, Nothing & "%" gives "%", so a filter passed as Nothing behaves like an empty
            ' one and matches everything non-null.
            lstParameters.Add(New SqlParameter("@LocationName", strLocationName & "%"))
            lstParameters.Add(New SqlParameter("@SiteName", strSiteName & "%"))
            lstParameters.Add(New SqlParameter("@DepartmentName", strDepartmentName & "%"))
            lstParameters.Add(New SqlParameter("@CategoryDescription", strCategoryDescription & "%"))
            lstParameters.Add(New SqlParameter("@AssetTypeDescription", strAssetTypeDescription & "%"))
            lstParameters.Add(New SqlParameter("@RegionName", strRegionName & "%"))
            lstParameters.Add(New SqlParameter("@ZoneName", strZoneName & "%"))

            ' Several asset numbers can be passed in one string joined by "::". Each piece gets
            ' its own parameter, used without a trailing %. For example, "A1::B2" gives
            ' @AssetNo0="A1" and @AssetNo1="B2" and produces WHERE (AssetNo LIKE @AssetNo0) AND
            ' filters OR (AssetNo LIKE @AssetNo1) AND filters. Because SQL evaluates AND before
            ' OR, each asset number carries the full filter set, while the seven filter parameters
            ' are shared by every term. An empty piece, such as the tail of "A1::", matches only
            ' an empty AssetNo.
            If Not String.IsNullOrEmpty(strAssetNo) Then

                Dim strString() As String = Split(strAssetNo, "::")
                Dim i As Integer

                For i = 0 To strString.Length - 1
                    lstParameters.Add(New SqlParameter("@AssetNo" & i, strString(i)))

                    If String.IsNullOrEmpty(strWhere) Then
                        strWhere = "WHERE (eaAsset.AssetNo LIKE @AssetNo" & i & ") AND " & strSubSQLWhere
                    Else
                        strWhere = strWhere & " OR (eaAsset.AssetNo LIKE @AssetNo" & i & ") AND " & strSubSQLWhere
                    End If

                Next i

            Else
                ' With no asset numbers, only the shared filters apply.
                strWhere = "WHERE " & strSubSQLWhere
            End If

            'Data Grid
            strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut FROM xDepartment INNER JOIN" & _
                         " eaRegion INNER JOIN" & _
                         " eaZone ON eaRegion.RegionID = eaZone.RegionID INNER JOIN" & _
                         " eaSite INNER JOIN" & _
                         " eaLocation ON eaSite.SiteID = eaLocation.SiteID ON eaZone.ZoneID = eaSite.ZoneID INNER JOIN" & _
                         " eaCondition INNER JOIN" & _
                         " eaAsset INNER JOIN" & _
                         " eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN" & _
                         " eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID ON eaLocation.LocationID = eaAsset.LocationID ON xDepartment.DepartmentID = eaAsset.DepartmentID " & strWhere

            ' The inner joins drop any asset that lacks a matching type, category, condition,
            ' location, site, zone, region or department row. Column order matters to
            ' dg_InitializeLayout: AssetID is column 0, AssetCategoryDescription is 9,
            ' AssetIsDisposed is 10, AssetIsCheckedOut is 11, and the Selected column added next
            ' becomes 12.
            Ds = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, lstParameters.ToArray())
            ' The column's type comes from bolChecked, so it is Boolean. It exists only in the
            ' local DataTable and is never part of the query.
            Ds.Tables(0).Columns.Add("Selected", bolChecked.GetType)

            For Each row As DataRow In Ds.Tables(0).Rows
                row("Selected") = bolChecked
            Next

            ' Binding a new table raises dg.InitializeLayout, which requires the column names
            ' produced by the SELECT above.
            dg.DataSource = Ds.Tables(0)
            If Not Ds.Tables(0).Rows.Count = 0 Then

                ' Moves the grid to its last column, which is Selected. DoEvents lets the grid
                ' finish processing before the row count is read. For example, 5 rows show as "1
                ' of 5".
                dg.PerformAction(UltraGridAction.LastColumn)
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            ' The previously bound table stays bound but has its rows cleared, so the grid shows
            ' nothing instead of the results of the previous search. If the source is not a
            ' DataTable, TryCast yields Nothing and nothing is cleared.
            LogError("frmCheckIn - PopulateDG:" & ex.Message & " - " & Now)
            Dim dtOld As DataTable = TryCast(dg.DataSource, DataTable)
            If dtOld IsNot Nothing Then dtOld.Rows.Clear()
            txtGridLocation.Text = ""
            MessageBox.Show("Error Populate Grid :" & ex.Message)
            Threading.Thread.Sleep(100)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are looked up by name, so a missing column throws here. AllowUpdate is turned on for
    ''' the band, and each visible data column is then set to NoEdit. As a result, Selected is the
    ''' only visible column a user can change.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.BorderStyle = UIElementBorderStyle.None

        dg.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True
        dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
        dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True

        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit


        ' This branch configures columns by index, so it relies on PopulateDG's column order (9
        ' Category, 10 AssetIsDisposed, 11 AssetIsCheckedOut, 12 Selected). Changing the SELECT
        ' list would misconfigure it. The flag is cleared at the end, so only one layout pass
        ' takes this branch and later passes use the name-based branch.
        If ApplicationVariables.gCheckedOutWarning Then
            dg.DisplayLayout.Bands(0).Columns(11).Width = 50
            dg.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Checked Out"
            dg.DisplayLayout.Bands(0).Columns(11).CellActivation = Activation.NoEdit

            dg.DisplayLayout.Bands(0).Columns(9).Width = 70
            dg.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Category"

            dg.DisplayLayout.Bands(0).Columns(10).Hidden = True

            dg.DisplayLayout.Bands(0).Columns(12).Width = 70

            ApplicationVariables.gCheckedOutWarning = False

        Else
            dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
            dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 50
            dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
            dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.NoEdit
            dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50
        End If

    End Sub

    ''' <summary>
    ''' When the pointer leaves the grid, focus returns to txtAsset with its text selected, so the
    ''' next typed or scanned value replaces the old one.
    ''' </summary>
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        txtAsset.SelectAll()
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Restricted to consumables, with one asset-number prefix instead of a "::" list. Location and
    ''' department come from the iInventory row rather than the asset, so one asset can appear once
    ''' per inventory record. The AssetSerialNo LIKE '%' condition is never true for NULL, so assets
    ''' without a serial number are excluded.
    ''' </summary>
    Private Sub PopulateDGConsumables(ByVal strRegionName As String,
                                      ByVal strZoneName As String,
                                      ByVal strLocationName As String,
                                      ByVal strSiteName As String,
                                      ByVal strSerialNo As String,
                                      ByVal strDepartmentName As String,
                                      ByVal strCategoryDescription As String,
                                      ByVal strAssetNo As String,
                                      ByVal strAssetTypeDescription As String,
                                      ByVal boolIsChecked As Boolean,
                                      ByVal boolSelected As Boolean)
        Dim strSQL As String
        Dim Ds As DataSet

        lblStatus.Visible = False

        Dim bolchecked As Boolean = boolSelected

        Try
            'Data Grid
            strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " & _
                     "eaAsset.AssetIsDisposed, iInventory.InventoryInStockQty " & _
                     "FROM eaRegion INNER JOIN " & _
                     "eaZone ON eaRegion.RegionID = eaZone.RegionID INNER JOIN " & _
                     "eaCondition INNER JOIN eaAsset INNER JOIN " & _
                     "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN " & _
                     "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                     "iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN " & _
                     "eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON iInventory.LocationID = eaLocation.LocationID INNER JOIN " & _
                     "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID ON eaZone.ZoneID = eaSite.ZoneID " & _
                     "WHERE (eaAsset.AssetIsConsumable = 1) AND (eaLocation.LocationName LIKE @LocationName) AND (eaSite.SiteName LIKE @SiteName) AND (eaAsset.AssetSerialNo LIKE '%') AND " & _
                     "(xDepartment.DepartmentName LIKE @DepartmentName)" &
                     " AND (eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription) AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription) AND (eaAsset.AssetIsDisposed = 0) AND (eaAsset.AssetNo LIKE @AssetNo)"

            strSQL = strSQL & " AND (eaRegion.RegionName LIKE @RegionName)"

            strSQL = strSQL & " AND (eaZone.ZoneName LIKE @ZoneName)"

            ' All eight values are prefix patterns, including @AssetNo, which PopulateDG matches
            ' without a trailing %.
            Dim prmParameters() As SqlParameter = {New SqlParameter("@LocationName", strLocationName & "%"),
                                                   New SqlParameter("@SiteName", strSiteName & "%"),
                                                   New SqlParameter("@DepartmentName", strDepartmentName & "%"),
                                                   New SqlParameter("@CategoryDescription", strCategoryDescription & "%"),
                                                   New SqlParameter("@AssetTypeDescription", strAssetTypeDescription & "%"),
                                                   New SqlParameter("@AssetNo", strAssetNo & "%"),
                                                   New SqlParameter("@RegionName", strRegionName & "%"),
                                                   New SqlParameter("@ZoneName", strZoneName & "%")}

            ' Same pattern as PopulateDG: a Boolean Selected column is added locally and set to
            ' boolSelected on every row.
            Ds = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, prmParameters)
            Ds.Tables(0).Columns.Add("Selected", bolchecked.GetType)

            For Each row As DataRow In Ds.Tables(0).Rows
                row("Selected") = bolchecked
            Next

            ' Binding raises dgConsumables_InitializeLayout. txtGridLocation is shared with dg, so
            ' it reflects whichever grid was filled most recently.
            dgConsumables.DataSource = Ds.Tables(0)
            If Not Ds.Tables(0).Rows.Count = 0 Then
                dgConsumables.PerformAction(UltraGridAction.LastColumn)
                Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dgConsumables.Rows.Count
            Else
                txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            ' Unlike PopulateDG, a failure here leaves the grid's previous rows and
            ' txtGridLocation unchanged.
            LogError("frmCheckOut - PopulateDGConsumables:" & ex.Message)
            MessageBox.Show("Error Populate Grid :" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Requires the InventoryID through InventoryInStockQty columns plus Selected. As in dg, only
    ''' Selected remains visible and editable, while the InventoryID and AssetID keys stay in the
    ''' bound rows but are hidden.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        dgConsumables.DisplayLayout.BorderStyle = UIElementBorderStyle.None

        dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = DefaultableBoolean.True
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryID").Hidden = True
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True


        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 80
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        dgConsumables.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        dgConsumables.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        dgConsumables.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Width = 90
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
        dgConsumables.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True

        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 90
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True

        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Width = 50
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").Header.Caption = " In Stock Qty"
        dgConsumables.DisplayLayout.Bands(0).Columns("InventoryInStockQty").CellActivation = Activation.NoEdit

        dgConsumables.DisplayLayout.Bands(0).Columns("Selected").Width = 50
    End Sub

    ''' <summary>
    ''' Same behaviour as dg_MouseLeave: focus goes back to txtAsset with its text selected so the
    ''' next value overwrites it.
    ''' </summary>
    Private Sub dgConsumables_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgConsumables.MouseLeave
        txtAsset.SelectAll()
        txtAsset.Focus()
    End Sub

    ''' <summary>
    ''' Region is filled last. PopulateRegion disables the zone, site and location controls, which
    ''' stay disabled until a region value change re-enables the zone.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateDepartmentCode()
        PopulateAssetType()
        PopulateRegion()
    End Sub

    ''' <summary>
    ''' Locks the dependent pickers first, so zone, site and location cannot be chosen before a
    ''' region. The query passes "%" and True, so it asks for active regions with any name.
    ''' </summary>
    Private Sub PopulateRegion()
        Try
            cmbZone.Enabled = False
            cbSite.Enabled = False
            cbLocation.Enabled = False

            btnZone.Enabled = False
            btnSite.Enabled = False
            btnLocation.Enabled = False

            Dim Ds As DataSet = clseaRegion.GetDataSetLike(New SqlParameter() {New SqlParameter("@RegionName", "%"),
                                                                              New SqlParameter("@RegionIsActive", True)})

            ' cmbRegion_InitializeLayout requires RegionID, RegionName, RegionDescription,
            ' RegionNote and RegionIsActive in the returned data and throws if any is missing.
            cmbRegion.DataSource = Ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            cmbRegion.DataBind()

        Catch er As Exception
            MessageBox.Show("Error Populate Region :" & er.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows only the name and description. The ID stays hidden because it serves as the value, per
    ''' ValueMember.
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
    ''' The selected value is stored in ApplicationVariables.gRegionID before PopulateZone runs.
    ''' When the combo is cleared, cmbRegion.Value can be Nothing, and that is stored as it is. Zone
    ''' is then cleared and enabled, while site and location are cleared and disabled, because their
    ''' old values belonged to the previous region.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged

        ApplicationVariables.gRegionID = cmbRegion.Value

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

        Application.DoEvents()

        Application.DoEvents()
    End Sub

End Class

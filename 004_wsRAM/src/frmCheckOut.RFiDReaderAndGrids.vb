' Reads an RFID tag on a background thread and fills the check-out form's two asset grids from the
' database. CallRFiDMonitor starts BackgroundWorker1; DoWork runs WaitForRFiDData off the UI
' thread; RunWorkerCompleted writes the tag into txtAsset and re-enables btnReadTag. PopulateDG
' and PopulateDGConsumables each build a parameterised SELECT from the caller's filters and the
' cmbRegion and cmbZone text. They bind the result to dg or dgConsumables with an extra Boolean
' "Selected" column. dg_InitializeLayout then formats dg by looking its columns up by name, so
' those names must match the SELECT in PopulateDG.
Imports System.ComponentModel

Partial Public Class frmCheckOut
    Inherits System.Windows.Forms.Form

#Region " Private Declarations "

    'Form parent
    Private blnIsConsumable As Boolean = False
    ''' <summary>
    ''' Form-level search text; PopulateDG declares a local of the same name, so that method never
    ''' reads or changes this field.
    ''' </summary>
    Private strSearchData As String = ""

#End Region

#Region " Declarations "

    ''' <summary>
    ''' Runs the blocking serial-port read; its DoWork and RunWorkerCompleted events are wired
    ''' through WithEvents to the handlers below.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Keeps the calling form in FormParent, which is declared elsewhere in this partial class;
    ''' InitializeComponent must run first so the controls exist before any handler fires.
    ''' </summary>
    Public Sub New(ByRef frm As System.Windows.Forms.Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Set Form parent
        FormParent = frm

    End Sub

    ''' <summary>
    ''' Parameterless constructor, so FormParent is left unassigned when the form is created this
    ''' way.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


#End Region

#Region " Private Methods "

#Region " BackgroundWorker "

    ''' <summary>
    ''' Starts one tag read; the button stays disabled until RunWorkerCompleted re-enables it, which
    ''' keeps RunWorkerAsync from being called while the worker is still busy.
    ''' </summary>
    Private Sub CallRFiDMonitor()

        Try

            'Disable the button
            Me.btnReadTag.Enabled = False
            ' DoEvents on the next line lets the disabled button repaint with this caption before
            ' the read starts.
            Me.btnReadTag.Text = "Waiting..."

            'Handle windows events
            System.Windows.Forms.Application.DoEvents()

            'Start the background worker thread
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As Exception

            'Log the exception
            LogError("frmCheckOut - CallRFiDMonitor:" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Disposing the component does not stop a DoWork call that is already running.
    ''' </summary>
    Private Sub StopThread()

        BackgroundWorker1.Dispose()

    End Sub

#End Region

#Region " Get Scanned RFiD Tag "

    ''' <summary>
    ''' Runs on a thread-pool thread, so it must not touch form controls; the tag string travels
    ''' back to the UI thread only through e.Result.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) _
        Handles BackgroundWorker1.DoWork

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' RunWorkerAsync is called without an argument, so e.Argument is Nothing here.
        e.Result = WaitForRFiDData(e.Argument, worker, e)

    End Sub

    ''' <summary>
    ''' Raised on the UI thread when the worker was started from it, which is why this handler may
    ''' update txtAsset and the button directly.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) _
        Handles BackgroundWorker1.RunWorkerCompleted

        ' Reading e.Result after a failed DoWork would rethrow the exception, so the error case
        ' has to be handled before the Else branch.
        If Not e.Error Is Nothing Then

            ' Any exception thrown by the serial read ends up here, and txtAsset keeps its
            ' previous value.
            MsgBox(e.Error.Message)

        ElseIf e.Cancelled Then
            '
            ' do nothing as the user does not want to continue;
            ' just don't touch the form
            '

        Else

            ' Trims the raw read and keeps at most intRFiDCodeLength characters: with " ABC123XYZ
            ' " and a length of 6 the box gets "ABC123"; a shorter string is kept whole, and a
            ' Nothing result becomes an empty string.
            Me.txtAsset.Text = Mid(Trim((e.Result)), 1, intRFiDCodeLength)

        End If

        'Enable the button
        Me.btnReadTag.Enabled = True
        ' Runs after every branch (error, cancel or success), so the user can always start another
        ' read.
        Me.btnReadTag.Text = "Read Tag"

    End Sub

    ''' <summary>
    ''' The parameters are not used; the call blocks until clsReadRFiD.MonitorSerialPort returns,
    ''' and its string becomes the worker's e.Result.
    ''' </summary>
    Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As String

        'Open Serial Port
        Dim objReadRFiD As New clsReadRFiD()

        'Return RFiD Tag
        Return objReadRFiD.MonitorSerialPort()

    End Function

#End Region

#Region " Populate Datagrid "

    ''' <summary>
    ''' Queries non-consumable, non-disposed assets matching every filter and binds them to dg. Each
    ''' text filter is a prefix LIKE, so an empty or Nothing value matches any non-null column
    ''' value. Inner joins drop assets that lack a type, location, site, condition, department,
    ''' category, zone or region row.
    ''' </summary>
    Private Sub PopulateDG(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean)

        'Check if no assets are found
        Me.lblStatus.Visible = False
        ' The grid is shown before the query runs, so it stays visible even when no rows come
        ' back.
        Me.dg.Visible = True

        'Set the bool Selected
        Dim blnSelected As Boolean = boolSelected

        'Declare a local variables
        Dim strSQL As String
        ' Holds the query result; Tables(0) is the only table used.
        Dim dsAssets As DataSet


        'Initiate variables to empty strings.
        Dim strSearchField As String = ""
        ' Local copy that hides the field of the same name; it holds the shared filter text that
        ' each asset-number branch repeats.
        Dim strSearchData As String = ""
        ' A list rather than an array, because the number of @AssetNo parameters depends on how
        ' many "::"-separated values the caller passes.
        Dim lstParameters As New List(Of SqlClient.SqlParameter)

        ' Any failure in building, running or binding is logged and shown, and dg keeps whatever
        ' data source it had before.
        Try

            'Get the Search Data
            strSearchData = "(eaAsset.AssetIsConsumable = 0) AND (eaLocation.LocationName LIKE @LocationName + '%') AND (eaSite.SiteName LIKE @SiteName + '%') AND (eaAsset.AssetSerialNo LIKE @SerialNo + '%') AND (xDepartment.DepartmentName LIKE @DepartmentName + '%') AND (eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription + '%') AND (eaAssetType.AssetTypeDescription LIKE @AssetTypeDescription + '%') AND (eaAsset.AssetIsDisposed = 0) AND (eaRegion.RegionName LIKE @RegionName + '%') AND (eaZone.ZoneName LIKE @ZoneName + '%') AND (eaAsset.AssetIsCheckedOut = @AssetIsCheckedOut)"
            ' If() turns a Nothing filter into "", so the parameter is never NULL; a NULL would
            ' make LIKE @x + '%' match no rows.
            lstParameters.Add(New SqlClient.SqlParameter("@LocationName", If(strLocationName, "")))
            lstParameters.Add(New SqlClient.SqlParameter("@SiteName", If(strSiteName, "")))
            lstParameters.Add(New SqlClient.SqlParameter("@SerialNo", If(strSerialNo, "")))
            lstParameters.Add(New SqlClient.SqlParameter("@DepartmentName", If(strDepartmentName, "")))
            lstParameters.Add(New SqlClient.SqlParameter("@CategoryDescription", If(strCategoryDescription, "")))
            lstParameters.Add(New SqlClient.SqlParameter("@AssetTypeDescription", If(strAssetTypeDescription, "")))
            lstParameters.Add(New SqlClient.SqlParameter("@RegionName", If(cmbRegion.Text, "")))
            lstParameters.Add(New SqlClient.SqlParameter("@ZoneName", If(cmbZone.Text, "")))
            ' An exact match on the checked-out flag: True lists only checked-out assets and False
            ' only available ones.
            lstParameters.Add(New SqlClient.SqlParameter("@AssetIsCheckedOut", boolIsChecked))

            ' With no asset number, the WHERE clause is just the shared filters.
            If Not String.IsNullOrEmpty(strAssetNo) Then

                'This supports wildcard search in Asset No.
                Dim arrAssetNos As String() = Split(strAssetNo, "::")

                ' Each value becomes its own parameter @AssetNo0, @AssetNo1 and so on, used as a
                ' LIKE pattern with no '%' added, so any wildcard has to come from the caller.
                For ix As Integer = 0 To arrAssetNos.Length - 1
                    lstParameters.Add(New SqlClient.SqlParameter("@AssetNo" & ix, arrAssetNos(ix)))
                    If String.IsNullOrEmpty(strSearchField) Then
                        ' The first branch opens the WHERE clause; the shared filters are appended
                        ' to every branch because AND binds tighter than OR.
                        strSearchField = "WHERE (eaAsset.AssetNo LIKE @AssetNo" & ix & ") AND " & strSearchData
                    Else
                        ' For "A1%::B2%" the clause becomes WHERE (AssetNo LIKE @AssetNo0) AND
                        ' filters OR (AssetNo LIKE @AssetNo1) AND filters, and both branches reuse
                        ' the same filter parameters.
                        strSearchField = strSearchField & " OR (eaAsset.AssetNo LIKE @AssetNo" & ix & ") AND " & strSearchData
                    End If
                Next

            Else
                ' Same filter text as the branches above, but with no condition on the asset
                ' number.
                strSearchField = "WHERE " & strSearchData
            End If

            'Populate the data
            strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, " & _
                        "xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut " & _
                        "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                        "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                        "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                        "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
                        "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                        "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " &
                        "eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " &
                        "eaRegion ON eaZone.RegionID = eaRegion.RegionID " & strSearchField

            'Populate the DG
            dsAssets = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, lstParameters.ToArray())
            ' Adds an unbound Boolean column after the query, so it exists only in the grid's
            ' table and not in the database.
            dsAssets.Tables(0).Columns.Add("Selected", blnSelected.GetType())

            'Set Selected
            For Each row As DataRow In dsAssets.Tables(0).Rows
                ' Every row starts with the caller's value, so one call can show all rows ticked
                ' or all cleared.
                row("Selected") = blnSelected
            Next

            'Bind data to the grid
            dg.DataSource = dsAssets.Tables(0)

            'Check if there is data
            If dsAssets.Tables(0).Rows.Count <> 0 Then

                'Refresh dg
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AfterRowRegionScroll)

                'Refresh Grid
                System.Windows.Forms.Application.DoEvents()

                'Show current row number of total number of rows
                Me.txtGridLocation.Text = 1 & " of " & dg.Rows.Count

            Else

                'Show that no assets were found
                Me.txtGridLocation.Text = ""

            End If

        Catch ex As Exception
            LogError("frmCheckOut - PopulateDG:" & ex.Message)
            MessageBox.Show("Error Populate Grid :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Formats dg once its layout is created. Band 0 allows updates, but every visible data column
    ''' is set to NoEdit, which leaves "Selected" as the only editable column. A column name that is
    ''' missing from the bound table would throw here.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        ' Sets a solid border for the whole grid before the per-column settings.
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        ' Turns editing on for the band; the NoEdit settings below then lock each data column one
        ' at a time.
        Me.dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True

        ' Hides Columns
        Me.dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        ' Asset No
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
        ' Width and caption are set here; the later columns follow the same width, caption and
        ' NoEdit pattern.
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        ' NoEdit lets a cell be clicked but not changed.
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'Hide AssetSerialNo Column
        Dim strCustomer As String = Settings.Customer
        ' Settings.Customer selects the layout: one configured customer value hides the serial
        ' number column and every other value shows it.
        Select Case strCustomer
            ' Only this exact value hides the column.
            Case "MELVIMEX"
                ' Hidden columns stay in the bound table, so code that reads AssetSerialNo from
                ' the rows still gets its value.
                Me.dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
            ' All other customer values show the serial number as a fixed, read-only column.
            Case Else
                Me.dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Width = 80
                Me.dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
                Me.dg.DisplayLayout.Bands(0).Columns("AssetSerialNo").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        End Select

        ' Asset Type
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        ' The asset type is shown under the shorter caption "Description".
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit


        ' Region
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Zone
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Site
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Location
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location"
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Condition
        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 60
        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
        Me.dg.DisplayLayout.Bands(0).Columns("ConditionDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Department
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 80
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Category
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'Hide and Show Columns
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
        ' The checked-out flag comes from the query and stays visible but read-only.
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 50
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'Selected button column
        Me.dg.DisplayLayout.Bands(0).Columns("Selected").Width = 50

    End Sub

    ''' <summary>
    ''' When the pointer leaves the grid, the asset box gets focus with its text selected, so the
    ''' next scan or typed value replaces it instead of being appended.
    ''' </summary>
    Private Sub dg_MouseLeave(sender As Object, e As EventArgs) Handles dg.MouseLeave

        'Select All Text
        Me.txtAsset.SelectAll()

        'Set focus on txtAsset
        Me.txtAsset.Focus()

    End Sub

    ''' <summary>
    ''' Consumable counterpart of PopulateDG, bound to dgConsumables. Location and department here
    ''' come from iInventory rather than eaAsset, and each stocked location gives its own row with
    ''' InventoryInStockQty. The asset number is a single prefix match with no "::" splitting, and
    ''' there is no checked-out condition.
    ''' </summary>
    Private Sub PopulateDGConsumables(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean)

        'Check if no assets are found
        Me.lblStatus.Visible = False

        'Set the bool Selected
        Dim blnSelected As Boolean = boolSelected

        'Declare a local variables
        Dim strSQL As String
        ' Holds the query result; only Tables(0) is read.
        Dim dsAssets As DataSet

        ' Errors are logged and shown, and dgConsumables keeps its previous data source.
        Try

            'Populate the data
            strSQL = "SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, " & _
                        "xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, iInventory.InventoryInStockQty " & _
                        "FROM eaCondition INNER JOIN eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID ON eaCondition.ConditionID = eaAsset.ConditionID INNER JOIN " & _
                        "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                        "iInventory ON eaAsset.AssetID = iInventory.AssetID INNER JOIN " & _
                        "eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID ON iInventory.LocationID = eaLocation.LocationID INNER JOIN " & _
                        "xDepartment ON iInventory.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                        "eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                        "eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
                        "WHERE(eaAsset.AssetIsConsumable = 1) AND (eaLocation.LocationName LIKE @LocationName + '%') AND (eaSite.SiteName LIKE @SiteName + " & _
                        "'%') AND (eaAsset.AssetSerialNo LIKE @SerialNo + '%') AND (xDepartment.DepartmentName LIKE @DepartmentName + '%') AND " & _
                        "(eaAssetCategory.AssetCategoryDescription LIKE @CategoryDescription + '%') AND (eaAssetType.AssetTypeDescription LIKE " & _
                        "@AssetTypeDescription + '%') AND (eaAsset.AssetIsDisposed = 0) AND " & _
                        "(eaAsset.AssetNo LIKE @AssetNo + '%') AND (eaRegion.RegionName LIKE @RegionName + '%') AND (eaZone.ZoneName LIKE @ZoneName + '%')"

            ' A fixed array is enough here because the SQL always uses exactly these nine
            ' parameters; Nothing values are coalesced to "" for the same LIKE reason as in
            ' PopulateDG.
            Dim arrParameters As SqlClient.SqlParameter() = {
                New SqlClient.SqlParameter("@LocationName", If(strLocationName, "")),
                New SqlClient.SqlParameter("@SiteName", If(strSiteName, "")),
                New SqlClient.SqlParameter("@SerialNo", If(strSerialNo, "")),
                New SqlClient.SqlParameter("@DepartmentName", If(strDepartmentName, "")),
                New SqlClient.SqlParameter("@CategoryDescription", If(strCategoryDescription, "")),
                New SqlClient.SqlParameter("@AssetTypeDescription", If(strAssetTypeDescription, "")),
                New SqlClient.SqlParameter("@AssetNo", If(strAssetNo, "")),
                New SqlClient.SqlParameter("@RegionName", If(cmbRegion.Text, "")),
                New SqlClient.SqlParameter("@ZoneName", If(cmbZone.Text, ""))}

            'Populate the DG
            dsAssets = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, arrParameters)
            ' Adds the same unbound Boolean "Selected" column that PopulateDG adds, so both grids
            ' expose a tick column.
            dsAssets.Tables(0).Columns.Add("Selected", blnSelected.GetType())

            'Set Selected
            For Each row As DataRow In dsAssets.Tables(0).Rows
                ' Every row takes the caller's initial selection state.
                row("Selected") = blnSelected
            Next

            'Bind data to the grid
            dgConsumables.DataSource = dsAssets.Tables(0)

            'Check if there is data
            If dsAssets.Tables(0).Rows.Count <> 0 Then

                'Refresh dg
                dgConsumables.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AfterRowRegionScroll)

                'Refresh Grid
                System.Windows.Forms.Application.DoEvents()

                'Show current row number of total number of rows
                Me.txtGridLocation.Text = 1 & " of " & dgConsumables.Rows.Count

            Else
                ' The "1 of N" counter is cleared when no consumables match the filters.
                Me.txtGridLocation.Text = ""
            End If

        Catch ex As Exception
            ' The method name in the logged text tells this failure apart from one in PopulateDG,
            ' since both show the same message box text.
            LogError("frmCheckOut - PopulateDGConsumables:" & ex.Message)
            ' Shows the error text to the user after logging it.
            MessageBox.Show("Error Populate Grid :" & ex.Message)
        End Try

    End Sub



#End Region

#End Region

End Class

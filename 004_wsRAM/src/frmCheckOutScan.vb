' Lets a user filter assets by site, location, department, type and asset number, mark rows in a
' grid, and record a check-out of each marked asset to an employee or customer until a due date.
' On load it fills the filter lists and loads the grid with every row pre-selected. When RFiD is
' enabled it also starts a background worker that waits for a tag read and writes the code into
' the asset box. Click handlers read shared global IDs such as gSiteID after each selector dialog
' closes, with 0 meaning nothing was chosen. The Check Out item validates the recipient and runs
' doCheckOut for each selected row, which checks the allowed loan length and asks before exceeding
' it. It then reloads the grid, clears the entry fields and has the parent form recheck overdue
' items.
Option Explicit On

Imports System.ComponentModel
Imports ZenlaRix

Public Class frmCheckOutScan

#Region "Class Level Variables"
    'This variable will reference the Main MDI Form
    Private FormParent As Form
    'This variable will reference the the scan thread
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker
    ' True when the latest doCheckOut call saved its transaction.
    Private blnAssetCheckOutSaved As Boolean
#End Region

#Region "Initialization"
    ''' <summary>
    ''' Load reads FormParent.WindowState and the Check Out handler casts FormParent to
    ''' frmMainParent, so both depend on the form passed here.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'Set Form Parent
        FormParent = frm
        'The FormParent object above is assigned a reference to the Form that is the parent for this form.

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Leaves FormParent as Nothing.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "RFiD"
    ''' <summary>
    ''' The "Waiting..." caption set here is what btnReadTag_Click tests to choose between starting
    ''' and cancelling, and RunWorkerCompleted restores both the caption and Enabled. If the worker
    ''' is already busy, RunWorkerAsync throws and the error is only logged.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            btnReadTag.Enabled = False
            btnReadTag.Text = "Waiting..."
            ' Lets the disabled button and new caption repaint before the worker starts.
            System.Windows.Forms.Application.DoEvents()
            BackgroundWorker1.RunWorkerAsync()
        Catch ex As Exception
            LogError("frmCheckOut - CallRFiDMonitor:" + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Runs from FormClosing and disposes the worker component.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread, so it must not touch controls. The string it stores in
    ''' e.Result is handed to RunWorkerCompleted, and e.Argument is Nothing because RunWorkerAsync
    ''' is called without one.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim Worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = WaitForRFiDData(e.Argument, Worker, e)

    End Sub
    ''' <summary>
    ''' Raised back on the UI thread, so the asset box can be written here. An error is shown in a
    ''' message box, and a cancelled run leaves the box untouched. Otherwise the read is trimmed and
    ''' cut to intRFiDCodeLength characters: with a length of 10, " 0123456789AB " becomes
    ''' "0123456789". The Read Tag button is restored in every case.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Not (e.Error Is Nothing) Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then
        Else
            txtAsset.Text = Mid(Trim(e.Result), 1, intRFiDCodeLength)
        End If
        btnReadTag.Enabled = True
        btnReadTag.Text = "Read Tag"
    End Sub
    ''' <summary>
    ''' Builds a new clsReadRFiD on each call and returns whatever its MonitorSerialPort returns as
    ''' the worker's result.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As String
        Dim rfid As New clsReadRFiD
        Return rfid.MonitorSerialPort()
    End Function

#End Region

#Region "DataGrid Functions"
    ''' <summary>
    ''' Fills a fresh sCheckedOutDataSet with the given filters and adds a Boolean "Selected" column
    ''' set to boolSelected on every row. It binds the table to the grid and activates the first
    ''' row. The Check Out handler reads "Selected" to decide which assets to check out, so True
    ''' marks all loaded rows and False marks none. On an exception the error is logged and the grid
    ''' keeps its previous data source.
    ''' </summary>
    Private Sub PopulateDG(ByVal strLocationName As String, ByVal strSiteName As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, _
                           ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strAssetTypeDescription As String, _
                           ByVal boolIsChecked As Boolean, ByVal boolSelected As Boolean)
        lblStatus.Visible = False
        dg.Visible = True
        Dim ds As sCheckedOutDataSet
        Dim da As sCheckedOutDataAdapter
        ds = New sCheckedOutDataSet
        da = New sCheckedOutDataAdapter
        Dim bolChecked As Boolean = boolSelected
        Try
            da.Fill(ds, strLocationName, strSiteName, strSerialNo, strDepartmentName, strCategoryDescription, strAssetNo, strAssetTypeDescription, boolIsChecked, False)
            ' Added after Fill, so the column is not part of the adapter's query; its type is
            ' Boolean, taken from bolChecked. The grid then shows "True" or "False" as cell text.
            ds.Tables(0).Columns.Add("Selected", bolChecked.GetType())
            For Each rowDS As DataRow In ds.Tables(0).Rows
                rowDS("Selected") = bolChecked

            Next

            dg.DataSource = ds.Tables(0)
            ' An empty result clears the position box. Otherwise the first row is activated and,
            ' with 12 rows, the box reads "1 of 12".
            If ds.Tables(0).Rows.Count = 0 Then
                txtGridLocation.Text = ""
            Else

                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                System.Windows.Forms.Application.DoEvents()
                txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            End If

        Catch e As Exception
            LogError("frmCheckOut - PopulateDG:" & e.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Columns are set by position, so they follow the column order of the sCheckedOutDataSet
    ''' table. Column 0 is hidden, yet the Check Out handler reads it as the asset ID. The band
    ''' allows updates, but columns 1 to 7 and 9 are Disabled, so column 10 is the only one set here
    ''' that the user can change.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout


        dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True

        dg.DisplayLayout.Bands(0).Columns(1).Width = 50
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Asset No"
        dg.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns(2).Width = 100
        dg.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"
        dg.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns(3).Width = 100
        dg.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Site"
        dg.DisplayLayout.Bands(0).Columns(3).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns(4).Width = 60
        dg.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Location"
        dg.DisplayLayout.Bands(0).Columns(4).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns(5).Width = 60
        dg.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Condition"
        dg.DisplayLayout.Bands(0).Columns(5).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns(6).Width = 80
        dg.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Department"
        dg.DisplayLayout.Bands(0).Columns(6).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns(7).Width = 50
        dg.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Category"
        dg.DisplayLayout.Bands(0).Columns(7).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled

        dg.DisplayLayout.Bands(0).Columns(8).Hidden = True

        dg.DisplayLayout.Bands(0).Columns(9).Width = 50
        dg.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Checked Out"
        dg.DisplayLayout.Bands(0).Columns(9).CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        dg.DisplayLayout.Bands(0).Columns(9).Hidden = True

        dg.DisplayLayout.Bands(0).Columns(10).Width = 50

    End Sub
    ''' <summary>
    ''' Sends focus back to the asset box each time the pointer leaves the grid.
    ''' </summary>
    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        txtAsset.Focus()
    End Sub

#End Region

#Region "ComboBoxes"
    ''' <summary>
    ''' Location stays disabled until a site is chosen, because its list is loaded per site ID in
    ''' cbSite_ValueChanged.
    ''' </summary>
    Private Sub PopulateComboBoxes()
        PopulateDepartmentCode()
        PopulateAssetType()
        PopulateSite()
        DisableLocation()
    End Sub
    Private Sub PopulateSite()
        Try

            Dim ds As DataSet = clsDatabaseFunctions.SiteGetDataset("", True)

            cbSite.DataSource = ds.Tables(0)
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"

            cbSite.DataBind()
        Catch ex As Exception
            LogError("frmCheckOut - PopulateSite:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides column 0 and column 3 of the site list and sizes the two visible ones.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        cbSite.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub
    ''' <summary>
    ''' Reloads the location list for the new site ID and clears the location text, so the search
    ''' filter does not keep a location name from the previous site.
    ''' </summary>
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        EnableLocation()
        PopulateLocation("", cbSite.Value)
        cbLocation.Text = ""

    End Sub
#Region "Location Functions"
    ''' <summary>
    ''' cbSite.Value is an Object and converts implicitly to the Long site ID. On failure the list
    ''' is unbound, so no locations from an earlier site remain selectable.
    ''' </summary>
    Private Sub PopulateLocation(ByVal strLocationName As String, ByVal intSiteID As Long)
        Try

            Dim ds As DataSet = clsDatabaseFunctions.LocationGetDataset(strLocationName, intSiteID)

            cbLocation.DataSource = ds.Tables(0)
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"

            cbLocation.DataBind()
        Catch ex As Exception
            cbLocation.DataSource = Nothing
            LogError("frmCheckOut - PopulateLocation:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Of the five columns set here, only columns 2 and 3 stay visible.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        cbLocation.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 150
        cbLocation.DisplayLayout.Bands(0).Columns(4).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

#End Region

#Region "Department Functions"
    ''' <summary>
    ''' Binds the DataSet itself, where the other lists bind Tables(0).
    ''' </summary>
    Private Sub PopulateDepartmentCode()
        Try

            Dim ds As DataSet = clsDatabaseFunctions.DepartmentGetDataset("")

            cbDepartment.DataSource = ds
            cbDepartment.ValueMember = "DepartmentID"
            cbDepartment.DisplayMember = "DepartmentName"

            cbDepartment.DataBind()
        Catch ex As Exception
            LogError("frmCheckOut - PopulateDepartmentCode:" & ex.Message)
        End Try
    End Sub

    Private Sub cbDepartment_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbDepartment.InitializeLayout
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbDepartment.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbDepartment.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbDepartment.DisplayLayout.Bands(0).Columns(2).Width = 100
    End Sub
#End Region

#Region "Asset Type Functions"
    Private Sub PopulateAssetType()
        Try

            Dim ds As DataSet = clsDatabaseFunctions.AssetTypeGetDataset("", "")

            cbType.DataSource = ds.Tables(0)
            cbType.ValueMember = "AssetTypeID"
            cbType.DisplayMember = "AssetTypeName"

            cbType.DataBind()
        Catch ex As Exception
            LogError("frmCheckOut - PopulateAssetType:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only columns 1 and 2 of the asset type list stay visible; columns 0 and 3 to 11 are
    ''' zero-width and hidden.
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

#End Region

    Private Sub DisableLocation()
        cbLocation.Enabled = False
        btnLocation.Enabled = False
    End Sub
    Private Sub EnableLocation()
        cbLocation.Enabled = True
        btnLocation.Enabled = True
    End Sub
#End Region

#Region "Populate CheckoutIsTo Employee/Customer"
    ''' <summary>
    ''' The text "Employee" loads employee contacts, and any other option text loads customer
    ''' contacts. Both lists use ContactID as the value, so cbCheckedOutTo.Value is a ContactID
    ''' either way and is passed to TransactionInsert together with osCheckedOutTo.Value.
    ''' </summary>
    Private Sub PopulateCheckedOutTo()
        Try

            If osCheckedOutTo.Text = "Employee" Then
                PopulateEmployees()
            Else
                PopulateCustomers()
            End If
        Catch ex As Exception
            LogError("frmCheckOut - PopulateCheckedOutTo:" & ex.Message)
        End Try
    End Sub
    Private Sub PopulateCustomers()
        Try

            Dim ds As DataSet = clsDatabaseFunctions.ContactGetCustomerContactDataset("", "", "")

            cbCheckedOutTo.DataSource = ds.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "ContactLastName"

            cbCheckedOutTo.DataBind()
        Catch ex As Exception
            LogError("frmCheckOut - PopulateCustomers:" & ex.Message)
        End Try
    End Sub
    Private Sub PopulateEmployees()
        Try

            Dim ds As DataSet = clsDatabaseFunctions.ContactGetEmployees()

            cbCheckedOutTo.DataSource = ds.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "ContactLastName"

            cbCheckedOutTo.DataBind()
        Catch ex As Exception
            LogError("frmCheckOut - PopulateEmployees:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Column 0 is captioned First Name; doCheckOut reads the chosen row's cell 0 as the first
    ''' name.
    ''' </summary>
    Private Sub cbCheckedOutTo_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbCheckedOutTo.InitializeLayout
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(0).Width = 150
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(0).Header.Caption = "First Name"
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(1).Width = 150
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Last Name"
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(2).Width = 0
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbCheckedOutTo.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub
#End Region

#Region "btnSelect/btnReview/btnSearch/btnAdvancedFilter Click"
    ''' <summary>
    ''' Opens the selector that matches the current option and then reads its global ID. A nonzero
    ''' ID is put into the recipient list and the global is reset to 0, so a later dialog that is
    ''' closed without a choice is not read as the old one. The customer global is also cleared
    ''' before its dialog opens.
    ''' </summary>
    Private Sub btnAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignedTo.Click
        If osCheckedOutTo.Value = "Employee" Then
            Dim frmEmp As New frmEmployeeSelect
            frmEmp.ShowDialog()
            frmEmp.Dispose()
            If gEmployeeID = 0 Then
            Else
                cbCheckedOutTo.Value = gEmployeeID
                gEmployeeID = 0 'Clear the gEmployeeID value
            End If
        Else
            gCustomerID = 0
            Dim frmCust As New frmCustomerSelect
            frmCust.ShowDialog()
            frmCust.Dispose()
            If gCustomerID = 0 Then
            Else
                cbCheckedOutTo.Value = gCustomerID

                gCustomerID = 0 'Clear the gCustomerID value
            End If
        End If
    End Sub

    ''' <summary>
    ''' The navigation buttons act only when the grid has more than one row. ActiveRow.Index is
    ''' zero-based, hence the +1: moving next from the first of 5 rows shows "2 of 5".
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.FirstRowInGrid)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridStart_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.PrevRow)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridPrevious_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        Try

            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.NextRow)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridNext_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Jumps to the last row, so with 5 rows the box reads "5 of 5".
    ''' </summary>
    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        Try
            If dg.Rows.Count > 1 Then
                dg.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.LastRowInGrid)
                txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnGridFinalRecord_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters are passed as the displayed text of each list, not its ID. Serial number and
    ''' category are left empty, and rows come back unselected.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
        ' Relies on PopulateDG having activated the first row when any rows were returned.
        If dg.Rows.Count > 0 Then txtGridLocation.Text = (dg.ActiveRow.Index + 1) & " of " & dg.Rows.Count
    End Sub

    Private Sub btnAdvancedFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' gAssetID is reset to 0 on Load; a nonzero value after the dialog closes loads that asset's
    ''' number and filters the grid by it.
    ''' </summary>
    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsset.Click
        Try
            Dim frmAssetSel As New frmAssetSelect
            frmAssetSel.ShowDialog()
            If gAssetID = 0 Then
            Else
                'Asset has been selected
                PopulateAfterAssetSelect()
            End If
        Catch ex As Exception
            LogError("frmCheckOut - btnAsset_Click:" & ex.Message)
        End Try
    End Sub

    Private Sub btnAssetType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssetType.Click
        Dim frmAssetTypeSel As New frmAssetTypeSelect
        frmAssetTypeSel.ShowDialog()
        If gAssetTypeID = 0 Then
        Else
            cbType.Value = gAssetTypeID
        End If
    End Sub

    ''' <summary>
    ''' A nonzero site is put in cbSite, and EnableLocation lets the user pick a location for it.
    ''' </summary>
    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSite.Click
        Dim frmSiteSel As New frmSiteSelect
        frmSiteSel.ShowDialog()
        If gSiteID = 0 Then
        Else
            cbSite.Value = gSiteID
            EnableLocation()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current site into gSiteID first. An empty site converts to 0 and stops with a
    ''' prompt instead of opening the location dialog.
    ''' </summary>
    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
        Else
            Dim frmLocationSel As New frmLocationSelect
            frmLocationSel.ShowDialog()
            If gLocationID = 0 Then
            Else
                cbLocation.Value = gLocationID
            End If
        End If
    End Sub

    Private Sub btnDeptCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptCode.Click
        Dim frmDepartmentSel As New frmDepartmentSelect
        frmDepartmentSel.ShowDialog()
        If gDepartmentID = 0 Then
        Else
            cbDepartment.Value = gDepartmentID
        End If

    End Sub

    ''' <summary>
    ''' Runs the same query as Search, with no rows selected.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
    End Sub

    ''' <summary>
    ''' Same filters as Search, but every returned row has Selected set to True, so Check Out would
    ''' take all of them.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, True)
    End Sub

#End Region

#Region "CheckOut"
    ''' <summary>
    ''' Records one asset's check-out. The flag blnAssetCheckOutSaved is cleared at the start and
    ''' set only after both the due date is saved and the transaction is inserted, so a cancelled
    ''' prompt or any exception leaves it False. The acting employee is gUserID and the customer ID
    ''' is 0. The note reads, for example, "Item was Checked Out To Ann Lee-Until &lt;due date&gt;
    ''' -&lt;cleaned notes&gt;".
    ''' </summary>
    Private Sub doCheckOut(ByVal intCurrentAssetId As Long)
        Try
            blnAssetCheckOutSaved = False
            Dim intAssetID As Long
            Dim intEmployeeID As Long
            Dim intTransTypeID As Long
            Dim strNotes As String
            Dim intCustomerID As Long
            Dim intReceiptNoID As Long
            Dim intPackListID As Long
            Dim intRepairID As Long
            Dim strCheckedOutTo As String
            Dim dateCheckedOutTill As Date

            intAssetID = intCurrentAssetId
            intEmployeeID = gUserID
            intTransTypeID = 1
            strNotes = txtNotes.Text

            intCustomerID = 0
            intReceiptNoID = 0
            intPackListID = 0
            intRepairID = 0
            ' The first name comes from cell 0 of the chosen row and the last name from the list's
            ' displayed text (ContactLastName).
            strCheckedOutTo = cbCheckedOutTo.SelectedRow.Cells(0).Text & " " & cbCheckedOutTo.Text
            dateCheckedOutTill = calDateDue.Value
            strNotes = "Item was Checked Out To " & strCheckedOutTo & "-" & "Until " & dateCheckedOutTill & " -" & CleanInput(txtNotes.Text)

            Dim intAnswer As Long

            ' Within the asset type's limit the check-out is saved directly; beyond it the user
            ' must press OK. Cancel leaves the flag False, so that row is not counted as checked
            ' out.
            If CheckIfAmountOfDaysAllowed(intAssetID, dateCheckedOutTill) = True Then
                SaveDateCheckedOut(intAssetID, dateCheckedOutTill)
                ' The due date is saved before the transaction, so if TransactionInsert throws,
                ' the date is already stored and the flag stays False.
                TransactionInsert(getTransactionTypeID(3), Date.Now, intReceiptNoID, intCustomerID, intAssetID, intEmployeeID, intTransTypeID, strNotes, _
                                  intPackListID, intRepairID, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value)
                blnAssetCheckOutSaved = True

            Else
                intAnswer = MsgBox("This exceeds the normal Checkout for this Asset. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                If intAnswer = MsgBoxResult.Ok Then
                    SaveDateCheckedOut(intAssetID, dateCheckedOutTill)
                    TransactionInsert(getTransactionTypeID(3), Date.Now, intReceiptNoID, intCustomerID, intAssetID, intEmployeeID, intTransTypeID, strNotes, _
                                      intPackListID, intRepairID, "", "", osCheckedOutTo.Value, cbCheckedOutTo.Value)
                    blnAssetCheckOutSaved = True

                End If
            End If

        Catch ex As Exception
            LogError("frmCheckOut - doCheckOut:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the requested days do not exceed the asset type's checkout length. Any
    ''' exception, such as no asset row at index 0, is logged and returns False, so the user is
    ''' asked.
    ''' </summary>
    Private Function CheckIfAmountOfDaysAllowed(ByVal intAssetID As Long, ByVal dateCheckedOutTill As Date) As Boolean
        Dim boolYesMessage As Boolean = True
        Dim eaDS As eaAssetDataSet
        Dim eaDA As eaAssetDataAdapter
        eaDS = New eaAssetDataSet
        eaDA = New eaAssetDataAdapter
        Dim eaTypeDS As eaAssetTypeDataSet
        Dim eaTypeDA As eaAssetTypeDataAdapter
        eaTypeDS = New eaAssetTypeDataSet
        eaTypeDA = New eaAssetTypeDataAdapter
        Dim intAssetTypeID As Long = 0
        Dim intAssetTypeCheckOutLength As Long = 0
        Dim intCheckedOutLength As Long = 0
        Try
            eaDA.Fill(eaDS, intAssetID)
            intAssetTypeID = eaDS.eaAsset(0).AssetTypeID

            eaTypeDA.Fill(eaTypeDS, intAssetTypeID)
            intAssetTypeCheckOutLength = eaTypeDS.eaAssetType(0).AssetTypeCheckoutLength 'Checkout Since is existing on Asset Type

            ' If this returns 20 and the asset type allows 14 days, then 14 < 20 and the result is
            ' False. A count equal to the limit passes.
            intCheckedOutLength = GetNumberOfDaysBetween(Date.Now, dateCheckedOutTill) 'Checked out for Input days

            If intAssetTypeCheckOutLength < intCheckedOutLength Then
                boolYesMessage = False
            Else
                boolYesMessage = True
            End If

        Catch ex As Exception
            LogError("frmCheckOut - CheckIfAmountOfDaysAllowed:" & ex.Message)
            boolYesMessage = False
        Finally
            ' Runs on success and on failure alike.
            eaDS.Dispose()
            eaTypeDS.Dispose()
        End Try
        Return boolYesMessage
    End Function
#End Region

#Region "ClearFields"
    ''' <summary>
    ''' Disposes the RFiD worker as the form closes.
    ''' </summary>
    Private Sub frmCheckOut_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopThread()
    End Sub
    ''' <summary>
    ''' The order matters here. The filter lists are filled before the option is set to Employee,
    ''' whose ValueChanged loads the recipient list. The grid starts with a fixed location name, the
    ''' checked-out flag True and every row selected. The RFiD read starts last, once the asset box
    ''' exists to receive it.
    ''' </summary>
    Private Sub frmCheckOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set form to the parent forms state 
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        lblStatus.Visible = False
        txtAsset.Focus()
        gAssetID = 0

        PopulateComboBoxes()
        osCheckedOutTo.Value = "Employee"
        calDateDue.Value = Date.Now
        PopulateDG("CyrofenAssetSystem", "", "", "", "", "", "", True, True)

        If blnRFiDIsEnable = True Then
            CallRFiDMonitor()
        Else
            btnReadTag.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Looks up the asset number for gAssetID, shows it in the asset box, and reloads the grid
    ''' filtered only by that number and the checked-out checkbox. If no asset row exists, Rows(0)
    ''' throws and the error is logged.
    ''' </summary>
    Private Sub PopulateAfterAssetSelect()
        Try
            Dim strAssetNo As String = ""
            Dim eaDS As New eaAssetDataSet
            Dim eaDA As New eaAssetDataAdapter

            eaDA.Fill(eaDS, gAssetID)
            strAssetNo = eaDS.Tables(0).Rows(0).Item("AssetNo")
            txtAsset.Text = strAssetNo
            PopulateDG("", "", "", "", "", txtAsset.Text, "", chkIsCheckedOut.Checked, False)
        Catch ex As Exception
            LogError("frmCheckOut - PopulateAfterAssetSelect:" & ex.Message)
        End Try
        'Global gAssetID is value from Frmassetselect

    End Sub
#End Region
#Region "Checkout to"
    ''' <summary>
    ''' Reloads the recipient list for the new option and clears its text, so a name from the other
    ''' list is not left showing.
    ''' </summary>
    Private Sub osCheckedOutTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles osCheckedOutTo.ValueChanged
        PopulateCheckedOutTo()
        cbCheckedOutTo.Text = ""
    End Sub
#End Region

#Region "CheckOut_Click"
    ''' <summary>
    ''' Only the "Check Out" item does anything. Each grid row whose Selected text is "True" is
    ''' checked out using column 0 as its asset ID. If none saved, the handler returns and leaves
    ''' the grid and fields as they were. Example: with 3 rows selected and one over-limit prompt
    ''' cancelled, 2 are saved, and the grid is reloaded unselected, the status label shown, the
    ''' fields cleared and the parent asked to recheck overdue items.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strClick As String = e.Item.Text
            If strClick = "Check Out" Then
                Dim intCurrentAssetId As Long = 0
                Dim blnHasChecked As Boolean = False
                If validateForm() = True Then

                    For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dg.Rows

                        ' Compares the cell text, which for the Boolean Selected column is "True"
                        ' or "False".
                        If row.Cells("Selected").Text = "True" Then
                            intCurrentAssetId = row.Cells(0).Value
                            doCheckOut(intCurrentAssetId)
                            ' doCheckOut reports success only through this field, so it is read
                            ' right after each call.
                            If blnAssetCheckOutSaved Then blnHasChecked = True
                        End If
                    Next
                    If Not blnHasChecked Then Exit Sub
                    PopulateDG(cbLocation.Text, cbSite.Text, "", cbDepartment.Text, "", txtAsset.Text, cbType.Text, chkIsCheckedOut.Checked, False)
                    lblStatus.Visible = True
                    ClearFields()
                    CType(FormParent, frmMainParent).CheckOverDueCheckedOut()
                End If
            Else


            End If
        Catch ex As Exception
            LogError("frmCheckOut - UltraExplorerBar1_ItemClick:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fails when no recipient is chosen. An empty value compares equal to 0 in VB, so an empty
    ''' selection fails too, and any exception also returns False.
    ''' </summary>
    Private Function validateForm() As Boolean
        Dim boolUserPass As Boolean = True
        Try
            If cbCheckedOutTo.Value = 0 Then
                boolUserPass = False
                MessageBox.Show("Must Select someone to check out to ")
            ElseIf calDateDue.Value Is DBNull.Value Then
                boolUserPass = False
                MessageBox.Show("Must Select a Date ")
            End If

        Catch ex As Exception
            boolUserPass = False
            LogError("frmCheckOut - validateForm:" & ex.Message)
        End Try
        Return boolUserPass
    End Function
    ''' <summary>
    ''' Resets only the recipient, due date and notes; the filters, asset box and grid stay as they
    ''' are.
    ''' </summary>
    Private Sub ClearFields()
        Try
            cbCheckedOutTo.Value = 0
            calDateDue.Value = Date.Now
            txtNotes.Text = ""
        Catch ex As Exception
            LogError("frmCheckOut - ClearFields:" & ex.Message)
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' The caption decides the action: "Read Tag" clears the asset box and starts a new read, and
    ''' any other caption asks the running worker to cancel.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        Try
            If btnReadTag.Text = "Read Tag" Then
                txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If

        Catch ex As Exception
            LogError("frmCheckOut - btnReadTag_Click:" & ex.Message)
        End Try
    End Sub
End Class

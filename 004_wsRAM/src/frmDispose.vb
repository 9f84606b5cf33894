' Lets a user find assets and mark the ticked ones as disposed or recalled, writing a transaction
' for each one. The region, zone, site and location pickers cascade through the shared globals
' gRegionID, gZoneID and gSiteID: choosing one level reloads the next list and clears and disables
' the levels below it. PopulateDG queries assets using prefix filters and the disposed flag, then
' adds a Boolean Selected column; every search, clear, select-all and action runs it again. An
' optional RFID read runs on a BackgroundWorker and writes the tag code into txtAsset when it
' finishes. Load reads FormParent, so the form must be built with the New(frm) constructor.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frmDispose
    ''' <summary>
    ''' Owner form whose WindowState Load copies. Only New(frm) sets it, so with the parameterless
    ''' constructor it stays Nothing and Load cannot read it.
    ''' </summary>
    Private FormParent As Form

    ''' <summary>
    ''' Keeps the caller's form so that Load can match its maximized or normal state.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        MyBase.New()
        InitializeComponent()
        FormParent = frm
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' ==================================================
    ' RFiD Methods
    ' ==================================================

    Private WithEvents BackgroundWorker1 As New BackgroundWorker

    ''' <summary>
    ''' Puts btnReadTag into its busy state, then starts the read on the worker thread. The button
    ''' text doubles as the state flag that btnReadTag_Click tests, and RunWorkerCompleted restores
    ''' it. No argument is passed, so DoWork receives e.Argument as Nothing.
    ''' </summary>
    Private Sub CallRFiDMonitor()
        Try
            Me.btnReadTag.Enabled = False
            Me.btnReadTag.Text = "Waiting..."
            ' Lets the button repaint as disabled before the read begins.
            Application.DoEvents()

            ' RunWorkerAsync throws if the worker is still busy; the surrounding Try absorbs that
            ' exception and any other.
            BackgroundWorker1.RunWorkerAsync()

        Catch ex As System.Exception

        End Try
    End Sub


    ''' <summary>
    ''' Called from FormClosing. Dispose does not wait for a read that is still in progress, which
    ''' is why RunWorkerCompleted checks IsDisposed before it touches any control.
    ''' </summary>
    Private Sub StopThread()
        BackgroundWorker1.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread; whatever WaitForRFiDData returns becomes e.Result for
    ''' RunWorkerCompleted. An exception here is not caught, so it arrives there as e.Error.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = WaitForRFiDData(CStr(e.Argument), worker, e)
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread once the read ends.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The form may have closed while the read was blocking; leaving here avoids writing to
        ' disposed controls.
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
        ElseIf e.Cancelled Then

        Else
            ' Trims the tag text and keeps at most intRFiDCodeLength characters from the start:
            ' with " AB12345678 " and a length of 6, txtAsset gets "AB1234". A cancelled read
            ' leaves txtAsset as it was.
            Me.txtAsset.Text = Mid(Trim(CStr(e.Result)), 1, intRFiDCodeLength)
        End If

        ' Every outcome that reaches this point, an error included, returns the button to its idle
        ' text, which btnReadTag_Click reads as the signal to start a new read.
        Me.btnReadTag.Enabled = True
        Me.btnReadTag.Text = "Read Tag"
    End Sub

    ''' <summary>
    ''' Called on the worker thread, so it must not touch form controls. Each call builds a new
    ''' clsReadRFiD and returns whatever its MonitorSerialPort gives back, which is where any
    ''' waiting for a tag happens.
    ''' </summary>
    Public Function WaitForRFiDData(ByVal strRFiDData As String, ByVal Worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As String
        Dim RFiD As New clsReadRFiD
        WaitForRFiDData = RFiD.MonitorSerialPort
    End Function


    ''' <summary>
    ''' Reloads the asset grid. Region, zone, site, location, department and asset number are
    ''' matched as prefixes, and the disposed flag as an exact value. boolSelected sets the new
    ''' Selected column on every returned row, so True ticks all of them and False clears all of
    ''' them.
    ''' </summary>
    Private Sub PopulateDG(ByVal strRegionName As String, ByVal strZoneName As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strConditionDescription As String, ByVal strSerialNo As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean, ByVal boolSelected As Boolean)
        ' ========================================================================
        ' ========================================================================
        Dim strSQL As String
        Dim ds As DataSet

        Try
            ' The INNER JOINs drop any asset that lacks a matching type, location, site, zone,
            ' region, department or category row. The disposed flag is placed in the text as a
            ' number: CInt(True) is -1 in VB, so Math.Abs turns True into 1 and False into 0.
            strSQL = "SELECT eaAsset.AssetID, " & _
                        "eaAsset.AssetNo, " & _
                        "eaAssetType.AssetTypeDescription, " & _
                        "eaRegion.RegionName, " & _
                        "eaZone.ZoneName, " & _
                        "eaSite.SiteName, " & _
                        "eaLocation.LocationName, " & _
                        "xDepartment.DepartmentName, " & _
                        "eaAssetCategory.AssetCategoryDescription, " & _
                        "eaAsset.AssetIsDisposed, " & _
                        "eaAsset.AssetIsCheckedOut " & _
                "FROM eaAsset " & _
                "INNER JOIN eaAssetType " & _
                    "ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                "INNER JOIN eaLocation " & _
                    "ON eaAsset.LocationID = eaLocation.LocationID " & _
                "INNER JOIN eaSite " & _
                    "ON eaLocation.SiteID = eaSite.SiteID " & _
                "INNER JOIN eaZone " & _
                    "ON eaSite.ZoneID = eaZone.ZoneID " & _
                "INNER JOIN eaRegion " & _
                    "ON eaZone.RegionID = eaRegion.RegionID " & _
                "INNER JOIN xDepartment " & _
                    "ON eaAsset.DepartmentID = xDepartment.DepartmentID " & _
                "INNER JOIN eaAssetCategory " & _
                    "ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                "WHERE (eaAsset.AssetNo LIKE @AssetNo) " & _
                    "AND (eaRegion.RegionName LIKE @RegionName) " & _
                    "AND (eaZone.ZoneName LIKE @ZoneName) " & _
                    "AND (eaSite.SiteName LIKE @SiteName) " & _
                        "AND (eaLocation.LocationName LIKE @LocationName) " & _
                        "AND (xDepartment.DepartmentName LIKE @DepartmentName) " & _
                        "AND (eaAsset.AssetIsDisposed = " & Math.Abs(CInt(boolIsDisposed)) & ")"

            ' Each filter gets "%" appended, so it matches as a prefix: "A12" becomes "A12%" and
            ' matches A12 and A120, while an empty filter becomes "%" and matches any non-null
            ' value. Rows with NULL in a filtered column never satisfy LIKE and are left out.
            ds = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, New SqlParameter() { _
                New SqlParameter("@AssetNo", strAssetNo & "%"), _
                New SqlParameter("@RegionName", strRegionName & "%"), _
                New SqlParameter("@ZoneName", strZoneName & "%"), _
                New SqlParameter("@SiteName", strSiteName & "%"), _
                New SqlParameter("@LocationName", strLocationName & "%"), _
                New SqlParameter("@DepartmentName", strDepartmentName & "%")})
            ' Selected exists only in this in-memory table, not in the database. The action bar
            ' reads it to decide which assets to process, and dg_InitializeLayout expects it by
            ' name.
            ds.Tables(0).Columns.Add("Selected", boolSelected.GetType)
            For Each dr As DataRow In ds.Tables(0).Rows
                dr.Item("Selected") = boolSelected
            Next dr
            ' Binding raises dg.InitializeLayout, which hides and captions columns by the names
            ' selected above, so renaming a column in the query means changing that handler too.
            dg.DataSource = ds.Tables(0)

            ' On an empty result no row is activated and the position text is cleared.
            If ds.Tables(0).Rows.Count <> 0 Then
                ' Activates the first row so the navigation buttons start from it.
                dg.PerformAction(UltraGridAction.FirstRowInGrid)
                System.Windows.Forms.Application.DoEvents()
                ' The position text is 1-based, for example "1 of 25" after a 25-row result.
                Me.txtGridLocation.Text = 1 & " of " & dg.Rows.Count
            Else
                Me.txtGridLocation.Text = ""
            End If
        Catch ex As Exception
            ' An error raised before the binding step leaves the grid showing its previous data.
            MessageBox.Show("frmDispose - PopulateDG:" & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Edits are allowed at band level, but every visible column except Selected is set to NoEdit,
    ''' so ticking Selected is the only change a user can make. AssetID and AssetIsDisposed are
    ''' hidden yet stay in the row; the action bar reads AssetID as cell 0.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' ========================================================================
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched

        Me.dg.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.dg.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 100
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Width = 100
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Region"
        Me.dg.DisplayLayout.Bands(0).Columns("RegionName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Width = 100
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Zone"
        Me.dg.DisplayLayout.Bands(0).Columns("ZoneName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Width = 100
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site"
        Me.dg.DisplayLayout.Bands(0).Columns("SiteName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Width = 70
        ' The location header follows the global g_strLocationName rather than a fixed word,
        ' matching the label set in Load.
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = g_strLocationName
        Me.dg.DisplayLayout.Bands(0).Columns("LocationName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").Header.Caption = "Department"
        Me.dg.DisplayLayout.Bands(0).Columns("DepartmentName").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True

        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Width = 70
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Header.Caption = "Checked Out"
        Me.dg.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").CellActivation = Activation.NoEdit

        Me.dg.DisplayLayout.Bands(0).Columns("Selected").Width = 70
    End Sub

    Private Sub dg_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.MouseLeave
        ' ========================================================================
        ' Force Selection of Asset if we have several AssetNOs
        ' ========================================================================
        Me.txtAsset.SelectAll()
        ' Whenever the pointer leaves the grid, focus goes back to the asset box with its text
        ' selected, so the next scan or keystroke replaces the old number.
        Me.txtAsset.Focus()
    End Sub

    ' ============================================================================================
    '   Populate ComboBoxes Methods
    ' ============================================================================================

    Private Sub PopulateComboBoxes()
        ' ========================================================================
        ' ========================================================================

        Me.PopulateRegion()

    End Sub


    ''' <summary>
    ''' Loads all active regions (the name pattern "%" matches any name). It locks the three lower
    ''' levels and their picker buttons until a region is chosen, because their lists depend on the
    ''' IDs above them.
    ''' </summary>
    Private Sub PopulateRegion()
        ' ========================================================================
        ' ========================================================================
        Try
            Me.cmbZone.Enabled = False
            Me.cbSite.Enabled = False
            Me.cbLocation.Enabled = False
            Me.btnZone.Enabled = False
            Me.btnSite.Enabled = False
            Me.btnLocation.Enabled = False

            Dim ds As DataSet = clseaRegion.GetDataSetLike(New SqlParameter("@RegionName", "%"), New SqlParameter("@RegionIsActive", True))

            cmbRegion.DataSource = ds
            cmbRegion.ValueMember = "RegionID"
            cmbRegion.DisplayMember = "RegionName"
            Me.cmbRegion.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Region :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Region columns are addressed by name, so the dataset from clseaRegion.GetDataSetLike must
    ''' contain all six of them; only the name and description stay visible.
    ''' </summary>
    Private Sub cmbRegion_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbRegion.InitializeLayout
        ' ========================================================================
        ' ========================================================================
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True

        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Header.Caption = "Name"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionName").Width = 200

        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Header.Caption = "Description"
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionDescription").Width = 300

        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionNote").Hidden = True
        Me.cmbRegion.DisplayLayout.Bands(0).Columns("RegionIsActive").Hidden = True

    End Sub

    ''' <summary>
    ''' Choosing a region stores its ID in the shared gRegionID, which PopulateZone reads and the
    ''' picker dialogs also use. The zone list is reloaded and enabled. Site and location are
    ''' cleared and disabled because their old choices belong to the previous region. CLng turns an
    ''' empty Value (Nothing) into 0.
    ''' </summary>
    Private Sub cmbRegion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegion.ValueChanged
        ' ========================================================================
        ' ========================================================================


        gRegionID = CLng(cmbRegion.Value)
        PopulateZone()
        Me.cmbZone.Text = ""
        Me.cmbZone.Enabled = True
        Me.btnZone.Enabled = True
        Me.cbSite.Text = ""
        Me.cbSite.Enabled = False
        Me.btnSite.Enabled = False
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = False
        Me.btnLocation.Enabled = False
        ' Pumps pending messages so the cleared and disabled controls repaint before the handler
        ' returns.
        Application.DoEvents()

        System.Windows.Forms.Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Reads gRegionID, so that global must be set first, as cmbRegion_ValueChanged does.
    ''' </summary>
    Private Sub PopulateZone()
        ' ========================================================================
        ' ========================================================================
        Try
            Dim ds As DataSet = clseaZone.GetDataSet(gRegionID, "", True)
            cmbZone.DataSource = ds
            cmbZone.ValueMember = "ZoneID"
            cmbZone.DisplayMember = "ZoneName"
            Me.cmbZone.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populate Zone :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the IDs, including the parent RegionID, so only the name and description show.
    ''' </summary>
    Private Sub cmbZone_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbZone.InitializeLayout
        ' ========================================================================
        ' ========================================================================
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("RegionID").Hidden = True

        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Header.Caption = "Name"
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneName").Width = 200

        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Header.Caption = "Description"
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneDescription").Width = 300

        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneNote").Hidden = True
        Me.cmbZone.DisplayLayout.Bands(0).Columns("ZoneIsActive").Hidden = True
    End Sub

    ''' <summary>
    ''' The same cascade one level down: stores gZoneID, reloads sites, enables the site picker, and
    ''' clears and disables location.
    ''' </summary>
    Private Sub cmbZone_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbZone.ValueChanged
        ' ========================================================================
        ' ========================================================================
        gZoneID = CLng(cmbZone.Value)
        PopulateSite()
        cbSite.Text = ""
        Me.cbSite.Enabled = True
        Me.btnSite.Enabled = True
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = False
        Me.btnLocation.Enabled = False
        Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Reads gZoneID. Failures go to LogError instead of a message box, so an empty site list can
    ''' appear without any prompt.
    ''' </summary>
    Private Sub PopulateSite()
        ' ========================================================================
        ' ========================================================================
        Try
            Dim ds As DataSet = clseaSite.GetDataSet(gZoneID, "", True)
            Me.cbSite.DataSource = ds.Tables(0)
            Me.cbSite.ValueMember = "SiteID"
            Me.cbSite.DisplayMember = "SiteName"
            Me.cbSite.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateSite:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' AlwaysInEditMode keeps the site combo's text box in edit mode, so the user can type into it
    ''' directly.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        ' ========================================================================
        ' ========================================================================
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True

        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 200
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Name"

        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Width = 300
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Description"

        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        Me.cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True

        Me.cbSite.AlwaysInEditMode = True
    End Sub

    ''' <summary>
    ''' The last level of the cascade: stores gSiteID, then reloads and enables locations. Nothing
    ''' depends on location, so no further clearing is needed.
    ''' </summary>
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        ' ========================================================================
        ' ========================================================================
        gSiteID = CLng(cbSite.Value)
        PopulateLocation()
        Me.cbLocation.Text = ""
        Me.cbLocation.Enabled = True
        Me.btnLocation.Enabled = True
        Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Reads gSiteID; the two empty strings are passed as the other filter arguments of
    ''' clseaLocation.GetDataSet.
    ''' </summary>
    Private Sub PopulateLocation()
        ' ========================================================================
        ' ========================================================================
        Try
            Dim ds As DataSet = clseaLocation.GetDataSet(gSiteID, "", "", True)

            Me.cbLocation.DataSource = ds.Tables(0)
            Me.cbLocation.ValueMember = "LocationID"
            Me.cbLocation.DisplayMember = "LocationName"
            Me.cbLocation.DataBind()
        Catch ex As Exception
            LogError("frmAssetView - PopulateLocation:" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Columns are addressed by position, not by name, so this depends on the column order
    ''' clseaLocation.GetDataSet returns: positions 0, 1 and 4 are hidden, and 2 and 3 get the Name
    ''' and Description captions.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' ========================================================================
        ' ========================================================================
        Me.cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        Me.cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True

        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 200
        Me.cbLocation.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Name"

        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 300
        Me.cbLocation.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Description"

        Me.cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub


    ''' <summary>
    ''' Choosing a location reloads nothing; the grid picks up cbLocation.Text only on the next
    ''' PopulateDG call.
    ''' </summary>
    Private Sub cbLocation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLocation.ValueChanged

        Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ' ============================================================================================
    '   Populate ComboBoxes Methods - End
    ' ============================================================================================

    Private Sub PopulateReason(ByVal strReasonDescription As String)
        ' ========================================================================
        ' ========================================================================
        Try
            ' The description argument is passed to the reason query as a filter; every caller
            ' here passes an empty string.
            Dim ds As DataSet = clsDatabaseFunctions.ReasonsGetDataset(strReasonDescription)
            cbReason.DataSource = ds.Tables(0)
            cbReason.ValueMember = "ReasonNo"
            cbReason.DisplayMember = "ReasonDescription"
            cbReason.DataBind()
            ' Preselects the reason whose ReasonNo is 1, so an action has a reason unless this
            ' step fails.
            cbReason.Value = 1
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateReason :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the RFID worker when the form closes; see StopThread.
    ''' </summary>
    Private Sub frmDispose_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ========================================================================
        ' ========================================================================
        StopThread()
    End Sub

    ''' <summary>
    ''' Order matters here. The pickers and reasons are filled before the first grid query. At that
    ''' point the filters are usually still empty, so they become "%" and the grid opens with every
    ''' asset whose disposed flag matches chkIsDisposed.
    ''' </summary>
    Private Sub frmDispose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ========================================================================
        ' ========================================================================

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        Me.lblStatus.Visible = False
        ' The location label text also comes from a global, g_strLocationName.
        Me.UltraLabel10.Text = g_strLocationName & " :"
        PopulateComboBoxes()
        PopulateReason("")
        ' The arguments follow PopulateDG's order, in which location comes before site.
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, Me.txtSite.Text, Me.txtCondition.Text, Me.txtSerialNo.Text, "", "", "", Me.chkIsDisposed.Checked, False)

        ' With RFID enabled, a read starts as soon as the form opens. Otherwise the button is
        ' hidden, so btnReadTag_Click cannot be reached.
        If blnRFiDIsEnable Then
            Me.CallRFiDMonitor()
        Else
            Me.btnReadTag.Visible = False
        End If
        txtAsset.Focus()
    End Sub


    ''' <summary>
    ''' frmRegionSelect is expected to leave its choice in gRegionID. Assigning that value to
    ''' cmbRegion.Value runs cmbRegion_ValueChanged when the value differs, which cascades just as a
    ''' choice made in the combo would.
    ''' </summary>
    Private Sub btnRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegion.Click
        ' ========================================================================
        ' ========================================================================
        Dim frm As New frmRegionSelect
        frm.ShowDialog()
        Me.cmbRegion.Value = gRegionID
    End Sub

    ''' <summary>
    ''' Re-reads the region from the combo first, because the zone dialog works from gRegionID. A
    ''' value of 0 means no region is chosen, since CLng of an empty value is 0.
    ''' </summary>
    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        ' ========================================================================
        ' ========================================================================
        gRegionID = CLng(cmbRegion.Value)

        If gRegionID = 0 Then
            MessageBox.Show("Select a Region.")
            Exit Sub
        End If
        Dim frm As New frmZoneSelect
        frm.ShowDialog()
        Me.cmbZone.Value = gZoneID
    End Sub

    ''' <summary>
    ''' Same pattern as btnZone_Click: a zone must be chosen, and gSiteID is read back after the
    ''' dialog closes.
    ''' </summary>
    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSite.Click
        ' ========================================================================
        ' ========================================================================
        gZoneID = CLng(cmbZone.Value)
        If gZoneID = 0 Then
            MessageBox.Show("Select a Zone.")
            Exit Sub
        End If
        Dim frm As New frmSiteSelect
        frm.ShowDialog()
        Me.cbSite.Value = gSiteID
    End Sub

    ''' <summary>
    ''' Same pattern again: a site must be chosen, and gLocationID is read back into the location
    ''' combo.
    ''' </summary>
    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        ' ========================================================================
        ' ========================================================================
        gSiteID = CLng(cbSite.Value)
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If
        Dim frm As New frmLocationSelect
        frm.ShowDialog()
        Me.cbLocation.Value = gLocationID
    End Sub

    ''' <summary>
    ''' The four navigation buttons act only when there are at least two rows. The position text is
    ''' ActiveRow.Index + 1, so the third row shows "3 of 10". The empty Catch absorbs a missing
    ''' active row.
    ''' </summary>
    Private Sub btnGridStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridStart.Click
        ' ========================================================================
        ' ========================================================================
        Try
            If Me.dg.Rows.Count > 1 Then
                Me.dg.PerformAction(UltraGridAction.FirstRowInGrid)
                Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridPrevious.Click
        ' ========================================================================
        ' ========================================================================
        Try
            If Me.dg.Rows.Count > 1 Then
                Me.dg.PerformAction(UltraGridAction.AboveRow)
                Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridNext.Click
        ' ========================================================================
        ' ========================================================================
        Try
            If Me.dg.Rows.Count > 1 Then
                Me.dg.PerformAction(UltraGridAction.BelowRow)
                Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnGridFinalRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridFinalRecord.Click
        ' ========================================================================
        ' ========================================================================
        Try
            If Me.dg.Rows.Count > 1 Then
                Me.dg.PerformAction(UltraGridAction.LastRowInGrid)
                Me.txtGridLocation.Text = Me.dg.ActiveRow.Index + 1 & " of " & Me.dg.Rows.Count
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Always ends by reloading the grid, even when txtAsset is empty; in that case the asset
    ''' filter becomes "%" and matches every asset number.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' ========================================================================
        ' ========================================================================
        Dim strNewBarcode As String

        ' ========================================================================
        ' Validate that a value has been entered into AssetNo
        ' ========================================================================
        If String.IsNullOrEmpty(Me.txtAsset.Text) Then
            Me.txtAsset.Focus()
            Application.DoEvents()

        Else
            ' g_strHardware decides how scanned text is treated; barcode text is used as it is.
            Select Case g_strHardware
                Case "Barcode Scanner"
                    ' ======================================
                    ' Do Nothing with the Barocde
                Case "RFiD GST3300"

                    ' For the GST3300 reader, text with no "U" in it goes through
                    ' clsRFiDGST330.ConvertData and is written back before the query runs. Text
                    ' that already contains a "U" is searched unchanged.
                    If InStr(Me.txtAsset.Text, "U") = 0 Then
                        strNewBarcode = Me.txtAsset.Text
                        Application.DoEvents()
                        strNewBarcode = clsRFiDGST330.ConvertData(strNewBarcode)
                        Me.txtAsset.Text = strNewBarcode
                        Me.txtAsset.SelectAll()
                        Application.DoEvents()
                    End If

            End Select

        End If
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, Me.txtCondition.Text, Me.txtSerialNo.Text, "", "", Me.txtAsset.Text, Me.chkIsDisposed.Checked, False)
    End Sub


    ''' <summary>
    ''' Applies Dispose or Recall to every grid row whose Selected cell is True, not only the active
    ''' row. For each such row it updates the asset, then writes a transaction holding the user, the
    ''' reason, and a message made of the time, the reason text and the cleaned notes.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        ' ========================================================================
        ' ========================================================================
        Dim lngAssetID As Long
        Dim strMessage As String
        Dim intStatus As Integer = 0

        Try
            ' A blank reason is reset to ReasonNo 1 before any transaction uses cbReason.Value.
            If cbReason.Text = "" Then
                cbReason.Value = 1
            End If
            Select Case e.Item.Text
                Case "Dispose"
                    ' The loop is skipped only when there is an active row whose first cell is
                    ' Nothing; with no active row at all, it still runs.
                    If Me.dg.ActiveRow Is Nothing OrElse Not Me.dg.ActiveRow.Cells(0).Value Is Nothing Then
                        For Each dr As Infragistics.Win.UltraWinGrid.UltraGridRow In dg.Rows
                            If dr.Cells("Selected").Value = True Then
                                ' Cell 0 is AssetID, the first column of the PopulateDG query.
                                lngAssetID = dr.Cells(0).Value
                                clsDatabaseFunctions.AssetDispose(lngAssetID)
                                strMessage = "Asset Disposed on " & Date.Now & " Reason: " & cbReason.Text & " - " & clsGeneralMethods.CleanInput(txtNotes.Text)
                                ' The dispose branch asks getTransactionTypeID for type 6 and the
                                ' recall branch asks for 7; both map cbReason.Value through
                                ' GetReasonID.
                                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(6), Date.Now, 0, 0, lngAssetID, gUserID, clsDatabaseFunctions.GetReasonID(cbReason.Value), strMessage, 0, 0, "", "", "", gDefaultContactID, Nothing)
                                intStatus = intStatus + 1
                            End If
                        Next
                        ' intStatus counts only the rows processed: ticking three rows gives
                        ' "Asset(s) 3 - Disposed", and ticking none gives "Asset(s) 0 - Disposed".
                        Me.lblStatus.Text = "Asset(s) " & intStatus & " - Disposed"
                        Me.lblStatus.Visible = True
                        System.Windows.Forms.Application.DoEvents()
                    End If

                Case "Recall"

                    If Me.dg.ActiveRow Is Nothing OrElse Not Me.dg.ActiveRow.Cells(0).Value Is Nothing Then
                        For Each dr As Infragistics.Win.UltraWinGrid.UltraGridRow In dg.Rows
                            If dr.Cells("Selected").Value = True Then
                                lngAssetID = dr.Cells(0).Value
                                strMessage = "Asset Recalled on " & Date.Now & " - " & clsGeneralMethods.CleanInput(txtNotes.Text)
                                clsDatabaseFunctions.AssetRecall(lngAssetID)
                                clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(7), Date.Now, 0, 0, lngAssetID, gUserID, clsDatabaseFunctions.GetReasonID(cbReason.Value), strMessage, 0, 0, "", "", "", gDefaultContactID, Nothing)
                                intStatus = intStatus + 1
                            End If
                        Next
                        Me.lblStatus.Text = "Asset(s) " & intStatus & " - Recalled"
                        Me.lblStatus.Visible = True
                        System.Windows.Forms.Application.DoEvents()
                    End If
            End Select
            ' Re-queries with boolSelected False, so the grid shows the rows as they now stand in
            ' the database and all ticks are cleared. The reason list and notes are then reset for
            ' the next action.
            PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, Me.txtCondition.Text, Me.txtSerialNo.Text, "", "", Me.txtAsset.Text, Me.chkIsDisposed.Checked, False)
            PopulateReason("")
            Me.txtNotes.Text = ""
        Catch ex As Exception
            ' An exception stops the loop at that row. Assets updated before it are not rolled
            ' back here, and the grid is not reloaded.
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The button text is the state. "Read Tag" clears txtAsset and starts a read; any other text,
    ''' such as the "Waiting..." set by CallRFiDMonitor, requests cancellation.
    ''' </summary>
    Private Sub btnReadTag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadTag.Click
        ' ========================================================================
        ' ========================================================================
        Try
            If Me.btnReadTag.Text = "Read Tag" Then
                Me.txtAsset.Text = ""
                CallRFiDMonitor()
            Else
                BackgroundWorker1.CancelAsync()
            End If

        Catch ex As Exception
            MessageBox.Show("btnReadTag_Click-" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the current search with every Selected tick cleared, and hides the status of the
    ''' last action.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' ========================================================================
        ' ========================================================================
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, Me.txtCondition.Text, Me.txtSerialNo.Text, "", "", Me.txtAsset.Text, Me.chkIsDisposed.Checked, False)
        Me.lblStatus.Visible = False
    End Sub

    ''' <summary>
    ''' Same as Clear, but ticks every returned row, so the next action applies to all of them.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' ========================================================================
        ' ========================================================================
        PopulateDG(cmbRegion.Text, cmbZone.Text, cbLocation.Text, cbSite.Text, Me.txtCondition.Text, Me.txtSerialNo.Text, "", "", Me.txtAsset.Text, Me.chkIsDisposed.Checked, True)
        Me.lblStatus.Visible = False
    End Sub

End Class

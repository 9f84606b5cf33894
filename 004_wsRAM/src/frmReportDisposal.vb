''' <summary>
''' A filter form collects a site, location, GL code, asset and an optional date range, then opens a
''' report viewer that is given no arguments. On load it sets a one-month default range, copies the
''' parent's window state and binds the GL code, site and asset drop-downs. Choosing a site rebinds
''' the location drop-down to that site's locations. Clicking the "Open" item copies the current
''' choices into shared global variables and then shows the viewer modally, so the globals are
''' always written before the viewer opens.
''' </summary>
Public Class frmReportDisposal
    ''' <summary>
    ''' Parent form passed to the constructor; it is read only on load, to match its window state.
    ''' </summary>
    Dim FormParent As Form
#Region "Main Form"
    ''' <summary>
    ''' The form passed here must not be Nothing, because Load reads its WindowState.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub

    Private Sub frmReportDisposal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Default range is one month back from now, with the same time of day; opened on 15 March
        ' at 10:00, From becomes 15 February 10:00.
        calFrom.Value = Now.AddMonths(-1)
        calTo.Value = Now

        ' The globals are seeded here so they already hold a range before Open is clicked.
        gdtFrom = calFrom.Value
        gdtTo = calTo.Value

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        PopulateGLCode()
        PopulateSite()
        PopulateAsset()

        Me.cbAsset.Select()
        cbAsset.Focus()
    End Sub
#End Region
#Region "Action Pane"
    ''' <summary>
    ''' Asks AssetGetDataset for its first table and binds AssetID as the value and AssetNo as the
    ''' text. On any error a message is shown and the combo keeps its earlier binding.
    ''' </summary>
    Private Sub PopulateAsset()
        Try
            Dim ds As DataSet
            ds = AssetGetDataset("", False)
            cbAsset.DataSource = ds.Tables(0)
            cbAsset.ValueMember = "AssetID"
            cbAsset.DisplayMember = "AssetNo"
            cbAsset.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateAsset " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds DepreciationClassID as the value and GLCode as the text. It is called again after the
    ''' GL code edit form closes, so the list picks up any changes.
    ''' </summary>
    Private Sub PopulateGLCode()
        Try
            Dim ds As DataSet
            ds = GLCodeGetDataset()
            cbGLCode.DataSource = ds.Tables(0)
            cbGLCode.ValueMember = "DepreciationClassID"
            cbGLCode.DisplayMember = "GLCode"
            cbGLCode.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateGLCode :" & ex.Message)
        End Try
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' This runs before the item key is read, so while the dates are enabled a reversed
            ' range blocks every item.
            If calFrom.Enabled = True And calTo.Enabled = True And calFrom.Value > calTo.Value Then
                MsgBox("From Date must be < To Date!", MsgBoxStyle.Information, "Invalid Date")

                Return
            End If

            ' The item is matched by its visible caption, not its key, so renaming the caption to
            ' anything but "Open" disables the action.
            Dim strKey As String = e.Item.Text
            If strKey = "Open" Then

                ' The display texts are passed, not the IDs; an empty combo passes an empty
                ' string.
                gSiteName = cbSite.Text
                gLocationName = cbLocation.Text
                gGLCode = cbGLCode.Text
                gAssetNo = cbAsset.Text

                If calFrom.Enabled = True And calTo.Enabled = True Then
                    gdtFrom = calFrom.Value
                    gdtTo = calTo.Value
                Else
                    ' With the date filter off, the range runs from the default Date (1 January
                    ' 0001) to Date.MaxValue, which spans every representable date.
                    gdtFrom = CDate(Nothing)
                    gdtTo = Date.MaxValue
                End If

                ' ShowDialog blocks until the viewer closes, and only then is it disposed.
                Dim Report As New frmReportsViewer
                Report.ShowDialog()
                Report.Dispose()

            End If
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
#End Region
#Region "GL Code"
    Private Sub cbGLCode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbGLCode.InitializeLayout
        cbGLCode.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded3
        ' These column names must exist in the GL code table; a missing name throws here.
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassID").Hidden = True
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassName").Header.Caption = "Name"
    End Sub
#End Region
#Region "Site"
    Private Sub PopulateSite()
        Try
            Dim ds As DataSet
            ds = SiteGetDataset("", True)
            ' Unlike the asset and GL code combos, this binds the whole DataSet rather than
            ' Tables(0).
            cbSite.DataSource = ds
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSite :" & ex.Message)
        End Try
    End Sub
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        ' Columns are addressed by position, so the site query must keep its column order. The
        ' first and fourth columns are hidden and the second and third are shown at 100 pixels.
        cbSite.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(3).Hidden = True
    End Sub
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        ' A Nothing or typed site value that is no ID loads the locations of site 0.
        Dim lngSiteID As Long = 0
        Long.TryParse(Convert.ToString(cbSite.Value), lngSiteID)
        PopulateLocation(lngSiteID)
        ' Clearing the location after rebinding keeps a location from the previous site from
        ' staying selected.
        cbLocation.Value = "" 'clear location
    End Sub
#End Region
#Region "Location"
    Private Sub PopulateLocation(ByVal intSiteID As Long)
        Try
            Dim ds As DataSet
            ds = LocationGetDataset("", intSiteID)
            cbLocation.DataSource = ds
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateLocation :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After the modal site picker closes, gSiteID is pushed into cbSite; if that changes the
    ''' value, ValueChanged reloads the locations.
    ''' </summary>
    Private Sub btnSite_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SelectForm As New frmSiteSelect
        SelectForm.ShowDialog()
        cbSite.Value = gSiteID
    End Sub
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' Positional again: the first, second and fifth columns are hidden, and only the third and
        ' fourth stay visible.
        cbLocation.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 150
        cbLocation.DisplayLayout.Bands(0).Columns(4).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub
    Private Sub btnLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The chosen site is stored in gSiteID before the location picker opens. An empty site
        ' stops here with a prompt, and the picker is not shown.
        gSiteID = cbSite.Value

        If gSiteID = Nothing Then
            MessageBox.Show("Select a Site.")
        Else
            Dim SelectForm As New frmLocationSelect
            SelectForm.ShowDialog()
            ' The location picked in the dialog comes back through gLocationID.
            cbLocation.Value = gLocationID
        End If

    End Sub
#End Region
#Region "GL Code Button"
    ''' <summary>
    ''' Opens the GL code editor modally, then rebinds the combo so that edits made there appear.
    ''' </summary>
    Private Sub btnGLCode_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MgmtForm As New frmDepreciationClassEdit
        MgmtForm.ShowDialog()

        PopulateGLCode()
    End Sub
#End Region
#Region "Date Play"
    ''' <summary>
    ''' Both date pickers are switched together. ItemClick applies dates only when both are enabled,
    ''' so keeping them in step decides whether the range or the full span is used.
    ''' </summary>
    Private Sub chkEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable.CheckedChanged
        If chkEnable.Checked = True Then
            calFrom.Enabled = True
            calTo.Enabled = True
        Else
            calFrom.Enabled = False
            calTo.Enabled = False
        End If
    End Sub
#End Region
#Region "Asset"
    Private Sub cbAsset_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAsset.InitializeLayout
        ' Every column from index 0 to 29 is hidden except index 11, so the asset table must have
        ' at least 30 columns or an index error is thrown.
        cbAsset.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(2).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(3).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(4).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(5).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(6).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(7).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(8).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(9).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(10).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(12).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(13).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(14).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(15).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(16).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(17).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(18).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(19).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(20).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(21).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(22).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(23).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(24).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(25).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(26).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(27).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(28).Hidden = True
        cbAsset.DisplayLayout.Bands(0).Columns(29).Hidden = True
    End Sub
#End Region

End Class

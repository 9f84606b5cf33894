''' <summary>
''' Collects the filters for a depreciation report: a date range plus GL code, asset, site and
''' location drop-downs that are bound to datasets from clsDatabaseFunctions. On load it picks a
''' default date range, copies the parent form's window state and fills every list except locations.
''' The location list is rebuilt whenever the site changes, so the two stay in step. Choices travel
''' to other forms only through shared g-prefixed variables: the select dialogs hand back gAssetID,
''' gSiteID and gLocationID. The "Open" action writes the display texts and dates into globals
''' before the report viewer opens.
''' </summary>
Public Class frmReportDepreciation
    ''' <summary>
    ''' Kept only so Load can copy its WindowState; it is set once in the constructor and never
    ''' replaced.
    ''' </summary>
    Dim FormParent As System.Windows.Forms.Form

    Public Sub New(ByRef frm As System.Windows.Forms.Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm


    End Sub

    ''' <summary>
    ''' Sets the default date range, copies the dates into gdtFrom and gdtTo, matches the parent's
    ''' window state, then binds the lists.
    ''' </summary>
    Private Sub frmReportDepreciation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' On the last day of a month, the current month is treated as complete and becomes the
        ' range. calTo then holds Now, so it carries the current time of day as well as the date.
        If Now.Day = DateTime.DaysInMonth(Now.Year, Now.Month) Then
            Me.calFrom.Value = New Date(Now.Year, Now.Month, 1)
            Me.calTo.Value = Now

        Else
            ' Any other day selects the whole previous month. January must roll back to December
            ' of the prior year because Month - 1 would give 0 and Date would throw. For example,
            ' on day 10 of month 1 the range runs from day 1 to day 31 of month 12 of the previous
            ' year.
            If Now.Month = 1 Then
                calFrom.Value = New Date(Now.Year - 1, 12, 1)
                Me.calTo.Value = New Date(Now.Year - 1, 12, DateTime.DaysInMonth(Now.Year - 1, 12))

            Else
                ' For example, on day 15 of month 3 this gives day 1 to day 28 or 29 of month 2,
                ' because DaysInMonth accounts for leap years.
                calFrom.Value = New Date(Now.Year, Now.Month - 1, 1)
                Me.calTo.Value = New Date(Now.Year, Now.Month - 1, DateTime.DaysInMonth(Now.Year, Now.Month - 1))

            End If

        End If


        ' Seeds the globals with the defaults so they hold a range even before "Open" copies the
        ' calendars again.
        gdtFrom = CDate(Me.calFrom.Value)
        gdtTo = CDate(Me.calTo.Value)

        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        Me.PopulateGLCode()
        Me.PopulateAsset()
        Me.PopulateSite()

    End Sub


    Private Sub PopulateGLCode()
        ' ==========================================================================================
        ' Purpose:          Get all GL code items from database
        ' Output:           All GL code items set as the GL code datasource
        ' ==========================================================================================
        Try

            ' Binds the first table of the dataset. DepreciationClassID is the stored value and
            ' GLCode is the text that "Open" later copies into gGLCode.
            Dim ds As DataSet = clsDatabaseFunctions.GLCodeGetDataset()

            ' Any failure is reported in a message box and the list is left as it was, so the form
            ' still opens.
            cbGLCode.DataSource = ds.Tables(0)
            cbGLCode.ValueMember = "DepreciationClassID"
            cbGLCode.DisplayMember = "GLCode"
            cbGLCode.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateGLCode :" & ex.Message)
        End Try
    End Sub

    Private Sub cbGLCode_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbGLCode.InitializeLayout
        cbGLCode.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        ' The key column is looked up by name, so the dataset must keep returning
        ' DepreciationClassID and DepreciationClassName or this handler throws.
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassID").Hidden = True
        cbGLCode.DisplayLayout.Bands(0).Columns("DepreciationClassName").Header.Caption = "Name"
    End Sub


    Private Sub PopulateAsset()
        ' ==========================================================================================
        ' Purpose:          Get all asset items from database
        ' Output:           All asset items set as the asset datasource
        ' ==========================================================================================
        Try

            ' The arguments are passed as-is to clsDatabaseFunctions.AssetGetDataset. AssetID is
            ' kept as the value and AssetNo is shown as the text.
            Dim ds As DataSet = clsDatabaseFunctions.AssetGetDataset("", False)

            cbAsset.DataSource = ds.Tables(0)
            cbAsset.ValueMember = "AssetID"
            cbAsset.DisplayMember = "AssetNo"
            cbAsset.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateAsset " & ex.Message)
        End Try
    End Sub

    Private Sub cbAsset_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAsset.InitializeLayout
        ' Hides columns by position: 0 to 10 and 12 to 29. Among the first thirty columns only
        ' index 11 stays visible, so adding or reordering query columns changes what the user
        ' sees.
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

    Private Sub PopulateSite()
        ' ==========================================================================================
        ' Purpose:          Get all site items from database
        ' Output:           All site items set as the site datasource
        ' ==========================================================================================
        Try

            ' Unlike the GL code and asset lists, the whole DataSet is bound here rather than
            ' Tables(0).
            Dim ds As DataSet = clsDatabaseFunctions.SiteGetDataset("", True)

            cbSite.DataSource = ds
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSite :" & ex.Message)
        End Try
    End Sub

    Private Sub cbSite_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        ' Columns 0 and 3 are hidden, and columns 1 and 2 are shown at 100 pixels each.
        cbSite.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbSite.DisplayLayout.Bands(0).Columns(3).Width = 0
        cbSite.DisplayLayout.Bands(0).Columns(3).Hidden = True


    End Sub

    ''' <summary>
    ''' Runs whenever the site value changes, including when btnSite_Click assigns gSiteID. An empty
    ''' or non-numeric value makes TryParse leave lngSiteID at 0, and that 0 is passed to
    ''' PopulateLocation.
    ''' </summary>
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        Dim lngSiteID As Long = 0
        Long.TryParse(Convert.ToString(cbSite.Value), lngSiteID)
        PopulateLocation(lngSiteID)
        ' Clears the location after the reload so a location from the previous site does not stay
        ' selected.
        cbLocation.Value = ""
    End Sub

    ''' <summary>
    ''' Rebinds cbLocation for a single site, so it is only filled once a site has been picked or
    ''' cleared.
    ''' </summary>
    Private Sub PopulateLocation(ByVal intSiteID As Long)
        ' ==========================================================================================
        ' Purpose:          Get all Location items from database
        ' Output:           All Location items set as the location datasource
        ' ==========================================================================================
        Try
            Dim ds As DataSet = clsDatabaseFunctions.LocationGetDataset("", intSiteID)

            cbLocation.DataSource = ds
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateLocation :" & ex.Message)
        End Try
    End Sub

    Private Sub cbLocation_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' Columns 0, 1 and 4 are hidden. Only column 2 (100 pixels) and column 3 (150 pixels) are
        ' shown.
        cbLocation.DisplayLayout.Bands(0).Columns(0).Width = 0
        cbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(1).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns(2).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(3).Width = 150
        cbLocation.DisplayLayout.Bands(0).Columns(4).Width = 100
        cbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True
    End Sub

    Private Sub btnAsset_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ==========================================================================================
        ' Purpose:          Loads Asset select form for selection
        '                   
        ' Processing Logic: Nothing changes if no asset selected
        ' Output:           The selected asset is set in the asset control
        ' ==========================================================================================
        Try
            ' Zeroing gAssetID first makes "still 0 after the dialog" mean that no asset was
            ' chosen, so the earlier selection is kept.
            gAssetID = 0
            Dim frm As New frmAssetSelect()
            frm.ShowDialog()
            frm.Dispose()

            If gAssetID = 0 Then
                Exit Sub
            End If

            'Update controls for selected asset
            cbAsset.Value = gAssetID

        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try
    End Sub

    Private Sub btnSite_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ==========================================================================================
        ' Purpose: Loads Site select form

        Dim frm As New frmSiteSelect()
        frm.ShowDialog()
        frm.Dispose()

        ' Assigns whatever gSiteID holds after the dialog, with no zero check. The assignment
        ' raises cbSite_ValueChanged, which reloads the location list and clears the location.
        cbSite.Value = gSiteID

    End Sub

    Private Sub btnLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ==========================================================================================
        ' Purpose:          Loads Location select form
        '                   
        ' Processing Logic: Location select form loads for selected site only                   
        ' Output:           The selected location is set in the location control
        ' ==========================================================================================

        gSiteID = CLng(cbSite.Value)
        ' gSiteID is written from the combo before the dialog opens, so the shared variable holds
        ' the current site. A zero site stops here with a prompt.
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
        Else
            Dim frm As New frmLocationSelect()
            frm.ShowDialog()
            frm.Dispose()

            ' The dialog's choice is read back from the shared gLocationID.
            cbLocation.Value = gLocationID

        End If

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try

            ' The date check runs before the item text is examined, so it blocks every action-bar
            ' item while From is later than To. Equal dates pass.
            If CDate(Me.calFrom.Value) > CDate(Me.calTo.Value) Then
                MsgBox("From Date must be < To Date!", MsgBoxStyle.Information, "Invalid Date")
                Exit Sub
            End If
            Select Case e.Item.Text

                ' Only "Open" has an action; any other item text does nothing once the dates are
                ' valid.
                Case "Open"
                    ' Copies display Text, not ValueMember IDs, so the report receives names and
                    ' codes such as AssetNo rather than AssetID.
                    gLocationName = cbLocation.Text
                    gSiteName = cbSite.Text
                    gGLCode = cbGLCode.Text
                    gAssetNo = cbAsset.Text

                    ' Reread here because the user may have changed the calendars since Load set
                    ' the defaults.
                    gdtFrom = CDate(Me.calFrom.Value)
                    gdtTo = CDate(Me.calTo.Value)

                    Dim frmNew As New frmReportsViewer()
                    ' Opened modally, so the globals cannot change while the report viewer is
                    ' open.
                    frmNew.ShowDialog()
                    frmNew.Dispose()
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    Private Sub btnGLCode_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New frmDepreciationClassEdit()
        frm.ShowDialog()
        ' Rebinds the GL code list after the edit dialog closes so any added or changed
        ' depreciation classes appear.
        Call Me.PopulateGLCode()
    End Sub
End Class

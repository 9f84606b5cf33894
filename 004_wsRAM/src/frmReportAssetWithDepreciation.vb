''' <summary>
''' Collects the parameters for the asset depreciation report and opens the report viewer. On load
''' it sets the purchase and depreciation date ranges and fills the site, GL code and asset
''' dropdowns from the database helpers. Each change of site reloads the location dropdown for that
''' site. Clicking "Open" in the explorer bar checks both date ranges, copies the selections and
''' dates into shared global variables, and then shows the report viewer modally, so the report
''' reads its filters from those globals. The form's window state follows the parent passed to the
''' constructor.
''' </summary>
Public Class frmReportAssetWithDepreciation
    ''' <summary>
    ''' Used only on load to copy the parent's window state.
    ''' </summary>
    Private FormParent As Windows.Forms.Form
    Public Sub New(ByRef frm As Windows.Forms.Form)
        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormParent = frm

    End Sub
    Private Sub frmReportAssetWithDepreciation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The purchase range defaults to the span from the oldest asset purchase date up to now,
        ' and the depreciation range copies it; the globals are set here too, so they hold these
        ' defaults even before Open is clicked.
        calFrom.Value = clsDatabaseFunctions.AssetGetOldestPurchaseDate()
        calTo.Value = Now

        gdtFrom = calFrom.Value
        gdtTo = calTo.Value

        dtpkDepFrom.Value = calFrom.Value
        dtpkDepTo.Value = calTo.Value

        gdtDepFrom = dtpkDepFrom.Value
        gdtDepTo = dtpkDepTo.Value


        ' Only a maximized parent gives a maximized form; any other parent state gives Normal.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
        ' The dropdowns are filled in this order, and the asset dropdown then gets focus so the
        ' user can start typing an asset number.
        PopulateSite()
        PopulateGLCode()
        PopulateAsset()
        cbAsset.Focus()
        cbAsset.Select()
    End Sub
    Private Sub PopulateAsset()
        Dim ds As DataSet

        Try
            ' Only the first table is bound here, while the other populate methods bind the whole
            ' DataSet; on error a message is shown, the dropdown stays empty and the form still
            ' opens.
            ds = clsDatabaseFunctions.AssetGetDataset("", False)

            Me.cbAsset.DataSource = ds.Tables(0)

            Me.cbAsset.ValueMember = "AssetID"
            Me.cbAsset.DisplayMember = "AssetNo"
            Me.cbAsset.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error PopulateAsset " & ex.Message)
        End Try

    End Sub
    Private Sub PopulateSite()
        Dim ds As DataSet

        Try

            ds = clsDatabaseFunctions.SiteGetDataset("", True)

            Me.cbSite.DataSource = ds


            Me.cbSite.ValueMember = "SiteID"
            Me.cbSite.DisplayMember = "SiteName"
            Me.cbSite.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error Populating PopulateSite :" & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Reloads the locations filtered by the given site ID; the site dropdown's ValueChanged
    ''' handler calls it on each change of site.
    ''' </summary>
    Private Sub PopulateLocation(ByVal intSiteID As Long)
        Dim ds As DataSet

        Try

            ds = clsDatabaseFunctions.LocationGetDataset("", intSiteID)

            Me.cbLocation.DataSource = ds

            Me.cbLocation.ValueMember = "LocationID"
            Me.cbLocation.DisplayMember = "LocationName"
            Me.cbLocation.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error Populating PopulateLocation :" & ex.Message)

        End Try

    End Sub

    Private Sub PopulateGLCode()
        Dim ds As DataSet

        Try

            ds = clsDatabaseFunctions.GLCodeGetDataset()

            Me.cbGLCode.DataSource = ds

            Me.cbGLCode.ValueMember = "DepreciationClassID"
            Me.cbGLCode.DisplayMember = "GLCode"
            Me.cbGLCode.DataBind()

        Catch ex As Exception

            MessageBox.Show("Error Populating PopulateGLCode :" & ex.Message)

        End Try

    End Sub
    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmSiteSelect
        frm.ShowDialog()
        ' The selection dialog returns its choice through the global gSiteID, which is then pushed
        ' into the dropdown.
        cbSite.Value = gSiteID
    End Sub

    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Stores the current site in the global before the location dialog opens; a value of 0
        ' counts as no site, so the dialog is not shown.
        gSiteID = cbSite.Value
        If gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If
        Dim frm As New frmLocationSelect
        frm.ShowDialog()
        cbLocation.Value = gLocationID
    End Sub

    ''' <summary>
    ''' Hides the ID column (0) and column 3, showing only columns 1 and 2 at 100 pixels; the layout
    ''' expects at least four columns.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        With Me.cbSite.DisplayLayout.Bands(0)
            .Columns(0).Width = 0
            .Columns(0).Hidden = True
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 0
            .Columns(3).Hidden = True
        End With
    End Sub

    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        PopulateLocation(cbSite.Value)
        ' Clears the location after the reload so that a location from the previous site is not
        ' kept.
        Me.cbLocation.Value = ""
    End Sub

    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout
        ' Only columns 2 and 3 stay visible; columns 0, 1 and 4 are hidden.
        With Me.cbLocation.DisplayLayout.Bands(0)
            .Columns(0).Width = 0
            .Columns(0).Hidden = True
            .Columns(1).Width = 100
            .Columns(1).Hidden = True
            .Columns(2).Width = 100
            .Columns(3).Width = 150
            .Columns(4).Width = 100
            .Columns(4).Hidden = True
        End With
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim sname As String
            Dim frm As frmReportsViewer

            ' Only a strictly later start is rejected, so equal dates pass, e.g. a From and To of
            ' the same day both reach the report.
            If CDate(calFrom.Value) > CDate(calTo.Value) Then
                MsgBox("Purchase From Date must be < Purchase To Date!", MsgBoxStyle.Information, "Invalid Date")
                Exit Sub
            End If
            If CDate(dtpkDepFrom.Value) > CDate(dtpkDepTo.Value) Then
                MsgBox("Depr From Date must be < Depre To Date!", MsgBoxStyle.Information, "Invalid Date")
                Exit Sub
            End If
            ' Only the "Open" item acts; any other item passes the date checks and then does
            ' nothing.
            sname = e.Item.Text
            Select Case sname
                Case "Open"
                    ' The displayed text of each dropdown is passed rather than its ID value, so a
                    ' dropdown with no selection passes empty text.
                    gAssetNo = cbAsset.Text
                    gGLCode = cbGLCode.Text
                    gLocationName = cbLocation.Text
                    gSiteName = cbSite.Text
                    gdtFrom = calFrom.Value
                    gdtTo = calTo.Value
                    gdtDepFrom = dtpkDepFrom.Value
                    gdtDepTo = dtpkDepTo.Value

                    frm = New frmReportsViewer
                    ' The viewer is shown modally, so the globals set above keep their values
                    ' until it closes.
                    frm.ShowDialog()
            End Select
        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub

    Private Sub cbGLCode_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbGLCode.InitializeLayout
        ' Hides the DepreciationClassID value column and shortens the name column's header to
        ' "Name".
        With Me.cbGLCode.DisplayLayout.Bands(0)
            .Columns(0).Width = 0
            .Columns(0).Hidden = True
            .Columns("DepreciationClassName").Header.Caption = "Name"
        End With
    End Sub

    Private Sub cbAsset_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAsset.InitializeLayout
        ' Hides columns 0 to 29 except column 11, so column 11 and any columns after 29 are the
        ' only ones shown in the drop-down list.
        With Me.cbAsset.DisplayLayout.Bands(0)
            .Columns(0).Hidden = True
            .Columns(1).Hidden = True
            .Columns(2).Hidden = True
            .Columns(3).Hidden = True
            .Columns(4).Hidden = True
            .Columns(5).Hidden = True
            .Columns(6).Hidden = True
            .Columns(7).Hidden = True
            .Columns(8).Hidden = True
            .Columns(9).Hidden = True
            .Columns(10).Hidden = True
            .Columns(12).Hidden = True
            .Columns(13).Hidden = True
            .Columns(14).Hidden = True
            .Columns(15).Hidden = True
            .Columns(16).Hidden = True
            .Columns(17).Hidden = True
            .Columns(18).Hidden = True
            .Columns(19).Hidden = True
            .Columns(20).Hidden = True
            .Columns(21).Hidden = True
            .Columns(22).Hidden = True
            .Columns(23).Hidden = True
            .Columns(24).Hidden = True
            .Columns(25).Hidden = True
            .Columns(26).Hidden = True
            .Columns(27).Hidden = True
            .Columns(28).Hidden = True
            .Columns(29).Hidden = True
        End With
    End Sub

End Class

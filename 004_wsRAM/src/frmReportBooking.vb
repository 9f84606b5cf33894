''' <summary>
''' Gathers the filters for a booking report (an asset, an internal contact, a booking filter text
''' and a date range) and passes them to a report viewer through shared global variables. On load
''' the form copies the parent window's maximized state, fills the asset and contact combos from the
''' database, and sets both dates to now. Two picker buttons open selection dialogs that return
''' their choice through globals, which are reset to zero first. The "Open" explorer-bar item writes
''' the filter globals and then shows the viewer modally.
''' </summary>
Public Class frmReportBooking
    ''' <summary>
    ''' Only the constructor that takes a form sets this. Load reads its WindowState, so the form
    ''' must be created through that constructor.
    ''' </summary>
    Dim FormParent As Form

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        FormParent = frm
    End Sub

    Public Sub New()
        InitializeComponent()

    End Sub
    Private Sub PopulateAsset()
        Try
            Dim dsInfo As DataSet = clsDatabaseFunctions.AssetGetDataset("", False)
            ' Only the first table of the returned DataSet is bound. AssetID is the value behind a
            ' selection and AssetNo is the text shown for it.
            cbAsset.DataSource = dsInfo.Tables(0)
            cbAsset.ValueMember = "AssetID"
            cbAsset.DisplayMember = "AssetNo"
            cbAsset.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error PopulateAsset " & ex.Message)
        End Try

    End Sub
    Private Sub cbAsset_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbAsset.InitializeLayout
        ' Columns are hidden by position: 0 to 10 and 12 to 29. Column 11 and any column after 29
        ' stay visible, so which field shows depends on the column order of the table bound in
        ' PopulateAsset.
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
    Private Sub PopulateContacts()
        Try

            Dim strSQL As String
            ' The query keeps only active contacts whose company type name is 'Internal'. It
            ' builds each display name as "Last, First" and sorts on that alias, so the combo
            ' lists contacts alphabetically by surname.
            strSQL = "SELECT xContacts.ContactID, xContacts.ContactLastName + N', ' + xContacts.ContactFirstName AS Name FROM xContacts " & _
                    "INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID INNER JOIN xCompanyTypes ON xCompanies.CompanyTypeID = xCompanyTypes.CompanyTypeID " & _
                    "WHERE (xContacts.ContactIsActive = 1) AND (xCompanyTypes.CompanyTypeName LIKE N'Internal') ORDER BY Name"

            Dim ds As DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, strSQL, Nothing)
            ' The whole DataSet is bound. The handler below refers to band 0 columns by name, so
            ' those names must match the aliases used in the query.
            cmbContacts.DataSource = ds
            cmbContacts.ValueMember = "ContactID"
            cmbContacts.DisplayMember = "Name"
            cmbContacts.DataBind()
        Catch ex As Exception
            MessageBox.Show("Error - PopulateContacts :" & ex.Message)
        End Try
    End Sub

    Private Sub cmbContacts_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbContacts.InitializeLayout
        cmbContacts.DisplayLayout.Bands(0).Columns("ContactID").Hidden = True
        cmbContacts.DisplayLayout.Bands(0).Columns("Name").Width = 150
    End Sub
    Private Sub btnAsset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsset.Click
        Try
            ' frmAssetSelect reports its pick in gAssetID. A zero after the dialog closes means
            ' nothing was chosen, and cbAsset keeps its current value.
            gAssetID = 0
            Dim frmAsset As New frmAssetSelect
            frmAsset.ShowDialog()
            frmAsset.Dispose()
            If gAssetID <> 0 Then
                cbAsset.Value = gAssetID
            End If
        Catch ex As Exception
            MessageBox.Show("Error btnAsset_Click " & ex.Message)
        End Try

    End Sub

    Private Sub btnSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSite.Click
        ' The button beside Name picks the contact. Reset first so that closing the picker
        ' without a choice leaves the combo as it was.
        gEmployeeID = 0
        Dim frmSite As New frmEmployeeSelect
        frmSite.ShowDialog()
        frmSite.Dispose()
        If gEmployeeID <> 0 Then
            cmbContacts.Value = gEmployeeID
        End If
    End Sub
    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The combos are filled before the dates are set, and the window state is matched to the
    ''' parent first. For example, a maximized parent opens this form maximized.
    ''' </summary>
    Private Sub frmReportMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If FormParent.WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If
        PopulateAsset()
        PopulateContacts()
        calFrom.Value = Date.Now
        calTo.Value = Date.Now
    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Dim strActionTitle As String = e.Item.Text
            ' Only the item text "Open" triggers an action. Clicks on any other item fall through
            ' and do nothing.
            Select Case strActionTitle

                Case "Open"
                    ' Each filter is copied into a global before the viewer is created. The
                    ' viewer's constructor receives only an empty string.
                    gAssetID = cbAsset.Value
                    gContactID = cmbContacts.Value
                    gBookingReportFilter = osBooking.Text
                    ' An empty filter text is replaced with "All". For example, if no option is
                    ' chosen in osBooking, gBookingReportFilter is set to "All".
                    If gBookingReportFilter = "" Then
                        gBookingReportFilter = "All"
                    End If
                    ' Both dates are passed exactly as the calendars hold them. Load set each to
                    ' the current time, so an untouched range covers a single day.
                    gBookingFrom = calFrom.Value
                    gBookingTo = calTo.Value
                    Dim frmRV As New frmReportsViewer("")
                    frmRV.ShowDialog()
                    frmRV.Dispose()
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
End Class

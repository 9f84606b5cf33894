' A Windows form for a checked-out asset report that fills its Infragistics drop-downs from lookup
' data sets: a fixed status list plus zone, site and location lists filtered by the selected
' parent ID. Choosing a site reloads the location list for that site and clears the current
' location. Each Populate routine catches its own errors and shows them in a message box instead
' of passing them on, so the combo keeps whatever it was bound to before. The InitializeLayout
' handlers shape the columns each time a combo's layout is set up.
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Valtatia.Shared.Miscellaneous

Partial Public Class frmReportAssetCheckedOut
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Keeps the passed form in FormParent after the designer setup; the parameterless constructor
    ''' below does not set it.
    ''' </summary>
    Public Sub New(ByRef frm As System.Windows.Forms.Form)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        FormParent = frm
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub PopulateStatus()

        Dim ds As DataSet = CreateStatusDataSet()

        Me.cmbStatus.DataSource = ds
        Me.cmbStatus.ValueMember = "Status"
        Me.cmbStatus.DisplayMember = "Status"
        Me.cmbStatus.DataBind()

        ' Runs after DataBind so the bound status rows are already in place when the default
        ' "Checked Out" text is applied.
        Me.cmbStatus.Text = "Checked Out"

    End Sub

    Private Sub PopulateLocation(intSiteID As Long)
        Try
            Dim ds As DataSet = Nothing

            ds = clseaLocation.GetDataSet(intSiteID, "", "", True)
            With Me.cmbLocation
                .DataSource = ds
                .ValueMember = "LocationID"
                .DisplayMember = "LocationDescription"
                .DataBind()
            End With

        Catch ex As Exception
            ' Reached when the lookup or the binding fails; the message names the routine.
            MessageBox.Show("Error Populating PopulateLocation :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are addressed by position, so this needs at least five columns in band 0 and relies
    ''' on their order. Only the third and fourth columns stay visible, at 150 and 250 pixels wide.
    ''' </summary>
    Private Sub cbLocation_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbLocation.InitializeLayout


        Me.cmbLocation.DisplayLayout.Bands(0).Columns(0).Width = 0
        Me.cmbLocation.DisplayLayout.Bands(0).Columns(0).Hidden = True

        Me.cmbLocation.DisplayLayout.Bands(0).Columns(1).Width = 100
        Me.cmbLocation.DisplayLayout.Bands(0).Columns(1).Hidden = True

        Me.cmbLocation.DisplayLayout.Bands(0).Columns(2).Width = 150
        Me.cmbLocation.DisplayLayout.Bands(0).Columns(3).Width = 250

        Me.cmbLocation.DisplayLayout.Bands(0).Columns(4).Width = 100
        Me.cmbLocation.DisplayLayout.Bands(0).Columns(4).Hidden = True

    End Sub

    Private Sub PopulateSite(intZoneID As Long)
        Try
            Dim ds As DataSet


            ds = clseaSite.GetDataSet(intZoneID, "", True)
            With Me.cmbSite
                .DataSource = ds
                .ValueMember = "SiteID"
                .DisplayMember = "SiteName"
                .DataBind()
            End With

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSite :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the location layout, this one addresses columns by name, so it follows the site data
    ''' set's column names rather than their order.
    ''' </summary>
    Private Sub cbSite_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbSite.InitializeLayout
        With Me.cmbSite.DisplayLayout.Bands(0)
            .Columns("SiteID").Hidden = True
            .Columns("SiteName").Width = 150
            .Columns("SiteName").Header.Caption = "Site Name"
            .Columns("SiteDescription").Width = 250
            .Columns("SiteDescription").Header.Caption = "Site Description"
            .Columns("SiteNotes").Hidden = True
            .Columns("SiteIsActive").Hidden = True
            .Columns("ZoneID").Hidden = True
        End With

    End Sub

    Private Sub cbSite_ValueChanged(sender As Object, e As EventArgs) Handles cmbSite.ValueChanged
        ' An empty site selection (Nothing) converts to 0 and is passed on as the site ID. Typed
        ' text that is not a number is passed on as 0 in the same way.
        Dim lngSiteID As Long = 0
        If TypeOf Me.cmbSite.Value Is String Then
            Long.TryParse(CStr(Me.cmbSite.Value), lngSiteID)
        Else
            ' A value that is neither a string nor convertible to Long would raise a cast error
            ' here, because this handler has no Try block.
            lngSiteID = CType(Me.cmbSite.Value, Long)
        End If
        PopulateLocation(lngSiteID)
        ' Clears the location after the reload, so a location from the previously selected site
        ' does not stay selected.
        Me.cmbLocation.Value = ""
    End Sub


    Private Sub PopulateZone(intRegionID As Long)
        Try
            Dim ds As DataSet
            ' params(1) declares two elements, indexes 0 and 1. The lookup asks only for active
            ' zones in the region, sorted by ZoneName.
            Dim params(1) As SqlParameter
            params(0) = New SqlParameter("@RegionID", intRegionID)
            params(1) = New SqlParameter("@ZoneIsActive", True)
            ds = clseaZone.GetDataSetLikeSort("ZoneName", params)
            With Me.cmbZone
                .DataSource = ds
                .ValueMember = "ZoneID"
                .DisplayMember = "ZoneName"
                .DataBind()
            End With
        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateZone :" & ex.Message)
        End Try
    End Sub

End Class

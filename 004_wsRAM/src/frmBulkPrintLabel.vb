' Shows either the current company's active contacts or the assets that match region, zone, site
' and location name patterns in a grid with a tick-box column, then prints one label for each
' ticked row. The constructor flags fix the mode, which the Load, Select All, Clear All and Print
' handlers all read. Every load or reload re-queries the database and rebinds the grid. Print
' reads the Code, Name and Selected grid columns, so the aliases in both queries and the column
' names in the layout handler must stay in step.
Imports System.Data.SqlClient

Public Class frmBulkPrintLabel

#Region "Instance Member Variables"

    Private m_blnIsContact As Boolean
    Private m_blnIsAsset As Boolean
    Private m_strRegion As String
    Private m_strZone As String
    Private m_strSite As String
    Private m_strLocation As String

#End Region

#Region "Constructors"

    ''' <summary>
    ''' The "%" defaults make each LIKE filter in PopulateAsset match any name, so a caller that
    ''' passes no filters lists every asset of the chosen kind. blnIsAsset also chooses the label
    ''' layout at print time, so a contact form with the default False prints on the employee label.
    ''' </summary>
    Public Sub New(ByVal blnIsContact As Boolean, Optional ByVal blnIsAsset As Boolean = False, Optional ByVal strRegion As String = "%", Optional ByVal strZone As String = "%", Optional ByVal strSite As String = "%", Optional ByVal strLocation As String = "%")
        InitializeComponent()

        m_blnIsContact = blnIsContact
        m_blnIsAsset = blnIsAsset
        m_strRegion = strRegion
        m_strZone = strZone
        m_strSite = strSite
        m_strLocation = strLocation
    End Sub

#End Region

#Region "Instance Methods"

    ''' <summary>
    ''' Rebinding with every row set to blnSelect wipes any ticks the user has made. Name is built
    ''' as "Last, First", yet the rows are sorted by first name and then last name.
    ''' </summary>
    Private Sub PopulateContact(ByVal blnSelect As Boolean)
        Dim dsObject As New DataSet()
        Dim cmdObject As SqlCommand
        Dim adpObject As SqlDataAdapter
        Dim strSQL As String

        strSQL = "SELECT ContactCode AS [Code], " & _
                            "ContactLastName +', ' +ContactFirstName AS [Name] " & _
                            "FROM xContacts " & _
                            "WHERE (CompanyID = @CompanyID) " & _
                            "AND (ContactIsActive = @ContactIsActive) " & _
                            "ORDER BY ContactFirstName, ContactLastName"

        Using cnObject As New SqlConnection(ApplicationVariables.gConnectionString)
            cmdObject = New SqlCommand(strSQL, cnObject)
            cnObject.Open()
            With cmdObject
                .Parameters.AddWithValue("@CompanyID", ApplicationVariables.gCompanyID).Value = ApplicationVariables.gCompanyID
                .Parameters.AddWithValue("@ContactIsActive", True).Value = True
            End With
            adpObject = New SqlDataAdapter(cmdObject)
            adpObject.Fill(dsObject, "xContacts")
            cnObject.Close()
        End Using

        ' Selected does not come from the database. It is added after Fill with the Boolean type
        ' of blnSelect, which gives the grid an editable tick-box column.
        dsObject.Tables(0).Columns.Add("Selected", blnSelect.GetType())

        For Each row As DataRow In dsObject.Tables(0).Rows
            row.Item("Selected") = blnSelect
        Next

        dg.DataSource = dsObject
        dg.DataBind()
    End Sub

    ''' <summary>
    ''' Follows the same fill-then-flag pattern as PopulateContact, but lists assets that are not
    ''' disposed and filters them on the stored name patterns.
    ''' </summary>
    Private Sub PopulateAsset(ByVal blnSelect As Boolean)
        Dim dsObject As New DataSet()
        Dim cmdObject As SqlCommand
        Dim adpObject As SqlDataAdapter
        Dim strSQL As String

        ' The inner joins walk from an asset up through location, site and zone to region so that
        ' each level's name can be filtered. An asset whose chain is broken at any level is left
        ' out.
        strSQL = "SELECT eaAsset.AssetNo AS Code, eaAssetType.AssetTypeName AS Name " & _
                 "FROM eaAsset INNER JOIN " & _
                      "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                      "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                      "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                      "eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " & _
                      "eaRegion ON eaZone.RegionID = eaRegion.RegionID " & _
                 "WHERE (eaAsset.AssetIsDisposed = @AssetIsDisposed) " & _
                 "AND (eaAsset.AssetIsConsumable = @AssetIsConsumable) " & _
                 "AND (eaRegion.RegionName LIKE @RegionName) " & _
                 "AND (eaZone.ZoneName LIKE @ZoneName) " & _
                 "AND (eaSite.SiteName LIKE @SiteName) " & _
                 "AND (eaLocation.LocationName LIKE @LocationName) " & _
                 "ORDER BY Name"

        Using cnObject As New SqlConnection(ApplicationVariables.gConnectionString)
            cmdObject = New SqlCommand(strSQL, cnObject)
            cnObject.Open()
            With cmdObject
                ' True lists only non-consumable assets and False lists only consumables. A single
                ' form therefore never mixes the two kinds.
                If m_blnIsAsset = True Then
                    .Parameters.AddWithValue("@AssetIsConsumable", False).Value = False
                Else
                    .Parameters.AddWithValue("@AssetIsConsumable", True).Value = True
                End If
                .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                .Parameters.AddWithValue("@RegionName", m_strRegion).Value = m_strRegion
                .Parameters.AddWithValue("@ZoneName", m_strZone).Value = m_strZone
                .Parameters.AddWithValue("@SiteName", m_strSite).Value = m_strSite
                .Parameters.AddWithValue("@LocationName", m_strLocation).Value = m_strLocation
            End With
            adpObject = New SqlDataAdapter(cmdObject)
            adpObject.Fill(dsObject, "eaAsset")
            cnObject.Close()
        End Using

        'add a selected column to the dataset
        dsObject.Tables(0).Columns.Add("Selected", blnSelect.GetType())

        For Each row As DataRow In dsObject.Tables(0).Rows
            row.Item("Selected") = blnSelect
        Next

        dg.DataSource = dsObject
        dg.DataBind()
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub frmBulkPrintLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'populate the grid
        If m_blnIsContact = False Then
            If m_blnIsAsset = True Then
                Me.Text = "Bulk Print Label - Asset"
                grpObj.Text = "Assets"
            Else
                Me.Text = "Bulk Print Label - Consumable"
                grpObj.Text = "Assets"
            End If
            PopulateAsset(False)
        Else
            Me.Text = "Bulk Print Label - Contacts"
            grpObj.Text = "Contacts"
            PopulateContact(False)
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Select All runs the query again instead of ticking the rows already shown. Any rows added or
    ''' retired since the form opened appear or disappear at that point.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        If m_blnIsContact = False Then
            PopulateAsset(True)
        Else
            PopulateContact(True)
        End If
    End Sub

    ''' <summary>
    ''' Clear All reloads in the same way with every box cleared.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        If m_blnIsContact = False Then
            PopulateAsset(False)
        Else
            PopulateContact(False)
        End If
    End Sub

    ''' <summary>
    ''' Builds a three-column table in the layout the label printer is given. Each ticked row gets
    ''' one line with a quantity of 1.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim dsObject As New DataSet()
        Dim dtObject As New DataTable
        Dim dr As DataRow
        Dim colCode As New DataColumn("AssetNo", Type.GetType("System.String"))
        Dim colDesc As New DataColumn("Description", Type.GetType("System.String"))
        Dim colQty As New DataColumn("Quantity", Type.GetType("System.Int32"))


        dtObject.Columns.Add(colCode)
        dtObject.Columns.Add(colDesc)
        dtObject.Columns.Add(colQty)

        'get the selected values
        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In dg.Rows
            ' Only rows whose Selected cell text is exactly "True" are taken, so an unticked or
            ' empty cell is skipped.
            If (row.Cells("Selected").Text = "True") Then
                dr = dtObject.NewRow
                ' In contact mode this column holds the contact code, because both queries expose
                ' their key as Code.
                dr.Item("AssetNo") = row.Cells("Code").Value
                dr.Item("Description") = row.Cells("Name").Value
                dr.Item("Quantity") = 1
                dtObject.Rows.Add(dr)
            End If
        Next

        ' When nothing is ticked, the table is still added and passed on with no rows.
        dsObject.Tables.Add(dtObject)

        ' One copy of each label; a layout not found on this machine is asked for (and kept).
        g_intQuantity = 1
        Dim objBartender As New mdlGeneralBartender

        ' m_blnIsAsset alone chooses the layout, so consumables share the employee label with
        ' contacts. The File.Exists check runs again on every print, so a layout file that later
        ' goes missing triggers a new prompt.
        If m_blnIsAsset = True Then
            If Not IO.File.Exists(ApplicationVariables.g_strProductLabel) Then ApplicationVariables.g_strProductLabel = objBartender.FindLabelPath("Select the asset label.", ApplicationVariables.g_strProductLabel, "AssetLabel")
            Call clsPrintLabel.PrintBulkLabels(dsObject, ApplicationVariables.g_strProductLabel)
        Else
            If Not IO.File.Exists(ApplicationVariables.g_strEmployeeLabel) Then ApplicationVariables.g_strEmployeeLabel = objBartender.FindLabelPath("Select the employee label.", ApplicationVariables.g_strEmployeeLabel, "EmployeeLabel")
            Call clsPrintLabel.PrintBulkLabels(dsObject, ApplicationVariables.g_strEmployeeLabel)
        End If
    End Sub

    ''' <summary>
    ''' Runs when the grid gets a bound data source, which happens on every populate. It needs the
    ''' Code, Name and Selected columns to exist. Updates are allowed for the band, but only
    ''' Selected is editable, so the user can change nothing except the ticks.
    ''' </summary>
    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout

        With dg.DisplayLayout
            .BorderStyle = Infragistics.Win.UIElementBorderStyle.UltraFlat
            .Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
            .Bands(0).Columns("Code").Width = 100
            .Bands(0).Columns("Code").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            .Bands(0).Columns("Name").Width = 250
            .Bands(0).Columns("Name").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

            .Bands(0).Columns("Selected").Width = 80
            .Bands(0).Columns("Selected").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        End With
    End Sub


#End Region

End Class

' Builds a consumable stock report from four choices (type, category, site and location) and
' exports the resulting rows to an Excel file, or opens a report viewer. On load, the category and
' type lists are bound first, the location label caption is read from configuration, and then
' sites are bound; picking a site reloads that site's locations. The selections pass through
' shared ApplicationVariables fields: the action bar copies the four combo texts into them, and
' CreateReport reads them back. CreateReport builds one of two SQL queries depending on the
' Customer configuration value, binds the rows to dg, whose column widths come from
' dg_InitializeLayout, and exports dg to the chosen file.
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationSettings

Public Class frmReportConsumable
    ''' <summary>
    ''' Set only by the constructor that takes a form; the Load handler reads its WindowState to
    ''' match the parent's maximized or normal state.
    ''' </summary>
    Dim FormParent As Form

    Public Sub New(ByRef frm As Form)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormParent = frm
    End Sub
    ''' <summary>
    ''' Leaves FormParent unset, while the Load handler reads FormParent.WindowState, so showing
    ''' this form needs the constructor that takes a parent form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' The texts added here serve as both value and display, and CreateReport matches them as keys.
    ''' The special-customer branch compares them exactly in a Select Case; the other branch
    ''' searches the chosen text, ignoring case, for "+ve Stock Only" or "-ve Stock Only".
    ''' </summary>
    Private Sub Populate_cmbType()
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dtColumn As DataColumn
        Dim dtRow As DataRow

        dtColumn = New DataColumn("Type", Type.GetType("System.String"))
        dt.Columns.Add(dtColumn)

        ' LCase makes the Customer setting match regardless of case; the same test in CreateReport
        ' picks the query, so the two lists and the two queries stay paired.
        If LCase(clsxConfigurations.GetValue("Customer")) = ("brarinor") Then
            dtRow = dt.NewRow
            dtRow.Item("Type") = "All"
            dt.Rows.Add(dtRow)

            dtRow = dt.NewRow
            dtRow.Item("Type") = "Assets Only"
            dt.Rows.Add(dtRow)

            dtRow = dt.NewRow
            dtRow.Item("Type") = "Consumables Only"
            dt.Rows.Add(dtRow)

            dtRow = dt.NewRow
            dtRow.Item("Type") = "Consumables Welding Only"
            dt.Rows.Add(dtRow)
        Else
            dtRow = dt.NewRow
            dtRow.Item("Type") = "All"
            dt.Rows.Add(dtRow)

            dtRow = dt.NewRow
            dtRow.Item("Type") = "+ve Stock Only"
            dt.Rows.Add(dtRow)

            dtRow = dt.NewRow
            dtRow.Item("Type") = "-ve Stock Only"
            dt.Rows.Add(dtRow)
        End If


        ' The table is wrapped in a data set so the combo can bind to Tables(0), in the same way
        ' the other lists bind to data sets.
        ds.Tables.Add(dt)

        cmbType.DataSource = ds.Tables(0)
        cmbType.ValueMember = "Type"
        cmbType.DisplayMember = "Type"
        cmbType.DataBind()
    End Sub
    Private Sub cmbType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbType.InitializeLayout
        ' A single Type column exists because Populate_cmbType creates only that column.
        e.Layout.Bands(0).Columns("Type").Width = 300
    End Sub

    Private Sub Populate_cmbCategory()
        Dim Ds As New DataSet
        ' The category description is both value and display, so CreateReport receives the
        ' description text and uses it in a LIKE filter rather than an ID.
        Ds = clseaAssetCategory.GetDataSetLikeSort("AssetCategoryDescription", New SqlParameter("@AssetCategoryIsActive", True))

        cmbCategory.DataSource = Ds.Tables(0)
        cmbCategory.ValueMember = "AssetCategoryDescription"
        cmbCategory.DisplayMember = "AssetCategoryDescription"
        cmbCategory.DataBind()
    End Sub
    Private Sub cmbCategory_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmbCategory.InitializeLayout
        ' These column keys have to exist in the data set that Populate_cmbCategory binds, because
        ' each one is looked up by name.
        e.Layout.Bands(0).Columns("AssetCategoryID").Hidden = True
        e.Layout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
        e.Layout.Bands(0).Columns("AssetCategoryDescription").Width = 300
        e.Layout.Bands(0).Columns("AssetCategoryIsActive").Hidden = True
        e.Layout.Bands(0).Columns("AssetCategoryCode").Hidden = True
    End Sub
    Private Sub PopulateLocation(ByVal intSiteID As Long)

        Try
            ' intSiteID is 0 when no numeric site is chosen, as cbSite_ValueChanged passes 0 in
            ' that case.
            Dim myDataSet As DataSet = clseaLocation.GetDataSet(intSiteID, "", "", True)

            cbLocation.DataSource = myDataSet
            cbLocation.ValueMember = "LocationID"
            cbLocation.DisplayMember = "LocationName"
            cbLocation.DataBind()

        Catch ex As Exception
            ' On failure the location list keeps whatever it held before, and only a message is
            ' shown.
            MessageBox.Show("Error Populating PopulateLocation :" & ex.Message)
        End Try

    End Sub
    Private Sub cbLocation_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbLocation.InitializeLayout

        ' Column keys must match the columns returned by clseaLocation.GetDataSet, because each is
        ' looked up by name.
        cbLocation.DisplayLayout.Bands(0).Columns("LocationID").Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns("LocationName").Header.Caption = "Location Name"
        cbLocation.DisplayLayout.Bands(0).Columns("LocationName").Width = 300
        cbLocation.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns("LocationDescription").Hidden = True
        cbLocation.DisplayLayout.Bands(0).Columns("LocationNotes").Hidden = True

    End Sub
    Private Sub PopulateSite()
        Dim Ds As DataSet

        Try
            ' Any error while loading or binding is caught below, and the site list stays as it
            ' was.
            Ds = clseaSite.GetDataSet(0, "", True)

            cbSite.DataSource = Ds
            cbSite.ValueMember = "SiteID"
            cbSite.DisplayMember = "SiteName"
            cbSite.DataBind()

        Catch ex As Exception
            MessageBox.Show("Error Populating PopulateSite :" & ex.Message)
        End Try
    End Sub
    Private Sub cbSite_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSite.InitializeLayout
        ' Column keys must match the columns returned by clseaSite.GetDataSet, because each is
        ' looked up by name.
        cbSite.DisplayLayout.Bands(0).Columns("SiteID").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Width = 300
        cbSite.DisplayLayout.Bands(0).Columns("SiteName").Header.Caption = "Site Name"
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteDescription").Header.Caption = "Site Description"
        cbSite.DisplayLayout.Bands(0).Columns("SiteNotes").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("SiteIsActive").Hidden = True
        cbSite.DisplayLayout.Bands(0).Columns("ZoneID").Hidden = True
    End Sub
    Private Sub cbSite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSite.ValueChanged
        ' A site value that is not numeric (empty, or text typed by the user) becomes 0. For
        ' example, a value of 12 loads the locations of site 12, and an empty value calls
        ' PopulateLocation(0).
        PopulateLocation(If(IsNumeric(cbSite.Value), CLng(cbSite.Value), 0))
        ' Clearing the location prevents a location from the previous site staying selected after
        ' the list is reloaded.
        cbLocation.Value = ""
    End Sub
    Private Sub btnSite_Click(sender As Object, e As EventArgs) Handles btnSite.Click
        Dim myfrm As New frmSiteSelect
        myfrm.ShowDialog()
        myfrm.Dispose()
        ' Whatever is in gSiteID after the dialog closes becomes the selected site, and that
        ' change fires cbSite_ValueChanged to reload the locations.
        cbSite.Value = ApplicationVariables.gSiteID
    End Sub

    Private Sub btnLocation_Click(sender As Object, e As EventArgs) Handles btnLocation.Click
        ' The current site is written to the shared variable before the location dialog opens, so
        ' the dialog works from this form's site rather than from an older value.
        ApplicationVariables.gSiteID = If(IsNumeric(cbSite.Value), CLng(cbSite.Value), 0)
        If ApplicationVariables.gSiteID = 0 Then
            MessageBox.Show("Select a Site.")
            Exit Sub
        End If

        Dim myfrm As New frmLocationSelect
        myfrm.ShowDialog()
        myfrm.Dispose()
        ' As with sites, the shared gLocationID is read back after the dialog closes.
        cbLocation.Value = ApplicationVariables.gLocationID
    End Sub
    Private Sub frmReportConsumable_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Set our form to the size that it was minimiuzed last, or at the size it was when we last closed it.
        If FormParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

        ' Category and type are bound before sites, and the site list comes last, after the
        ' location caption has been set from configuration.
        Populate_cmbCategory()
        Populate_cmbType()

        ' As we are going to reconize the Category Consumable as Location we need to change the caption
        ApplicationVariables.g_strLocation = clsxConfigurations.GetValue("Location")
        lblLocation.Text = ApplicationVariables.g_strLocation & " :"

        PopulateSite()
    End Sub
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            ' Items are matched by their exact caption text; any other item does nothing.
            Select Case e.Item.Text
                Case "Open"
                    ' The combos' Text, not Value, is stored, so CreateReport works with display
                    ' names such as "All" or a site name.
                    ApplicationVariables.g_strType = cmbType.Text
                    ApplicationVariables.g_strCategory = cmbCategory.Text
                    ApplicationVariables.gLocationName = cbLocation.Text
                    ApplicationVariables.gSiteName = cbSite.Text

                    ' The globals are set before the viewer opens, so the viewer sees the current
                    ' choices.
                    Dim myfrm As New frmReportsViewer("")
                    myfrm.ShowDialog()
                    myfrm.Dispose()
                Case "Excel"
                    SaveFileDialog1.Filter = "Excel File|*.xls|All Files|*.*"
                    SaveFileDialog1.FilterIndex = 0
                    SaveFileDialog1.Title = "Save Excel File"
                    ' Resetting FileName means that cancelling the dialog leaves it empty, so the
                    ' check below skips the export instead of reusing an earlier path.
                    SaveFileDialog1.FileName = ""
                    SaveFileDialog1.ShowDialog()

                    ApplicationVariables.g_strType = cmbType.Text
                    ApplicationVariables.g_strCategory = cmbCategory.Text
                    ApplicationVariables.gLocationName = cbLocation.Text
                    ApplicationVariables.gSiteName = cbSite.Text

                    ' An empty file name means the dialog was cancelled; in that case nothing is
                    ' queried or written.
                    If Not String.IsNullOrEmpty(SaveFileDialog1.FileName) Then
                        CreateReport(SaveFileDialog1.FileName)
                    End If
            End Select

        Catch ex As Exception
            MessageBox.Show("Error Action Bar " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Trims and upper-cases the text, then checks for a whole "ALL" or a leading "ALL ". For
    ''' example, " all sites " gives "ALL SITES", which returns True, while "Allen" gives "ALLEN",
    ''' which returns False.
    ''' </summary>
    Private Function IsAllText(ByVal strText As String) As Boolean
        Dim strUpper As String = UCase(Trim(strText))
        Return strUpper = "ALL" OrElse strUpper.StartsWith("ALL ")
    End Function
    Private Sub CreateReport(ByVal strFilelocation As String)
        Dim strCmdText As String
        Dim ds As DataSet

        Try
            Cursor.Current = Cursors.WaitCursor

            ' This is the same case-insensitive Customer test as in Populate_cmbType, so the type
            ' texts matched below are the four built there.
            If LCase(clsxConfigurations.GetValue("Customer")) = ("brarinor") Then

                ' ############################################################################################################
                ' Brarinor needs the listing process for Welding Consumable differrent as Categry 
                ' filed is used for part of Job listing no.

                strCmdText = "SELECT eaAsset.AssetID, eaAsset.AssetAdditionalInfo, eaAsset.AssetTypeID, eaAsset.AssetNo, eaAsset.AssetIsDisposed, eaAsset.AssetIsConsumable, " & _
                             "iInventory.InventoryMinStockQty, " & _
                             "iInventory.InventoryMaxStockQty, " & _
                             "iInventory.InventoryReorderStockQty, " & _
                             "iInventory.InventoryPackedQty, " & _
                             "iInventory.InventoryInStockQty, " & _
                             "iInventory.InventoryUnit, eaSite.SiteName, eaLocation.LocationName, eaAssetCategory.AssetCategoryDescription, " & _
                             "eaAssetType.AssetTypeDescription, eaAssetType.AssetTypeModel, eaDepreciation.DepreciationPurchaseCost AS InventoryCost " & _
                             "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaAsset INNER JOIN " & _
                             "iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN " & _
                             "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                             "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                             "eaDepreciation ON eaAsset.AssetID = eaDepreciation.AssetID WHERE (eaSite.SiteName LIKE @SiteName) AND " & _
                             "(eaLocation.LocationName LIKE @LocationName) AND (eaAsset.AssetIsDisposed = @AssetIsDisposed) AND (iInventory.InventoryInStockQty > 0) "

                ' Ignore +ve or -ve Stock filter for Brarinor only, need to display all

                Dim dcInventoryCost As Decimal

                ' "All", an empty type, and any text not listed here add no extra filter. Only
                ' "Consumables Only" uses @AssetCategoryDescription.
                Select Case ApplicationVariables.g_strType
                    Case "All"
                    Case "Assets Only"
                        strCmdText += " AND (eaAsset.AssetIsConsumable = 0)"

                    Case "Consumables Only"
                        strCmdText += " AND (eaAsset.AssetIsConsumable = 1) " & _
                                        " AND (eaAssetCategory.AssetCategoryDescription LIKE @AssetCategoryDescription )"

                    Case "Consumables Welding Only"
                        ' The category is fixed to the literal welding description here, so the
                        ' chosen category is ignored for this type.
                        strCmdText += " AND (eaAsset.AssetIsConsumable = 1) " & _
                                        " AND (eaAssetCategory.AssetCategoryDescription LIKE '" & "Welding consumable" & "' )"
                End Select

                Using sqlConnection1 As New SqlConnection(ApplicationVariables.gConnectionString)
                    Dim cmd As New SqlCommand(strCmdText, sqlConnection1)
                    Dim da As SqlDataAdapter
                    sqlConnection1.Open()
                    With cmd
                        ' AddWithValue's value is then overwritten with the name plus "%", which
                        ' gives a prefix match. For example, "North" becomes "North%", and an
                        ' empty site name becomes "%", which matches every site.
                        .Parameters.AddWithValue("@SiteName", ApplicationVariables.gSiteName).Value = ApplicationVariables.gSiteName & "%"
                        .Parameters.AddWithValue("@LocationName", ApplicationVariables.gLocationName).Value = ApplicationVariables.gLocationName & "%"
                        .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                        ' This parameter is always added, even when the chosen type's SQL does not
                        ' reference it.
                        .Parameters.AddWithValue("@AssetCategoryDescription", ApplicationVariables.g_strCategory & "%")

                    End With

                    da = New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds, "table1")
                    sqlConnection1.Close()
                End Using

                dcInventoryCost = 0
                ' Each row gets a label in AssetAdditionalInfo. The welding description takes
                ' priority over the consumable flag, and plain assets also have their AssetNo
                ' blanked.
                For Each dr As DataRow In ds.Tables(0).Rows
                    If LCase(dr("AssetCategoryDescription")) = "welding consumable" Then
                        dr("AssetAdditionalInfo") = "Welding Consumable"
                    Else
                        If dr("AssetIsConsumable") Then
                            dr("AssetAdditionalInfo") = "Consumable"
                        Else
                            dr("AssetAdditionalInfo") = "Asset"
                            dr("AssetNo") = ""
                        End If
                    End If

                    dcInventoryCost += dr("InventoryCost") * dr("InventoryInStockQty")
                Next

                ' AcceptChanges keeps the edited values and marks the rows as unchanged before
                ' binding.
                ds.Tables(0).AcceptChanges()

            Else
                Dim strSiteName As String
                Dim strLocationName As String
                Dim strAssetCategoryDescription As String
                Dim strType As String

                ' Each filter falls back to "%" when it is empty or when IsAllText treats it as
                ' "all", so no selection matches everything.
                If String.IsNullOrEmpty(ApplicationVariables.gSiteName) = True Then
                    strSiteName = "%"
                Else
                    ' A name that is ALL in any case, or starts with "All " such as "All Sites",
                    ' widens to "%". Other names are matched whole by LIKE, not by prefix.
                    If IsAllText(ApplicationVariables.gSiteName) Then
                        strSiteName = "%"
                    Else
                        strSiteName = ApplicationVariables.gSiteName
                    End If
                End If

                If String.IsNullOrEmpty(ApplicationVariables.gLocationName) = True Then
                    strLocationName = "%"
                Else
                    If IsAllText(ApplicationVariables.gLocationName) Then
                        strLocationName = "%"
                    Else
                        strLocationName = ApplicationVariables.gLocationName
                    End If
                End If

                If String.IsNullOrEmpty(ApplicationVariables.g_strCategory) = True Then
                    strAssetCategoryDescription = "%"
                Else
                    If IsAllText(ApplicationVariables.g_strCategory) Then
                        strAssetCategoryDescription = "%"
                    Else
                        strAssetCategoryDescription = ApplicationVariables.g_strCategory
                    End If
                End If

                If String.IsNullOrEmpty(ApplicationVariables.g_strType) = True Then
                    strType = ""
                Else
                    ' The checks look for a substring and ignore case. "+ve Stock Only" keeps rows
                    ' with stock of zero or more, and "-ve Stock Only" keeps rows with zero or
                    ' less, so zero-stock rows appear under both.
                    If InStr(UCase(ApplicationVariables.g_strType), UCase("+ve Stock Only")) > 0 Then
                        strType = "AND (iInventory.InventoryInStockQty >= 0)"
                    ElseIf InStr(UCase(ApplicationVariables.g_strType), UCase("-ve Stock Only")) > 0 Then
                        strType = "AND (iInventory.InventoryInStockQty <= 0)"
                    Else
                        strType = ""
                    End If
                End If

                '*** Warning : As this is Consumable report can not just change the code parameters
                'the and parameters are a must.
                strCmdText = "SELECT eaSite.SiteName AS [Site Name], eaLocation.LocationName AS [Location Name], eaAsset.AssetNo, " & _
                             "eaAssetType.AssetTypeDescription AS [Description], eaAssetCategory.AssetCategoryDescription AS [Category], " & _
                             "iInventory.InventoryInStockQty AS [Stock], " & _
                             "iInventory.InventoryMinStockQty AS [Min Stock], " & _
                             "iInventory.InventoryMaxStockQty AS [Max Stock], " & _
                             "iInventory.InventoryReorderStockQty AS [Reorder Qty], " & _
                             "iInventory.InventoryPackedQty AS [Pack Qty] " & _
                             "FROM eaSite INNER JOIN eaLocation ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaAsset INNER JOIN " & _
                             "iInventory ON eaAsset.AssetID = iInventory.AssetID ON eaLocation.LocationID = iInventory.LocationID INNER JOIN " & _
                             "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                             "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
                             "WHERE (eaSite.SiteName Like @SiteName) And (eaLocation.LocationName Like @LocationName) " & _
                             "And (eaAssetCategory.AssetCategoryDescription Like @AssetCategoryDescription) " & _
                             "And (eaAssetType.AssetTypeDescription Like @AssetTypeDescription) " & _
                             "And  (eaAsset.AssetIsDisposed = @AssetIsDisposed) And  (eaAsset.AssetIsConsumable = @AssetIsConsumable) " & strType

                Using SqlConnection1 As New SqlConnection(ApplicationVariables.gConnectionString)
                    Dim cmd As New SqlCommand(strCmdText, SqlConnection1)
                    Dim da As SqlDataAdapter
                    SqlConnection1.Open()
                    With cmd
                        .Parameters.AddWithValue("@SiteName", strSiteName)
                        .Parameters.AddWithValue("@LocationName", strLocationName)
                        .Parameters.AddWithValue("@AssetCategoryDescription", strAssetCategoryDescription)
                        ' "%" matches any type description, so this condition filters out only
                        ' rows where the description is null.
                        .Parameters.AddWithValue("@AssetTypeDescription", "%")
                        .Parameters.AddWithValue("@AssetIsDisposed", False)
                        ' This branch always restricts the results to consumable, non-disposed
                        ' assets, whatever type is chosen.
                        .Parameters.AddWithValue("@AssetIsConsumable", True)

                    End With

                    da = New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds, "table1")
                    SqlConnection1.Close()

                End Using
            End If


            ' The customer branch returns 18 columns and this one returns 10; dg_InitializeLayout
            ' sets widths for only the first ten of either.
            dg.DataSource = ds
            dg.DataBind()

            ' Blocks the UI thread for one second between binding and exporting.
            System.Threading.Thread.Sleep(1000)
            ' Exports the hidden grid with the widths set in dg_InitializeLayout. Any failure in
            ' this method, including here, lands in the Catch, which shows a message, and no
            ' file is written.
            UltraGridExcelExporter1.Export(dg, strFilelocation)
            ' If the export throws, this line is skipped and the Catch shows the error instead.
            ds.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error Creating Report " & ex.Message)
        Finally
            ' The cursor is restored whether or not the report succeeded.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub btnClearAll_Click(sender As Object, e As System.EventArgs) Handles btnClearAll.Click
        ' An empty type matches no Select Case branch in the special-customer query and adds no
        ' stock filter in the other, so a cleared form behaves like "All".
        cmbType.Text = ""
        cmbCategory.Text = ""
        cbSite.Text = ""
        cbLocation.Text = ""
    End Sub
    Private Sub dg_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' Columns are sized by position, not name, so this needs at least ten columns in the bound
        ' table; both CreateReport queries return at least that many.
        e.Layout.Bands(0).Columns(0).Width = 150
        e.Layout.Bands(0).Columns(1).Width = 150
        e.Layout.Bands(0).Columns(2).Width = 100
        e.Layout.Bands(0).Columns(3).Width = 400
        e.Layout.Bands(0).Columns(4).Width = 150
        e.Layout.Bands(0).Columns(5).Width = 100
        e.Layout.Bands(0).Columns(6).Width = 100
        e.Layout.Bands(0).Columns(7).Width = 100
        e.Layout.Bands(0).Columns(8).Width = 100
        e.Layout.Bands(0).Columns(9).Width = 100
    End Sub
End Class

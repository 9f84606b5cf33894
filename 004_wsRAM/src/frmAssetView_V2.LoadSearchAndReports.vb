' Loads and drives the asset view form. On load it adapts tabs, explorer-bar items and labels to
' the configured customer, screen width, stock-warning mode and label setting, then builds the
' location tree and starts a timer. Searches start from three places: a double-clicked location
' node, the search button and the advanced-search dialog. Each one sends the shared region, zone,
' site and location fields and the two search text boxes into the grid population routines. Other
' routines export the asset or consumables grid to a file, print labels for ticked rows, rewrite
' stored category and item codes once while a global flag stays set, and save each user's column
' layout for the asset and consumables grids.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form







#Region "Populating datagrid control location vise...."

    ''' <summary>
    ''' Splits the node's full path on backslashes and skips segment 0, the tree root. Segments 1 to
    ''' 4 become region, zone, site and location, and deeper segments are ignored. For example,
    ''' "Root\North\Z1" sets region North and zone Z1 and leaves site and location empty.
    ''' </summary>
    Private Sub tvLocationMenu_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvLocationMenu.NodeMouseDoubleClick

        Try
            Dim strSelected = tvLocationMenu.SelectedNode.FullPath

            Dim CellArray() As String

            ' Cleared first so that a shallower node does not keep the site or location of the
            ' node picked before it.
            m_strRegion = ""
            m_strZone = ""
            m_strSite = ""
            m_strLocation = ""

            CellArray = Split(strSelected, "\")
            Dim i As Integer

            For i = 0 To CellArray.Length - 1
                Select Case i
                    Case 1
                        m_strRegion = CellArray(i)
                    Case 2
                        m_strZone = CellArray(i)
                    Case 3
                        m_strSite = CellArray(i)
                    Case 4
                        m_strLocation = CellArray(i)
                End Select

            Next
            Cursor.Current = Cursors.WaitCursor

            ' All three grids are refreshed with the same filters. Note the argument order:
            ' location is passed before site in each call.
            PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            Populate_dgweldingConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)

        Catch ex As Exception
            MessageBox.Show("tvLocationMenu_NodeMouseDoubleClick -" & ex.Message)
        Finally

            ' Runs in Finally so the wait cursor is removed even when a population call throws.
            Cursor.Current = Cursors.Default

        End Try

    End Sub


    ''----------Create Report dg grid
    Private Sub CreateReport(ByVal strFilelocation As String)

        Cursor.Current = Cursors.WaitCursor
        Try
            ' Any export failure is reported in a message box and not rethrown, so the caller
            ' cannot tell that no file was written.
            UltraGridExcelExporter1.Export(dg, strFilelocation)

        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '' create report for dgconsumables
    Private Sub CreateConsumableReport(ByVal strFilelocation As String)
        Cursor.Current = Cursors.WaitCursor
        Try
            UltraGridExcelExporter1.Export(dgConsumables, strFilelocation)

        Catch ex As Exception
            MessageBox.Show("Create Report :" & ex.Message)

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Reads every asset with its category code and splits each asset number into a category prefix
    ''' and a numeric item code, then writes both back to eaAsset. For example, AssetNo "CAT0012"
    ''' with category "CAT" gives item code "0012". "AB-17" with category "XY" has no numeric
    ''' remainder after the replace, so it falls back to the dash split and gets item "17" and
    ''' category "AB-". Numbers that fail both ways get category 'z' and item 1.
    ''' </summary>
    Private Sub InsertSort()

        ' inserts sort orders into database
        Dim sqlText As String
        Dim categoryCode, AssetNo, intAssetItemCode As String
        Dim intAssetReferenceCode As Long
        Dim ds As New DataSet()

        Try

            ' The flag is set before any work, so later calls return at once. Both Catch blocks
            ' clear it so that a later call can try again. Rows already updated before an error
            ' stay updated.
            If g_blnSorted = True Then Exit Sub

            g_blnSorted = True

            sqlText = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetCategoryCode, " _
       & "eaAsset.AssetItemCode, eaAssetCategory.AssetCategoryCode AS CategoryCode " _
       & "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " _
       & "INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID "


            Dim sqlSelectCommand As New SqlCommand(sqlText, m_SqlConnection)
            Dim dAdapter As New SqlDataAdapter(sqlSelectCommand)
            dAdapter.Fill(ds, "eaAsset")

            Try
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                    intAssetReferenceCode = ds.Tables(0).Rows(i).Item("AssetID")
                    categoryCode = ds.Tables(0).Rows(i).Item("CategoryCode")
                    AssetNo = ds.Tables(0).Rows(i).Item("AssetNo")

                    ' Replace removes every occurrence of the category code, not only a leading
                    ' one, so a code that also appears later in the number is removed there as
                    ' well.
                    intAssetItemCode = Replace(AssetNo, categoryCode, "")
                    If Not IsNumeric(intAssetItemCode) Then

                        ' Fallback split: the text after the last dash is the item code, and
                        ' everything before it, dash included, becomes the category. A number with
                        ' no dash gives back the whole number, which is usually not numeric.
                        Dim arr = Split(AssetNo, "-")
                        intAssetItemCode = arr(arr.Length - 1)
                        categoryCode = Mid(AssetNo, 1, AssetNo.Length - intAssetItemCode.Length)
                    End If


                    If IsNumeric(intAssetItemCode) Then


                        ' The item code is placed straight into the SQL text. That works because
                        ' the IsNumeric check just above has passed. The category goes in as a
                        ' parameter because it is text.
                        sqlText = "UPDATE eaAsset SET AssetCategoryCode = @CategoryCode, AssetItemCode = " _
                            & intAssetItemCode & " WHERE(AssetID = " & intAssetReferenceCode & ")"
                        Using sqlCommand2 As New SqlCommand(sqlText, m_SqlConnection)
                            sqlCommand2.Parameters.AddWithValue("@CategoryCode", categoryCode)

                            ' Execute the command.
                            sqlCommand2.ExecuteNonQuery()
                        End Using
                    Else
                        sqlText = "UPDATE eaAsset SET AssetCategoryCode = 'z', AssetItemCode = 1 WHERE(AssetID = " & intAssetReferenceCode & ")"


                        Using sqlCommand2 As New SqlCommand(sqlText, m_SqlConnection)


                            ' Execute the command.
                            sqlCommand2.ExecuteNonQuery()

                        End Using
                    End If
                    ' Cleared on each pass so that no value from one asset can carry into the
                    ' next.
                    intAssetReferenceCode = Nothing
                    categoryCode = ""
                    AssetNo = ""
                    intAssetItemCode = ""

                Next
            Catch ex As Exception
                g_blnSorted = False
                MessageBox.Show("InsertSort -" & ex.Message)
            End Try
        Catch ex As Exception
            g_blnSorted = False
            MessageBox.Show("InsertSort -" & ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Builds a four-column string table of labels from the rows whose Select cell is ticked, in
    ''' the grid chosen by strType. Each ticked row is added g_intQuantity times. For example, 2
    ''' ticked rows with a quantity of 3 give 6 label rows, each with Quantity 3. A quantity of 0 or
    ''' less adds no rows. An unknown strType leaves the dataset with no table.
    ''' </summary>
    Private Sub PrintLabels(ByVal strType As String)


        Dim ds As New DataSet
        Dim tbl As New DataTable
        Dim row As DataRow
        Dim colSelect As New DataColumn("Select", GetType(System.String))
        Dim colAssetNo As New DataColumn("AssetNo", GetType(System.String))
        Dim colDescription As New DataColumn("Description", GetType(System.String))
        Dim colQuantity As New DataColumn("Quantity", GetType(System.String))
        tbl.Columns.Add(colSelect)
        tbl.Columns.Add(colAssetNo)
        tbl.Columns.Add(colDescription)
        tbl.Columns.Add(colQuantity)

        Select Case strType
            Case "Asset"
                For Each rowGrid As UltraGridRow In dg.Rows()
                    ' The checkbox state is read through its display text, so only the exact text
                    ' "True" counts as selected.
                    If rowGrid.Cells("Select").Text = "True" Then
                        For i As Integer = 1 To g_intQuantity
                            row = tbl.NewRow
                            row("Select") = "Select"
                            row("AssetNo") = rowGrid.Cells("AssetNo").Value
                            row("Description") = rowGrid.Cells("AssetTypeDescription").Value
                            row("Quantity") = g_intQuantity
                            tbl.Rows.Add(row)
                        Next

                    End If

                Next
                ds.Tables.Add(tbl)
            Case "Consumable"


                For Each rowGrid As UltraGridRow In dgConsumables.Rows()
                    If rowGrid.Cells("Select").Text = "True" Then

                        For i As Integer = 1 To g_intQuantity
                            row = tbl.NewRow
                            row("Select") = "Select"
                            row("AssetNo") = rowGrid.Cells("AssetNo").Value
                            row("Description") = rowGrid.Cells("AssetTypeDescription").Value
                            row("Quantity") = g_intQuantity
                            tbl.Rows.Add(row)
                        Next

                    End If
                Next
                ds.Tables.Add(tbl)

            Case "Welding"


                For Each rowGrid As UltraGridRow In dgWeldingConsumables.Rows()
                    If rowGrid.Cells("Select").Text = "True" Then

                        For i As Integer = 1 To g_intQuantity
                            row = tbl.NewRow
                            row("Select") = "Select"
                            row("AssetNo") = rowGrid.Cells("AssetNo").Value
                            row("Description") = rowGrid.Cells("AssetTypeDescription").Value
                            row("Quantity") = g_intQuantity
                            tbl.Rows.Add(row)
                        Next

                    End If
                Next
                ds.Tables.Add(tbl)
        End Select


        ' A layout not found on this machine is asked for (and kept)
        If Not IO.File.Exists(ApplicationVariables.g_strProductLabel) Then ApplicationVariables.g_strProductLabel = New mdlGeneralBartender().FindLabelPath("Select the asset label.", ApplicationVariables.g_strProductLabel, "AssetLabel")
        ' The whole dataset goes to the bulk printer in one call, using the label layout path that
        ' was checked or chosen above.
        clsPrintLabel.PrintBulkLabels(ds, ApplicationVariables.g_strProductLabel)

    End Sub

#Region "Customization Controls"
    ''' <summary>
    ''' Applies customer-specific wording and visibility. The lower-cased customer name is matched
    ''' against two groups of names, and any other customer leaves the form unchanged. Both groups
    ''' replace "Asset" with "Item" in control labels and rename the asset tab and group to Tool(s).
    ''' Users who are not Admin lose the three delete items in both groups.
    ''' </summary>
    Private Sub CustomerCustomise()

        Select Case LCase(g_strCustomer)

            ' This group also hides the welding and dispatch tabs and shows the consumables tab.
            Case "independant parts", "brameza"

                Dim dictReplace As New Dictionary(Of String, String) From {{"Asset", "Item"}}
                SetCustomLabels(Me.Controls, dictReplace)

                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Assets").Visible = True
                tabControl.Tabs("Welding Consumables").Visible = False
                tabControl.Tabs("Items To Be Dispatched").Visible = False
                tabControl.Tabs("Consumables").Visible = True
                UltraExplorerBar1.Groups("Asset").Text = "Tool"
                UltraExplorerBar1.Groups("Asset").Visible = True
                If ApplicationVariables.gPermission <> ApplicationVariables.Permission.Admin Then

                    UltraExplorerBar1.Groups("Asset").Items("Delete Asset").Visible = False
                    UltraExplorerBar1.Groups("Consumables").Items("Delete Consumable").Visible = False
                    UltraExplorerBar1.Groups("Consumables").Items("Delete Location").Visible = False

                End If

            ' This group leaves tab visibility as the load routine set it and then calls
            ' ToolifyForm on the explorer bar and tab control.
            Case "nordevex"


                Dim dictReplace1 As New Dictionary(Of String, String) From {{"Asset", "Item"}}
                SetCustomLabels(Me.Controls, dictReplace1)

                tabControl.Tabs("Assets").Text = "Tools"
                tabControl.Tabs("Assets").Visible = True
                UltraExplorerBar1.Groups("Asset").Text = "Tool"
                UltraExplorerBar1.Groups("Asset").Visible = True
                If ApplicationVariables.gPermission <> ApplicationVariables.Permission.Admin Then
                    UltraExplorerBar1.Groups("Asset").Items("Delete Asset").Visible = False
                    UltraExplorerBar1.Groups("Consumables").Items("Delete Consumable").Visible = False
                    UltraExplorerBar1.Groups("Consumables").Items("Delete Location").Visible = False
                End If

                'ExplorerBar Tooling
                ToolifyForm(UltraExplorerBar1, tabControl)
        End Select


    End Sub
#End Region

    ''' <summary>
    ''' Configures the form before it is first shown. The steps that follow depend on screen width,
    ''' parent window state, the customer setting, the stock-warning mode and the label setting. Any
    ''' exception stops the remaining steps, and its message is shown.
    ''' </summary>
    Private Sub frmAssetView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dtm As Date = Now
        Try


            lblSearch.Text = ""
            g_strKeyboardData = ""

            ' On screens 1024 pixels wide or narrower, the name fields and the status label are
            ' hidden to save space.
            If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width <= 1024 Then

                lblFirstName.Visible = False
                lblLastName.Visible = False
                txtFirstName.Visible = False
                txtLastName.Visible = False
                lblStatus.Visible = False

            End If

            ' The form is maximized only when a parent form exists and is itself maximized.
            If FormParent IsNot Nothing AndAlso FormParent.WindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If

            ' One customer gets the welding and dispatch tabs, and the View Transactions item is
            ' relabelled for welding consumables. Every other customer has both tabs hidden and
            ' then goes through CustomerCustomise, so that customer never gets the label changes.
            If LCase(clsxConfigurations.GetValue("Customer")) = "brarinor" Then
                tabControl.Tabs("Welding Consumables").Visible = True
                tabControl.Tabs("Items To Be Dispatched").Visible = True
                UltraExplorerBar1.Groups("Consumables").Items("View Transactions").Visible = True
                UltraExplorerBar1.Groups("Consumables").Items("View Transactions").Text = "Welding Consumables"
            Else
                tabControl.Tabs("Items To Be Dispatched").Visible = False
                tabControl.Tabs("Welding Consumables").Visible = False


                ' Uppercasing both sides makes this a case-insensitive "contains" test. A matching
                ' customer turns on the order-export flag and shows View Transactions under the
                ' export caption.
                If InStr(UCase(clsxConfigurations.GetValue("Customer")), "ZALVITIA") > 0 Then
                    m_blnSAPOrder = True
                    UltraExplorerBar1.Groups("Consumables").Items("View Transactions").Visible = True
                    UltraExplorerBar1.Groups("Consumables").Items("View Transactions").Text = "SAP order Export"
                Else
                    UltraExplorerBar1.Groups("Consumables").Items("View Transactions").Visible = False
                End If


                CustomerCustomise()
            End If


            KeyPreview = True

            btnReadTag.Visible = False


            lblStatus.Appearance.ForeColor = Color.Blue


            populate_tvLocationMenu()

            ' The timer is enabled at once with a 100 ms interval, so it starts firing while the
            ' form is still loading.
            m_tmrWaring = New Timer()

            m_tmrWaring.Interval = 100

            m_tmrWaring.Enabled = True


            ' Skipped completely in independent-parts mode. In stock-warning mode the advanced
            ' search button is hidden and the Print item in explorer group 1 is shown. Otherwise
            ' the opposite applies. Group 1 is found by position, not by key.
            If Not ApplicationVariables.IsIndependantParts Then
                If ApplicationVariables.gStockWarning Then
                    btnAdvanceSearch.Visible = False
                    UltraExplorerBar1.Groups(1).Items("Print").Visible = True
                Else

                    btnAdvanceSearch.Visible = True
                    UltraExplorerBar1.Groups(1).Items("Print").Visible = False

                    If Not blnRFiDIsEnable Then
                        btnReadTag.Visible = False
                    End If
                End If
            End If

            ' An empty label setting or a false one hides the six bulk-print and select items. Any
            ' other value shows them.
            If String.IsNullOrEmpty(Settings.LabelActivate) Then
                UltraExplorerBar1.Groups("Asset").Items("Bulk Print").Visible = False
                UltraExplorerBar1.Groups("Asset").Items("Select All").Visible = False
                UltraExplorerBar1.Groups("Asset").Items("Unselect All").Visible = False
                UltraExplorerBar1.Groups("Consumables").Items("Consumable Bulk Print").Visible = False

                UltraExplorerBar1.Groups("Consumables").Items("Consumable Select All").Visible = False

                UltraExplorerBar1.Groups("Consumables").Items("Consumable Unselect All").Visible = False

            ElseIf Settings.LabelActivate = False Then
                UltraExplorerBar1.Groups("Asset").Items("Bulk Print").Visible = False
                UltraExplorerBar1.Groups("Asset").Items("Select All").Visible = False
                UltraExplorerBar1.Groups("Asset").Items("Unselect All").Visible = False
                UltraExplorerBar1.Groups("Consumables").Items("Consumable Bulk Print").Visible = False

                UltraExplorerBar1.Groups("Consumables").Items("Consumable Select All").Visible = False

                UltraExplorerBar1.Groups("Consumables").Items("Consumable Unselect All").Visible = False

            Else
                UltraExplorerBar1.Groups("Asset").Items("Bulk Print").Visible = True
                UltraExplorerBar1.Groups("Asset").Items("Select All").Visible = True
                UltraExplorerBar1.Groups("Asset").Items("Unselect All").Visible = True
                UltraExplorerBar1.Groups("Consumables").Items("Consumable Bulk Print").Visible = True

                UltraExplorerBar1.Groups("Consumables").Items("Consumable Select All").Visible = True

                UltraExplorerBar1.Groups("Consumables").Items("Consumable Unselect All").Visible = True

            End If

            Dim toolTip1 As New ToolTip
            toolTip1.AutoPopDelay = 1000
            toolTip1.InitialDelay = 500
            toolTip1.ReshowDelay = 500
            toolTip1.ShowAlways = True
            toolTip1.SetToolTip(picImage, "Double click to enlarge")
            txtAsset.Focus()
            lblInfo.Text = ""

        Catch ex As Exception

            MessageBox.Show("frmAssetView_Load -" & ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' Clears the stock-warning flag, then may rewrite the search text for the configured hardware,
    ''' then refreshes whichever grid the current mode shows. The refresh runs even when the search
    ''' box is empty. In that case the box only gets focus first.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ApplicationVariables.gStockWarning = False

        If String.IsNullOrEmpty(txtAsset.Text) Then
            txtAsset.Focus()
            Application.DoEvents()
        Else

            Select Case g_strHardware


                Case "Barcode Scanner"


                ' For this reader, text without a "U" is treated as a raw tag read. It is
                ' converted with ConvertData and written back. Selecting the text lets the next
                ' scan replace it.
                Case "RFiD GST3300"
                    If InStr(txtAsset.Text, "U") = 0 Then

                        Dim AssetNo As String

                        AssetNo = txtAsset.Text
                        Application.DoEvents()
                        AssetNo = clsRFiDGST330.ConvertData(AssetNo)
                        txtAsset.Text = AssetNo
                        txtAsset.SelectAll()
                        Application.DoEvents()

                    End If


            End Select

        End If


        ' The dispatch tab takes priority over consumable mode. When neither applies, only the
        ' asset grid is refreshed.
        If tabControl.Tabs("Items To Be Dispatched").Selected Then
            Populate_dgTempAsset()
        ElseIf blnIsConsumable = True Then
            PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)

            Populate_dgweldingConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)

            ' For this customer the view switches to whichever consumables grid returned rows. The
            ' current tab stays as it is when both grids have rows or neither does.
            If LCase(clsxConfigurations.GetValue("Customer")) = LCase("brarinor") Then
                Dim totalRows As Integer = dgConsumables.DisplayLayout.Rows.Count
                Dim totalRows2 As Integer = dgWeldingConsumables.DisplayLayout.Rows.Count


                If (totalRows2 > 0) And (totalRows > 0) Then

                ElseIf totalRows > 0 Then
                    tabControl.Tabs("Consumables").Selected = True
                ElseIf totalRows2 > 0 Then


                    tabControl.Tabs("Welding Consumables").Selected = True
                End If
            End If
        Else
            PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
        End If

        txtAsset.Focus()
    End Sub


#Region "Advance search form"

    ''' <summary>
    ''' Opens the advanced-search dialog, which returns its filter in g_strKeyboardData. The
    ''' variable is cleared first, so closing the dialog without a filter gives an empty string.
    ''' </summary>
    Private Sub btnAdvanceSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanceSearch.Click
        g_strKeyboardData = ""
        Dim dialog As New frmAdvanceSearch

        dialog.ShowDialog()
        dialog.Dispose()
        ' The label shows the filter text as returned. The stored copy gets a leading " AND " only
        ' when it is not empty, so an empty result also removes any earlier filter.
        m_strAdvanceSearch = g_strKeyboardData
        lblSearch.Text = m_strAdvanceSearch

        Application.DoEvents()
        If Not String.IsNullOrEmpty(m_strAdvanceSearch) Then

            m_strAdvanceSearch = " AND " & m_strAdvanceSearch
        End If
        PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
        PopulatedgConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
        Populate_dgweldingConsumables(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)


    End Sub


#End Region

    ''' <summary>
    ''' Saves the column layout of dg and dgConsumables for the current user. The columns are found
    ''' through the cells of the first row, so a grid with no rows saves nothing. For each column,
    ''' the hidden flag, width and visible position are stored, while sort and locked are always
    ''' written as True.
    ''' </summary>
    Private Sub SaveGridSetting()

        Dim visible As Boolean = True
        Dim sORT As Boolean = True
        Dim locked As Boolean = True
        Dim key As String
        Dim position As Integer = 1
        Dim width As Integer
        Dim gridId As System.Guid


        If dg.Rows.Count > 0 Then

            For Each cell As UltraGridCell In dg.Rows(0).Cells
                key = cell.Column.Key
                ' Looks up an existing layout record by form name, column key, user and grid name.
                ' No match means a new record is inserted below.
                gridId = clsxFormGrid.GetID(m_SqlConnection, Me.Name, key, ApplicationVariables.gUserID, "dg")

                If cell.Column.Hidden = True Then
                    visible = False

                Else
                    visible = True
                End If
                sORT = True
                locked = True


                width = cell.Column.Width


                position = cell.Column.Header.VisiblePosition

                ' Comparing a Guid with Nothing tests for Guid.Empty, which is how a missing
                ' record shows up here.
                If gridId = Nothing Then

                    clsxFormGrid.Insert(Me.Name, "dg", key, visible, sORT, position, locked, ApplicationVariables.gUserID, width)
                Else
                    'update form and grid attributes


                    clsxFormGrid.Update(gridId, Me.Name, "dg", key, visible, sORT, position, locked, ApplicationVariables.gUserID, width)

                End If
                ' Reset so that the next column's lookup result cannot be confused with this
                ' one's.
                gridId = Nothing
            Next

        End If

        If dgConsumables.Rows.Count > 0 Then

            For Each cell As UltraGridCell In dgConsumables.Rows(0).Cells
                key = cell.Column.Key

                gridId = clsxFormGrid.GetID(m_SqlConnection, Me.Name, key, ApplicationVariables.gUserID, "dgConsumables")

                If cell.Column.Hidden = True Then
                    visible = False
                Else
                    visible = True
                End If
                sORT = True
                locked = True


                width = cell.Column.Width

                position = cell.Column.Header.VisiblePosition

                If gridId = Nothing Then


                    clsxFormGrid.Insert(Me.Name, "dgConsumables", key, visible, sORT, position, locked, ApplicationVariables.gUserID, width)
                Else
                    'update form and grid attributes

                    clsxFormGrid.Update(gridId, Me.Name, "dgConsumables", key, visible, sORT, position, locked, ApplicationVariables.gUserID, width)

                End If
                gridId = Nothing
            Next

        End If

    End Sub

End Class

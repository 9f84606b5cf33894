' Builds the asset list shown in the form's grid and lets the user open an asset for editing. The
' form opens one database connection when it is created and closes it in FormClosing; PopulateDG
' and dg_Click use it throughout. PopulateDG picks one of three queries, fills a DataSet, adds a
' Select and a Name column, counts checked-in and checked-out rows, binds the grid and restores
' the last selected row. Double-clicking a row stores its asset ID and index, opens an edit form
' modally, then calls PopulateDG again so the grid shows the edits and returns to that row.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc

Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    Private blnIsConsumable As Boolean = False

    ''' <summary>
    ''' Filters that the double-click handler passes back to PopulateDG. The constructors set
    ''' region, zone and site from the global defaults, while location stays empty.
    ''' </summary>
    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""

    Private m_blnLoading As Boolean = True

    Private m_blnSAPOrder As Boolean = False

    ''' <summary>
    ''' The connection is opened here and stays open for the life of the form. FormClosing is the
    ''' only place that closes it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite
        m_SqlConnection = New SqlClient.SqlConnection(gConnectionString)
        m_SqlConnection.Open()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Same as the parameterless constructor, but it also records the calling form in FormParent.
    ''' </summary>
    Public Sub New(ByVal frm As Windows.Forms.Form)
        InitializeComponent()
        FormParent = frm
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite
        m_SqlConnection = New SqlClient.SqlConnection(gConnectionString)
        m_SqlConnection.Open()
        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Grid settings are saved first, and only then is the shared connection closed and disposed.
    ''' </summary>
    Private Sub frmAssetView_V2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        SaveGridSetting()
        m_SqlConnection.Close()
        m_SqlConnection.Dispose()
    End Sub
    Private Sub PopulateDG(ByVal strRegion As String, ByVal strZone As String, ByVal strLocationName As String, ByVal strSiteName As String, ByVal strDepartmentName As String, ByVal strCategoryDescription As String, ByVal strAssetNo As String, ByVal strTypeDescription As String, ByVal blnPrintSelect As Boolean)
        ' Reset on every call, because the loops below only ever add to these counters.
        m_intCheckedIn = 0
        m_intCheckedOut = 0
        Try
            Dim strSQL As String
            ' This query uses fixed literal filters and no parameters, so every argument of the
            ' method is ignored. It does not exclude disposed assets, and ZoneName and RegionName
            ' come last instead of after the type description.
            If gStockWarning Then
                strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15, eaZone.ZoneName, eaRegion.RegionName FROM            eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (eaSite.SiteName LIKE '%') AND (eaLocation.LocationName LIKE '%') AND (eaAsset.AssetNo LIKE 'No Item load%') AND (eaAsset.AssetIsConsumable = 0) AND (eaAssetType.AssetTypeDescription LIKE '%%')"
            Else
                ' The name search overrides the region, zone, site, location and asset number
                ' filters, which become LIKE '%'. It returns only non-disposed assets that are
                ' checked out and have a current transaction.
                If Not String.IsNullOrEmpty(txtFirstName.Text) Or Not String.IsNullOrEmpty(txtLastName.Text) Then
                    ' Each name box is matched anywhere in the contact's name, and an empty box
                    ' becomes '%%', which matches any name. For example, "Jo" in the first-name
                    ' box and an empty last-name box list every checked-out asset whose current
                    ' contact's first name contains "Jo".
                    strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15 FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " &
                             "INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID " &
                             "INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID " &
                             "INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID INNER JOIN eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID " &
                             "WHERE (eaSite.SiteName LIKE '%') AND (eaLocation.LocationName LIKE '%') AND (eaAsset.AssetNo LIKE '%') AND (eaAsset.AssetIsConsumable = 0) AND " &
                             "(eaRegion.RegionName LIKE '%') AND (eaZone.ZoneName LIKE '%') AND (eaAsset.AssetIsDisposed = 0) AND (eaAssetType.AssetTypeDescription LIKE '%%') AND " &
                             "(eaTransaction.TransactionIsCurrent = 1) AND (xContacts.ContactFirstName LIKE '%' + @FirstName + '%') AND (xContacts.ContactLastName LIKE '%' + @LastName + '%') AND (eaAsset.AssetIsCheckedOut = 1)" &
                             " ORDER BY eaAsset.AssetCategoryCode, eaAsset.AssetItemCode"
                Else
                    ' Site, location, region and zone match exactly, or any when blank. The asset
                    ' number matches as a prefix and the type description anywhere in the text.
                    ' m_strAdvanceSearch is inserted as raw SQL, so it must begin with " AND" and end
                    ' with a space, because ORDER BY follows it directly.
                    strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAsset.AssetItemBarCode, eaAsset.AssetSerialNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAssetCategory.AssetCategoryDescription,  eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut, eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15  FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID WHERE (@SiteName = '' OR eaSite.SiteName = @SiteName) AND (@LocationName = '' OR eaLocation.LocationName = @LocationName) AND (eaAsset.AssetNo LIKE @AssetNo + '%') AND (eaAsset.AssetIsConsumable = 0) AND (@Region = '' OR eaRegion.RegionName = @Region) AND (@Zone = '' OR eaZone.ZoneName = @Zone) AND (eaAsset.AssetIsDisposed = 0) AND (eaAssetType.AssetTypeDescription LIKE '%' + @TypeDescription + '%') " & m_strAdvanceSearch &
                             "ORDER BY eaAsset.AssetCategoryCode, eaAsset.AssetItemCode"

                End If
            End If

            ' All eight parameters are added on every path, whichever query text was chosen. The
            ' If(x, "") form turns a Nothing argument into an empty string, and the query then
            ' treats empty site, location, region and zone as "any".
            Dim SqlCmd As New SqlClient.SqlCommand(strSQL, m_SqlConnection)
            SqlCmd.Parameters.AddWithValue("@FirstName", If(txtFirstName.Text, ""))
            SqlCmd.Parameters.AddWithValue("@LastName", If(txtLastName.Text, ""))
            SqlCmd.Parameters.AddWithValue("@SiteName", If(strSiteName, ""))
            SqlCmd.Parameters.AddWithValue("@LocationName", If(strLocationName, ""))
            SqlCmd.Parameters.AddWithValue("@AssetNo", If(strAssetNo, ""))
            SqlCmd.Parameters.AddWithValue("@Region", If(strRegion, ""))
            SqlCmd.Parameters.AddWithValue("@Zone", If(strZone, ""))
            SqlCmd.Parameters.AddWithValue("@TypeDescription", If(strTypeDescription, ""))
            ' The connection is already open, so Fill runs on it and leaves it open for later
            ' calls.
            Dim dr As New SqlClient.SqlDataAdapter(SqlCmd)
            Dim ds As New DataSet
            dr.Fill(ds, "eaAsset")

            ' The column's type comes from the Boolean argument. Every row starts checked or
            ' unchecked according to blnPrintSelect.
            ds.Tables(0).Columns.Add("Select", blnPrintSelect.GetType)
            For Each row As DataRow In ds.Tables(0).Rows
                row("Select") = blnPrintSelect
            Next

            ' Filled in only by the last-check-out lookup below. Otherwise the column stays empty.
            ds.Tables(0).Columns.Add("Name", strTypeDescription.GetType)

            ' If the setting is missing, it is created as "False", so the slow per-row lookup
            ' stays off until someone enables it.
            Dim strValue As String = clsxConfigurations.GetValue("ShowLastCheckOut")
            If String.IsNullOrEmpty(strValue) Then
                strValue = "False"
                clsxConfigurations.Insert("ShowLastCheckOut", strValue, "Show Last Check Out - causion can take time to load.")
            End If
            If CBool(strValue) Then
                ' The lookups run on their own connection, which the Using block disposes, so
                ' m_SqlConnection is left untouched.
                Using l_sqlConnection As New SqlClient.SqlConnection(gConnectionString)
                    l_sqlConnection.Open()
                    For Each row As DataRow In ds.Tables(0).Rows
                        If CBool(row("AssetIsCheckedOut")) Then
                            m_intCheckedOut = m_intCheckedOut + 1
                            ' Gets the current holder's name as "Last, First" with one query per
                            ' checked-out row. Load time therefore grows with the number of
                            ' checked-out assets.
                            strSQL = "SELECT TOP (1) xContacts.ContactLastName + N', ' + xContacts.ContactFirstName AS Name FROM eaTransaction INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID WHERE (eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.AssetID = @AssetID)"
                            Dim l_SqlCmdLookup1 As New SqlClient.SqlCommand(strSQL, l_sqlConnection)
                            l_SqlCmdLookup1.Parameters.AddWithValue("@AssetID", row("AssetID"))
                            Using myReader As SqlClient.SqlDataReader = l_SqlCmdLookup1.ExecuteReader()
                                Do While myReader.Read()
                                    ' A null name leaves the Name cell empty instead of writing
                                    ' DBNull into it.
                                    If Not myReader(0) Is DBNull.Value Then
                                        row("Name") = myReader(0)
                                    End If
                                Loop
                                myReader.Close()
                            End Using
                        Else
                            m_intCheckedIn = m_intCheckedIn + 1
                        End If
                    Next
                    l_sqlConnection.Close()
                End Using
            Else
                ' Same counting as above, but without the name lookup.
                For Each row As DataRow In ds.Tables(0).Rows
                    If CBool(row("AssetIsCheckedOut")) Then
                        m_intCheckedOut = m_intCheckedOut + 1
                    Else
                        m_intCheckedIn = m_intCheckedIn + 1
                    End If
                Next
            End If

            If ds Is Nothing = False Then
                dg.DataSource = ds
                dg.ActiveRow = Nothing
                DataGridLayout()

                ' Index 0 is never restored, and the index is cleared once it has been used. A
                ' later refresh therefore starts at the top unless a double-click sets the index
                ' again.
                If m_intSelectIndex > 0 Then
                    Dim intCount As Integer
                    Try
                        ' The grid first activates the row one visible page below the target, so
                        ' it scrolls past it, and only then activates the target. Example: with
                        ' target 40 and 20 visible rows, row 60 is activated first and then row
                        ' 40.
                        intCount = dg.ActiveRowScrollRegion.VisibleRows.Count
                        dg.Rows(m_intSelectIndex + intCount).Activate()
                    Catch ex As Exception
                        ' If target plus page runs past the last row, the indexer throws. The last
                        ' visible row is then activated instead.
                        intCount = dg.Rows.VisibleRowCount
                        If intCount > 0 Then dg.Rows(intCount - 1).Activate() 'select last visible row
                    End Try
                    ' Lets the grid finish scrolling before the target row is activated. The
                    ' target is skipped if the refreshed list is now shorter than the stored
                    ' index.
                    Windows.Forms.Application.DoEvents()
                    If m_intSelectIndex < dg.Rows.Count Then dg.Rows(m_intSelectIndex).Activate()
                    m_intSelectIndex = 0
                End If
                ' The status label shows the total row count and the two counters, each separated
                ' from its value by a tab.
                lblStatus.Text = "Count: " & vbTab & CStr(ds.Tables(0).Rows.Count) & vbNewLine &
                                 "Checked In: " & vbTab & CStr(m_intCheckedIn) & vbNewLine &
                                 "Checked Out: " & vbTab & CStr(m_intCheckedOut)
            End If
        Catch ex As Exception
            ' Errors are only logged, not shown, and the grid keeps whatever it was bound to
            ' before.
            LogError("frmAssetView - PopulateDG:" & ex.Message)
        End Try
        ' Cleared whether the load succeeded or failed, so details of a previously clicked asset
        ' are not left on screen.
        lblInfo.Text = ""
    End Sub
    ''' <summary>
    ''' Shows the clicked asset's picture and last-transaction details. Any exception, such as no
    ''' active row or a null AssetID reaching CLng, clears the picture and leaves lblInfo unchanged.
    ''' </summary>
    Private Sub dg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.Click
        Try
            If Not dg.ActiveRow.Cells("AssetID").Value Is DBNull.Value Then
                Dim Pic As Byte() = clseaAsset.GetPicture(m_SqlConnection, CLng(dg.ActiveRow.Cells("AssetID").Value))
                If Pic Is Nothing Then
                    picImage.Image = Nothing
                Else
                    picImage.Image = clsGeneralMethods.GetImageFromByteArray(Pic)
                End If
            Else
                picImage.Image = Nothing
            End If
            lblInfo.Text = clseaTransaction.GetLastInfo(m_SqlConnection, CLng(dg.ActiveRow.Cells("AssetID").Value))
        Catch ex As Exception
            picImage.Image = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Opens the edit form for the active row and then refreshes the grid so it lands on the same
    ''' row.
    ''' </summary>
    Private Sub dg_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dg.DoubleClickRow
        ' This tests for Nothing, not DBNull. A DBNull ID makes CLng throw, and the catch then
        ' sets gAssetID to 0.
        If dg.ActiveRow.Cells("AssetID").Value Is Nothing = False Then
            Try
                gAssetID = CLng(dg.ActiveRow.Cells("AssetID").Value)
                ' Stored so that the PopulateDG call below can scroll back to this row.
                m_intSelectIndex = dg.ActiveRow.Index
            Catch ex As Exception
                gAssetID = 0
            End Try
            ' The edit form is chosen from configuration. The Customer value is compared in lower
            ' case, and only when it does not match is MaintenanceVersion "2" checked.
            Dim l_strCustomer As String = LCase(clsxConfigurations.GetValue("Customer"))
            Dim frm As Windows.Forms.Form
            If l_strCustomer = "calvevik" Then
                frm = New frmAssetEdit_Calvevik
            ElseIf clsxConfigurations.GetValue("MaintenanceVersion") = CStr(2) Then
                frm = New frmAssetEdit_V2
            Else
                frm = New frmAssetEdit
            End If

            ' The edit form is modal, so the refresh below runs only after it has closed and been
            ' disposed.
            frm.ShowDialog()
            frm.Dispose()

            ' Refreshes the grid with the stored filters and the current asset and type text
            ' boxes, leaving every Select cell unchecked.
            PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
            txtAsset.Focus()
            Windows.Forms.Application.DoEvents()
        Else
            MsgBox("Need to select record to update.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
        End If
    End Sub
End Class

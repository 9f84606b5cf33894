' Lets a user switch the SRM integration on or off, edit its ODBC connection details, test them
' and run a one-off data synchronisation. On load, the stored option and connection string are
' read from clsxConfigurations, and the string is split back into the text boxes. SaveSetting
' validates the fields and rebuilds the string. It writes the globals g_blnSRMEnable and
' g_strSRMConnectionString and then inserts or updates the two configuration keys. The test button
' saves without closing, then opens an ODBC connection on that global string, while the sync
' button works over two SqlClient connections through clsExoInterface.
Imports System.Data.Odbc

Public Class frmIntegrationOptionsSRM
    ''' <summary>
    ''' Configuration keys and descriptions shared by SaveSetting and the Load handler; each key
    ''' holds one row in clsxConfigurations.
    ''' </summary>
    Dim m_strIntegrationOptionKey As String = "IntegrationSRM"
    Dim m_strIntegrationOptionDesc As String = "Integration to Storage Retrieving Machine (SRM)  program."
    Dim m_strIntegrationConnKey As String = "IntegrationConnectionStringSRM"
    Dim m_strIntegrationConnDesc As String = "Connection string to PostgeSQL of SRM program."

    ''' <summary>
    ''' Pass blnExit as True to close the form after a successful save; the test button passes False
    ''' so the form stays open.
    ''' </summary>
    Private Sub SaveSetting(ByVal blnExit As Boolean)
        Dim strConnectionString As String
        Dim strIntegrationOption As String

        ' The global flag and group box are set before validation, so they change even when the
        ' save stops on an empty field below.
        g_blnSRMEnable = rbEnable.Checked
        grbConnectionString.Enabled = rbEnable.Checked

        ' Fields are checked in order and the first empty one is turned red before returning, so
        ' at most one field is marked per call. The checks apply only when enabling, and the port
        ' is not checked.
        If rbEnable.Checked AndAlso String.IsNullOrEmpty(txtServerName.Text) Then
            txtServerName.BackColor = Color.Red
            Exit Sub
        End If

        If rbEnable.Checked AndAlso String.IsNullOrEmpty(txtDatabaseName.Text) Then
            txtDatabaseName.BackColor = Color.Red
            Exit Sub
        End If

        If rbEnable.Checked AndAlso String.IsNullOrEmpty(txtUserName.Text) Then
            txtUserName.BackColor = Color.Red
            Exit Sub
        End If

        If rbEnable.Checked AndAlso String.IsNullOrEmpty(txtPassword.Text) Then
            txtPassword.BackColor = Color.Red
            Exit Sub
        End If

        ' The Load handler looks for the substring Enabled, and Disabled does not contain it with
        ' a capital E, so the two values stay distinct.
        If rbEnable.Checked = True Then
            strIntegrationOption = "Enabled"
        Else
            strIntegrationOption = "Disabled"
        End If

        ' Driver={PostgreSQL ANSI(x64)};Server=server.domain.com;Database=databaseName;Port=5432;sslmode=disable;readonly=0;protocol=7.4;uid=userName;password=pswd;
        strConnectionString = "Driver=" & cboODBCDriver.Text & ";"
        ' The string is built even when the integration is disabled, so the typed details are
        ' still stored. Its key order and names (Driver=, Server=, Database=, Port=, uid=,
        ' password=) must match what the Load handler searches for.
        strConnectionString = strConnectionString & "Server=" & txtServerName.Text & ";"
        strConnectionString = strConnectionString & "Database=" & txtDatabaseName.Text & ";"
        strConnectionString = strConnectionString & "Port=" & txtServerPort.Text & ";"
        strConnectionString = strConnectionString & "sslmode=disable;readonly=0;protocol=7.4;"
        strConnectionString = strConnectionString & "uid=" & txtUserName.Text & ";"
        strConnectionString = strConnectionString & "password=" & txtPassword.Text & ";"

        g_strSRMConnectionString = strConnectionString

        ' Inserts when the stored value is empty, or updates otherwise. If the insert throws, for
        ' example because the key already exists with an empty value, it falls back to an update.
        If String.IsNullOrEmpty(clsxConfigurations.GetValue(m_strIntegrationOptionKey)) = True Then
            Try
                clsxConfigurations.Insert(m_strIntegrationOptionKey, strIntegrationOption, m_strIntegrationOptionDesc)
            Catch ex As Exception
                clsxConfigurations.Update(m_strIntegrationOptionKey, strIntegrationOption, m_strIntegrationOptionDesc)
            End Try
        Else
            clsxConfigurations.Update(m_strIntegrationOptionKey, strIntegrationOption, m_strIntegrationOptionDesc)
        End If

        If String.IsNullOrEmpty(clsxConfigurations.GetValue(m_strIntegrationConnKey)) = True Then
            Try
                clsxConfigurations.Insert(m_strIntegrationConnKey, strConnectionString, m_strIntegrationConnDesc)
            Catch ex As Exception
                clsxConfigurations.Update(m_strIntegrationConnKey, strConnectionString, m_strIntegrationConnDesc)
            End Try
        Else
            clsxConfigurations.Update(m_strIntegrationConnKey, strConnectionString, m_strIntegrationConnDesc)
        End If

        If blnExit = True Then
            Me.Close()
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Call SaveSetting(True)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmIntegrationOptionsSRM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strValue As String
        Dim arrValue() As String

        ' A missing or empty value gives InStr 0, so the Disabled option is selected by default.
        strValue = clsxConfigurations.GetValue(m_strIntegrationOptionKey)
        If InStr(strValue, "Enabled") > 0 Then
            rbEnable.Checked = True
        Else
            rbDisable.Checked = True
        End If

        ' Driver={PostgreSQL ANSI(x64)};Server=server.domain.com;Database=databaseName;Port=5432;sslmode=disable;readonly=0;protocol=7.4;uid=userName;password=pswd;
        strValue = clsxConfigurations.GetValue(m_strIntegrationConnKey)

        If String.IsNullOrEmpty(strValue) = False Then
            ' Split on semicolons gives one element per key=value pair plus an empty last element
            ' from the trailing semicolon. Elements such as sslmode=disable match no branch and
            ' are ignored. The Driver check comes first, so the braced driver name is kept whole
            ' in the combo box.
            arrValue = Split(strValue, ";")
            For A = 0 To arrValue.Length - 1
                If InStr(arrValue(A), "Driver=") > 0 Then
                    cboODBCDriver.Text = Replace(arrValue(A), "Driver=", "")
                ElseIf InStr(arrValue(A), "Server=") > 0 Then
                    txtServerName.Text = Replace(arrValue(A), "Server=", "")
                ElseIf InStr(arrValue(A), "Database=") > 0 Then
                    txtDatabaseName.Text = Replace(arrValue(A), "Database=", "")
                ElseIf InStr(arrValue(A), "Port=") > 0 Then
                    txtServerPort.Text = Replace(arrValue(A), "Port=", "")
                ElseIf InStr(arrValue(A), "uid=") > 0 Then
                    txtUserName.Text = Replace(arrValue(A), "uid=", "")
                ElseIf InStr(arrValue(A), "password=") > 0 Then
                    txtPassword.Text = Replace(arrValue(A), "password=", "")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Synchronises SRM data into local records. cn_SRM uses the application connection string for
    ''' every lookup and insert. cn uses the IntegrationConnectionString key, not the SRM key saved
    ''' by this form, and feeds all clsExoInterface downloads. Any exception stops the run at that
    ''' point and is shown in a message box.
    ''' </summary>
    Private Sub btnSynchData_Click(sender As Object, e As EventArgs) Handles btnSynchData.Click
        ' SRM Data
        Dim objExoInterface As New clsExoInterface
        Dim cn As SqlClient.SqlConnection
        Dim cn_SRM As SqlClient.SqlConnection
        Dim dblLifeCycle As Double
        Dim dblAge As Double
        Dim dtb As DataTable
        Dim dtbSite As DataSet

        Try
            cn_SRM = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            cn_SRM.Open()
            Dim strConnectionString As String = clsxConfigurations.GetValue("IntegrationConnectionString")
            cn = New SqlClient.SqlConnection(strConnectionString)
            cn.Open()

            Dim lngRegionID As Long
            Dim lngZoneID As Long

            Dim lngSiteID As Long
            Dim lngLocationID As Long
            Dim lngLocationSrmID As Long
            Dim strLocationCode As String
            Dim strLocationName As String
            Dim lngManufacturerID As Long
            Dim lngSupplierID As Long

            Dim lngAssetCategoryID As Long
            Dim lngDepartmentID As Long
            Dim lngCompanyTypeInternalID As Long
            Dim lngConditionID As Long

            Dim lngAssetID As Long
            Dim strAssetNo As String
            Dim strAssetDesc As String
            Dim lngAssetTypeID As Long
            Dim lngMaintenanceID As Long
            Dim lngMaintenanceOccurID As Long
            Dim strContactNo As String
            Dim strJobTitle As String
            Dim lngJobTitleID As Long
            Dim lngInventoryID As Long
            Dim dblQtyOnHand As Double


            ' All sites created below go into the fixed region Aus and zone WA.
            lngRegionID = clseaRegion.GetID(cn_SRM, "Aus")
            lngZoneID = clseaZone.GetIDInRegion(cn_SRM, lngRegionID, "WA")

            dtb = objExoInterface.DownloadLocations(cn)
            For A = 0 To dtb.Rows.Count - 1
                lngLocationSrmID = dtb.Rows(A)("LocationID")
                strLocationCode = dtb.Rows(A)("LocationCode")
                strLocationName = dtb.Rows(A)("LocationName")

                ' A location matches an existing site by its code within the zone. Only missing
                ' sites are inserted, and each carries the downloaded LocationID.
                lngSiteID = clseaSite.GetIDInZone(cn_SRM, lngZoneID, strLocationCode)
                If lngSiteID = 0 Then
                    lngSiteID = clseaSite.Insert(cn_SRM, strLocationCode, strLocationName, lngLocationSrmID, True, lngZoneID, "", Nothing, False)
                End If

                lngLocationID = clseaLocation.GetID(cn_SRM, lngSiteID, "Stock")
            Next

            lngAssetCategoryID = clseaAssetCategory.GetID(cn_SRM, "Stock")

            If lngAssetCategoryID = 0 Then
                lngAssetCategoryID = clseaAssetCategory.Insert(cn_SRM, "Stock", True, "Stock")
            End If

            lngManufacturerID = clsxCompanies.CompanyGetID("Unassigned", "Manufacturer")
            lngSupplierID = clsxCompanies.CompanyGetID("Unassigned", "Supplier")
            lngDepartmentID = clsxDepartment.GetID(cn_SRM, "DEFAULT")
            lngConditionID = clseaCondition.GetID(cn_SRM, "Good")

            ' Walks every site in the local table, not only those just downloaded. The full stock
            ' list is downloaded again for each site, so assets and inventory are kept per site.
            dtbSite = clseaSite.GetDataSet(cn_SRM)
            For B = 0 To dtbSite.Tables(0).Rows.Count - 1

                lngLocationID = clseaLocation.GetID(cn_SRM, dtbSite.Tables(0).Rows(B)("SiteID"), "Stock")
                dtb = objExoInterface.DownloadStockData(cn)

                ' Loop for each stock.
                For A = 0 To dtb.Rows.Count - 1
                    strAssetNo = dtb.Rows(A)("StockCode")
                    strAssetDesc = dtb.Rows(A)("StockDescription")

                    ' Asset types are keyed on the stock description. A new description inserts a
                    ' type under the Stock category, while an existing one is only reactivated.
                    lngAssetTypeID = clseaAssetType.GetID(cn_SRM, strAssetDesc)
                    If lngAssetTypeID = 0 Then
                        lngAssetTypeID = clseaAssetType.Insert(cn_SRM, strAssetDesc, strAssetDesc, "", 0, 0, 0, 0, 1, lngAssetCategoryID, lngManufacturerID, lngSupplierID, True)
                    Else
                        clseaAssetType.Update(cn_SRM, lngAssetTypeID, New SqlClient.SqlParameter("@AssetTypeIsActive", True))
                    End If

                    lngAssetID = clseaAsset.GetID(cn_SRM, strAssetNo)

                    ' A new asset also gets a maintenance occurrence and a maintenance record, and
                    ' the asset is then updated to point at that maintenance ID. Existing assets
                    ' are left as they are.
                    If lngAssetID = 0 Then
                        lngAssetID = clseaAsset.Insert(cn_SRM, lngLocationID, lngDepartmentID, "", lngConditionID, "", Nothing, "", "", "", "", "", "", 0, 0, 0, 0, Now, Now, Now, Now, Now, lngAssetTypeID, strAssetNo, False, Nothing, False, Now, False, Now, True, lngAssetCategoryID, Nothing, "")
                        lngMaintenanceOccurID = clseaMaintenanceOccurs.Insert(lngAssetID.ToString, 0, 0, False, 0, 1, True, 1)
                        lngMaintenanceID = clseaMaintenance.Insert("", lngMaintenanceOccurID, Now, 0, Now, Now, "", True)
                        clseaAsset.Update(cn_SRM, lngAssetID, New SqlClient.SqlParameter("@MaintenanceID", lngMaintenanceID))
                    Else
                    End If

                    ' Get stock qty data from SRM Aisle/Rack.
                    dblQtyOnHand = objExoInterface.GetStockQtyData(cn, strAssetNo, dtbSite.Tables(0).Rows(B)("SiteNotes"), dblLifeCycle, dblAge)

                    ' Inventory is keyed on asset, location and department. It is inserted once
                    ' and then updated on later runs with the current quantity.
                    lngInventoryID = clsDatabaseFunctions.InventoryGetID(lngAssetID, lngLocationID, lngDepartmentID)
                    If lngInventoryID = 0 Then
                        lngInventoryID = clsiInventory.Insert(cn_SRM, dblLifeCycle, dblAge, 5, 1, dblQtyOnHand, lngAssetID, "each", 0, lngLocationID, lngDepartmentID)
                    Else
                        clsiInventory.Update(cn_SRM, lngInventoryID, dblLifeCycle, dblAge, 5, 1, dblQtyOnHand, lngAssetID, "each", 0, lngLocationID, lngDepartmentID)
                    End If
                Next

            Next


            lngJobTitleID = clsxSalutation.GetID("Mr")
            lngCompanyTypeInternalID = clsxCompanyTypes.GetID("Internal", True)
            Dim dst As DataSet
            ' When an Internal company exists, the first one found replaces the Unassigned
            ' supplier as the company for new contacts.
            dst = clsxCompanies.GetDataSetLike(cn_SRM, New SqlClient.SqlParameter("@CompanyTypeID", lngCompanyTypeInternalID))
            If dst.Tables(0).Rows.Count > 0 Then
                lngSupplierID = dst.Tables(0).Rows(0)("CompanyID")
            End If

            dtb = objExoInterface.DownloadJobData(cn)
            For A = 0 To dtb.Rows.Count - 1
                strContactNo = dtb.Rows(A)("JobNumber")
                strJobTitle = dtb.Rows(A)("JobTitle")
                ' lngAssetID is reused here to hold the contact ID. Contacts are inserted only
                ' when their job number is not found, so existing contacts keep their old title.
                lngAssetID = clsxContacts.GetID(cn_SRM, strContactNo)
                If lngAssetID = 0 Then
                    clsxContacts.Insert(strContactNo, "", "", strJobTitle, "", "", "", "", "", "", "", True, lngJobTitleID, lngSupplierID, lngDepartmentID, Nothing, True, Nothing, Nothing)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Synchronisation failed. Error: " & ex.Message, "Error")
        Finally
            ' The Nothing checks cover a failure before a connection was created. For example, if
            ' the first constructor throws, cn is still Nothing.
            If cn_SRM IsNot Nothing Then
                cn_SRM.Close()
                cn_SRM.Dispose()
            End If

            If cn IsNot Nothing Then
                cn.Close()
                cn.Dispose()
            End If
        End Try

    End Sub

    Private Sub btnTestConn_Click(sender As Object, e As EventArgs) Handles btnTestConn.Click
        Try
            ' Saving first refreshes g_strSRMConnectionString. Because SaveSetting returns no
            ' result, the fields are checked again here: when enabled with an empty field it
            ' returns before updating the global, and when disabled it does not validate at all.
            SaveSetting(False)
            If String.IsNullOrEmpty(txtServerName.Text) OrElse String.IsNullOrEmpty(txtDatabaseName.Text) OrElse String.IsNullOrEmpty(txtUserName.Text) OrElse String.IsNullOrEmpty(txtPassword.Text) Then
                MsgBox("Connection Failed!", MsgBoxStyle.MsgBoxSetForeground)
                Exit Sub
            End If
            Using conn As New OdbcConnection()
                conn.ConnectionString = g_strSRMConnectionString
                ' Open throws on a bad server or login, so failures normally reach the Catch
                ' message rather than the Else branch.
                conn.Open()

                If conn.State = ConnectionState.Open Then
                    MsgBox("Connected Successfully!", MsgBoxStyle.MsgBoxSetForeground)
                Else
                    MsgBox("Connection Failed!", MsgBoxStyle.MsgBoxSetForeground)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Connection Failed. Error: " & ex.Message, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged when the selection flips, and each handler reads
    ''' rbEnable so the group box follows the current choice.
    ''' </summary>
    Private Sub rbEnable_CheckedChanged(sender As Object, e As EventArgs) Handles rbEnable.CheckedChanged
        grbConnectionString.Enabled = rbEnable.Checked
    End Sub

    Private Sub rbDisable_CheckedChanged(sender As Object, e As EventArgs) Handles rbDisable.CheckedChanged
        grbConnectionString.Enabled = rbEnable.Checked
    End Sub
End Class

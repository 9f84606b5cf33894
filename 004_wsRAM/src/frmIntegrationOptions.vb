''' <summary>
''' A settings form that stores, through clsxConfigurations, whether integration with an external
''' SQL Server database is off or set to "Axo", plus the connection string for it, and reads both
''' back into its radio buttons and text boxes on load. Saving with rbExo checked first requires all
''' four text boxes to be non-empty, then BuildConnectionString turns them into the stored string.
''' The sync button does not read the text boxes. It opens the application database and the database
''' named by the saved string, then copies locations into sites, stock rows into asset types, assets
''' and per-site inventory, and job rows into contacts.
''' </summary>
Public Class frmIntegrationOptions

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim vIntegration As String
        Dim vConnectionString As String

        ' Read before branching so that an empty result decides between Insert and Update of the
        ' "Integration" key.
        vIntegration = clsxConfigurations.GetValue("Integration")

        If rbDisable.Checked = True Then
            If String.IsNullOrEmpty(vIntegration) Then
                vIntegration = "Disable"
                clsxConfigurations.Insert("Integration", vIntegration, "Integration to 3rd party program.")
            Else
                vIntegration = "Disable"
                clsxConfigurations.Update("Integration", vIntegration, "Integration to 3rd party program.")
            End If

            vConnectionString = "-"
            ' Insert is tried first and any exception it raises, such as one for an existing key,
            ' falls through to Update, so the key is written either way.
            Try
                clsxConfigurations.Insert("IntegrationConnectionString", vConnectionString, "Connection string to 3rd party program.")
            Catch ex As Exception
                clsxConfigurations.Update("IntegrationConnectionString", vConnectionString, "Connection string to 3rd party program.")
            End Try

        ElseIf rbExo.Checked = True Then
            ' Fields are checked in order and the first empty one is turned red. The sub then
            ' exits before anything is written, leaving the form open.
            If String.IsNullOrEmpty(txtSQLServer.Text) Then
                txtSQLServer.BackColor = System.Drawing.Color.Red
                Exit Sub
            End If
            If String.IsNullOrEmpty(txtDatabaseName.Text) Then
                txtDatabaseName.BackColor = System.Drawing.Color.Red
                Exit Sub
            End If
            If String.IsNullOrEmpty(txtUserName.Text) Then
                txtUserName.BackColor = System.Drawing.Color.Red
                Exit Sub
            End If
            If String.IsNullOrEmpty(txtPassword.Text) Then
                txtPassword.BackColor = System.Drawing.Color.Red
                Exit Sub
            End If

            ' The integration value is written only after all four fields have passed the checks
            ' above.
            If String.IsNullOrEmpty(vIntegration) Then
                vIntegration = "Axo"
                clsxConfigurations.Insert("Integration", vIntegration, "Integration to 3rd party program.")
            Else
                vIntegration = "Axo"
                clsxConfigurations.Update("Integration", vIntegration, "Integration to 3rd party program.")
            End If

            ' Both branches rebuild the string from the current text boxes. The stored value only
            ' chooses between Insert with an Update fallback and a plain Update.
            vConnectionString = clsxConfigurations.GetValue("IntegrationConnectionString")
            If String.IsNullOrEmpty(vConnectionString) Then
                vConnectionString = BuildConnectionString()
                Try
                    clsxConfigurations.Insert("IntegrationConnectionString", vConnectionString, "Connection string to 3rd party program.")
                Catch ex As Exception
                    clsxConfigurations.Update("IntegrationConnectionString", vConnectionString, "Connection string to 3rd party program.")
                End Try
            Else
                vConnectionString = BuildConnectionString()
                clsxConfigurations.Update("IntegrationConnectionString", vConnectionString, "Connection string to 3rd party program.")
            End If
        End If
        ' Also reached when neither radio button is checked, in which case nothing is written.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The builder emits the keywords "Data Source", "Initial Catalog", "User ID" and "Password",
    ''' which are the same prefixes the load routine looks for. It also quotes any value holding ";"
    ''' so the string can be parsed back.
    ''' </summary>
    Private Function BuildConnectionString() As String
        Dim oBuilder As New SqlClient.SqlConnectionStringBuilder()
        oBuilder.DataSource = txtSQLServer.Text
        oBuilder.InitialCatalog = txtDatabaseName.Text
        oBuilder.PersistSecurityInfo = True
        oBuilder.UserID = txtUserName.Text
        oBuilder.Password = txtPassword.Text
        Return oBuilder.ConnectionString
    End Function

    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmIntegrationOptions_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        Dim vIntegration As String
        Dim vConnectionString As String
        Dim vDataArr() As String

        ' InStr returns a 1-based position, or 0 when the text is absent, so any stored value
        ' containing "Axo" selects rbExo. Otherwise the code leaves the radio buttons as they are.
        vIntegration = clsxConfigurations.GetValue("Integration")
        If InStr(vIntegration, "Axo") > 0 Then
            rbExo.Checked = True
        End If

        vConnectionString = clsxConfigurations.GetValue("IntegrationConnectionString")
        If Not String.IsNullOrEmpty(vConnectionString) Then
            ' This pass handles plain "Key=Value" pairs; a pair such as "Persist Security
            ' Info=True" matches no branch and is ignored. A quoted value containing ";" would be
            ' cut at the ";", which the builder parse below corrects.
            vDataArr = Split(vConnectionString, ";")

            For i = 0 To (vDataArr.Length - 1)
                If InStr(vDataArr(i), "Data Source=") > 0 Then
                    txtSQLServer.Text = Replace(vDataArr(i), "Data Source=", "")
                ElseIf InStr(vDataArr(i), "Initial Catalog=") > 0 Then
                    txtDatabaseName.Text = Replace(vDataArr(i), "Initial Catalog=", "")
                ElseIf InStr(vDataArr(i), "User ID=") > 0 Then
                    txtUserName.Text = Replace(vDataArr(i), "User ID=", "")
                ElseIf InStr(vDataArr(i), "Password=") > 0 Then
                    txtPassword.Text = Replace(vDataArr(i), "Password=", "")
                End If
            Next

            ' Values holding ";" are stored quoted, so a full parse is preferred when it succeeds.
            Try
                ' When the string parses, all four boxes are overwritten, and keys absent from the
                ' string give empty text. On ArgumentException, the values from the split pass
                ' stay.
                Dim oBuilder As New SqlClient.SqlConnectionStringBuilder(vConnectionString)
                txtSQLServer.Text = oBuilder.DataSource
                txtDatabaseName.Text = oBuilder.InitialCatalog
                txtUserName.Text = oBuilder.UserID
                txtPassword.Text = oBuilder.Password
            Catch ex As ArgumentException
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both connections are closed in Finally. Any exception shows its message and skips the
    ''' remaining sections, while rows already written by earlier sections stay in the database.
    ''' </summary>
    Private Sub btnSynchData_Click(sender As System.Object, e As System.EventArgs) Handles btnSynchData.Click
        Dim oExoInterface As New clsExoInterface
        Dim oApplicationConn As SqlClient.SqlConnection = Nothing
        Dim oExoConn As SqlClient.SqlConnection = Nothing
        Dim vExoConnStr As String
        Dim vStockCode As String
        Dim vStockDescription As String
        Dim vAssetTypeID As Long
        Dim vAssetID As Long
        Dim vInventoryID As Long
        Dim vConditionID As Long
        Dim vMaintenanceOccursID As Long
        Dim vMaintenanceID As Long

        Try
            '----------------------------------- APPICATION CONNECTION -------------------------------
            oApplicationConn = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            oApplicationConn.Open()


            '----------------------------------- EXO DB CONNECTION -------------------------------
            vExoConnStr = clsxConfigurations.GetValue("IntegrationConnectionString")

            oExoConn = New SqlClient.SqlConnection(vExoConnStr)
            oExoConn.Open()

            '----------------------------------- LOCATIONS -------------------------------
            Dim vRegionID As Long
            Dim vZoneID As Long
            Dim oLocationDataTable As DataTable
            Dim vSiteCode As String
            Dim vSiteName As String
            Dim vSiteID As Long
            Dim vLocationID As Long

            ' Every downloaded location is placed under the zone "WA" within the region "Aus",
            ' both looked up by name.
            vRegionID = clseaRegion.GetID(oApplicationConn, "Aus")
            vZoneID = clseaZone.GetIDInRegion(oApplicationConn, vRegionID, "WA")

            oLocationDataTable = oExoInterface.DownloadLocations(oExoConn)
            For i As Integer = 0 To (oLocationDataTable.Rows.Count - 1)
                vLocationID = oLocationDataTable.Rows(i)("LocationID")
                vSiteCode = oLocationDataTable.Rows(i)("LocationCode")
                vSiteName = oLocationDataTable.Rows(i)("LocationName")

                ' A site is matched by code within that zone, and a result of 0 means it is
                ' absent. Only then is it inserted, with the source LocationID kept as text, so
                ' repeated syncs do not duplicate sites.
                vSiteID = clseaSite.GetIDInZone(oApplicationConn, vZoneID, vSiteCode)
                If vSiteID = 0 Then
                    vSiteID = clseaSite.Insert(oApplicationConn, vSiteCode, vSiteName, CStr(vLocationID), True, vZoneID, "", Nothing, False)
                End If

                vLocationID = clseaLocation.GetID(oApplicationConn, vSiteID, "Stock")
            Next

            '----------------------------------- INVENTORY -------------------------------
            Dim vStockCategoryID As Long
            Dim vManufacturerID As Long
            Dim vSupplierID As Long
            Dim vDepartmentID As Long
            Dim oSiteTable As DataSet
            Dim oStockTable As DataTable = Nothing


            ' The "Stock" category is created if missing. The manufacturer, supplier, department
            ' and condition lookups below are only read.
            vStockCategoryID = clseaAssetCategory.GetID(oApplicationConn, "Stock")
            If vStockCategoryID = 0 Then
                vStockCategoryID = clseaAssetCategory.Insert(oApplicationConn, "Stock", True, "Stock")
            End If
            vManufacturerID = clsxCompanies.CompanyGetID("Unassigned", "Manufacturer")
            vSupplierID = clsxCompanies.CompanyGetID("Unassigned", "Supplier")
            vDepartmentID = clsxDepartment.GetID(oApplicationConn, "DEFAULT")
            vConditionID = clseaCondition.GetID(oApplicationConn, "Good")
            oStockTable = oExoInterface.DownloadStockData(oExoConn)
            ' Every site is crossed with every stock row. For example, 3 sites and 10 stock rows
            ' give 30 inventory lookups, each against that site's "Stock" location.
            oSiteTable = clseaSite.GetDataSet(oApplicationConn)
            For i As Integer = 0 To (oSiteTable.Tables(0).Rows.Count - 1)
                vLocationID = clseaLocation.GetID(oApplicationConn, CLng(oSiteTable.Tables(0).Rows(i)("SiteID")), "Stock")

                For j As Integer = 0 To (oStockTable.Rows.Count - 1)
                    vStockCode = oStockTable.Rows(j)("StockCode")
                    vStockDescription = oStockTable.Rows(j)("StockDescription")

                    ' Asset types are keyed by description. An existing type is only marked active
                    ' again through @AssetTypeIsActive.
                    vAssetTypeID = clseaAssetType.GetID(oApplicationConn, vStockDescription)
                    If vAssetTypeID = 0 Then
                        vAssetTypeID = clseaAssetType.Insert(oApplicationConn, vStockDescription, vStockDescription, "", 0, 0, 0, 0, 1, vStockCategoryID, CInt(vManufacturerID), vSupplierID, True)
                    Else
                        clseaAssetType.Update(oApplicationConn, vAssetTypeID, New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@AssetTypeIsActive", True)})
                    End If

                    ' Assets are looked up by stock code alone, so an asset is created at the
                    ' location of the first site that meets the code, and later sites reuse it.
                    vAssetID = clseaAsset.GetID(oApplicationConn, vStockCode)
                    If vAssetID = 0 Then
                        vAssetID = clseaAsset.Insert(oApplicationConn, vLocationID, vDepartmentID, "", vConditionID, "", Nothing, "", "", "", "", "", "", 0, 0, 0, 0, Now, Now, Now, Now, Now, vAssetTypeID, vStockCode, False, Nothing, False, Now, False, Now, True, CStr(vStockCategoryID), Nothing, "")
                        ' The maintenance schedule needs the new asset id, and the asset then
                        ' needs the maintenance id. That is why the asset is inserted first and
                        ' updated last.
                        vMaintenanceOccursID = clseaMaintenanceOccurs.Insert(vAssetID.ToString(), 0, 0, False, 0, 1, True, 1)
                        vMaintenanceID = clseaMaintenance.Insert("", vMaintenanceOccursID, Now, 0, Now, Now, "", True)
                        clseaAsset.Update(oApplicationConn, vAssetID, New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@MaintenanceID", vMaintenanceID)})
                    End If

                    Dim vStockPhysical As Double
                    Dim vStockAll As Double
                    Dim vStockAvailable As Double

                    ' The site's SiteNotes value, converted with CInt, is passed as the source
                    ' location. The physical quantity is the return value, and the two other
                    ' quantities are passed alongside it.
                    vStockPhysical = oExoInterface.GetStockQtyData(oExoConn, vStockCode, CInt(oSiteTable.Tables(0).Rows(i)("SiteNotes")), vStockAll, vStockAvailable)
                    ' Inventory is matched on the asset, location and department together. CInt
                    ' rounds the Double quantities before they are inserted or updated.
                    vInventoryID = clsDatabaseFunctions.InventoryGetID(vAssetID, vLocationID, vDepartmentID)
                    If vInventoryID = 0 Then
                        vInventoryID = clsiInventory.Insert(oApplicationConn, CInt(vStockAll), CInt(vStockAvailable), 5, 1, CInt(vStockPhysical), vAssetID, "each", 0D, vLocationID, vDepartmentID, "")
                    Else
                        clsiInventory.Update(oApplicationConn, vInventoryID, CInt(vStockAll), CInt(vStockAvailable), 5, 1, CInt(vStockPhysical), vAssetID, "each", 0D, vLocationID, vDepartmentID, "")
                    End If
                Next
            Next

            '----------------------------------- STAFF -------------------------------
            Dim vSaltID As Long
            Dim vCompanyTypeID As Long
            Dim oCompanyDataSet As DataSet
            Dim oContactDataTable As DataTable
            Dim vJobNumber As String
            Dim vJobTitle As String

            vSaltID = clsxSalutation.GetID("Mr")
            vCompanyTypeID = clsxCompanyTypes.GetID("Internal", True)

            ' The first company of the "Internal" type replaces the supplier id for contacts. If
            ' there is none, the "Unassigned" supplier id from the inventory section is kept.
            oCompanyDataSet = clsxCompanies.GetDataSetLike(oApplicationConn, New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@CompanyTypeID", vCompanyTypeID)})
            If oCompanyDataSet.Tables(0).Rows.Count > 0 Then
                vSupplierID = CLng(oCompanyDataSet.Tables(0).Rows(0)("CompanyID"))
            End If

            oContactDataTable = oExoInterface.DownloadJobData(oExoConn)
            For i As Integer = 0 To (oContactDataTable.Rows.Count - 1)
                vJobNumber = oContactDataTable.Rows(i)("JobNumber")
                vJobTitle = oContactDataTable.Rows(i)("JobTitle")

                ' Contacts are keyed by job number and only inserted when absent, with the job
                ' title as the fourth field.
                If clsxContacts.GetID(oApplicationConn, vJobNumber) = 0 Then
                    clsxContacts.Insert(vJobNumber, "", "", vJobTitle, "", "", "", "", "", "", "", True, vSaltID, vSupplierID, vDepartmentID, Nothing, True, Nothing, Nothing)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Each connection is closed if it was created, even when its Open call failed.
            If oApplicationConn IsNot Nothing Then
                oApplicationConn.Close()
                oApplicationConn.Dispose()
            End If

            If oExoConn IsNot Nothing Then
                oExoConn.Close()
                oExoConn.Dispose()
            End If
        End Try

    End Sub
End Class

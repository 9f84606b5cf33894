' Lets the user either switch the third-party integration off or point it at an SQL Server
' database, and saves that choice as the configuration values "Integration" and
' "IntegrationConnectionString". Load reads both values back into the radio buttons and the four
' text boxes, and Save validates the boxes and writes them, so the two must agree on the stored
' string format. The shared SynchData reads the saved connection string and copies sites, stock
' items, quantities and jobs from that database into the local one opened with gConnectionString.
' The sync button only wraps SynchData with an error box.
Imports ApplicationVariables
Imports clsExoInterface
Imports clsProperty

Public Class frmIntegrationOptionsExo

    ''' <summary>
    ''' The form closes only when this reaches its end; a failed validation returns early, leaving
    ''' the form open with nothing saved.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim lConnectionString As String
        Dim lIntegrationVal As String
        Dim lIntegrationConnectionString As String


        ' An empty or missing value means there is no "Integration" row yet, so each branch below
        ' uses Insert; otherwise it uses Update.
        lIntegrationVal = clsxConfigurations.GetValue("Integration")

        If (rbDisable.Checked = True) Then

            If (String.IsNullOrEmpty(lIntegrationVal) = True) Then
                lIntegrationVal = "Disable"
                clsxConfigurations.Insert("Integration", lIntegrationVal, "Integration to 3rd party program.")
            Else
                lIntegrationVal = "Disable"
                clsxConfigurations.Update("Integration", lIntegrationVal, "Integration to 3rd party program.")
            End If

            ' "-" is a non-empty placeholder; on the next Load it matches none of the keys, so the
            ' four boxes stay empty.
            lIntegrationConnectionString = "-"
            ' Unlike the "Integration" key, this is not checked with GetValue first: Insert is
            ' tried, and any exception falls back to Update.
            Try
                clsxConfigurations.Insert("IntegrationConnectionString", lIntegrationConnectionString, "Connection string to 3rd party program.")
            Catch ex As Exception
                clsxConfigurations.Update("IntegrationConnectionString", lIntegrationConnectionString, "Connection string to 3rd party program.")
            End Try

        ElseIf (rbExo.Checked = True) Then

            ' The checks run in order and stop at the first empty box, which is the only one
            ' turned red; an empty server and an empty password together mark just the server box.
            If (String.IsNullOrEmpty(txtSQLServer.Text) = True) Then
                txtSQLServer.BackColor = Color.Red
                Exit Sub
            End If
            If (String.IsNullOrEmpty(txtDatabaseName.Text) = True) Then
                txtDatabaseName.BackColor = Color.Red
                Exit Sub
            End If
            If (String.IsNullOrEmpty(txtUserName.Text) = True) Then
                txtUserName.BackColor = Color.Red
                Exit Sub
            End If
            If (String.IsNullOrEmpty(txtPassword.Text) = True) Then
                txtPassword.BackColor = Color.Red
                Exit Sub
            End If

            ' The same Insert-or-Update choice as the Disable branch, but storing "Axo", which
            ' Load looks for with InStr.
            If (String.IsNullOrEmpty(lIntegrationVal) = True) Then
                lIntegrationVal = "Axo"
                clsxConfigurations.Insert("Integration", lIntegrationVal, "Integration to 3rd party program.")
            Else
                lIntegrationVal = "Axo"
                clsxConfigurations.Update("Integration", lIntegrationVal, "Integration to 3rd party program.")
            End If

            lIntegrationConnectionString = clsxConfigurations.GetValue("IntegrationConnectionString")
            ' Both branches store a freshly built string; the existing value only chooses between
            ' Insert with Update fallback and a plain Update.
            If (String.IsNullOrEmpty(lIntegrationConnectionString) = True) Then
                lConnectionString = BuildConnectionString()
                Try
                    clsxConfigurations.Insert("IntegrationConnectionString", lConnectionString, "Connection string to 3rd party program.")
                Catch ex As Exception
                    clsxConfigurations.Update("IntegrationConnectionString", lConnectionString, "Connection string to 3rd party program.")
                End Try
            Else
                lConnectionString = BuildConnectionString()
                clsxConfigurations.Update("IntegrationConnectionString", lConnectionString, "Connection string to 3rd party program.")
            End If

        End If

        ' Also reached when neither radio button is checked, which closes the form without writing
        ' anything.
        Me.Close()

    End Sub

    ''' <summary>
    ''' The connection string of the four fields; a value holding ";" is quoted.
    ''' </summary>
    Private Function BuildConnectionString() As String
        ' The builder emits the keywords "Data Source", "Initial Catalog", "User ID" and
        ' "Password", the same ones the Load split loop searches for.
        Dim lBuilder As New SqlClient.SqlConnectionStringBuilder()
        lBuilder.DataSource = txtSQLServer.Text
        lBuilder.InitialCatalog = txtDatabaseName.Text
        lBuilder.PersistSecurityInfo = True
        lBuilder.UserID = txtUserName.Text
        lBuilder.Password = txtPassword.Text
        Return lBuilder.ConnectionString
    End Function

    ''' <summary>
    ''' Closes without saving; nothing the user typed is kept.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmIntegrationOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lIntegration As String
        Dim lConnectionString As String
        Dim lParts() As String

        lIntegration = clsxConfigurations.GetValue("Integration")
        ' Any value containing "Axo" selects rbExo; "Disable" or an empty value leaves the radio
        ' buttons as the designer set them.
        If (InStr(lIntegration, "Axo") > 0) Then
            rbExo.Checked = True
        End If

        lConnectionString = clsxConfigurations.GetValue("IntegrationConnectionString")
        If (String.IsNullOrEmpty(lConnectionString) = False) Then
            ' "Data Source=srv;Initial Catalog=db;Persist Security Info=True;User ID=u;Password=p"
            ' gives 5 parts, and the Persist Security Info part matches no key.
            lParts = Split(lConnectionString, ";")
            ' Each part is matched against one key at a time, and Replace strips the key so only
            ' the value is left. For example, "Password="a;b"" splits into "Password="a" and "b"",
            ' so this loop alone would leave the password box showing "a with its quote.
            For lCtr As Integer = 0 To lParts.Length - 1
                If (InStr(lParts(lCtr), "Data Source=") > 0) Then
                    txtSQLServer.Text = Replace(lParts(lCtr), "Data Source=", "")
                ElseIf (InStr(lParts(lCtr), "Initial Catalog=") > 0) Then
                    txtDatabaseName.Text = Replace(lParts(lCtr), "Initial Catalog=", "")
                ElseIf (InStr(lParts(lCtr), "User ID=") > 0) Then
                    txtUserName.Text = Replace(lParts(lCtr), "User ID=", "")
                ElseIf (InStr(lParts(lCtr), "Password=") > 0) Then
                    txtPassword.Text = Replace(lParts(lCtr), "Password=", "")
                End If
            Next

            ' Values holding ";" are stored quoted, so a full parse is preferred when it succeeds.
            Try
                ' When the full parse succeeds, its values overwrite those from the loop, giving
                ' a;b for the example above. When it throws ArgumentException, the loop's values
                ' remain.
                Dim lBuilder As New SqlClient.SqlConnectionStringBuilder(lConnectionString)
                txtSQLServer.Text = lBuilder.DataSource
                txtDatabaseName.Text = lBuilder.InitialCatalog
                txtUserName.Text = lBuilder.UserID
                txtPassword.Text = lBuilder.Password
            Catch ex As ArgumentException
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Any exception from SynchData, including a failed connection open, is shown to the user and
    ''' the form stays open.
    ''' </summary>
    Private Sub btnSynchData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynchData.Click
        Try
            SynchData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sync data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Imports sites, stock items, stock quantities and jobs from the Exo database into the local
    ''' database (Synch Data, and the main window's Exo worker).
    ''' </summary>
    Friend Shared Sub SynchData()
        Dim lExo As New clsExoInterface


        Dim lConnection1 As SqlClient.SqlConnection
        Dim lConnection2 As SqlClient.SqlConnection
        Try
            ' The local connection is opened first, so if opening the integration connection
            ' throws, the Finally block still closes this one.
            lConnection2 = New SqlClient.SqlConnection(gConnectionString)
            lConnection2.Open()

            Dim lConnectionString As String

            lConnectionString = clsxConfigurations.GetValue("IntegrationConnectionString")
            lConnection1 = New SqlClient.SqlConnection(lConnectionString)
            lConnection1.Open()

            Dim lLocationCode As String
            Dim lLocationName As String
            Dim lStockCode As String
            Dim lStockDescrip As String

            Dim lStockQty As Double
            Dim lStockQtyComm As Double
            Dim lStockQtyAvail As Double

            Dim lRegionID As Long
            Dim lZoneID As Long
            Dim lSiteID As Long
            Dim lLocationID As Long
            Dim lAssetTypeID As Long
            Dim lAssetID As Long
            Dim lMaintOccurID As Long
            Dim lMaintenanceID As Long
            Dim lInventoryID As Long
            Dim lSalutationID As Long
            Dim lContactID As Long

            Dim lDeptID As Long

            Dim lConditionID As Long

            Dim lAssetCatID As Long

            Dim lCompanyTypeID As Long
            Dim lSupplierID As Long
            Dim lManufacturerID_Unassigned As Long
            Dim lDSCompanies As DataSet


            Dim lDSSite As DataSet
            Dim lDTLocations As DataTable
            Dim lDTStocks As DataTable
            Dim lDTJobs As DataTable

            Dim lDJobNumber As String
            Dim lDJobTitle As String

            'Insert Sites
            lRegionID = clseaRegion.GetID(lConnection2, "Aus")
            ' Every site created below is placed in the zone found for "WA" within region "Aus".
            lZoneID = clseaZone.GetIDInRegion(lConnection2, lRegionID, "WA")

            lDTLocations = lExo.DownloadLocations(lConnection1)
            For lCtr As Integer = 0 To lDTLocations.Rows.Count - 1
                ' The source LocationID is passed to clseaSite.Insert. It is then overwritten at
                ' the end of the loop by the local "Stock" location ID.
                lLocationID = lDTLocations.Rows(lCtr).Item("LocationID")
                lLocationCode = lDTLocations.Rows(lCtr).Item("LocationCode")
                lLocationName = lDTLocations.Rows(lCtr).Item("LocationName")

                ' Sites are looked up by code within the zone and inserted only when the lookup
                ' returns 0, so repeated syncs do not duplicate them.
                lSiteID = clseaSite.GetIDInZone(lConnection2, lZoneID, lLocationCode)
                If (lSiteID = 0) Then
                    lSiteID = clseaSite.Insert(lConnection2, lLocationCode, lLocationName, lLocationID, True, lZoneID, "", Nothing, False)
                End If
                lLocationID = clseaLocation.GetID(lConnection2, lSiteID, "Stock")
            Next

            'Insert AssetCategory
            lAssetCatID = clseaAssetCategory.GetID(lConnection2, "Stock")
            If (lAssetCatID = 0) Then
                lAssetCatID = clseaAssetCategory.Insert(lConnection2, "Stock", True, "Stock")
            End If

            ' This supplier ID is used for new asset types only; it may be replaced by an internal
            ' company before contacts are created.
            lManufacturerID_Unassigned = clsxCompanies.CompanyGetID("Unassigned", "Manufacturer")
            lSupplierID = clsxCompanies.CompanyGetID("Unassigned", "Supplier")

            lDeptID = clsxDepartment.GetID(lConnection2, "DEFAULT")


            'GetIDs
            lConditionID = clseaCondition.GetID(lConnection2, "Good")

            'Insert Stocks
            lDTStocks = lExo.DownloadStockData(lConnection1)
            ' Every local site, not only those just imported, is crossed with every stock row. For
            ' example, 3 sites and 100 stock rows give 300 passes. Asset types and assets are
            ' keyed by description and stock code, so they are created once, while inventory is
            ' kept per site.
            lDSSite = clseaSite.GetDataSet(lConnection2)
            For lRctr As Integer = 0 To lDSSite.Tables(0).Rows.Count - 1

                ' Each site's "Stock" location receives that site's inventory rows.
                lLocationID = clseaLocation.GetID(lConnection2, lDSSite.Tables(0).Rows(lRctr).Item("SiteID"), "Stock")
                For lCtr As Integer = 0 To lDTStocks.Rows.Count - 1

                    lStockCode = lDTStocks.Rows(lCtr).Item("StockCode")
                    lStockDescrip = lDTStocks.Rows(lCtr).Item("StockDescription")


                    'insert if not already exist
                    lAssetTypeID = clseaAssetType.GetID(lConnection2, lStockDescrip)
                    ' A missing type is created under the "Stock" category; an existing one is
                    ' only set active again.
                    If (lAssetTypeID = 0) Then
                        lAssetTypeID = clseaAssetType.Insert(lConnection2, lStockDescrip, lStockDescrip, "", 0, 0, 0, 0, 1, lAssetCatID, lManufacturerID_Unassigned, lSupplierID, True)
                    Else
                        clseaAssetType.Update(lConnection2, lAssetTypeID, New SqlClient.SqlParameter("@AssetTypeIsActive", True))
                    End If


                    'insert if not already exist
                    lAssetID = clseaAsset.GetID(lConnection2, lStockCode)
                    ' For a new asset the steps must run in order: the maintenance occurrence
                    ' takes the asset ID, the maintenance record takes the occurrence ID, and the
                    ' asset is then updated to point at that maintenance record.
                    If (lAssetID = 0) Then
                        lAssetID = clseaAsset.Insert(lConnection2, lLocationID, lDeptID, "", lConditionID, "", Nothing, "", "", "", "", "", "", 0, 0, 0, 0, Now(), Now(), Now(), Now(), Now(), lAssetTypeID, lStockCode, False, Nothing, False, Now(), False, Now(), True, lAssetCatID, Nothing, "")

                        lMaintOccurID = clseaMaintenanceOccurs.Insert(lAssetID.ToString, 0, 0, False, 0, 1, True, 1)
                        lMaintenanceID = clseaMaintenance.Insert("", lMaintOccurID, Now(), 0, Now(), Now(), "", True)
                        clseaAsset.Update(lConnection2, lAssetID, New SqlClient.SqlParameter("@MaintenanceID", lMaintenanceID))
                    End If

                    'ontop of all IDs here is the upload of Inventories 
                    lStockQty = lExo.GetStockQtyData(lConnection1, lStockCode, lDSSite.Tables(0).Rows(lRctr).Item("SiteNotes"), lStockQtyComm, lStockQtyAvail)

                    ' The quantities come from GetStockQtyData, which receives the stock code, the
                    ' site's SiteNotes value, and lStockQtyComm and lStockQtyAvail, which are
                    ' stored as they stand afterwards. Inventory is keyed by asset, location and
                    ' department, so later syncs update the quantities in place instead of adding
                    ' rows.
                    lInventoryID = clsDatabaseFunctions.InventoryGetID(lAssetID, lLocationID, lDeptID)
                    If (lInventoryID = 0) Then
                        lInventoryID = clsiInventory.Insert(lConnection2, lStockQtyComm, lStockQtyAvail, 5, eInventoryStatus.Normal, lStockQty, lAssetID, "each", 0.0, lLocationID, lDeptID)
                    Else
                        clsiInventory.Update(lConnection2, lInventoryID, lStockQtyComm, lStockQtyAvail, 5, eInventoryStatus.Normal, lStockQty, lAssetID, "each", 0.0, lLocationID, lDeptID)
                    End If

                Next
            Next


            'Import jobs to contact
            lSalutationID = clsxSalutation.GetID("Mr")
            ' The first company of the internal type becomes the company for new contacts. With
            ' none found, lSupplierID keeps the unassigned supplier from earlier.
            lCompanyTypeID = clsxCompanyTypes.GetID("Internal", True)
            lDSCompanies = clsxCompanies.GetDataSetLike(lConnection2, New SqlClient.SqlParameter("@CompanyTypeID", lCompanyTypeID))
            If (lDSCompanies.Tables(0).Rows.Count > 0) Then
                lSupplierID = lDSCompanies.Tables(0).Rows(0).Item("CompanyID")
            End If
            lDTJobs = lExo.DownloadJobData(lConnection1)
            For lCtr As Integer = 0 To lDTJobs.Rows.Count - 1
                lDJobNumber = lDTJobs.Rows(lCtr).Item("JobNumber")
                lDJobTitle = lDTJobs.Rows(lCtr).Item("JobTitle")

                ' One contact is made per job number, holding the job title; contacts that already
                ' exist are left unchanged.
                lContactID = clsxContacts.GetID(lConnection2, lDJobNumber)
                If (lContactID = 0) Then
                    clsxContacts.Insert(lDJobNumber, "", "", lDJobTitle, "", "", "", "", "", "", "", True, lSalutationID, lSupplierID, lDeptID, Nothing, True, Nothing, Nothing)
                End If
            Next

        Finally
            ' Both connections are closed even when a step throws; the exception still propagates
            ' to the caller, such as btnSynchData_Click.
            If lConnection2 IsNot Nothing Then
                lConnection2.Close()
                lConnection2.Dispose()
            End If

            If lConnection1 IsNot Nothing Then
                lConnection1.Close()
                lConnection1.Dispose()
            End If

        End Try


    End Sub
End Class

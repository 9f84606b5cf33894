' Fills the asset edit form when it opens and resets shared globals when it closes. Load first
' moves the region, zone, site and location strings from the ApplicationVariables globals into
' form fields and blanks the globals. It then clears the controls, sets label captions from
' configuration rows and fills the combos. PopulateForm then fills the fields, from preset globals
' for a new asset (ID 0) or from the asset's stored row, and writes gAssetID, gAssetNo,
' gMaintenanceID and gOccursID for later code. Permissions and customer-specific renaming are
' applied last, and closing the form resets the site and location IDs and stops the thread.
Imports System.Data.SqlClient

Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An ID of zero means a new asset. Only the edit branch is wrapped in Try, so an exception
    ''' there shows a message and leaves the later controls as cleared or partly filled.
    ''' </summary>
    Private Sub PopulateForm(ByVal intID As Long)
        If intID = 0 Then

            ' A value of zero or less means no preset, so the combo keeps the state
            ' clearAllControls left.
            If ApplicationVariables.gSiteID > 0 Then
                cbSite.Value = ApplicationVariables.gSiteID
            End If

            If ApplicationVariables.gLocationID > 0 Then
                cbLocation.Value = ApplicationVariables.gLocationID
            End If


            ' Only a numeric department code above zero is applied.
            If IsNumeric(ApplicationVariables.gDeptCode) AndAlso CDbl(ApplicationVariables.gDeptCode) > 0 Then
                cmbDeptCode.Value = ApplicationVariables.gDeptCode
            End If


            txtSerialNo.Text = ApplicationVariables.gSerialNo
            txtAssetNo.Text = ApplicationVariables.gAssetNo
            cbType.Value = clsDatabaseFunctions.AssetTypeGetID(ApplicationVariables.gAssetTypeCode, -1)

            If cbType.Value = -1 Then
                cbType.Text = ""
            End If
            chkMaintainAsset.Checked = False

            ' New assets hide the asset tabs, and existing assets show them before loading.
            HideAssetTabs()
        Else
            ShowAssetTabs()
            Try
                Dim dsData As DataSet
                dsData = clsDatabaseFunctions.AssetGetDatasetByID(intID)

                ' Rows(0) requires the dataset to hold at least one row. With none, the exception
                ' goes to the catch below and nothing after this line is filled.
                ApplicationVariables.gAssetID = CLng(dsData.Tables(0).Rows(0).Item("AssetID"))

                ' Region and zone come from separate lookups keyed on the stored asset ID,
                ' whichever branch follows.
                cmbRegion.Value = clsDatabaseFunctions.AssetGetRegionID(ApplicationVariables.gAssetID)
                cmbZone.Value = clsDatabaseFunctions.AssetGetZoneID(ApplicationVariables.gAssetID)

                ' When this flag is set, site, location, department, serial, type and mileage come
                ' from globals, so the values in them override the stored row. Every other field
                ' still comes from the row. This branch reads gDepartmentID, while the new-asset
                ' branch reads gDeptCode.
                If ApplicationVariables.gblnUpdateAssetFromMobile Then
                    cbSite.Value = ApplicationVariables.gSiteID
                    cbLocation.Value = ApplicationVariables.gLocationID
                    cmbDeptCode.Value = ApplicationVariables.gDepartmentID
                    txtSerialNo.Text = ApplicationVariables.gSerialNo
                    cbType.Value = ApplicationVariables.gAssetTypeID
                    txtUserDefined10.Text = ApplicationVariables.gAssetMileage
                Else
                    cbSite.Value = clsDatabaseFunctions.AssetGetSiteID(ApplicationVariables.gAssetID)
                    cbLocation.Value = dsData.Tables(0).Rows(0).Item("LocationID")
                    cmbDeptCode.Value = dsData.Tables(0).Rows(0).Item("DepartmentID")
                    txtSerialNo.Text = dsData.Tables(0).Rows(0).Item("AssetSerialNo")
                    cbType.Value = dsData.Tables(0).Rows(0).Item("AssetTypeID")
                    txtUserDefined10.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined10")
                End If

                ' Condition and additional info are read from the row in both branches.
                cbCondition.Value = dsData.Tables(0).Rows(0).Item("ConditionID")
                txtAdditionalInfo.Text = dsData.Tables(0).Rows(0).Item("AssetAdditionalInfo")

                If dsData.Tables(0).Rows(0).Item("AssetIsMaintained") = True Then
                    chkMaintainAsset.Checked = True
                Else
                    chkMaintainAsset.Checked = False
                End If

                ' gOccursID is refreshed only when a maintenance ID exists. In the null case it
                ' keeps whatever value it held before.
                If dsData.Tables(0).Rows(0).Item("MaintenanceID") Is DBNull.Value Then
                    ApplicationVariables.gMaintenanceID = 0
                Else
                    ApplicationVariables.gMaintenanceID = dsData.Tables(0).Rows(0).Item("MaintenanceID")
                    ApplicationVariables.gOccursID = clsDatabaseFunctions.getOccursID(ApplicationVariables.gMaintenanceID)
                End If

                ' User-defined fields 1 to 9 are text boxes and 11 to 15 are date controls. Field
                ' 10 was already set in the branch above.
                txtUserDefined1.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined1")
                txtUserDefined2.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined2")
                txtUserDefined3.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined3")
                txtUserDefined4.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined4")
                txtUserDefined5.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined5")
                txtUserDefined6.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined6")
                txtUserDefined7.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined7")
                txtUserDefined8.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined8")
                txtUserDefined9.Text = dsData.Tables(0).Rows(0).Item("AssetUserDefined9")
                calUserDefined11.Value = dsData.Tables(0).Rows(0).Item("AssetUserDefined11")
                calUserDefined12.Value = dsData.Tables(0).Rows(0).Item("AssetUserDefined12")
                calUserDefined13.Value = dsData.Tables(0).Rows(0).Item("AssetUserDefined13")
                calUserDefined14.Value = dsData.Tables(0).Rows(0).Item("AssetUserDefined14")
                calUserDefined15.Value = dsData.Tables(0).Rows(0).Item("AssetUserDefined15")

                ' gAssetNo is written here so Load can show it in the title branch and
                ' CustomerCustomise can test it afterwards.
                ApplicationVariables.gAssetNo = dsData.Tables(0).Rows(0).Item("AssetNo")
                txtAssetNo.Text = ApplicationVariables.gAssetNo

                ' The raw picture bytes are kept in m_objAssetPicture alongside the decoded image.
                ' A null picture leaves both untouched.
                If dsData.Tables(0).Rows(0).Item("AssetPicture") IsNot DBNull.Value Then
                    m_objAssetPicture = dsData.Tables(0).Rows(0).Item("AssetPicture")
                    pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(m_objAssetPicture)
                End If
                ' The dependent panels are filled only after the main fields. PopulateDepreciation
                ' catches its own errors, so a failure there does not stop the calls after it.
                txtBarcode.Text = clseaAsset.GetBarcode(intID)
                PopulateDepreciation(intID)
                populateAttachmentDG()
                Call populateMaintenanceHistoryGrid()
                Call populateTransactionHistory()

            Catch Exc As Exception
                MessageBox.Show("Error Populating Form " & Exc.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' An empty dataset leaves the depreciation fields as cleared. The end date control is disabled
    ''' only when a row was found, and otherwise keeps its current Enabled state.
    ''' </summary>
    Private Sub PopulateDepreciation(ByVal intAssetID As Long)
        Dim dsData As DataSet = New DataSet
        Try
            dsData = clsDatabaseFunctions.DepreciationGetDataset(intAssetID)
            If dsData.Tables(0).Rows.Count > 0 Then
                txtDepreciationPO.Text = dsData.Tables(0).Rows(0).Item("DepreciationPurchaseOrder")
                cePurchaseCost.Text = dsData.Tables(0).Rows(0).Item("DepreciationPurchaseCost")
                ceSalvageValue.Text = dsData.Tables(0).Rows(0).Item("DepreciationSalvageValue")
                calPurchaseDate.Text = dsData.Tables(0).Rows(0).Item("DepreciationPurchaseDate")
                txtPeriod.Text = dsData.Tables(0).Rows(0).Item("DepreciationPeriod")
                ceCurrentValue.Value = dsData.Tables(0).Rows(0).Item("DepreciationCurrentValue")
                calDepreciationEndDate.Value = dsData.Tables(0).Rows(0).Item("DepreciationLastDepreciationDate")
                calDepreciationEndDate.Enabled = False
            End If
        Catch Exc As Exception
            MessageBox.Show("Error Populate Depreciation " & Exc.Message)
        End Try
    End Sub

    Private Sub PopulateLabels()
        Try
            Dim dsData As DataSet
            ' This is a one-element parameter array, and the trailing % is the SQL LIKE wildcard,
            ' so it asks for every key beginning with UserDefined.
            Dim parList As SqlParameter() = New SqlParameter(0) {}
            parList(0) = New SqlParameter("@ConfigurationKey", "UserDefined%")
            dsData = clsxConfigurations.GetDataSetLike(parList)

            For Each drData As DataRow In dsData.Tables(0).Rows
                ' Select Case matches whole strings, so a key of UserDefined10 does not fall into
                ' the UserDefined1 case. Keys with no case, including UserDefined10, leave their
                ' labels unchanged.
                Select Case drData("ConfigurationKey")
                    Case "UserDefined1"
                        lblUserDefined1.Text = drData("ConfigurationValue")
                    Case "UserDefined2"
                        lblUserDefined2.Text = drData("ConfigurationValue")
                    Case "UserDefined3"
                        lblUserDefined3.Text = drData("ConfigurationValue")
                    Case "UserDefined4"
                        lblUserDefined4.Text = drData("ConfigurationValue")
                    Case "UserDefined5"
                        lblUserDefined5.Text = drData("ConfigurationValue")
                    Case "UserDefined6"
                        lblUserDefined6.Text = drData("ConfigurationValue")
                    Case "UserDefined7"
                        lblUserDefined7.Text = drData("ConfigurationValue")
                    Case "UserDefined8"
                        lblUserDefined8.Text = drData("ConfigurationValue")
                    Case "UserDefined9"
                        lblUserDefined9.Text = drData("ConfigurationValue")
                    Case "UserDefined11"
                        lblUserDefined11.Text = drData("ConfigurationValue")
                    Case "UserDefined12"
                        lblUserDefined12.Text = drData("ConfigurationValue")
                    Case "UserDefined13"
                        lblUserDefined13.Text = drData("ConfigurationValue")
                    Case "UserDefined14"
                        lblUserDefined14.Text = drData("ConfigurationValue")
                    Case "UserDefined15"
                        lblUserDefined15.Text = drData("ConfigurationValue")

                End Select
            Next
        Catch Exc As Exception
            MessageBox.Show("Error PopulateLabels " & Exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Zeroing these stops the next add-mode form from taking this asset's site and location as
    ''' defaults, because PopulateForm applies them only when they are above zero.
    ''' </summary>
    Private Sub frmAssetEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ApplicationVariables.gSiteID = 0
        ApplicationVariables.gLocationID = 0
        StopThread()
    End Sub

    Private Sub frmAssetEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The empty-string test runs first because an empty string cannot convert to Boolean in
        ' the comparison on the next branch. Both the empty and the False settings hide Print
        ' Label.
        If mdlStartUp.Settings.LabelActivate = "" Then
            lstbarAction.Groups("Asset").Items("Print Label").Visible = False
        Else
            If mdlStartUp.Settings.LabelActivate = False Then
                lstbarAction.Groups("Asset").Items("Print Label").Visible = False

            Else
                lstbarAction.Groups("Asset").Items("Print Label").Visible = True
            End If
        End If
        ' Only the EDPIS customer setting changes the serial number caption.
        Select Case mdlStartUp.Settings.Customer
            Case "EDPIS"
                lblSerialNumber.Text = "Dried (clean) wgt:"
        End Select
        ' The four strings are copied into form fields and then blanked in the globals, so they
        ' apply to this form once.
        m_strRegion = ApplicationVariables.g_strRegion
        m_strZone = ApplicationVariables.g_strZone
        m_strSite = ApplicationVariables.g_strSite
        m_strLocation = ApplicationVariables.g_strLocation
        ApplicationVariables.g_strRegion = ""
        ApplicationVariables.g_strZone = ""
        ApplicationVariables.g_strSite = ""
        ApplicationVariables.g_strLocation = ""


        ' Order matters: controls are cleared before anything is filled, and PopulateForm sets the
        ' combos by ID after PopulateComboBoxes has run. PopulateForm also sets gAssetNo, which
        ' the number box below reads.
        clearAllControls()
        PopulateLabels()
        PopulateComboBoxes()
        PopulateForm(ApplicationVariables.gAssetID)
        PopulateMaintenance()

        ' The User role disables action groups 0, 1 and 3, leaving group 2 enabled. The Admin and
        ' Viewer cases change nothing.
        Select Case ApplicationVariables.gPermission
            Case ApplicationVariables.Permission.User
                lstbarAction.Groups(0).Enabled = False
                lstbarAction.Groups(1).Enabled = False
                lstbarAction.Groups(3).Enabled = False
            Case ApplicationVariables.Permission.Admin
            Case ApplicationVariables.Permission.Viewer
                'When Viewer Is logged in
        End Select

        ' gAssetID decides the title, so a new asset opened with a preset asset number (an
        ' audit's New) is titled "Asset Add".
        If ApplicationVariables.gAssetID = 0 Then
            Me.Text = "Asset Add"
        Else
            Me.Text = "Asset Edit"
            ' Rewrites the number box from gAssetNo, which PopulateForm set from the stored row.
            txtAssetNo.Text = ApplicationVariables.gAssetNo
        End If
        ' This runs last so its title replacement sees the Add or Edit title set just above.
        CustomerCustomise()
    End Sub

    Private Sub CustomerCustomise()
        Dim dicLabels As Generic.Dictionary(Of String, String)
        ' The customer name is lowercased before matching, so any casing of the three names takes
        ' this branch.
        Select Case LCase(g_strCustomer)
            Case "independant parts", "mrl", "amg"

                dicLabels = New Generic.Dictionary(Of String, String)

                dicLabels.Add("Asset", "Tool")

                ' The dictionary maps Asset to Tool, and SetCustomLabels receives the form's
                ' controls together with this map.
                SetCustomLabels(Me.Controls, dicLabels)

                ' For example, "Asset Edit" becomes "Tool Edit" and "Asset Add" becomes "Tool
                ' Add".
                Me.Text = Me.Text.Replace("Asset", "Tool")
                lstbarAction.Groups("Asset").Text = "Tool"

                ' Both the department combo and its button are locked for these customers.
                cmbDeptCode.Enabled = False
                btnDeptCode.Enabled = False

                ' An empty gAssetNo is a new asset with no preset number, which gets the
                ' department whose code is DEFAULT. Existing assets keep the department loaded
                ' from their row.
                If ApplicationVariables.gAssetNo = "" Then
                    cmbDeptCode.Value = clsxDepartment.GetID("DEFAULT")
                End If

        End Select
    End Sub

End Class

' Loads the asset edit form: on Load it applies customer-specific captions and labels, fills the
' combo boxes, then calls PopulateForm, which either pre-fills a new record from global values (ID
' 0) or reads the stored asset row and its related depreciation, attachment, maintenance and
' transaction data. The form and the rest of the program share state through globals such as
' gAssetID, gAssetNo, gSiteID and gLocationID. The order of steps in Load matters:
' CustomerCustomise runs first, so its gAssetNo check sees the caller's value, and the final
' caption is set last. Closing the form clears the site and location globals and the picture, and
' calls StopThread.
Imports System.Data.SqlClient
Imports System.IO
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    ' Asset 

    Private m_blnToolCaption As Boolean = False

    ''' <summary>
    ''' An intID of 0 builds a blank record from the globals and hides the asset tabs. Any other
    ''' value loads row 0 of the first table returned for that ID. Errors in the existing-record
    ''' branch go to a message box, which can leave the form partly filled.
    ''' </summary>
    Private Sub PopulateForm(ByVal intID As Long)
        ' Existing or a new record?
        If intID = 0 Then

            ' New
            If gSiteID > 0 Then
                cbSite.Value = gSiteID
            End If

            If gLocationID > 0 Then
                cbLocation.Value = gLocationID
            End If

            ' IsNumeric is checked first so that CDbl cannot throw. For example, "" or "0" leaves
            ' the department combo as it is, while "12" selects it.
            If IsNumeric(gDeptCode) AndAlso CDbl(gDeptCode) > 0 Then
                cmbDeptCode.Value = gDeptCode
            End If

            txtSerialNo.Text = gSerialNo
            txtAssetNo.Text = gAssetNo
            ' The type is looked up from a global code with -1 as the second argument. When the
            ' result is -1, the next line blanks the combo text so that no stale entry is shown.
            cbType.Value = clsDatabaseFunctions.AssetTypeGetID(gAssetTypeCode, -1)
            If cbType.Value = -1 Then cbType.Text = ""
            chkMaintainAsset.Checked = False
            HideAssetTabs()
        Else

            ' Existing
            ShowAssetTabs()
            Try
                Dim dtsDataset As DataSet
                dtsDataset = clsDatabaseFunctions.AssetGetDatasetByID(intID)

                ' gAssetID is overwritten from the row. If no row comes back, Rows(0) throws and
                ' the catch below reports it.
                gAssetID = CLng(dtsDataset.Tables(0).Rows(0)("AssetID"))

                cmbRegion.Value = clsDatabaseFunctions.AssetGetRegionID(gAssetID)
                cmbZone.Value = clsDatabaseFunctions.AssetGetZoneID(gAssetID)

                ' When the asset is being updated from a mobile request, the site, location,
                ' department, serial number, type and mileage (user field 10) come from globals
                ' rather than the database. The other fields are still read from the row.
                If gblnUpdateAssetFromMobile = True Then
                    cbSite.Value = gSiteID
                    cbLocation.Value = gLocationID
                    cmbDeptCode.Value = gDepartmentID
                    txtSerialNo.Text = gSerialNo ' If gasset asked from mobile need to show new assetserial number, if asset edited manually then serial number would be same
                    cbType.Value = gAssetTypeID
                    txtUserDefined10.Text = gAssetMileage
                Else
                    cbSite.Value = clsDatabaseFunctions.AssetGetSiteID(gAssetID)
                    cbLocation.Value = dtsDataset.Tables(0).Rows(0)("LocationID")
                    cmbDeptCode.Value = dtsDataset.Tables(0).Rows(0)("DepartmentID")
                    txtSerialNo.Text = CStr(dtsDataset.Tables(0).Rows(0)("AssetSerialNo"))
                    cbType.Value = dtsDataset.Tables(0).Rows(0)("AssetTypeID")
                    txtUserDefined10.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined10")
                End If

                cbCondition.Value = dtsDataset.Tables(0).Rows(0)("ConditionID")
                txtAdditionalInfo.Text = CStr(dtsDataset.Tables(0).Rows(0)("AssetAdditionalInfo"))

                ' The column is compared with True, so any other value unchecks the box.
                If dtsDataset.Tables(0).Rows(0)("AssetIsMaintained") = True Then
                    chkMaintainAsset.Checked = True
                Else
                    chkMaintainAsset.Checked = False
                End If

                ' A null MaintenanceID resets gMaintenanceID to 0 and leaves gOccursID unchanged.
                ' A value causes gOccursID to be looked up for that maintenance record.
                If dtsDataset.Tables(0).Rows(0)("MaintenanceID") Is DBNull.Value Then
                    gMaintenanceID = 0
                Else
                    gMaintenanceID = CLng(dtsDataset.Tables(0).Rows(0).Item("MaintenanceID"))
                    gOccursID = clsDatabaseFunctions.getOccursID(gMaintenanceID)
                End If

                ' User Defined fields
                txtUserDefined1.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined1")
                txtUserDefined2.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined2")
                txtUserDefined3.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined3")
                txtUserDefined4.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined4")
                txtUserDefined5.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined5")
                txtUserDefined6.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined6")
                txtUserDefined7.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined7")
                txtUserDefined8.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined8")
                txtUserDefined9.Text = dtsDataset.Tables(0).Rows(0)("AssetUserDefined9")
                ' Fields 11 to 15 go into calendar controls, while 1 to 9 go into text boxes.
                ' Field 10 was set in the mobile branch above.
                calUserDefined11.Value = dtsDataset.Tables(0).Rows(0)("AssetUserDefined11")
                calUserDefined12.Value = dtsDataset.Tables(0).Rows(0)("AssetUserDefined12")
                calUserDefined13.Value = dtsDataset.Tables(0).Rows(0)("AssetUserDefined13")
                calUserDefined14.Value = dtsDataset.Tables(0).Rows(0)("AssetUserDefined14")
                calUserDefined15.Value = dtsDataset.Tables(0).Rows(0)("AssetUserDefined15")

                ' gAssetNo is refreshed from the database here, and Load copies it back into
                ' txtAssetNo after the maintenance tabs are filled.
                gAssetNo = CStr(dtsDataset.Tables(0).Rows(0)("AssetNo"))
                txtAssetNo.Text = gAssetNo

                ' The raw picture value is kept in m_objAssetPicture, and FormClosing clears it.
                ' When the column is null, the picture box keeps whatever it already showed.
                If dtsDataset.Tables(0).Rows(0)("AssetPicture") IsNot DBNull.Value Then
                    m_objAssetPicture = dtsDataset.Tables(0).Rows(0)("AssetPicture")
                    pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(m_objAssetPicture)
                End If

                txtBarcode.Text = clseaAsset.GetBarcode(intID)

                ' Depreciation, attachments, maintenance history and transaction history are
                ' filled only for existing records.
                PopulateDepreciation(intID)
                populateAttachmentDG()

                populateMaintenanceHistoryGrid()

                populateTransactionHistory()

            Catch ex As Exception
                MessageBox.Show("Error Populating Form " & ex.Message)
            End Try
        End If

    End Sub

    Private Sub PopulateDepreciation(ByVal intAssetID As Long)
        ' Where there is a depreciation record, populate the depreciation tab of the form.

        Dim dtsDetails As New DataSet

        Try
            dtsDetails = clsDatabaseFunctions.DepreciationGetDataset(intAssetID)

            ' With no depreciation row, the tab keeps the values left by clearAllControls.
            If dtsDetails.Tables(0).Rows.Count > 0 Then
                txtDepreciationPO.Text = dtsDetails.Tables(0).Rows(0)("DepreciationPurchaseOrder")
                cePurchaseCost.Text = dtsDetails.Tables(0).Rows(0)("DepreciationPurchaseCost")
                ceSalvageValue.Text = dtsDetails.Tables(0).Rows(0)("DepreciationSalvageValue")
                calPurchaseDate.Text = dtsDetails.Tables(0).Rows(0)("DepreciationPurchaseDate")
                txtPeriod.Text = dtsDetails.Tables(0).Rows(0)("DepreciationPeriod")
                ceCurrentValue.Value = dtsDetails.Tables(0).Rows(0)("DepreciationCurrentValue")

                calDepreciationEndDate.Value = dtsDetails.Tables(0).Rows(0)("DepreciationLastDepreciationDate")
                ' Once a stored depreciation record is shown, the end date is read-only.
                calDepreciationEndDate.Enabled = False

            End If

        Catch ex As Exception
            MessageBox.Show("Error Populate Depreciation " & ex.Message)

        End Try

    End Sub

    Private Sub PopulateLabels()

        Dim dtsDetails As DataSet
        Try

            ' The LIKE pattern "UserDefined%" fetches every configuration key that starts with
            ' UserDefined. The Select below assigns only exact key names, so label 10 and any
            ' other matching key are left as they are.
            dtsDetails = clsxConfigurations.GetDataSetLike(New SqlParameter("@ConfigurationKey", "UserDefined%"))

            For Each drwRow As DataRow In dtsDetails.Tables(0).Rows

                Select Case drwRow("ConfigurationKey")
                    Case "UserDefined1"
                        lblUserDefined1.Text = drwRow("ConfigurationValue")
                    Case "UserDefined2"
                        lblUserDefined2.Text = drwRow("ConfigurationValue")
                    Case "UserDefined3"
                        lblUserDefined3.Text = drwRow("ConfigurationValue")
                    Case "UserDefined4"
                        lblUserDefined4.Text = drwRow("ConfigurationValue")
                    Case "UserDefined5"
                        lblUserDefined5.Text = drwRow("ConfigurationValue")
                    Case "UserDefined6"
                        lblUserDefined6.Text = drwRow("ConfigurationValue")
                    Case "UserDefined7"
                        lblUserDefined7.Text = drwRow("ConfigurationValue")
                    Case "UserDefined8"
                        lblUserDefined8.Text = drwRow("ConfigurationValue")
                    Case "UserDefined9"
                        lblUserDefined9.Text = drwRow("ConfigurationValue")

                    Case "UserDefined11"
                        lblUserDefined11.Text = drwRow("ConfigurationValue")
                    Case "UserDefined12"
                        lblUserDefined12.Text = drwRow("ConfigurationValue")
                    Case "UserDefined13"
                        lblUserDefined13.Text = drwRow("ConfigurationValue")
                    Case "UserDefined14"
                        lblUserDefined14.Text = drwRow("ConfigurationValue")
                    Case "UserDefined15"
                        lblUserDefined15.Text = drwRow("ConfigurationValue")
                End Select


            Next

        Catch ex As Exception
            MessageBox.Show("Error PopulateLabels " & ex.Message)

        End Try

    End Sub

    Private Sub frmAssetEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' These globals pre-fill a new record in PopulateForm, so they are reset to keep them from
        ' carrying into the next form that is opened.
        gSiteID = Nothing
        gLocationID = Nothing

        m_objAssetPicture = Nothing

        StopThread()

    End Sub

    ''' <summary>
    ''' The steps run in this order: label visibility, customer customisation, defaults, clearing,
    ''' labels, combos, record data, permissions, maintenance tabs, and finally the caption.
    ''' </summary>
    Private Sub frmAssetEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Label button activation through block name in the .config file;
        If String.IsNullOrEmpty(mdlStartUp.Settings.LabelActivate) Then
            ' An empty LabelActivate setting hides Print Label. Otherwise the setting's text is
            ' converted with CBool, so "True" shows the item and "False" hides it.
            lstbarAction.Groups("Asset").Items("Print Label").Visible = False

        ElseIf Not String.IsNullOrEmpty(mdlStartUp.Settings.LabelActivate) Then
            lstbarAction.Groups("Asset").Items("Print Label").Visible = CBool(mdlStartUp.Settings.LabelActivate)
        Else
            lstbarAction.Groups("Asset").Items("Print Label").Visible = True
        End If

        Dim customer = mdlStartUp.Settings.Customer
        ' One configured customer gets a different caption for the serial number label.
        Select Case customer
            Case "MELVIMEX"
                lblSerialNumber.Text = "Dried (clean) wgt:"
        End Select

        CustomerCustomise()

        'Asset
        m_strRegion = g_strDefaultRegion
        m_strZone = g_strDefaultZone
        m_strSite = g_strDefaultSite
        m_objAssetPicture = Nothing

        ' All controls are cleared before labels, combos and record data are loaded, so anything a
        ' record does not supply stays blank.
        clearAllControls()

        PopulateLabels()


        PopulateComboBoxes()
        PopulateForm(gAssetID)

        'Role functionality
        Select Case gPermission
            ' The User role disables the action groups at indexes 0, 1 and 3. Admin and Viewer
            ' leave the groups as they are here.
            Case Permission.User
                lstbarAction.Groups(0).Enabled = False
                lstbarAction.Groups(1).Enabled = False
                lstbarAction.Groups(3).Enabled = False


            Case Permission.Admin


            Case Permission.Viewer

        End Select

        'Automatic multiple maintenance records functionality
        If Not CBool(clsxConfigurations.GetValue("MaintenanceMultiple")) Then

            ' The MaintenanceMultiple configuration value, converted with CBool, selects which
            ' maintenance tab is shown and which populate routines run. Only one of the two tabs
            ' is visible.
            tabAsset.Tabs("Maintenance_Multiple").Visible = False

            tabAsset.Tabs("Maintenance").Visible = True
            PopulateMaintenance()

        Else

            tabAsset.Tabs("Maintenance_Multiple").Visible = True

            tabAsset.Tabs("Maintenance").Visible = False

            PopulateSchedule()
            PopulateMaintenance_Multiple()

        End If

        ' An ID of 0 means a new record, even with a preset asset number. For an existing one,
        ' PopulateForm has already set gAssetNo from the database.
        If gAssetID = 0 Then
            Me.Text = "Asset Add V2"
        Else
            Me.Text = "Asset Edit V2"

            txtAssetNo.Text = gAssetNo
        End If
        ' Me.Text was just reassigned above, which undoes the Asset-to-Tool replacement made in
        ' CustomerCustomise, so the flag applies it again.
        If m_blnToolCaption Then Me.Text = Me.Text.Replace("Asset", "Tool")
    End Sub

#Region "Customisation"
    Private Sub CustomerCustomise()
        ' Both sides are lower-cased, so the customer names match regardless of case.
        Select Case LCase(g_strCustomer)
            Case LCase("Independant Parts"), LCase("BRAMEZA"), LCase("NORDEVEX")

                ' Rename Asset to Tool
                Dim controlDictionary As New Dictionary(Of String, String)()
                controlDictionary.Add("Asset", "Tool")
                ' SetCustomLabels applies the mapping from "Asset" to "Tool" across the form's
                ' controls.
                SetCustomLabels(Me.Controls, controlDictionary)

                Text = Text.Replace("Asset", "Tool")
                m_blnToolCaption = True

                '       not available on the asset/tool edit form
                cmbDeptCode.Enabled = False
                btnDeptCode.Enabled = False

                '       for the new asset/tool only
                If gAssetNo = "" Then  ' for new, add
                    ' CustomerCustomise runs before PopulateForm, so an empty gAssetNo here
                    ' reflects the caller's value for a new record. PopulateForm may later replace
                    ' this department if gDeptCode is numeric and above zero.
                    cmbDeptCode.Value = clsxDepartment.GetID("DEFAULT")
                End If

        End Select
    End Sub
#End Region

End Class

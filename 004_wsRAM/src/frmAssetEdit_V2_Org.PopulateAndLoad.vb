' Fills the asset edit form, either with defaults for a new asset or from the stored record of an
' existing one. The Load handler drives the sequence: it keeps and then blanks the global region,
' zone, site and location strings, clears the controls, and then fills the user-defined labels,
' the combo boxes, the asset fields and the maintenance data in that order. PopulateForm reads
' globals set before the form opens, such as gSiteID, gSerialNo and gblnUpdateAssetFromMobile. It
' also writes gAssetID, gMaintenanceID, gOccursID and gAssetNo back. Closing the form zeroes
' gSiteID and gLocationID and calls StopThread.
Imports System.Data.SqlClient

Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An intID of 0 means a new asset, whose fields come from globals. Any other value loads that
    ''' asset's record and its depreciation, attachment, maintenance and transaction data.
    ''' </summary>
    Private Sub PopulateForm(ByVal intID As Long)
        If intID = 0 Then
            ' For a new asset, a zero or negative site or location ID leaves that combo unset.
            If gSiteID > 0 Then
                cbSite.Value = gSiteID
            End If
            If gLocationID > 0 Then
                cbLocation.Value = gLocationID
            End If
            ' gDeptCode is used only when it is numeric. Blank or other text leaves the department
            ' combo unset.
            If IsNumeric(gDeptCode) AndAlso CDbl(gDeptCode) > 0 Then
                cmbDeptCode.Value = gDeptCode
            End If
            txtSerialNo.Text = gSerialNo
            txtAssetNo.Text = gAssetNo
            ' -1 is passed as the fallback. When it comes back, the combo text is blanked so the
            ' type appears empty.
            cbType.Value = clsDatabaseFunctions.AssetTypeGetID(gAssetTypeCode, -1)
            If cbType.Value = -1 Then
                cbType.Text = ""
            End If

            ' A new asset starts unmaintained, with the asset tabs hidden.
            chkMaintainAsset.Checked = False
            HideAssetTabs()
        Else
            ShowAssetTabs()
            Try
                ' Only the first row of the first table is read. An empty result throws at
                ' Rows(0), so the Catch below shows the message and no later control is filled.
                Dim dsAsset As DataSet = clsDatabaseFunctions.AssetGetDatasetByID(CStr(intID))
                gAssetID = CLng(dsAsset.Tables(0).Rows(0).Item("AssetID"))
                cmbRegion.Value = clsDatabaseFunctions.AssetGetRegionID(gAssetID)
                cmbZone.Value = clsDatabaseFunctions.AssetGetZoneID(gAssetID)
                ' When this flag is set, site, location, department, serial number, type and
                ' user-defined 10 come from the globals instead of the record. Region, zone and
                ' every other field are still taken from the record.
                If gblnUpdateAssetFromMobile Then
                    cbSite.Value = gSiteID
                    cbLocation.Value = gLocationID
                    cmbDeptCode.Value = gDepartmentID
                    txtSerialNo.Text = gSerialNo
                    cbType.Value = gAssetTypeID
                    txtUserDefined10.Text = gAssetMileage
                Else
                    cbSite.Value = clsDatabaseFunctions.AssetGetSiteID(gAssetID)
                    cbLocation.Value = dsAsset.Tables(0).Rows(0).Item("LocationID")
                    cmbDeptCode.Value = dsAsset.Tables(0).Rows(0).Item("DepartmentID")
                    ' CStr on a DBNull column raises an exception. It lands in the Catch and stops
                    ' the remaining assignments, so the controls above it stay filled and those
                    ' below stay cleared.
                    txtSerialNo.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetSerialNo"))
                    cbType.Value = dsAsset.Tables(0).Rows(0).Item("AssetTypeID")
                    txtUserDefined10.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined10"))
                End If
                cbCondition.Value = dsAsset.Tables(0).Rows(0).Item("ConditionID")
                txtAdditionalInfo.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetAdditionalInfo"))
                If dsAsset.Tables(0).Rows(0).Item("AssetIsMaintained") = True Then
                    chkMaintainAsset.Checked = True
                Else
                    chkMaintainAsset.Checked = False
                End If

                ' A null maintenance link sets gMaintenanceID to 0. gOccursID is left as it was in
                ' that case and is refreshed only when a maintenance ID exists.
                If dsAsset.Tables(0).Rows(0).Item("MaintenanceID") Is DBNull.Value Then
                    gMaintenanceID = 0
                Else
                    gMaintenanceID = CLng(dsAsset.Tables(0).Rows(0).Item("MaintenanceID"))
                    gOccursID = clsDatabaseFunctions.getOccursID(gMaintenanceID)
                End If

                txtUserDefined1.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined1"))
                txtUserDefined2.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined2"))
                txtUserDefined3.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined3"))
                txtUserDefined4.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined4"))
                txtUserDefined5.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined5"))
                txtUserDefined6.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined6"))
                txtUserDefined7.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined7"))
                txtUserDefined8.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined8"))
                txtUserDefined9.Text = CStr(dsAsset.Tables(0).Rows(0).Item("AssetUserDefined9"))
                ' The date columns are handed to the calendar controls as raw objects, including
                ' DBNull, without conversion.
                calUserDefined11.Value = dsAsset.Tables(0).Rows(0).Item("AssetUserDefined11")
                calUserDefined12.Value = dsAsset.Tables(0).Rows(0).Item("AssetUserDefined12")
                calUserDefined13.Value = dsAsset.Tables(0).Rows(0).Item("AssetUserDefined13")
                calUserDefined14.Value = dsAsset.Tables(0).Rows(0).Item("AssetUserDefined14")
                calUserDefined15.Value = dsAsset.Tables(0).Rows(0).Item("AssetUserDefined15")

                ' gAssetNo is refreshed from the record. The Load handler copies it to the asset
                ' number box.
                gAssetNo = CStr(dsAsset.Tables(0).Rows(0).Item("AssetNo"))
                txtAssetNo.Text = gAssetNo
                ' The picture is replaced only when the record has one. Otherwise
                ' m_objAssetPicture and the picture box keep their earlier contents.
                If dsAsset.Tables(0).Rows(0).Item("AssetPicture") IsNot DBNull.Value Then
                    m_objAssetPicture = CType(dsAsset.Tables(0).Rows(0).Item("AssetPicture"), Byte())
                    pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(m_objAssetPicture)
                End If
                txtBarcode.Text = clseaAsset.GetBarcode(intID)

                ' These loaders run only when every field assignment above succeeded.
                ' PopulateDepreciation has its own handler, so its failures are reported under its
                ' own message, not this one.
                PopulateDepreciation(intID)
                populateAttachmentDG()

                populateMaintenanceHistoryGrid()

                populateTransactionHistory()
            Catch ex As Exception
                MessageBox.Show("Error Populating Form " & ex.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Only the first depreciation row is shown. With no rows, the depreciation controls keep
    ''' whatever clearAllControls left, and the end date stays enabled.
    ''' </summary>
    Private Sub PopulateDepreciation(ByVal intAssetID As Long)
        Dim dsDepreciation As DataSet = New DataSet()
        Try

            dsDepreciation = clsDatabaseFunctions.DepreciationGetDataset(intAssetID)
            If dsDepreciation.Tables(0).Rows.Count > 0 Then
                txtDepreciationPO.Text = CStr(dsDepreciation.Tables(0).Rows(0).Item("DepreciationPurchaseOrder"))
                cePurchaseCost.Text = CStr(dsDepreciation.Tables(0).Rows(0).Item("DepreciationPurchaseCost"))
                ceSalvageValue.Text = CStr(dsDepreciation.Tables(0).Rows(0).Item("DepreciationSalvageValue"))
                calPurchaseDate.Text = CStr(dsDepreciation.Tables(0).Rows(0).Item("DepreciationPurchaseDate"))
                txtPeriod.Text = CStr(dsDepreciation.Tables(0).Rows(0).Item("DepreciationPeriod"))
                ceCurrentValue.Value = CDec(dsDepreciation.Tables(0).Rows(0).Item("DepreciationCurrentValue"))
                calDepreciationEndDate.Value = dsDepreciation.Tables(0).Rows(0).Item("DepreciationLastDepreciationDate")
                ' The last-depreciation date becomes read-only once a stored depreciation row is
                ' displayed.
                calDepreciationEndDate.Enabled = False
            End If

        Catch ex As Exception
            MessageBox.Show("Error Populate Depreciation " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The captions come from configuration rows whose key matches the LIKE pattern "UserDefined%".
    ''' Select Case compares whole strings, so "UserDefined1" does not match "UserDefined11". Keys
    ''' without a case are ignored, including "UserDefined10", so that label keeps its designer
    ''' text.
    ''' </summary>
    Private Sub PopulateLabels()
        Dim dsUserDefined As DataSet
        Try
            dsUserDefined = clsxConfigurations.GetDataSetLike(New SqlParameter() {New SqlParameter("@ConfigurationKey", "UserDefined%")})
            For Each r As DataRow In dsUserDefined.Tables(0).Rows
                Select Case r("ConfigurationKey")
                    Case "UserDefined1"
                        lblUserDefined1.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined2"
                        lblUserDefined2.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined3"
                        lblUserDefined3.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined4"
                        lblUserDefined4.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined5"
                        lblUserDefined5.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined6"
                        lblUserDefined6.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined7"
                        lblUserDefined7.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined8"
                        lblUserDefined8.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined9"
                        lblUserDefined9.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined11"
                        lblUserDefined11.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined12"
                        lblUserDefined12.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined13"
                        lblUserDefined13.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined14"
                        lblUserDefined14.Text = CStr(r("ConfigurationValue"))
                    Case "UserDefined15"
                        lblUserDefined15.Text = CStr(r("ConfigurationValue"))
                End Select
            Next
        Catch ex As Exception
            MessageBox.Show("Error PopulateLabels " & ex.Message)
        End Try
    End Sub

    Private Sub frmAssetEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Both IDs are zeroed so the next form opened for a new asset does not inherit this
        ' asset's site and location through PopulateForm's defaults.
        gSiteID = 0 'New Asset has no Site
        gLocationID = 0 'New Asset has no Location

        StopThread()
    End Sub

    Private Sub frmAssetEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load


        ' An empty LabelActivate hides Print Label. Otherwise CBool decides, for example "True"
        ' shows it and "False" hides it. Text that CBool cannot convert raises an exception inside
        ' Load.
        If String.IsNullOrEmpty(Settings.LabelActivate) Then
            lstbarAction.Groups("Asset").Items("Print Label").Visible = False
        Else
            If Not CBool(Settings.LabelActivate) Then
                lstbarAction.Groups("Asset").Items("Print Label").Visible = False
            Else
                lstbarAction.Groups("Asset").Items("Print Label").Visible = True
            End If
        End If
        ' Only this customer value changes the serial number caption. All others keep the designer
        ' text.
        Select Case Settings.Customer
            Case "MELVIMEX"
                lblSerialNumber.Text = "Dried (clean) wgt:"
        End Select

        ' The global selections are copied into members and then blanked, so a later form does not
        ' pick up this one's region, zone, site and location.
        m_strRegion = g_strRegion
        m_strZone = g_strZone
        m_strSite = g_strSite
        m_strLocation = g_strLocation
        g_strRegion = ""
        g_strZone = ""
        g_strSite = ""
        g_strLocation = ""

        ' The order matters. Controls are cleared first, then captions and combo lists are filled,
        ' and only then does PopulateForm assign values to those combos and to gAssetID and
        ' gAssetNo.
        clearAllControls()


        PopulateLabels()
        PopulateComboBoxes()
        PopulateForm(gAssetID)
        ' PopulateMaintenance runs after PopulateForm, which sets gMaintenanceID and gOccursID for
        ' an existing asset.
        PopulateMaintenance()
        ' The title follows gAssetID. A new asset (ID 0) shows "Asset Add V2" even when
        ' gAssetNo is already set.
        If gAssetID = 0 Then
            Me.Text = "Asset Add V2"
        Else
            Me.Text = "Asset Edit V2"
            txtAssetNo.Text = gAssetNo
        End If

    End Sub


End Class

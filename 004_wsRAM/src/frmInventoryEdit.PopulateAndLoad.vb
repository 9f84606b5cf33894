Imports System.Data.SqlClient

Imports Infragistics.Win.UltraWinGrid

' The form's Load, FormClosing and PopulateForm, the same as frmAssetEdit_V2_Org's (.PopulateAndLoad.vb).
Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the screen from one inventory record (intID) and its item, the asset gAssetID. An intID
    ''' of 0 means a new consumable, prefilled only from the shared globals.
    ''' </summary>
    Private Sub PopulateForm(ByVal intID As Long)
        If intID = 0 Then
            If gSiteID > 0 Then
                cbSite.Value = gSiteID
            End If
            If gLocationID > 0 Then
                cbLocation.Value = gLocationID
            End If
            ' gDeptCode is used only when it is numeric. Blank or other text leaves the department
            ' combo unset.
            If IsNumeric(gDeptCode) AndAlso CDbl(gDeptCode) > 0 Then
                cbDeptCode.Value = gDeptCode
            End If
            txtSerialNo.Text = gSerialNo
            txtAssetNo.Text = gAssetNo
            ' The -1 passed in comes back when no type matches gAssetTypeCode. The combo text is
            ' then blanked so no type is shown.
            cbType.Value = clsDatabaseFunctions.AssetTypeGetID(gAssetTypeCode, -1)
            If cbType.Value = -1 Then
                cbType.Text = ""
            End If

            chkMaintainAsset.Checked = False
            ' Asset tabs stay hidden until a record exists. An existing asset shows them before
            ' its fields are loaded.
            HideAssetTabs()
        Else
            ShowAssetTabs()
            Try
                Dim dsTemp As DataSet = clsDatabaseFunctions.AssetGetDatasetByID(CStr(gAssetID))
                ' Row 0 must exist. If it does not, the Catch shows the message and the fields
                ' keep what clearAllControls left. gAssetID is replaced by the stored AssetID.
                gAssetID = CLng(dsTemp.Tables(0).Rows(0).Item("AssetID"))
                cmbRegion.Value = clsDatabaseFunctions.AssetGetRegionID(gAssetID)
                cmbZone.Value = clsDatabaseFunctions.AssetGetZoneID(gAssetID)
                ' In a mobile update, site, location, department, serial, type and mileage come
                ' from the globals instead of the stored row. Mileage lands in txtUserDefined10.
                If gblnUpdateAssetFromMobile Then
                    cbSite.Value = gSiteID
                    cbLocation.Value = gLocationID
                    cbDeptCode.Value = gDepartmentID
                    txtSerialNo.Text = gSerialNo
                    cbType.Value = gAssetTypeID
                    txtUserDefined10.Text = gAssetMileage
                Else
                    cbSite.Value = clsDatabaseFunctions.AssetGetSiteID(gAssetID)
                    cbLocation.Value = dsTemp.Tables(0).Rows(0).Item("LocationID")
                    cbDeptCode.Value = dsTemp.Tables(0).Rows(0).Item("DepartmentID")
                    ' CStr of a DBNull column throws. Every field after that point then stays
                    ' cleared, and only the error message appears.
                    txtSerialNo.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetSerialNo"))
                    cbType.Value = dsTemp.Tables(0).Rows(0).Item("AssetTypeID")
                    txtUserDefined10.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined10"))
                End If
                cbCondition.Value = dsTemp.Tables(0).Rows(0).Item("ConditionID")
                txtAdditionalInfo.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetAdditionalInfo"))
                If dsTemp.Tables(0).Rows(0).Item("AssetIsMaintained") = True Then
                    chkMaintainAsset.Checked = True
                Else
                    chkMaintainAsset.Checked = False
                End If

                ' A null MaintenanceID gives gMaintenanceID 0. gOccursID is set only when an ID
                ' exists, otherwise it keeps its earlier value.
                If dsTemp.Tables(0).Rows(0).Item("MaintenanceID") Is DBNull.Value Then
                    gMaintenanceID = 0
                Else
                    gMaintenanceID = CLng(dsTemp.Tables(0).Rows(0).Item("MaintenanceID"))
                    gOccursID = clsDatabaseFunctions.getOccursID(gMaintenanceID)
                End If

                txtUserDefined1.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined1"))
                txtUserDefined2.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined2"))
                txtUserDefined3.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined3"))
                txtUserDefined4.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined4"))
                txtUserDefined5.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined5"))
                txtUserDefined6.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined6"))
                txtUserDefined7.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined7"))
                txtUserDefined8.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined8"))
                txtUserDefined9.Text = CStr(dsTemp.Tables(0).Rows(0).Item("AssetUserDefined9"))
                calUserDefined11.Value = dsTemp.Tables(0).Rows(0).Item("AssetUserDefined11")
                calUserDefined12.Value = dsTemp.Tables(0).Rows(0).Item("AssetUserDefined12")
                calUserDefined13.Value = dsTemp.Tables(0).Rows(0).Item("AssetUserDefined13")
                calUserDefined14.Value = dsTemp.Tables(0).Rows(0).Item("AssetUserDefined14")
                calUserDefined15.Value = dsTemp.Tables(0).Rows(0).Item("AssetUserDefined15")

                ' gAssetNo is refreshed from the record. The Load handler uses it to choose the
                ' Add or Edit title.
                gAssetNo = CStr(dsTemp.Tables(0).Rows(0).Item("AssetNo"))
                txtAssetNo.Text = gAssetNo
                ' A null picture leaves m_objAssetPicture and the picture box as they were. The
                ' bytes are kept alongside the image.
                If dsTemp.Tables(0).Rows(0).Item("AssetPicture") IsNot DBNull.Value Then
                    m_objAssetPicture = CType(dsTemp.Tables(0).Rows(0).Item("AssetPicture"), Byte())
                    pbAssetPicture.Image = clsGeneralMethods.GetImageFromByteArray(m_objAssetPicture)
                End If

                ' The stock figures, unit, cost, location and department of this inventory row.
                Dim dsInventory As DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text,
                    "SELECT InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, InventoryUnit, InventoryCost, LocationID, DepartmentID FROM iInventory WHERE InventoryID = @InventoryID",
                    New SqlParameter() {New SqlParameter("@InventoryID", intID)})
                If dsInventory.Tables(0).Rows.Count > 0 Then
                    With dsInventory.Tables(0).Rows(0)
                        txtQtyMin.Text = CStr(.Item("InventoryMinStockQty"))
                        txtQtyMax.Text = CStr(.Item("InventoryMaxStockQty"))
                        txtQtyReOrder.Text = CStr(.Item("InventoryReorderStockQty"))
                        txtQtyPack.Text = CStr(.Item("InventoryPackedQty"))
                        txtQtyInStock.Text = CStr(.Item("InventoryInStockQty"))
                        txtUnit.Text = CStr(.Item("InventoryUnit"))
                        cePurchaseCost.Value = .Item("InventoryCost")
                        cbLocation.Value = .Item("LocationID")
                        cbDeptCode.Value = .Item("DepartmentID")
                    End With
                End If
                populateAttachmentDG()

                populateMaintenanceHistoryGrid()

                populateTransactionHistory()
            Catch ex As Exception
                MessageBox.Show("Error Populating Form " & ex.Message)
            End Try

        End If

    End Sub

    Private Sub frmInventoryEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Resetting these means the next new asset starts with no site or location.
        gSiteID = 0 'New Asset has no Site
        gLocationID = 0 'New Asset has no Location

        StopThread()
    End Sub

    Private Sub frmInventoryEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load


        ' An empty setting hides label printing. Any other text must be something CBool accepts,
        ' such as "True", "False" or a number. Otherwise Load fails here.
        ' This editor's bar has no "Asset" group with a Print Label item (its first group is
        ' "Consumable": Save, Exit), so the toggle applies only where the bar has one.
        If lstbarAction.Groups.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup)().Any(Function(g) g.Key = "Asset") Then
        If String.IsNullOrEmpty(Settings.LabelActivate) Then
            lstbarAction.Groups("Asset").Items("Print Label").Visible = False
        Else
            If Not CBool(Settings.LabelActivate) Then
                lstbarAction.Groups("Asset").Items("Print Label").Visible = False
            Else
                lstbarAction.Groups("Asset").Items("Print Label").Visible = True
            End If
        End If
        End If
        ' The shared strings are copied, then cleared, so each value is used by one opening of the
        ' form only.
        m_strRegion = g_strRegion
        m_strZone = g_strZone
        m_strSite = g_strSite
        m_strLocation = g_strLocation
        g_strRegion = ""
        g_strZone = ""
        g_strSite = ""
        g_strLocation = ""

        ' Controls are cleared first, so a failed load leaves blanks, not old data. PopulateComboBoxes
        ' fills the lists and then shows the record gInventoryID (PopulateForm).
        clearAllControls()

        PopulateComboBoxes()
        PopulateMaintenance()
        If gAssetNo <> "" Then
            txtAssetNo.Text = gAssetNo
        End If

    End Sub

End Class

' Switches the check-out form between asset and consumable modes whenever the user changes tab.
' The handler shows or hides the quantity and selection controls, and selects the matching
' explorer bar group. It also sets the blnIsConsumable mode flag and reloads the grid with the
' current location, site, department and type filter text.
Imports Valtatia.ExAssetBL.SettingsBL
Imports Infragistics.Win.UltraWinGrid
Imports Valtatia.ExAssetBL.AssetBL
Imports Valtatia.ExAssetBL.BarCodeBL
Imports Valtatia.ExAssetBL.SerialNumberTrackingBL
Imports Valtatia.ExAssetBL
Imports ZenlaRixBusinessFramework

Partial Public Class frmCheckOut
    Inherits System.Windows.Forms.Form

    Private Sub tabControl_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles tabControl.ActiveTabChanged
        Try
            ' Only the keys Assets and Consumables are handled; any other tab leaves the controls,
            ' the flag and the grid unchanged.
            Select Case tabControl.ActiveTab.Key
                Case "Assets"
                    lblqty.Visible = False
                    txtQty.Visible = False

                    btnSelect.Visible = True
                    btnClear.Visible = True

                    Dim grp As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
                    grp = Me.UltraExplorerBar1.Groups(0)

                    grp.Selected = True

                    ' blnIsConsumable is not declared here, so the mode set by this handler
                    ' persists after it returns.
                    blnIsConsumable = False
                    chkIsCheckedOut.Enabled = True
                    PopulateDG(cbLocation.Text, cbSite.Text, String.Empty, cbDepartment.Text, String.Empty, "CyrofenAssetSystem", cbType.Text,
                               chkIsCheckedOut.Checked, False)
                Case "Consumables"
                    lblqty.Visible = True
                    txtQty.Visible = True

                    btnSelect.Visible = False
                    btnClear.Visible = False

                    Dim grp As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
                    grp = Me.UltraExplorerBar1.Groups(1)

                    grp.Selected = True

                    blnIsConsumable = True
                    ' The checked-out box is locked on this tab, yet its current Checked value is
                    ' still passed to the consumables reload.
                    chkIsCheckedOut.Enabled = False

                    PopulateDGConsumables(cbLocation.Text, cbSite.Text, String.Empty, cbDepartment.Text, String.Empty,
                                            "CyrofenAssetSystem", cbType.Text, chkIsCheckedOut.Checked, False)
            End Select
        Catch ex As Exception
            ' Any failure, including a missing explorer bar group at index 0 or 1, is reported in
            ' a message box instead of escaping the event.
            MessageBox.Show("Error Changing Active tab: " + ex.Message)
        End Try
    End Sub
End Class

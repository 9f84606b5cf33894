' The action bar's handler, which no part of this form holds: the asset and consumable items open the
' editors as the grids' double-click does (frmAssetView_V2.2.vb, .4.vb); its older version
' frmAssetView has Add, Edit and Calculate Depreciation.
Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Try
            Select Case e.Item.Key
                Case "Add"
                    gAssetID = 0
                    gAssetNo = ""
                    Dim l_strCustomer As String = LCase(clsxConfigurations.GetValue("Customer"))
                    Dim frm As Windows.Forms.Form
                    If l_strCustomer = "calvevik" Then
                        frm = New frmAssetEdit_Calvevik
                    ElseIf clsxConfigurations.GetValue("MaintenanceVersion") = CStr(2) Then
                        frm = New frmAssetEdit_V2
                    Else
                        frm = New frmAssetEdit
                    End If
                    frm.ShowDialog()
                    PopulateDG(m_strRegion, m_strZone, m_strLocation, m_strSite, "", "", txtAsset.Text, txtTypeDescription.Text, False)
                Case "Edit"
                    If dg.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to update.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    Else
                        dg_DoubleClickRow(dg, Nothing)
                    End If
                Case "EditConsumable"
                    If dgConsumables.ActiveRow Is Nothing Then
                        MsgBox("Need to select record to update.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel, "No Record Selected")
                    Else
                        dgConsumables_DoubleClickRow(dgConsumables, Nothing)
                    End If
                Case "Calculate Depreciation"
                    If MessageBox.Show("You are about to update the depreciation values for all assets... Are you sure you want to proceed?", "Depreciation Level Adjustment", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        Cursor.Current = Cursors.WaitCursor
                        clsGeneralMethods.CalculateDepreciation()
                        Cursor.Current = Cursors.Default
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show("Error " & e.Item.Text & ": " & ex.Message)
        End Try
    End Sub

End Class

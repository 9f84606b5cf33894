' Fills the asset number box with a generated number when the auto-number button is clicked,
' choosing the numbering rule from the configured customer setting.
Imports Infragistics.Win.UltraWinGrid
Imports cAssetFunctions.clsAssetFunctions
Imports clsAssetControlNumbers.clsAssetControlNumbers
Imports clAssetPurchaseData.clAssetPurchaseData
Imports clsAssetOwnership.clsAssetOwnership
Imports Infragistics.Win

Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    Private Sub btnAutoNumber_Click(sender As Object, e As EventArgs) Handles btnAutoNumber.Click

        ' Both sides are lowercased, so the configured customer value matches regardless of case,
        ' and this branch ignores the type selection.
        If LCase(clsxConfigurations.GetValue("Customer")) = LCase("CALRIRA") Then
            ' The typed text acts as a prefix: it is uppercased, and the number looked up for the
            ' text as typed is appended.
            txtAssetNo.Text = UCase(txtAssetNo.Text) & clseaAsset.GetNextAssetNumberByPrefix(txtAssetNo.Text)

        ElseIf cbType.Value = Nothing Then

            MessageBox.Show("Select your asset type first then get auto number..", "Auto number", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Sub

        Else
            ' Replaces the box contents entirely with a number based on the selected type.
            txtAssetNo.Text = clseaAsset.GetNextAssetNumber(cbType.Value)
        End If


    End Sub
End Class

' Fills a grid with non-disposed assets whose asset number or asset type description contains the
' search text. It writes the picked row's asset number to ApplicationVariables.gAssetNo and then
' closes. Load, the Search button, the Select button and a row double-click all go through
' PopulateDG or SelectAsset.
Imports System.Data.SqlClient

''' <summary>
''' Asset search for the check in/out kiosk. The chosen asset number comes back in gAssetNo;
''' closing without a choice leaves it empty.
''' </summary>
Public Class frmAutoSearch

    Private Sub PopulateDG(ByVal strSearch As String)
        Try
            ' Each LIKE wraps the parameter in % on both sides, so "12" matches A12 or 120. An
            ' empty search becomes '%%' and returns every non-disposed asset. A % or _ typed by
            ' the user keeps its LIKE meaning.
            Dim strSQL As String = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaAsset.AssetSerialNo" & _
                                   " FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID" & _
                                   " WHERE (eaAsset.AssetIsDisposed = 0)" & _
                                   " AND ((eaAsset.AssetNo LIKE '%' + @Search + '%') OR (eaAssetType.AssetTypeDescription LIKE '%' + @Search + '%'))" & _
                                   " ORDER BY eaAsset.AssetNo"
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@Search", strSearch)

            Dim objDS As DataSet = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, params)
            ' If the query throws, the grid keeps the rows it already showed and only a message
            ' box appears.
            dg.DataSource = objDS
        Catch ex As Exception
            MessageBox.Show("Error Populate DG " & ex.Message)
        End Try
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' These keys must match the column names in PopulateDG's SELECT, or the lookups fail.
        e.Layout.Bands(0).Columns("AssetID").Hidden = True
        e.Layout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
        e.Layout.Bands(0).Columns("AssetNo").Width = 150
        e.Layout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
        e.Layout.Bands(0).Columns("AssetTypeDescription").Width = 300
        e.Layout.Bands(0).Columns("AssetSerialNo").Header.Caption = "Serial No"
        e.Layout.Bands(0).Columns("AssetSerialNo").Width = 150
    End Sub

    Private Sub SelectAsset()
        ' With no active row nothing is written, so gAssetNo keeps whatever the caller set before
        ' opening this form.
        If dg.ActiveRow Is Nothing Then
            MessageBox.Show("Select an Asset")
            Exit Sub
        End If
        ' The caller reads this after ShowDialog returns.
        ApplicationVariables.gAssetNo = CStr(dg.ActiveRow.Cells("AssetNo").Value)
        Me.Close()
    End Sub

    Private Sub frmAutoSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty search lists every non-disposed asset as soon as the form opens.
        PopulateDG("")
        txtSearch.Focus()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Trim keeps leading or trailing spaces out of the LIKE pattern.
        PopulateDG(txtSearch.Text.Trim)
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectAsset()
    End Sub

    Private Sub dg_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dg.DoubleClickRow
        SelectAsset()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

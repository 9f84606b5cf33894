' Exports consumable check-outs in a chosen date range to an Excel file. The export button opens a
' save dialog, and then CreateDatset runs the query. It turns each valid transaction comment into
' a row in rptSAPExport, all stamped with one shared time, and reads those rows back summed per
' code. The result is bound to dgExport and written out by UltraGridExcelExporter1.
Option Explicit On

Public Class frmSAPExport
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Private Sub GenerateSAPOrderExcel()

        SaveFileDialog = New System.Windows.Forms.SaveFileDialog()

        ' Set filter options and filter index.
        SaveFileDialog.Filter = "Excel File|*.xls|All Files|*.*"
        SaveFileDialog.FilterIndex = 0
        SaveFileDialog.Title = "Save Excel File"

        ' The dialog result is not checked. A cancel leaves FileName empty, so the check below
        ' skips the export.
        SaveFileDialog.ShowDialog()

        Dim strFilePath As String = SaveFileDialog.FileName
        If Not String.IsNullOrEmpty(strFilePath) Then
            ' If no transactions match, this holds the raw, empty transaction table instead of the
            ' grouped totals.
            Dim ds As DataSet = CreateDatset()

            dgExport.DataSource = ds
            dgExport.DataBind()
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Try
                UltraGridExcelExporter1.Export(dgExport, strFilePath)
                MessageBox.Show("SAP consumables order exported successfully.")
            Catch ex As Exception
                MessageBox.Show("Create Report :" & ex.Message)
            Finally
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End Try
            ' The form closes after any export attempt, even one that failed.
            Me.Close()

        End If

    End Sub
    Friend Function CreateDatset() As DataSet
        Dim strSQL As String
        Dim ds As DataSet
        Dim dr As DataRow
        Dim strComment As String
        Dim parts() As String
        Dim strCode As String

        ' Taken once, so every row inserted in this run gets the same created time and can be
        ' selected back by it.
        Dim nowTime As DateTime = Now
        strSQL = "SELECT eaAsset.AssetNo AS Code, eaAssetType.AssetTypeName AS Description, " + _
        "eaTransaction.TransactionComments, eaTransaction.UserID AS Qty, " + _
        "eaAsset.AssetUserDefined6 FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " + _
        "INNER JOIN eaAssetType On eaAsset.AssetTypeID = eaAssetType.AssetTypeID " + _
        "INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " + _
         "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, @DateFrom, 102) " + _
        "AND CONVERT(DATETIME, @DateTo, 102)) AND (eaAsset.AssetIsConsumable = 1) AND " + _
        " (eaTransactionTypes.TransactionTypeDescription = N'Check Out') ORDER BY eaAsset.AssetNo"

        Using oConn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

            oConn.Open()
            Using oCmd As New SqlClient.SqlCommand(strSQL, oConn)
                ' The range covers whole days. With dtFrom on the 3rd and dtTo on the 10th, the
                ' bounds are 00:00:00 on the 3rd and 23:59:59 on the 10th.
                oCmd.Parameters.AddWithValue("@DateFrom", Format(Me.dtFrom.Value, "yyyy-MM-dd") & " 00:00:00")
                oCmd.Parameters.AddWithValue("@DateTo", Format(Me.dtTo.Value, "yyyy-MM-dd") & " 23:59:59")
                Dim oDA As New SqlClient.SqlDataAdapter(oCmd)
                ds = New DataSet
                oDA.Fill(ds, "tTransactions")
            End Using
            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr In ds.Tables(0).Rows
                    ' A NULL comment is read as empty text and so is skipped below.
                    strComment = If(IsDBNull(dr("TransactionComments")), "", CStr(dr("TransactionComments")))
                    ' A comment such as "5 Item(s) out" splits into "5 " and " out", and the
                    ' trimmed first part gives quantity 5.
                    parts = Split(strComment, "Item(s)")
                    ' Rows are skipped if the marker is missing, appears twice, or follows
                    ' non-numeric text.
                    If parts.Length = 2 AndAlso IsNumeric(Trim(parts(0))) Then
                        strCode = CStr(dr("Code"))
                        ' A positive AssetUserDefined6 value replaces the asset number as the
                        ' exported code.
                        If dr.Item("AssetUserDefined6") IsNot System.DBNull.Value AndAlso dr.Item("AssetUserDefined6") > 0 Then
                            strCode = CStr(dr.Item("AssetUserDefined6"))
                        End If
                        ' Rows are written on the same open connection, before the read-back
                        ' below.
                        clsrptSAPExport.Insert(oConn, nowTime, strCode, CStr(dr("Description")), CInt(parts(0)))
                    End If
                Next

                ' Rows that share a code and description collapse into one. For example,
                ' quantities 3 and 2 for the same code give a single row with 5.
                strSQL = "SELECT SAPExportCode AS Code, SAPExportDescription AS Description, SUM(SAPExportQuantity) AS Qty FROM rptSAPExport " + _
                         "WHERE (SAPExportCtreated = @Created) " + _
                         "GROUP BY SAPExportCode, SAPExportDescription ORDER BY Code"

                Using oCmd As New SqlClient.SqlCommand(strSQL, oConn)
                    ' Only this run's rows are read back: each was inserted with nowTime as its
                    ' created time.
                    oCmd.Parameters.AddWithValue("@Created", nowTime)
                    Dim oDA As New SqlClient.SqlDataAdapter(oCmd)
                    ds = New DataSet
                    oDA.Fill(ds, "tTransactions")
                End Using

            End If

            oConn.Close()

        End Using
        Return ds
    End Function

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        GenerateSAPOrderExcel()
    End Sub

    Private Sub frmSAPExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range is the past seven days up to now.
        Me.dtFrom.Value = Now.AddDays(-7)
        Me.dtTo.Value = Now
    End Sub
End Class

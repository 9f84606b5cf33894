' Prints labels for an asset, a contact or a prepared dataset. The asset and contact methods each
' query one record into a table with AssetNo and Description columns and add a Quantity column.
' Settings.PrintFromExLabelSdk then picks one of two routes for the first table. It is either
' passed to ExLabelPrinting, or written to a CSV file that mdlGeneralBartender then prints through
' the label template at strLabelPath. FormatData reshapes job and task rows into a fresh
' five-column dataset.
Imports Valtatia.ExLabel.SDK

Public Class clsPrintLabel

    ''' <summary>
    ''' Copies JobNo, JobDescription, TaskNumber, TaskDescription and TaskOrder from every row of
    ''' the input's first table into string columns of a new one-table DataSet, so non-string values
    ''' are converted on assignment. An empty source table yields an empty table, and a source table
    ''' lacking any of these columns throws.
    ''' </summary>
    Private Shared Function FormatData(ByVal dsDetails As DataSet) As DataSet

        Dim dsNew As New DataSet
        Dim dtNew As New DataTable
        Dim drNewRow As DataRow
        Dim dcJobNo As New DataColumn("JobNo", Type.GetType("System.String"))
        Dim dcJobDescription As New DataColumn("JobDescription", Type.GetType("System.String"))
        Dim dcTaskNumber As New DataColumn("TaskNumber", Type.GetType("System.String"))
        Dim dcTaskDescription As New DataColumn("TaskDescription", Type.GetType("System.String"))
        Dim dcOrder As New DataColumn("TaskOrder", Type.GetType("System.String"))

        dtNew.Columns.Add(dcJobNo)
        dtNew.Columns.Add(dcJobDescription)
        dtNew.Columns.Add(dcTaskNumber)
        dtNew.Columns.Add(dcTaskDescription)
        dtNew.Columns.Add(dcOrder)

        For i As Integer = 0 To dsDetails.Tables(0).Rows.Count - 1

            drNewRow = dtNew.NewRow
            drNewRow.Item("JobNo") = dsDetails.Tables(0).Rows(i).Item("JobNo")
            drNewRow.Item("JobDescription") = dsDetails.Tables(0).Rows(i).Item("JobDescription")
            drNewRow.Item("TaskNumber") = dsDetails.Tables(0).Rows(i).Item("TaskNumber")
            drNewRow.Item("TaskDescription") = dsDetails.Tables(0).Rows(i).Item("TaskDescription")
            drNewRow.Item("TaskOrder") = dsDetails.Tables(0).Rows(i).Item("TaskOrder")
            dtNew.Rows.Add(drNewRow)

        Next i

        dsNew.Tables.Add(dtNew)

        Return dsNew

    End Function

    Public Shared Sub PrintProductLabel(ByVal strAssetNo As String, ByVal strLabelPath As String, ByVal intQty As Integer, ByVal blnIsItem As Boolean, Optional ByVal blnMultiplePrint As Boolean = False)
        Dim cLabel As clsCSVFormat
        Dim cGeneral As New mdlGeneralBartender
        Dim dsLabel As New DataSet
        Dim strSql As String

        ' Joining to eaAssetType supplies the type description, aliased as Description so asset
        ' and contact labels share the same column names.
        strSql = "SELECT eaAsset.AssetNo, eaAssetType.AssetTypeDescription as [Description] " _
                + "FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " _
                + "WHERE (eaAsset.AssetNo = @AssetNo)"

        Using sqlConn = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            Dim sqlComm As New SqlClient.SqlCommand(strSql, sqlConn)
            sqlConn.Open()
            sqlComm.Parameters.AddWithValue("@AssetNo", strAssetNo).Value = strAssetNo
            Dim da As New SqlClient.SqlDataAdapter(sqlComm)
            ' Fill creates the table even when no asset matches, so Tables(0) below exists. With
            ' zero rows, nothing is printed from data.
            da.Fill(dsLabel, "eaAsset")
            sqlConn.Close()
        End Using


        ' The column is untyped, so it holds strings: intQty 3 is stored as "3" on every row.
        dsLabel.Tables(0).Columns.Add("Quantity")

        For i As Integer = 0 To dsLabel.Tables(0).Rows.Count - 1
            dsLabel.Tables(0).Rows(i)("Quantity") = intQty
        Next

        If Settings.PrintFromExLabelSdk Then
            Dim lbl As New ExLabelPrinting
            lbl.ExLabelFilePath = strLabelPath
            ' On the SDK route the copy count is set directly from intQty, in addition to the
            ' Quantity column.
            lbl.NumberOfCopies = intQty
            If dsLabel.Tables.Count > 0 Then
                lbl.PrintLabel(dsLabel.Tables(0), "", True)
            End If
        Else
            Dim strCsvFileName As String = Settings.csvLabelPath
            If (String.IsNullOrEmpty(strCsvFileName)) Then
                ' An empty csvLabelPath setting falls back to this fixed file path.
                cLabel = New clsCSVFormat(dsLabel, "c:\labels\csvLabel.csv")
            Else
                cLabel = New clsCSVFormat(dsLabel, strCsvFileName)
            End If
            ' The CSV is written before OpenLabelAndPrint so the file is on disk when the template
            ' is printed. The DoEvents calls let pending window messages run in between.
            cLabel.writeData()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            dsLabel.Dispose()
            ' The copy count passed here is 1, so on this route intQty reaches the label only
            ' through the Quantity column of the CSV.
            cGeneral.OpenLabelAndPrint(strLabelPath, 1)
            ' CloseBartender is called only when blnMultiplePrint is True.
            If blnMultiplePrint Then
                cGeneral.CloseBartender()
            End If
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as PrintProductLabel, but the data comes from a contact record.
    ''' </summary>
    Public Shared Sub PrintContactLabel(ByVal lngContactID As Long, ByVal strLabelPath As String, ByVal intQty As Integer, ByVal blnIsItem As Boolean, Optional ByVal blnMultiplePrint As Boolean = False)
        Dim cLabel As clsCSVFormat
        Dim cGeneral As New mdlGeneralBartender
        Dim dsLabel As New DataSet
        Dim strSql As String

        ' ContactCode is aliased as AssetNo so the same label columns fit. Under SQL Server's
        ' default null handling, a NULL first or last name makes Description NULL.
        strSql = "SELECT ContactCode AS [AssetNo], ContactFirstName + N' ' + ContactLastName AS [Description] " _
                    + "FROM xContacts " _
                    + "WHERE (ContactID = @ContactID)"

        Using sqlConn = New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
            Dim sqlComm As New SqlClient.SqlCommand(strSql, sqlConn)
            sqlConn.Open()
            sqlComm.Parameters.AddWithValue("@ContactID", lngContactID).Value = lngContactID
            Dim da As New SqlClient.SqlDataAdapter(sqlComm)
            da.Fill(dsLabel, "xContacts")
            sqlConn.Close()
        End Using

        dsLabel.Tables(0).Columns.Add("Quantity")

        For i As Integer = 0 To dsLabel.Tables(0).Rows.Count - 1
            dsLabel.Tables(0).Rows(i)("Quantity") = intQty
        Next

        If Settings.PrintFromExLabelSdk Then
            Dim lbl As New ExLabelPrinting
            lbl.ExLabelFilePath = strLabelPath
            lbl.NumberOfCopies = intQty
            If dsLabel.Tables.Count > 0 Then
                lbl.PrintLabel(dsLabel.Tables(0), "", True)
            End If
        Else
            Dim strCsvFileName As String = Settings.csvLabelPath
            If (String.IsNullOrEmpty(strCsvFileName)) Then
                cLabel = New clsCSVFormat(dsLabel, "c:\labels\csvLabel.csv")
            Else
                cLabel = New clsCSVFormat(dsLabel, strCsvFileName)
            End If
            cLabel.writeData()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            dsLabel.Dispose()
            cGeneral.OpenLabelAndPrint(strLabelPath, 1)
            If blnMultiplePrint Then
                cGeneral.CloseBartender()
            End If
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Prints every row of a dataset the caller has already shaped. No quantity column is added
    ''' here.
    ''' </summary>
    Public Shared Sub PrintBulkLabels(ByVal ds As DataSet, ByVal strLabelPath As String)
        Dim cLabel As clsCSVFormat
        Dim cGeneral As New mdlGeneralBartender

        If Settings.PrintFromExLabelSdk Then
            Dim lbl As New ExLabelPrinting
            lbl.ExLabelFilePath = strLabelPath
            ' No copy count is set on the SDK route, unlike the single-label methods.
            If ds.Tables.Count > 0 Then
                lbl.PrintLabel(ds.Tables(0), "", True)
            End If
        Else

            Dim strCsvFileName As String = Settings.csvLabelPath
            If (String.IsNullOrEmpty(strCsvFileName)) Then
                ' Only this method creates the folder for the fallback CSV path before writing to
                ' it.
                If Not IO.Directory.Exists("c:\Labels") Then
                    IO.Directory.CreateDirectory("c:\Labels")
                End If
                cLabel = New clsCSVFormat(ds, "c:\Labels\csvLabel.csv")
            Else
                cLabel = New clsCSVFormat(ds, strCsvFileName)
            End If
            cLabel.writeData()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            ' Dispose is called on the caller's DataSet, after its data has been written to the
            ' CSV.
            ds.Dispose()

            ' The copy count comes from the shared g_intQuantity value, not from a parameter.
            cGeneral.OpenLabelAndPrint(strLabelPath, g_intQuantity)
            System.Windows.Forms.Application.DoEvents()

        End If

    End Sub

End Class

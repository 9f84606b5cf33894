''' <summary>
''' Builds report datasets of consumable stock checked out between gdtFrom and gdtTo, either for the
''' department in gDeptName or for each contact listed in gContactCode. Each builder runs a query
''' ordered so that rows for the same asset number sit next to each other. It then walks those rows,
''' adds up the quantity parsed from each transaction comment, and writes one summary row whenever
''' the asset number changes. CreateDatasetContacts calls GetContacts once per contact ID on a
''' single open connection, and resets its running totals between contacts.
''' </summary>
Public Class clsConsumableUsageReport


    ''' <summary>
    ''' Returns a new DataSet holding one table with one row per run of consecutive transactions for
    ''' the same asset, with the quantities summed across that run.
    ''' </summary>
    Friend Shared Function CreateDatasetDepartment() As DataSet
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim sql As String
        Dim ds As DataSet
        Dim ds1 As DataSet

        Dim dt As DataTable
        Dim dr As DataRow

        Dim colDepartment As DataColumn
        Dim colCategory As DataColumn
        Dim colAssetNo As DataColumn
        Dim colAssetType As DataColumn
        Dim colQty As DataColumn
        Dim strTempDepartment As String
        Dim strTempCategory As String
        Dim strTempAssetNo As String
        Dim strTempAssetType As String
        Dim intTempQty As Integer
        Dim strTempAssetNoTwo As String
        Dim strSplit As String()

        ds = New DataSet

        ' Only 'Check Out' transactions of consumable assets are returned. The date range covers
        ' whole days, from midnight on gdtFrom to 23:59:59 on gdtTo. Sorting by department,
        ' category and asset number keeps each asset's transactions together for the grouping loop
        ' below.
        sql = "SELECT xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaTransaction.TransactionComments, eaAsset.AssetNo, " &
              "eaAssetType.AssetTypeName, xContacts.ContactFirstName, xContacts.ContactLastName, eaAsset.DepartmentID AS Qty " &
              "FROM eaTransaction INNER JOIN " &
              "eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN " &
              "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " &
              "xDepartment ON xContacts.DepartmentID = xDepartment.DepartmentID INNER JOIN " &
              "eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " &
              "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
              "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " &
              "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) AND " &
              "(eaTransactionTypes.TransactionTypeDescription LIKE 'Check Out') AND (eaAsset.AssetIsConsumable = 1) AND (xDepartment.DepartmentName LIKE @DepartmentName) " &
              "ORDER BY xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, eaTransaction.TransactionDate"

        Using cnn As New SqlClient.SqlConnection(gConnectionString)
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cnn.Open()
            ' gDeptName goes into a LIKE comparison unchanged, so any wildcard it holds is
            ' honoured. GetContacts instead swaps in "%" for an empty name or an ".ALL" name
            ' before binding it.
            cmd.Parameters.AddWithValue("@DepartmentName", gDeptName)
            adp = New SqlClient.SqlDataAdapter(cmd)
            adp.Fill(ds, "tTransactions")
            cnn.Close()
        End Using

        ds1 = New DataSet
        dt = New DataTable

        ' These columns define the output table that the report reads, which is separate from the
        ' raw query result.
        colDepartment = New DataColumn("Department", Type.GetType("System.String"))
        colCategory = New DataColumn("Category", Type.GetType("System.String"))
        colAssetNo = New DataColumn("AssetNo", Type.GetType("System.String"))
        colAssetType = New DataColumn("AssetType", Type.GetType("System.String"))
        colQty = New DataColumn("Qty", Type.GetType("System.Int32"))

        dt.Columns.Add(colDepartment)
        dt.Columns.Add(colCategory)
        dt.Columns.Add(colAssetNo)
        dt.Columns.Add(colAssetType)
        dt.Columns.Add(colQty)

        ' If nothing matched, the returned table still has all five columns but no rows.
        If ds.Tables(0).Rows.Count > 0 Then
            ' The tracker starts at the first row's asset number, so the first iteration takes the
            ' accumulate branch and does not write an empty row.
            strTempAssetNoTwo = ds.Tables(0).Rows(0).Item("AssetNo")

            For Each r As DataRow In ds.Tables(0).Rows
                ' While the asset number matches the previous row, the captured fields are
                ' refreshed and the quantity is added to the running total.
                If strTempAssetNoTwo = r.Item("AssetNo") Then

                    strTempDepartment = r.Item("DepartmentName")
                    strTempCategory = r.Item("AssetCategoryDescription")
                    strTempAssetNo = r.Item("AssetNo")
                    strTempAssetType = r.Item("AssetTypeName")
                    ' The quantity is the text before the first "Item(s)" in the comment. For
                    ' example, "4 Item(s) issued" gives 4, so two such rows for one asset total 8.
                    ' A comment whose leading part is not numeric makes CInt throw.
                    strSplit = Split(r.Item("TransactionComments"), "Item(s)")
                    intTempQty = intTempQty + CInt(strSplit(0))

                Else
                    ' The asset number has changed, so the finished group is written out with the
                    ' values captured from its last row.
                    dr = dt.NewRow

                    dr.Item("Department") = strTempDepartment
                    dr.Item("Category") = strTempCategory
                    dr.Item("AssetNo") = strTempAssetNo
                    dr.Item("AssetType") = strTempAssetType
                    dr.Item("Qty") = intTempQty

                    dt.Rows.Add(dr)
                    strTempDepartment = r.Item("DepartmentName")
                    strTempCategory = r.Item("AssetCategoryDescription")
                    strTempAssetNo = r.Item("AssetNo")
                    strTempAssetType = r.Item("AssetTypeName")
                    strSplit = Split(r.Item("TransactionComments"), "Item(s)")
                    ' The total restarts from this row's own quantity instead of accumulating,
                    ' because this row opens the new group.
                    intTempQty = CInt(strSplit(0))
                End If
                strTempAssetNoTwo = r.Item("AssetNo")
            Next

            ' The loop only writes a group when the next one begins, so the last group has to be
            ' written here.
            dr = dt.NewRow

            dr.Item("Department") = strTempDepartment
            dr.Item("Category") = strTempCategory
            dr.Item("AssetNo") = strTempAssetNo
            dr.Item("AssetType") = strTempAssetType
            dr.Item("Qty") = intTempQty

            dt.Rows.Add(dr)

            intTempQty = 0

        End If

        ds1.Tables.Add(dt)

        Return ds1

    End Function
    ''' <summary>
    ''' Runs the contact-level consumable check-out query for one contact ID on the caller's
    ''' connection and returns the raw rows in table "tTransactions".
    ''' </summary>
    Friend Shared Function GetContacts(ByVal cnn As SqlClient.SqlConnection, ByVal lngContactID As Long) As DataSet
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim sql As String = ""

        Dim ds As DataSet
        Dim strWhere As String
        Dim strDepartment As String
        ds = New DataSet

        ' An empty department name, or one containing ".ALL" in any letter case (for example
        ' "Deck.all"), becomes "%", which makes the LIKE filter match every department.
        If String.IsNullOrEmpty(gDeptName) Then
            strDepartment = "%"
        Else
            If InStr(UCase(gDeptName), ".ALL") > 0 Then
                strDepartment = "%"
            Else
                strDepartment = gDeptName
            End If
        End If

        ' The filters are the same as in the department query, plus an exact match on the contact.
        ' The contact ID is a Long, so it is concatenated into the SQL as digits.
        strWhere = "(eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd") & " 23:59:59', 102)) AND " &
              "(eaTransactionTypes.TransactionTypeDescription LIKE 'Check Out') AND (eaAsset.AssetIsConsumable = 1) AND (xDepartment.DepartmentName LIKE @DepartmentName) AND (xContacts.ContactID = " & lngContactID & ") "


        ' The extra join to xSalutation supplies SalutationName. Contacts without a matching
        ' salutation row drop out because the join is an inner join. Ordering by contact name and
        ' then asset number keeps each asset's rows adjacent.
        sql = "Select xDepartment.DepartmentName, xSalutation.SalutationName, eaAssetCategory.AssetCategoryDescription, eaTransaction.TransactionComments, " &
              "eaAsset.AssetNo, eaAssetType.AssetTypeName, xContacts.ContactFirstName, xContacts.ContactLastName, eaAsset.DepartmentID As Qty FROM eaTransaction INNER JOIN " &
              "eaTransactionTypes On eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN " &
              "xContacts On eaTransaction.ContactID = xContacts.ContactID INNER JOIN " &
              "xDepartment On xContacts.DepartmentID = xDepartment.DepartmentID INNER JOIN " &
              "eaAsset On eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " &
              "eaAssetType On eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
              "eaAssetCategory On eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " &
              "xSalutation ON xContacts.SalutationID = xSalutation.SalutationID " &
              "WHERE " & strWhere &
              "ORDER BY xContacts.ContactLastName, xContacts.ContactFirstName, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetNo, eaTransaction.TransactionDate"

        ' The connection is owned by the caller. It must already be open and is left open here.
        cmd = New SqlClient.SqlCommand(sql, cnn)
        cmd.Parameters.AddWithValue("@DepartmentName", strDepartment)
        adp = New SqlClient.SqlDataAdapter(cmd)
        adp.Fill(ds, "tTransactions")

        Return ds

    End Function
    ''' <summary>
    ''' Builds one summary table for all contacts in gContactCode, with one row per contact per run
    ''' of the same asset number, including the contact's name and salutation.
    ''' </summary>
    Friend Shared Function CreateDatasetContacts() As DataSet
        Dim ds As DataSet
        Dim ds2 As DataSet

        Dim dt As DataTable
        Dim dr As DataRow

        Dim colDepartment As DataColumn
        Dim colContact As DataColumn
        Dim colCategory As DataColumn
        Dim colAssetNo As DataColumn
        Dim colAssetType As DataColumn
        Dim colQty As DataColumn
        Dim colFirstName As DataColumn
        Dim colLastName As DataColumn


        Dim strTempDepartment As String
        Dim strTempSalutation As String
        Dim strTempFirstName As String
        Dim strTempLastName As String
        Dim strTempCategory As String
        Dim strTempAssetNo As String
        Dim strTempAssetType As String
        Dim intTempQty As Integer
        Dim strTempAssetNoTwo As String
        Dim strSplit As String()
        Dim strContactCode As String()



        ds = New DataSet
        dt = New DataTable

        colDepartment = New DataColumn("Department", Type.GetType("System.String"))
        ' The "Crew" column is filled from the salutation name, not from a contact name.
        colContact = New DataColumn("Crew", Type.GetType("System.String"))
        colCategory = New DataColumn("Category", Type.GetType("System.String"))
        colAssetNo = New DataColumn("AssetNo", Type.GetType("System.String"))
        colAssetType = New DataColumn("AssetType", Type.GetType("System.String"))
        colQty = New DataColumn("Qty", Type.GetType("System.Int32"))
        colFirstName = New DataColumn("FirstName", Type.GetType("System.String"))
        colLastName = New DataColumn("LastName", Type.GetType("System.String"))


        dt.Columns.Add(colDepartment)
        dt.Columns.Add(colContact)
        dt.Columns.Add(colFirstName)
        dt.Columns.Add(colLastName)
        dt.Columns.Add(colCategory)
        dt.Columns.Add(colAssetNo)
        dt.Columns.Add(colAssetType)
        dt.Columns.Add(colQty)

        ' gContactCode is a colon-separated list of contact IDs. For example, "12:40:" gives "12",
        ' "40" and an empty entry, which the loop skips.
        strContactCode = Split(gContactCode, ":")
        Using cnn As New SqlClient.SqlConnection(gConnectionString)

            ' One connection is opened here and shared by every GetContacts call in the loop. The
            ' Using block closes it even if a conversion throws.
            cnn.Open()

            For i As Integer = 0 To strContactCode.Length - 1
                If Not String.IsNullOrEmpty(strContactCode(i)) Then
                    ds2 = GetContacts(cnn, CLng(strContactCode(i)))
                    ' A contact with no matching transactions adds no rows.
                    If ds2.Tables(0).Rows.Count > 0 Then
                        ' Seeding from this contact's first row keeps the first comparison from
                        ' writing a row left over from an earlier contact.
                        strTempAssetNoTwo = ds2.Tables(0).Rows(0).Item("AssetNo")

                        For Each r As DataRow In ds2.Tables(0).Rows
                            If strTempAssetNoTwo = r.Item("AssetNo") Then

                                strTempDepartment = r.Item("DepartmentName")
                                strTempSalutation = r.Item("SalutationName")
                                strTempFirstName = r.Item("ContactFirstName")
                                strTempLastName = r.Item("ContactLastName")
                                strTempCategory = r.Item("AssetCategoryDescription")
                                strTempAssetNo = r.Item("AssetNo")
                                strTempAssetType = r.Item("AssetTypeName")
                                strSplit = Split(r.Item("TransactionComments"), "Item(s)")
                                ' Same accumulation as the department report. For example,
                                ' comments "2 Item(s)" and "3 Item(s)" on one asset give Qty 5.
                                intTempQty = intTempQty + CInt(strSplit(0))

                            Else
                                dr = dt.NewRow

                                dr.Item("Department") = strTempDepartment
                                dr.Item("Crew") = strTempSalutation
                                dr.Item("FirstName") = strTempFirstName
                                dr.Item("LastName") = strTempLastName
                                dr.Item("Category") = strTempCategory
                                dr.Item("AssetNo") = strTempAssetNo
                                dr.Item("AssetType") = strTempAssetType
                                dr.Item("Qty") = intTempQty

                                dt.Rows.Add(dr)
                                strTempDepartment = r.Item("DepartmentName")
                                strTempSalutation = r.Item("SalutationName")
                                strTempFirstName = r.Item("ContactFirstName")
                                strTempLastName = r.Item("ContactLastName")
                                strTempCategory = r.Item("AssetCategoryDescription")
                                strTempAssetNo = r.Item("AssetNo")
                                strTempAssetType = r.Item("AssetTypeName")
                                strSplit = Split(r.Item("TransactionComments"), "Item(s)")
                                intTempQty = CInt(strSplit(0))
                            End If
                            strTempAssetNoTwo = r.Item("AssetNo")
                        Next

                        ' The last asset group of this contact is written out after its rows are
                        ' exhausted.
                        dr = dt.NewRow

                        dr.Item("Department") = strTempDepartment
                        dr.Item("Crew") = strTempSalutation
                        dr.Item("FirstName") = strTempFirstName
                        dr.Item("LastName") = strTempLastName
                        dr.Item("Category") = strTempCategory
                        dr.Item("AssetNo") = strTempAssetNo
                        dr.Item("AssetType") = strTempAssetType
                        dr.Item("Qty") = intTempQty

                        dt.Rows.Add(dr)

                        intTempQty = 0

                    End If
                    ' Clearing every captured value keeps one contact's data from carrying over
                    ' into the next contact's first group.
                    strTempDepartment = ""
                    strTempSalutation = ""
                    strTempFirstName = ""
                    strTempLastName = ""
                    strTempCategory = ""
                    strTempAssetNo = ""
                    strTempAssetType = ""
                    intTempQty = 0

                    ' Clearing releases this contact's rows before the next GetContacts call fills
                    ' a fresh DataSet.
                    ds2.Clear()
                End If
            Next
            cnn.Close()
        End Using

        ds.Tables.Add(dt)

        Return ds

    End Function
End Class

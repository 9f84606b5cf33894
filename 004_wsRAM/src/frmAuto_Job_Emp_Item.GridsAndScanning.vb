' Fills two Infragistics grids (assets and consumables) and a contact combo from SQL Server,
' switches the form between check-in and check-out modes, and processes each scanned or typed
' code. A code goes through ReceivedData, which checks it against the configured passwords,
' resolves it to an AssetID, writes the check-in or check-out, then calls PopulateDGAssets.
' PopulateDGAssets appends the asset number to m_strSearchAssetNo, a "::"-joined list that Display
' resets, and re-queries every asset in that list. The InitializeLayout handlers style whichever
' query shape was bound, and InitializeRow colours overdue rows. Option Compare Text makes plain
' string comparisons and InStr case-insensitive here, unless a call passes CompareMethod.Binary.
Option Compare Text

Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

' The kiosk's grids, its mode switch and the handling of a scanned or typed code, which the
' handlers call: those of frmAutoCheckInOut (.Grids, .ButtonsAndKeyboard and .LoadAndCheckInOut.vb), on
' this form (no overdue label; the check-in is saved at once, not on a worker).
Partial Public Class frmAuto_Job_Emp_Item
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the assets currently checked out to the contact chosen in cbCheckedOutTo into
    ''' dgAssets. Unlike PopulateDGAssets, the result also carries AssetDueBackDate and
    ''' TransactionDate, so the optional date columns in dgAssets_InitializeLayout and the overdue
    ''' colouring apply.
    ''' </summary>
    Private Function PopulateCheckedOut(ByVal SQLConnection As SqlConnection) As Integer
        Try
            Application.DoEvents()
            Dim ds As New DataSet
            Dim strQuery As String
            Dim SelectCMD As SqlCommand
            Dim da As SqlDataAdapter
            Dim i As Integer
            Dim lngTransactionType As Long
            Dim strDate As String
            ' The selected ContactID is turned into its contact code and kept in the global, which
            ' the LIKE below matches as given. Without % or _ in the code, that is one exact code.
            ApplicationVariables.gContactCode = clsxContacts.GetCode(SQLConnection, cbCheckedOutTo.Value)
            ' The current time is stored as a string and converted back with CDate, so only its
            ' day part is used for the upper bound. For example, a run at 14:05 on any day
            ' produces an upper bound of that day at 23:59:59, and the range starts at 2000-01-01.
            strDate = Now
            ' Only transactions of the "Check Out" type are matched, through @TransactionTypeID.
            lngTransactionType = clsDatabaseFunctions.TransactionTypeID("Check Out")
            ' Only the current transaction per asset (TransactionIsCurrent = 1) is used, and only
            ' for non-disposed assets flagged as checked out, newest first. The INNER JOINs drop
            ' any asset that lacks a matching type, location, site, condition, department,
            ' category or contact row.
            strQuery = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaAsset.AssetSerialNo, " & _
            "eaSite.SiteDescription, eaLocation.LocationDescription, eaCondition.ConditionDescription, " & _
            "xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, " & _
            " eaAsset.AssetIsCheckedOut, eaAsset.AssetDueBackDate, eaTransaction.TransactionDate " & _
            "FROM eaAsset INNER JOIN " & _
            "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
            "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
            "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
            "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
            "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
            "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
            "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN " & _
            "xContacts ON eaTransaction.ContactID = xContacts.ContactID " & _
            "WHERE (eaAsset.AssetIsCheckedOut = 1) " & _
            "AND (eaAsset.AssetIsDisposed = 0) " & _
            "AND (xContacts.ContactCode LIKE @ContactCode) AND " & _
            " (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND CONVERT(DATETIME,'" & Format(CDate(strDate), "yyyy-MM-dd") & " 23:59:59', 102)) " & _
            "AND (eaTransaction.TransactionIsCurrent = 1) " & _
            "AND (eaTransaction.TransactionTypeID = @TransactionTypeID) " & _
            "ORDER BY eaTransaction.TransactionDate DESC"

            SelectCMD = New SqlCommand(strQuery, SQLConnection)
            With SelectCMD
                .Parameters.AddWithValue("@ContactCode", ApplicationVariables.gContactCode).Value = ApplicationVariables.gContactCode
                .Parameters.AddWithValue("@TransactionTypeID", lngTransactionType).Value = lngTransactionType
            End With
            da = New SqlDataAdapter(SelectCMD)
            da.Fill(ds, "tTransactions")
            ' The view button turns red and is enabled when the contact has checked-out assets,
            ' and is disabled when there are none. Its colour is not reset in the empty case.
            If ds.Tables(0).Rows.Count > 0 Then
                btnViewAssetCheckedOut.Appearance.ForeColor = Color.Red
                btnViewAssetCheckedOut.Enabled = True
            Else
                btnViewAssetCheckedOut.Enabled = False
            End If
            ' The whole DataSet is bound, so the grid shows its first table, "tTransactions".
            ' Binding fires dgAssets_InitializeLayout and then dgAssets_InitializeRow for every
            ' row.
            dgAssets.DataSource = ds
            ' The active row is cleared, and row 0 is explicitly deactivated, so the list opens
            ' with nothing selected.
            dgAssets.ActiveRow = Nothing
            If ds.Tables(0).Rows.Count > 0 Then
                dgAssets.Rows(0).Activated = False
            End If
            dgAssets.DisplayLayout.Appearance.FontData.SizeInPoints = 12
            ' Any failure in this method is logged.
            dgAssets.Refresh()
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - PopulateCheckedOut:" & ex.Message)
        End Try
    End Function

    '##########################################################################################################################################################################################################################
    Private Sub PopulateDGAssets(ByVal SQLConnection As SqlConnection, ByVal strAssetNo As String)
        ' Re-queries dgAssets for every asset number scanned since the last Display, keeping
        ' earlier results on screen as new scans arrive. The function returns early, without
        ' re-querying, when strAssetNo is already in the list.
        Try
            Dim ds As DataSet
            Dim strQuery As String
            Dim SelectCMD As SqlCommand
            Dim da As SqlDataAdapter
            Dim strWhere As String = ""
            Dim strSQL As String = ""
            Dim arrSearchAssetNo() As String
            Application.DoEvents()
            ' This restores the button's caption and red colour each time the scanned-asset list
            ' is shown.
            btnViewAssetCheckedOut.Text = "View Asset Checked Out"
            btnViewAssetCheckedOut.Appearance.ForeColor = Color.Red
            ' This base filter excludes disposed and consumable assets. Consumables are shown in
            ' dgConsumables instead.
            strWhere = "(eaAsset.AssetIsDisposed = 0) AND (eaAsset.AssetIsConsumable = 0)"
            If String.IsNullOrEmpty(m_strSearchAssetNo) Then
                m_strSearchAssetNo = strAssetNo
            Else
                ' Both the list and the new number are wrapped in "::" so that only whole entries
                ' match. For example, with the list "A1::A12", scanning "A1" finds "::A1::" and
                ' exits, while "A2" is appended. Because of Option Compare Text, "a1" would also
                ' match "A1".
                If InStr("::" & m_strSearchAssetNo & "::", "::" & strAssetNo & "::") > 0 Then
                    'the search number is already in the search string, so leave
                    Exit Sub
                Else
                    'the number is not in the search string so add it
                    m_strSearchAssetNo = m_strSearchAssetNo & "::" & strAssetNo
                End If
            End If
            ' This is empty only when the list and strAssetNo were both empty, and then every
            ' non-disposed, non-consumable asset is listed.
            If Not String.IsNullOrEmpty(m_strSearchAssetNo) Then
                arrSearchAssetNo = Split(m_strSearchAssetNo, "::", -1, CompareMethod.Binary)
                For i As Integer = 0 To arrSearchAssetNo.Length - 1
                    If Not String.IsNullOrEmpty(arrSearchAssetNo(i)) Then
                        If String.IsNullOrEmpty(strSQL) Then
                            ' Each term carries its own copy of the base filter because AND binds
                            ' tighter than OR. For the list "A1::A2" this gives: WHERE (AssetNo
                            ' LIKE @AssetNo0) AND base OR (AssetNo LIKE @AssetNo1) AND base.
                            strSQL = "WHERE (eaAsset.AssetNo LIKE @AssetNo" & i & ") AND " & strWhere
                        Else
                            strSQL = strSQL & " OR (eaAsset.AssetNo LIKE @AssetNo" & i & ") AND " & strWhere
                        End If
                    End If
                Next
            Else
                strSQL = "WHERE " & strWhere
            End If
            strQuery = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, " & _
            "eaAsset.AssetSerialNo, eaSite.SiteDescription, eaLocation.LocationDescription, " & _
            "eaCondition.ConditionDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut " & _
            "FROM eaAsset INNER JOIN " & _
            "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
            "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
            "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
            "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " & _
            "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
            "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID " & _
            strSQL

            ' The placeholder is removed only after the query text has been built, so its
            ' parameter is still added for this one query. With it gone, the list is left empty or
            ' starting with "::", and the next scan seeds or appends real numbers. This Replace is
            ' case-sensitive.
            m_strSearchAssetNo = Replace(m_strSearchAssetNo, "CyrofenAssetSystem", "", 1, -1, CompareMethod.Binary)
            SelectCMD = New SqlCommand(strQuery, SQLConnection)
            If arrSearchAssetNo IsNot Nothing Then
                For i As Integer = 0 To arrSearchAssetNo.Length - 1
                    If Not String.IsNullOrEmpty(arrSearchAssetNo(i)) Then
                        ' The parameter names use the array index, so they line up with the names
                        ' written into strSQL, even where empty entries leave gaps in the
                        ' numbering.
                        SelectCMD.Parameters.AddWithValue("@AssetNo" & i, arrSearchAssetNo(i))
                    End If
                Next
            End If
            da = New SqlDataAdapter(SelectCMD)

            ds = New DataSet
            da.Fill(ds, "table")
            ' A table without the due-back or checkout date columns is bound here. As a result,
            ' the optional layout blocks are skipped, and dgAssets_InitializeRow fails inside its
            ' Try for every row, leaving the rows uncoloured.
            dgAssets.DataSource = ds.Tables(0)
            dgAssets.ActiveRow = Nothing
            dgAssets.DisplayLayout.Appearance.FontData.SizeInPoints = 12
            dgAssets.Refresh()
            ' This selects the first result. When the query returns no rows, Rows(0) raises an
            ' exception, which is caught and logged below.
            dgAssets.Rows(0).Activate()
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - PopulateDG:" & ex.Message)
        End Try

    End Sub

    '##########################################################################################################################################################################################################################
    Private Sub dgAssets_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dgAssets.InitializeLayout
        ' This runs each time a new data source is bound to dgAssets. Columns named without a
        ' check must exist in both the PopulateDGAssets and PopulateCheckedOut results, or the
        ' remaining layout steps are skipped and the exception is logged.
        Try
            dgAssets.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4

            ' The band allows updates, but every visible column is set to NoEdit, so cells can be
            ' activated and not edited.
            dgAssets.DisplayLayout.Bands(0).Override.AllowUpdate = _
                Infragistics.Win.DefaultableBoolean.True

            dgAssets.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

            dgAssets.DisplayLayout.Bands(0).Columns("AssetNo").Width = 50
            dgAssets.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
            dgAssets.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

            dgAssets.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 200
            dgAssets.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
            dgAssets.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

            dgAssets.DisplayLayout.Bands(0).Columns("AssetSerialNo").Hidden = True
            dgAssets.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True

            dgAssets.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 60
            ' The location column's header comes from the configured location name rather than a
            ' fixed caption.
            dgAssets.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = ApplicationVariables.g_strLocationName
            dgAssets.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Activation.NoEdit

            dgAssets.DisplayLayout.Bands(0).Columns("ConditionDescription").Width = 60
            dgAssets.DisplayLayout.Bands(0).Columns("ConditionDescription").Header.Caption = "Condition"
            dgAssets.DisplayLayout.Bands(0).Columns("ConditionDescription").CellActivation = Activation.NoEdit
            dgAssets.DisplayLayout.Bands(0).Columns("DepartmentName").Hidden = True

            dgAssets.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 50
            dgAssets.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
            dgAssets.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

            dgAssets.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
            dgAssets.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Hidden = True
            ' AssetDueBackDate and TransactionDate come only from PopulateCheckedOut's query, so
            ' IndexOf is used to test for them before they are styled.
            If dgAssets.DisplayLayout.Bands(0).Columns.IndexOf("AssetDueBackDate") > -1 Then
                dgAssets.DisplayLayout.Bands(0).Columns("AssetDueBackDate").Width = 80
                dgAssets.DisplayLayout.Bands(0).Columns("AssetDueBackDate").Header.Caption = "Due Back Date"
                dgAssets.DisplayLayout.Bands(0).Columns("AssetDueBackDate").CellActivation = Activation.NoEdit
                dgAssets.DisplayLayout.Bands(0).Columns("AssetDueBackDate").Format = "dd/MM/yyyy"
            End If
            If dgAssets.DisplayLayout.Bands(0).Columns.IndexOf("TransactionDate") > -1 Then
                dgAssets.DisplayLayout.Bands(0).Columns("TransactionDate").Width = 80
                dgAssets.DisplayLayout.Bands(0).Columns("TransactionDate").Header.Caption = "Checkout Date"
                dgAssets.DisplayLayout.Bands(0).Columns("TransactionDate").CellActivation = Activation.NoEdit
                dgAssets.DisplayLayout.Bands(0).Columns("TransactionDate").Format = "dd/MM/yyyy"
            End If
            ' ScanDate is formatted as a time of day only, unlike the two date columns above.
            If dgAssets.DisplayLayout.Bands(0).Columns.IndexOf("ScanDate") > -1 Then
                dgAssets.DisplayLayout.Bands(0).Columns("ScanDate").Width = 60
                dgAssets.DisplayLayout.Bands(0).Columns("ScanDate").Header.Caption = "Checkin Date"
                dgAssets.DisplayLayout.Bands(0).Columns("ScanDate").CellActivation = Activation.NoEdit
                dgAssets.DisplayLayout.Bands(0).Columns("ScanDate").Format = "HH:mm:ss"
            End If
        Catch ex As Exception
            LogException(ex)
        End Try
    End Sub

    '##########################################################################################################################################################################################################################
    Private Sub dgAssets_InitializeRow(ByVal sender As Object, ByVal e As InitializeRowEventArgs) Handles dgAssets.InitializeRow
        ' Colours a row red when its asset is more days past its due-back date than the configured
        ' OverDueDayWarning allows.
        Dim dateDueBack As Date
        ' Midnight today is subtracted from the due-back date, and TimeSpan.Days drops any partial
        ' day. With a threshold of 1, an asset due on the 10th turns red on the 12th (2 > 1) but
        ' not on the 11th (1 is not > 1).
        Dim dateToday As Date = Now.Date
        Dim tsDiff As TimeSpan
        Try
            ' A missing AssetDueBackDate column or a null value makes CDate throw. The empty Catch
            ' below then leaves the row with its default colours.
            dateDueBack = CDate(e.Row.Cells("AssetDueBackDate").Value)
            tsDiff = dateToday - dateDueBack
            'change row color if outstanding > X days
            Dim strOverdueDayWarning As String = clsxConfigurations.GetValue("OverDueDayWarning")
            If String.IsNullOrEmpty(strOverdueDayWarning) Then
                strOverdueDayWarning = 1
                clsxConfigurations.Insert("OverDueDayWarning", strOverdueDayWarning, "Over Due Day Warning")
            End If
            If tsDiff.Days > CInt(strOverdueDayWarning) Then
                e.Row.Appearance.ForeColor = Color.White
                e.Row.Appearance.BackColor = Color.Red
                e.Row.Appearance.BackColor2 = Color.Red
                Application.DoEvents()
            End If

        Catch ex As Exception

        End Try
    End Sub

    '##########################################################################################################################################################################################################################
    Private Sub PopulateDGConsumables(ByVal SQLConnection As SqlConnection, ByVal blnIsCheckIn As Boolean)
        ' Lists today's consumable transactions in dgConsumables. In check-in mode, it lists
        ' "Check In" transactions for any contact (ContactID >= 0). Otherwise, it lists
        ' transactions of every type for the contact selected in cbCheckedOutTo.
        Dim ds As New DataSet
        Dim strQuery As String
        Dim SelectCMD As SqlCommand
        Dim da As SqlDataAdapter
        Dim lngContactID As Long
        ' The type ID is looked up before the Try, so an exception from this lookup reaches the
        ' caller instead of being logged here.
        Dim lngTransactionType As Long = clseaTransactionTypes.GetID(SQLConnection, "Check In")
        Try
            If blnIsCheckIn Then
                lngContactID = 0
                strQuery = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, " & _
                "eaLocation.LocationDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " & _
                "eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut, eaCondition.ConditionDescription " & _
                "FROM eaTransaction INNER JOIN " & _
                "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " & _
                "eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID " & _
                "WHERE (eaTransaction.TransactionDate BETWEEN @DayStart AND @DayEnd)" & _
                " AND (eaAsset.AssetIsDisposed = @AssetIsDisposed) " & _
                "AND (eaAsset.AssetIsConsumable = @AssetIsConsumable) " & _
                "AND (xContacts.ContactID >= @ContactID) " & _
                "AND (eaTransaction.TransactionTypeID = @TransactionTypeID) " & _
                "ORDER BY eaTransaction.TransactionDate DESC"
            Else
                If cbCheckedOutTo.Value Is Nothing Then
                    lngContactID = 0
                End If
                ' Assigning Nothing to a Long yields 0, so when no contact is selected the filter
                ' uses ContactID 0. A DBNull value would throw and be logged.
                lngContactID = cbCheckedOutTo.Value
                strQuery = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, " & _
                "eaLocation.LocationDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, " & _
                "eaAsset.AssetIsDisposed, eaAsset.AssetIsCheckedOut, eaCondition.ConditionDescription " & _
                "FROM eaTransaction INNER JOIN " & _
                "xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN " & _
                "eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN " & _
                "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " & _
                "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
                "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " & _
                "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
                "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
                "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID " & _
                "WHERE (eaTransaction.TransactionDate BETWEEN @DayStart AND @DayEnd)" & _
                " AND (eaAsset.AssetIsDisposed = @AssetIsDisposed) " & _
                "AND (eaAsset.AssetIsConsumable = @AssetIsConsumable) " & _
                "AND (xContacts.ContactID = @ContactID) " & _
                "ORDER BY eaTransaction.TransactionDate DESC"
            End If

            SelectCMD = New SqlCommand(strQuery, SQLConnection)
            ' In check-out mode, @TransactionTypeID is added but not referenced by the query text.
            With SelectCMD
                .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                .Parameters.AddWithValue("@AssetIsConsumable", True).Value = True
                .Parameters.AddWithValue("@ContactID", lngContactID).Value = lngContactID
                .Parameters.AddWithValue("@TransactionTypeID", lngTransactionType).Value = lngTransactionType
                ' The range covers the current calendar day. Today is 00:00:00, and adding 86399
                ' seconds (24 × 3600 − 1) gives 23:59:59 of the same day.
                .Parameters.AddWithValue("@DayStart", Today)
                .Parameters.AddWithValue("@DayEnd", Today.AddSeconds(86399))
            End With
            da = New SqlDataAdapter(SelectCMD)
            da.Fill(ds, "tConsumables")

            Application.DoEvents()
            ' This binding fires dgConsumables_InitializeLayout, which expects the columns from
            ' both query shapes above.
            dgConsumables.DataSource = ds.Tables(0)
            dgConsumables.ActiveRow = Nothing
            dgConsumables.DisplayLayout.Appearance.FontData.SizeInPoints = 12
            dgConsumables.Refresh()

        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - PopulateDGConsumables:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Styles the consumables grid. This handler reports failures with a message box rather than
    ''' writing to the log.
    ''' </summary>
    Private Sub dgConsumables_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dgConsumables.InitializeLayout
        Try

            dgConsumables.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4

            dgConsumables.DisplayLayout.Bands(0).Override.AllowUpdate = _
                Infragistics.Win.DefaultableBoolean.True

            dgConsumables.DisplayLayout.Bands(0).Columns("AssetID").Hidden = True

            dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Width = 90
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").Header.Caption = "Asset No"
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetNo").CellActivation = Activation.NoEdit

            dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Width = 240
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").Header.Caption = "Description"
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetTypeDescription").CellActivation = Activation.NoEdit

            dgConsumables.DisplayLayout.Bands(0).Columns("SiteDescription").Hidden = True

            dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Width = 90
            dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").Header.Caption = ApplicationVariables.g_strLocationName
            dgConsumables.DisplayLayout.Bands(0).Columns("LocationDescription").CellActivation = Activation.NoEdit

            dgConsumables.DisplayLayout.Bands(0).Columns("ConditionDescription").Hidden = True
            dgConsumables.DisplayLayout.Bands(0).Columns("DepartmentName").Hidden = True

            dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Width = 70
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").Header.Caption = "Category"
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetCategoryDescription").CellActivation = Activation.NoEdit

            dgConsumables.DisplayLayout.Bands(0).Columns("AssetIsDisposed").Hidden = True
            dgConsumables.DisplayLayout.Bands(0).Columns("AssetIsCheckedOut").Hidden = True
        Catch ex As Exception
            MessageBox.Show("init")
        End Try
    End Sub

    '##########################################################################################################################################################################################################################
    Private Sub PopulateCheckedOutTo()
        ' Fills cbCheckedOutTo with active contacts, with ContactID as the value. That ContactID
        ' is what PopulateCheckedOut, PopulateDGConsumables and ReceivedData read from
        ' cbCheckedOutTo.Value. The inner join to xCompanies leaves out contacts without a
        ' matching company row.
        Dim ds As DataSet
        Try
            ds = clsGeneralMethods.returnSQLDataset("SELECT xContacts.ContactFirstName + ' '  + xContacts.ContactLastName AS [Name], xContacts.ContactID, xCompanies.CompanyID " & _
                                                    "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " & _
                                                    "WHERE (xContacts.ContactIsActive = 1) ORDER BY Name", "Contact")
            cbCheckedOutTo.DataSource = ds.Tables(0)
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "Name"
            cbCheckedOutTo.DataBind()
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - PopulateCheckedOutTo:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both modes clear the search state and the selected contact. The contact group is enabled
    ''' only for check-out, and a chosen job changes the prompt.
    ''' </summary>
    Private Sub Display(ByVal blnIsCheckIn As Boolean)
        ' Opens its own connection for both grid reloads and closes it at the end of the Using
        ' block.
        Try
            Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                conCon.Open()

                If blnIsCheckIn Then
                    btncheckIn.Appearance.ForeColor = Color.Red
                    btnCheckOut.Appearance.ForeColor = Color.Black
                    If m_blnHasJob Then
                        lblOption.Text = "Check In - Scan Asset From Transit"
                    Else
                        lblOption.Text = "Check In - Scan Asset"
                    End If
                    gbContact.Enabled = False
                    ' blnIsCheckedOut holds the inverse of the chosen mode, and it is set in both
                    ' branches.
                    blnIsCheckedOut = False
                Else
                    btncheckIn.Appearance.ForeColor = Color.Black
                    btnCheckOut.Appearance.ForeColor = Color.Red
                    If m_blnHasJob Then
                        lblOption.Text = "Check Out - Scan Job\Employee Card"
                    Else
                        lblOption.Text = "Check Out - Scan Employee Card"
                    End If
                    gbContact.Enabled = True
                    blnIsCheckedOut = True
                End If
                ' Clearing the list means the first scan in the new mode starts a fresh asset
                ' list.
                m_strSearchAssetNo = ""
                strSearchConsumables = ""
                Me.cbCheckedOutTo.Value = Nothing

                lblStatus.Text = ""
                txtAsset.Focus()
                ' The placeholder seeds the scanned-asset list for the first query, and
                ' PopulateDGAssets then strips it from m_strSearchAssetNo.
                PopulateDGAssets(conCon, "CyrofenAssetSystem")
                ' The consumables grid follows the m_blnIsCheckIn field, not the blnIsCheckIn
                ' argument, so that field must already hold the mode being displayed.
                PopulateDGConsumables(conCon, m_blnIsCheckIn)
                conCon.Close()
            End Using
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - Display:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a scanner only while the Scanner setting is empty. Whichever branch runs, that
    ''' setting is then saved as "Set", so the question is asked at most once. The "No" answer
    ''' stores "-" for both scanners. The "Yes" branch leaves the global scanner names as they are.
    ''' </summary>
    Private Sub CheckScanner()
        If String.IsNullOrEmpty(Settings.Scanner) Then
            Select Case MessageBox.Show("System has not detected a scanner setting. Do you want to select a scanner?", "Scanner configuration", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    Dim sForm As New frmScannerSelect()
                    sForm.ShowDialog()
                Case Windows.Forms.DialogResult.No
                    g_strScanner1 = "-"
                    g_strScanner2 = "-"
                    Settings.Scanner1 = "-"
                    Settings.Scanner2 = "-"
                    Settings.SaveSettings()
            End Select
        Else
            g_strScanner1 = Settings.Scanner1
            g_strScanner2 = Settings.Scanner2
        End If

        Settings.Scanner = "Set"
        Settings.SaveSettings()
    End Sub

    ''' <summary>
    ''' Opens the default-site dialog when any of region, zone or site is empty, then shows all
    ''' three. The label uses a tab plus spaces between zone and site.
    ''' </summary>
    Private Sub CheckDefaultSite()
        If String.IsNullOrEmpty(ApplicationVariables.g_strDefaultRegion) OrElse String.IsNullOrEmpty(ApplicationVariables.g_strDefaultZone) OrElse String.IsNullOrEmpty(ApplicationVariables.g_strDefaultSite) Then
            Dim frmSelectDefaultSite As New frmSelectDefaultSite
            frmSelectDefaultSite.ShowDialog()
            frmSelectDefaultSite.Dispose()
        End If
        lblSite.Text = "Region: " & ApplicationVariables.g_strDefaultRegion & "     Zone: " & ApplicationVariables.g_strDefaultZone & Chr(9) & "     Site: " & ApplicationVariables.g_strDefaultSite
    End Sub

    ''' <summary>
    ''' Allowed when the days until dateCheckedOutTill do not exceed the asset type's checkout length.
    ''' </summary>
    Private Function CheckIfAmountOfDaysAllowed(ByVal intAssetID As Long, ByVal dateCheckedOutTill As DateTime) As Boolean
        ' This starts as True, and any exception makes it False. For example, an asset type with a
        ' checkout length of 7 and a due date 10 days away, as counted by GetNumberOfDaysBetween,
        ' gives 7 >= 10, which is False.
        Dim blnIsAllowed As Boolean = True
        Try
            Using dsAsset As DataSet = clseaAsset.GetDataSet(intAssetID)
                ' This reads the first row of the asset's data set. An asset with no row throws,
                ' and the result becomes False.
                Dim intAllowedAmountOfDays As Long = clseaAssetType.GetCheckOutLength(CLng(dsAsset.Tables(0).Rows(0).Item("AssetTypeID")))
                Dim intCheckedOutForAmountOfDays As Long = clsGeneralMethods.GetNumberOfDaysBetween(DateTime.Now, dateCheckedOutTill)
                blnIsAllowed = (intAllowedAmountOfDays >= intCheckedOutForAmountOfDays)
            End Using
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - CheckIfAmountOfDaysAllowed:" & ex.Message)
            blnIsAllowed = False
        End Try
        Return blnIsAllowed
    End Function

    ''' <summary>
    ''' Handles one code from a scanner, the search window or the screen: in check-in mode the
    ''' asset is checked in, in check-out mode it is checked out to the person chosen in
    ''' cbCheckedOutTo (for the job chosen in cmbJobs, when there is one).
    ''' </summary>
    Private Sub ReceivedData(ByVal strReceivedData As String, ByVal intScanner As Integer)
        ' Null or empty input is ignored. Input made only of spaces continues and ends as a "Not
        ' found" status.
        If String.IsNullOrEmpty(strReceivedData) Then Exit Sub

        Try
            ' The trimmed value is used for the asset lookup, while the password checks below
            ' compare the untrimmed input.
            Dim strAssetNo As String = Trim(strReceivedData)

            ' The configured passwords, compared as the SRM check-in screen does (case ignored): change
            ' mode returns to the main window, then scanner selection, exit.
            If LCase(strReceivedData) = LCase(clsxConfigurations.GetValue("PasswordChangeMode")) Then
                ' The mode is saved before Restart so that the new process starts in the main
                ' window.
                Settings.Mode = "0"
                Settings.SaveSettings()
                Application.Restart()
                Exit Sub
            ElseIf LCase(strReceivedData) = LCase(clsxConfigurations.GetValue("PasswordSelectScanner")) Then
                Dim frmScanner As New frmScannerSelect
                frmScanner.ShowDialog()
                ' The application restarts once the scanner dialog closes, whatever was chosen
                ' there.
                Application.Restart()
                Exit Sub
            ElseIf LCase(strReceivedData) = LCase(clsxConfigurations.GetValue("PasswordExitProgram")) Then
                Application.Exit()
                Exit Sub
            End If

            ' An ID of 0 means no asset has that number, and the status line reports it.
            Dim lngAssetID As Long = clseaAsset.GetID(strAssetNo)

            If lngAssetID = 0 Then
                lblStatus.Text = "Not found - " & strAssetNo
                Exit Sub
            End If

            Using conCon As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                conCon.Open()
                If m_blnIsCheckIn Then
                    ' The checked-out flag is cleared in its own statement before the transaction
                    ' insert, so a failing insert leaves the flag already cleared and logs the
                    ' error.
                    Using SQLComm As New SqlCommand("UPDATE eaAsset SET AssetIsCheckedOut = 0 WHERE (AssetID = @AssetID)", conCon)
                        SQLComm.Parameters.AddWithValue("@AssetID", lngAssetID)
                        SQLComm.ExecuteNonQuery()
                    End Using
                    Dim strComments As String = "Item was Checked In at " & Date.Now
                    ' Type ID 4 is used for check-in and 3 for check-out. The asset's location
                    ' goes in the third argument here with 0 in the fourth, the reverse of the
                    ' check-out call, and the contact is the default contact.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(4), Date.Now, clsDatabaseFunctions.AssetGetLocationID(lngAssetID), 0, lngAssetID, ApplicationVariables.gUserID,
                                                           FindReasonID("No Reason"), strComments, 0, 0, "", "", "", ApplicationVariables.gDefaultContactID, Nothing)
                    ' This runs after the insert, so GetLastCheckOutDetails works with the
                    ' transaction just written.
                    lblStatus.Text = "Checked In - " & strAssetNo & " (" & clseaTransaction.GetLastCheckOutDetails(conCon, strAssetNo) & ")"
                Else
                    ' Check-out requires a selected contact. Without one, nothing is written and
                    ' the grid is not refreshed.
                    If cbCheckedOutTo.Value Is Nothing OrElse IsDBNull(cbCheckedOutTo.Value) Then
                        lblStatus.Text = "Select who the asset is checked out to"
                        Exit Sub
                    End If
                    Dim datDueBack As Date = calDateDue.Value
                    ' When the due date exceeds the type's checkout length, or the check itself
                    ' fails, the user must confirm. Cancel ends the scan without saving.
                    If Not CheckIfAmountOfDaysAllowed(lngAssetID, datDueBack) Then
                        ' TopMost is turned off so that the message box can appear above this
                        ' form, and it is restored once the box closes.
                        TopMost = False
                        Dim indicator As Long = MsgBox("This exceeds the normal Checkout for this Asset. Proceed?", MsgBoxStyle.OkCancel, "Checking Out Asset")
                        TopMost = True
                        If indicator <> vbOK Then Exit Sub
                    End If

                    Dim strContact As String = clsxContacts.GetName(cbCheckedOutTo.Value)
                    Dim strNotes As String = "Item was Checked Out To " & strContact & "-Until " & datDueBack
                    If m_blnHasJob Then strNotes = strNotes & " - Job " & cmbJobs.Text
                    ' The due-back date is saved before the transaction insert. The note text
                    ' built above includes the contact name, the due date and, when a job is
                    ' chosen, the job text.
                    clsGeneralMethods.SaveDateCheckedOut(lngAssetID, datDueBack)
                    ' The contact chosen in cbCheckedOutTo is stored on the transaction together
                    ' with osCheckedOutTo.Value.
                    clsDatabaseFunctions.TransactionInsert(clsDatabaseFunctions.getTransactionTypeID(3), System.DateTime.Now, 0,
                                                           clseaAsset.GetLocationID(lngAssetID), lngAssetID, ApplicationVariables.gUserID, FindReasonID("No Reason"), strNotes,
                                                           0, 0, String.Empty, String.Empty, osCheckedOutTo.Value, cbCheckedOutTo.Value, Nothing)
                    lblStatus.Text = "Checked Out - " & strAssetNo & " (" & strContact & ")"
                End If
                ' After either mode, the asset is added to the scanned list and the grid is
                ' re-queried. Scanning the same asset again leaves the grid as it is, because
                ' PopulateDGAssets exits early, but the status line is still updated.
                PopulateDGAssets(conCon, strAssetNo)
                conCon.Close()
            End Using
        Catch ex As Exception
            LogError("frmAuto_Job_Emp_Item - ReceivedData:" & ex.Message)
        End Try
    End Sub

End Class

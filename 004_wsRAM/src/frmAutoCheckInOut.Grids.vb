' Fills and formats the form's two asset grids and its contact picker from SQL Server queries. The
' picker's value is a contact ID, which the checked-out and consumables queries read.
' PopulateCheckedOut and PopulateDGAssets both bind dgAssets, and its layout and row handlers then
' hide, caption and colour columns, setting up optional columns only when they are present.
' PopulateDGAssets builds up scanned asset numbers in m_strSearchAssetNo across calls, so each
' call re-queries the whole set. Option Compare Text makes the InStr duplicate check and default
' string comparisons case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports InTheHand.Net.Bluetooth
Imports Infragistics.Win
Imports Valtatia.ExLabel.SDK
Imports System.Data.Sql
Imports ucGridNavigation
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CyroFen.Classes.Serial
Imports CyroFen.Classes.Print

Partial Public Class frmAutoCheckInOut
    Inherits System.Windows.Forms.Form

    '##########################################################################################################################################################################################################################################
    Private Function PopulateCheckedOut(ByVal SQLConnection As SqlConnection) As Integer
        ' Lists the non-disposed assets currently checked out to the contact chosen in
        ' cbCheckedOutTo, newest check-out first, and binds them to dgAssets.
        Try
            ' The label is hidden before rebinding because dgAssets_InitializeRow shows it for
            ' each overdue row it formats, so it ends up visible only if the new rows include one.
            lblOverDue.Visible = False
            ' DoEvents lets the hidden label repaint before the query blocks the UI thread.
            Application.DoEvents()
            Dim ds As New DataSet
            Dim strQuery As String
            Dim SelectCMD As SqlCommand
            Dim da As SqlDataAdapter
            Dim i As Integer
            Dim lngTransactionType As Long
            Dim strDate As String
            ' cbCheckedOutTo.Value holds the ContactID bound in PopulateCheckedOutTo. It is turned
            ' into a contact code, stored globally and matched with LIKE, so any wildcard
            ' characters in the code act as patterns.
            ApplicationVariables.gContactCode = clsxContacts.GetCode(SQLConnection, cbCheckedOutTo.Value)
            ' strDate holds the current time as text and is turned back with CDate to build the
            ' upper date bound.
            strDate = Now
            lngTransactionType = clsDatabaseFunctions.TransactionTypeID("Check Out")
            ' The inner joins keep only assets whose type, location, site, condition, department,
            ' category and transaction contact all resolve. The date window runs from the start of
            ' 2000 to 23:59:59 today, so a check-out stamped later today still counts. Only
            ' transactions flagged current and of the check-out type are included.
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

            ' Contact code and transaction type are passed as parameters; only the date bound is
            ' spliced into the text.
            SelectCMD = New SqlCommand(strQuery, SQLConnection)
            With SelectCMD
                .Parameters.AddWithValue("@ContactCode", ApplicationVariables.gContactCode).Value = ApplicationVariables.gContactCode
                .Parameters.AddWithValue("@TransactionTypeID", lngTransactionType).Value = lngTransactionType
            End With
            da = New SqlDataAdapter(SelectCMD)
            da.Fill(ds, "tTransactions")
            ' The button is enabled and drawn red only when the contact has at least one asset
            ' out; with none it is disabled.
            If ds.Tables(0).Rows.Count > 0 Then
                btnViewAssetCheckedOut.Appearance.ForeColor = Color.Red
                btnViewAssetCheckedOut.Enabled = True
            Else
                btnViewAssetCheckedOut.Enabled = False
            End If
            ' Binding raises InitializeLayout and InitializeRow. These rows carry AssetDueBackDate
            ' and TransactionDate, which the layout handler formats and the row handler uses to
            ' flag overdue items.
            dgAssets.DataSource = ds
            ' Clearing the active row, and deactivating the first row, leaves no row selected
            ' after binding.
            dgAssets.ActiveRow = Nothing
            ' Rows(0) is touched only when a row exists, because an empty table has none.
            If ds.Tables(0).Rows.Count > 0 Then
                dgAssets.Rows(0).Activated = False
            End If
            dgAssets.DisplayLayout.Appearance.FontData.SizeInPoints = 12
            ' Any failure in this method is logged.
            dgAssets.Refresh()
        Catch ex As Exception
            LogError("frmAutoCheckInOut - PopulateCheckedOut:" & ex.Message)
        End Try
    End Function

    '##########################################################################################################################################################################################################################
    Private Sub PopulateDGAssets(ByVal SQLConnection As SqlConnection, ByVal strAssetNo As String, ByVal blnFromThread As Boolean)
        ' Adds strAssetNo to the running list of scanned numbers, then re-queries every listed
        ' asset that is neither disposed nor consumable. It returns at once, without querying, if
        ' the number is already listed.
        Try
            lblOverDue.Visible = False
            Dim ds As DataSet
            Dim strQuery As String
            Dim SelectCMD As SqlCommand
            Dim da As SqlDataAdapter
            Dim strWhere As String = ""
            Dim strSQL As String = ""
            Dim arrSearchAssetNo() As String
            Application.DoEvents()
            ' The button caption and colour are reset on every search.
            btnViewAssetCheckedOut.Text = "View Asset Checked Out"
            btnViewAssetCheckedOut.Appearance.ForeColor = Color.Red
            ' strWhere is repeated after every asset-number term because SQL binds AND tighter
            ' than OR; without the repeat, only the first term would carry the disposed and
            ' consumable filter.
            strWhere = "(eaAsset.AssetIsDisposed = 0) AND (eaAsset.AssetIsConsumable = 0)"
            ' The first number starts the list.
            If String.IsNullOrEmpty(m_strSearchAssetNo) Then
                m_strSearchAssetNo = strAssetNo
            Else
                ' Wrapping both the list and the number in "::" makes the match cover whole
                ' entries. With list "A12::B7", "A1" is looked for as "::A1::" in "::A12::B7::"
                ' and not found, so it is appended.
                If InStr("::" & m_strSearchAssetNo & "::", "::" & strAssetNo & "::") > 0 Then
                    'the search number is already in the search string, so leave
                    Exit Sub
                Else
                    'the number is not in the search string so add it
                    m_strSearchAssetNo = m_strSearchAssetNo & "::" & strAssetNo
                End If
            End If
            ' Splitting on "::" gives one entry per scanned number. Example: list "A1::A2" plus
            ' "A3" becomes "A1::A2::A3", giving WHERE (AssetNo LIKE @AssetNo0) AND … OR (…
            ' @AssetNo1) AND … OR (… @AssetNo2) AND ….
            If Not String.IsNullOrEmpty(m_strSearchAssetNo) Then
                arrSearchAssetNo = Split(m_strSearchAssetNo, "::", -1, CompareMethod.Binary)
                For i As Integer = 0 To arrSearchAssetNo.Length - 1
                    ' Empty entries are skipped here and in the parameter loop below with the same
                    ' test and the same index i, so each @AssetNo placeholder gets exactly one
                    ' parameter even when the numbering has gaps.
                    If Not String.IsNullOrEmpty(arrSearchAssetNo(i)) Then
                        If String.IsNullOrEmpty(strSQL) Then
                            strSQL = "WHERE (eaAsset.AssetNo LIKE @AssetNo" & i & ") AND " & strWhere
                        Else
                            strSQL = strSQL & " OR (eaAsset.AssetNo LIKE @AssetNo" & i & ") AND " & strWhere
                        End If
                    End If
                Next
            Else
                ' Reached only when both the stored list and strAssetNo are empty. Every
                ' non-disposed, non-consumable asset is then listed, and no parameters are added.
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

            ' Removes a fixed marker text from the stored list, so later duplicate checks and
            ' queries see the list without it.
            m_strSearchAssetNo = Replace(m_strSearchAssetNo, "CyrofenAssetSystem", "", 1, -1, CompareMethod.Binary)
            SelectCMD = New SqlCommand(strQuery, SQLConnection)
            If arrSearchAssetNo IsNot Nothing Then
                For i As Integer = 0 To arrSearchAssetNo.Length - 1
                    If Not String.IsNullOrEmpty(arrSearchAssetNo(i)) Then
                        ' Numbers are bound as LIKE values, so wildcard characters in a scanned
                        ' number match as patterns.
                        SelectCMD.Parameters.AddWithValue("@AssetNo" & i, arrSearchAssetNo(i))
                    End If
                Next
            End If
            da = New SqlDataAdapter(SelectCMD)

            ds = New DataSet
            da.Fill(ds, "table")
            ' A normal call binds the table to dgAssets directly. When blnFromThread is set, the
            ' results are kept in m_dsDisplay and the grid's data source is left unchanged.
            If Not blnFromThread Then
                dgAssets.DataSource = ds.Tables(0)
                dgAssets.ActiveRow = Nothing
                dgAssets.DisplayLayout.Appearance.FontData.SizeInPoints = 12
                dgAssets.Refresh()
            Else
                m_dsDisplay.Dispose()
                m_dsDisplay = New DataSet
                m_dsDisplay = ds
            End If
            ' Activates the first row of whatever dgAssets currently shows, in both branches; with
            ' no rows the index fails and the error is logged.
            dgAssets.Rows(0).Activate()
        Catch ex As Exception
            LogError("frmAutoCheckInOut - PopulateDG:" & ex.Message)
        End Try

    End Sub

    '##########################################################################################################################################################################################################################
    Private Sub dgAssets_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dgAssets.InitializeLayout
        ' Runs when a data source is bound to dgAssets. Every column named without an IndexOf test
        ' must exist in each source bound here; both queries in this file select all of them. A
        ' missing one throws, goes to LogException and skips the remaining settings.
        Try
            dgAssets.DisplayLayout.BorderStyle = UIElementBorderStyle.Rounded4

            dgAssets.DisplayLayout.Bands(0).Override.AllowUpdate = _
                Infragistics.Win.DefaultableBoolean.True

            ' Hidden columns stay in the bound data but are not shown.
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
            ' The location header text comes from a global setting shared with dgConsumables.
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
            ' Due-back and checkout date columns exist only in PopulateCheckedOut's result, so
            ' they are set up only when present; both show day, month and year.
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
            ' ScanDate is not selected by either query here. It is set up only when the bound data
            ' carries it, and it shows as a time of day.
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
        ' Colours a dgAssets row red when its due-back date is more than the configured number of
        ' days in the past.
        Dim dateDueBack As Date
        Dim dateToday As Date = Now.Date
        Dim tsDiff As TimeSpan
        Try
            ' Rows from PopulateDGAssets have no AssetDueBackDate column, and a null due date
            ' cannot go through CDate. Either way an exception is raised, and the empty Catch
            ' leaves the row uncoloured.
            dateDueBack = CDate(e.Row.Cells("AssetDueBackDate").Value)
            ' TimeSpan.Days counts whole days and truncates any remainder left by a time part in
            ' the due date.
            tsDiff = dateToday - dateDueBack
            'change row color if outstanding > X days
            Dim strOverdueDayWarning As String = clsxConfigurations.GetValue("OverDueDayWarning")
            If String.IsNullOrEmpty(strOverdueDayWarning) Then
                strOverdueDayWarning = 1
                clsxConfigurations.Insert("OverDueDayWarning", strOverdueDayWarning, "Over Due Day Warning")
            End If
            ' Example with the default of 1: due on the 7th and today the 9th gives Days = 2, and
            ' 2 > 1, so the row turns red. On the 8th, Days is 1 and the row stays plain.
            If tsDiff.Days > CInt(strOverdueDayWarning) Then
                e.Row.Appearance.ForeColor = Color.White
                e.Row.Appearance.BackColor = Color.Red
                e.Row.Appearance.BackColor2 = Color.Red
                ' PopulateCheckedOut hides this label before binding and relies on this line to
                ' show it again, so it reflects only the current rows.
                lblOverDue.Visible = True
                Application.DoEvents()
            End If

        Catch ex As Exception

        End Try
    End Sub

    '##########################################################################################################################################################################################################################
    Private Sub PopulateDGConsumables(ByVal SQLConnection As SqlConnection, ByVal blnIsCheckIn As Boolean)
        ' Binds today's transactions for consumable, non-disposed assets to dgConsumables. For
        ' check-in it shows the day's check-ins for any contact; otherwise it shows every
        ' transaction today for the selected contact.
        Dim ds As New DataSet
        Dim strQuery As String
        Dim SelectCMD As SqlCommand
        Dim da As SqlDataAdapter
        Dim lngContactID As Long
        ' The check-in type ID is looked up before the Try, so a failure here is not handled by
        ' this method's Catch.
        Dim lngTransactionType As Long = clseaTransactionTypes.GetID(SQLConnection, "Check In")
        Try
            If blnIsCheckIn Then
                ' With a value of zero, the ContactID >= condition admits every contact.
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
                "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102))" & _
                " AND (eaAsset.AssetIsDisposed = @AssetIsDisposed) " & _
                "AND (eaAsset.AssetIsConsumable = @AssetIsConsumable) " & _
                "AND (xContacts.ContactID >= @ContactID) " & _
                "AND (eaTransaction.TransactionTypeID = @TransactionTypeID) " & _
                "ORDER BY eaTransaction.TransactionDate DESC"
            Else
                If cbCheckedOutTo.Value Is Nothing Then
                    lngContactID = 0
                End If
                ' The combo's value is the ContactID bound in PopulateCheckedOutTo.
                lngContactID = cbCheckedOutTo.Value
                ' This branch filters on the one contact and has no transaction-type condition, so
                ' all of that contact's transactions today are listed.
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
                "WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102))" & _
                " AND (eaAsset.AssetIsDisposed = @AssetIsDisposed) " & _
                "AND (eaAsset.AssetIsConsumable = @AssetIsConsumable) " & _
                "AND (xContacts.ContactID = @ContactID) " & _
                "ORDER BY eaTransaction.TransactionDate DESC"
            End If

            ' Both query shapes receive the same four parameters; the check-out query references
            ' three of them.
            SelectCMD = New SqlCommand(strQuery, SQLConnection)
            With SelectCMD
                .Parameters.AddWithValue("@AssetIsDisposed", False).Value = False
                .Parameters.AddWithValue("@AssetIsConsumable", True).Value = True
                .Parameters.AddWithValue("@ContactID", lngContactID).Value = lngContactID
                .Parameters.AddWithValue("@TransactionTypeID", lngTransactionType).Value = lngTransactionType
            End With
            da = New SqlDataAdapter(SelectCMD)
            da.Fill(ds, "tConsumables")

            Application.DoEvents()
            ' Binding the table raises dgConsumables_InitializeLayout.
            dgConsumables.DataSource = ds.Tables(0)
            dgConsumables.ActiveRow = Nothing
            dgConsumables.DisplayLayout.Appearance.FontData.SizeInPoints = 12
            dgConsumables.Refresh()

        Catch ex As Exception
            LogError("frmAutoCheckInOut - PopulateDGConsumables:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Hides, sizes and captions the consumables grid columns. Every column named here is selected
    ''' by both queries in PopulateDGConsumables. Any failure shows a short message box rather than
    ''' being logged.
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
        Dim ds As DataSet
        Try
            ' Lists only active contacts whose company row exists, sorted by the combined first
            ' and last name.
            ds = clsGeneralMethods.returnSQLDataset("SELECT xContacts.ContactFirstName + ' '  + xContacts.ContactLastName AS [Name], xContacts.ContactID, xCompanies.CompanyID " & _
                                                    "FROM xContacts INNER JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " & _
                                                    "WHERE (xContacts.ContactIsActive = 1) ORDER BY Name", "Contact")
            cbCheckedOutTo.DataSource = ds.Tables(0)
            ' ValueMember makes cbCheckedOutTo.Value the ContactID, which PopulateCheckedOut and
            ' PopulateDGConsumables read, while Name is the text the user sees.
            cbCheckedOutTo.ValueMember = "ContactID"
            cbCheckedOutTo.DisplayMember = "Name"
            cbCheckedOutTo.DataBind()
        Catch ex As Exception
            LogError("frmAutoCheckInOut - PopulateCheckedOutTo:" & ex.Message)
        End Try
    End Sub

End Class

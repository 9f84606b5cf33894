' Builds the DataSets behind asset reports: checked-in and checked-out listings, a plain asset
' list, and depreciation figures. Each method reads filter values from global settings such as
' location, site, date range, GL code and asset number. It then runs a query, either through
' helper classes or as SQL text built here, and returns a DataSet. When an error occurs, the
' method logs it and returns whatever ds holds at that moment. The depreciation methods read raw
' rows and work out straight-line amounts per day over a clamped date window, minus days tied to
' disposal and recall transactions. They then put those results into a new table that replaces the
' query tables in ds. Most methods write to the shared ds and strqry fields, so each call
' overwrites what the previous report left there.
Imports ZenlaRix

Public Class clsCreateReports
#Region "   Declarations"

    ''' <summary>
    ''' Result DataSet shared by the report methods; each report replaces it, and after a failure it
    ''' still holds the value it had when the exception was thrown.
    ''' </summary>
    Private ds As DataSet
    Private strCompanyName As String
    Private strEmployeeName As String
    ''' <summary>
    ''' SQL text of the most recent report query built by string concatenation, kept on the instance
    ''' rather than per call.
    ''' </summary>
    Private strqry As String


#End Region

#Region "   Functions"

    ''' <summary>
    ''' Returns check-in transactions matching the global company, contact, site, location, date
    ''' range and funding settings.
    ''' </summary>
    Public Function rptAssetCheckIn() As DataSet
        Try

            ' Assigned before the lookup so that a failure in either call still returns an empty
            ' DataSet rather than the previous report's data.
            ds = New DataSet

            ' CheckIn
            Dim intTransactionTypeID As Long = clsDatabaseFunctions.TransactionTypeID("Check In")

            ' The transaction type is resolved by its name at run time and passed on as a numeric
            ' ID; this call replaces the empty DataSet created above.
            ds = clsDatabaseFunctions.GetAssetCheckInDataset(gCompanyString, gContactName, gSiteName, gLocationName, gdtFrom, gdtTo, intTransactionTypeID, gblnFunding)


        Catch ex As Exception
            ' Errors are only logged; the caller gets ds as it stood, so an empty result can mean
            ' either no rows or a failure.
            LogError("Error " & ex.Message)
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Lists assets that are currently checked out, not disposed, and linked to a current check-out
    ''' transaction, with each text filter matched as a prefix.
    ''' </summary>
    Public Function rptAssetCheckOut() As DataSet
        Try
            ' Only location, site, first and last name receive values below; the other filter
            ' strings are never assigned, so whatever their concatenation yields goes into the
            ' query unchanged.
            Dim gLocation As String
            Dim intTransactionTypeID As Long
            Dim strAssetNo As String
            Dim strAssetTypeDescription As String
            Dim strAssetCategoryDescription As String
            Dim strDepartmentName As String
            Dim gToDueBackDate As String
            Dim strAssetserialNo As String
            Dim gSite As String
            Dim strFirstName As String
            Dim strLastName As String

            gLocation = gLocationName
            gSite = gSiteName
            strFirstName = gFirstName
            strLastName = gLastName

            ' Gives the caller a typed, empty DataSet if the query below fails before ds is
            ' replaced.
            ds = New ZenlaRix.sAssetViewDataSet

            ' CheckedOut asset due back date
            If gStatus = "Checked Out" Then
                ' The status picks the upper bound for due-back dates. For "Checked Out" the bound
                ' is a hundred years ahead, which takes in every due date. For any other status
                ' the bound is yesterday, which leaves only assets whose due date has already
                ' passed.
                gToDueBackDate = Now.AddYears(100)
            Else
                ' The Date is stored in a String variable, so it round-trips through text and is
                ' converted back with CDate when the query is built.
                gToDueBackDate = Now.AddDays(-1)
            End If

            ' Limits the join to check-out transactions; combined with TransactionIsCurrent = 1
            ' this keeps each asset's latest check-out row.
            intTransactionTypeID = clsDatabaseFunctions.TransactionTypeID("Check Out")

            ' Single quotes in location, site and contact names are doubled so those values stay
            ' inside their SQL string literals. The due-back window runs from 2000-01-01 to the
            ' end of the chosen day at 23:59:59, so the whole final day is included. Rows are
            ' sorted by due-back date.
            strqry = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, " & _
           "eaSite.SiteDescription, eaLocation.LocationDescription, xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, eaAsset.AssetSerialNo, " & _
           "xContacts.ContactFirstName, xContacts.ContactLastName, eaAsset.AssetDueBackDate, xContacts.ContactCode, eaTransaction.TransactionComments, " & _
           "xContacts.ContactFirstName + ' ' + xContacts.ContactLastName AS Name FROM eaAsset INNER JOIN eaAssetType ON " & _
           "eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " & _
           "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " & _
           "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN xDepartment ON " & _
           "eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " & _
           "eaTransaction ON eaAsset.AssetID = eaTransaction.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID WHERE " & _
           "(eaAsset.AssetIsCheckedOut = 1) AND (eaAsset.AssetIsDisposed = 0) AND " & _
           "(eaLocation.LocationDescription LIKE '" & Replace(gLocation, "'", "''") & "%') AND (eaSite.SiteDescription LIKE '" & Replace(gSite, "'", "''") & "%') AND " & _
           "(eaAsset.AssetSerialNo LIKE '" & strAssetserialNo & "%') AND (xDepartment.DepartmentName LIKE '" & strDepartmentName & "%') AND " & _
           "(eaAssetCategory.AssetCategoryDescription LIKE '" & strAssetCategoryDescription & "%') AND (eaAsset.AssetNo LIKE '" & strAssetNo & "%') AND " & _
           "(eaAssetType.AssetTypeDescription LIKE '" & strAssetTypeDescription & "%') AND (xContacts.ContactFirstName LIKE N'" & Replace(strFirstName, "'", "''") & "%') AND " & _
           "(xContacts.ContactLastName LIKE N'" & Replace(strLastName, "'", "''") & "%')  AND (eaAsset.AssetDueBackDate BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) AND " & _
           "CONVERT(DATETIME,'" & Format(CDate(gToDueBackDate), "yyyy-MM-dd") & " 23:59:59', 102)) " & _
           "AND (eaTransaction.TransactionIsCurrent = 1) AND (eaTransaction.TransactionTypeID = " & intTransactionTypeID & ") ORDER BY eaAsset.AssetDueBackDate"

            ' Runs the text query and returns its rows in a new DataSet with the table named
            ' "table1", replacing the typed DataSet created above.
            ds = clsGeneralMethods.returnSQLDataset(strqry, "table1")

        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Fills the typed asset view for the current location and site, leaving the other filter
    ''' arguments blank and passing False for the last one. Declared without a return type, so
    ''' callers receive it as Object.
    ''' </summary>
    Public Function rptAssets()
        Try
            ds = New ZenlaRix.sAssetViewDataSet()

            Dim oReports As New ZenlaRix.sAssetViewDataAdapter
            oReports.Fill(ds, gLocationName, gSiteName, _
                      "", "", "", _
                      "", "", False)

            ' Renames the table and the DataSet to the names the report binding expects; renaming
            ' Tables(0) requires Fill to have produced at least one table.
            ds.Tables(0).TableName = "eaAsset"
            ds.DataSetName = "sAsset"

            ' Clears the global location and site filters after use, so a later report starts
            ' without them unless they are set again.
            gLocationName = ""
            gSiteName = ""

        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Loads asset depreciation rows and, for each row, works out day counts and amounts against
    ''' the previous year boundary and the global end date.
    ''' </summary>
    Public Function rptDepreciation1() As DataSet


        Try

            ' Create the Command with the SQL statement
            Dim str As String = "SELECT eaAsset.AssetNo, eaDepreciation.DepreciationPurchaseCost AS Cost, " & _
                                "eaDepreciation.DepreciationPeriod, eaDepreciationClass.GLCode, " & _
                                "eaDepreciation.DepreciationPurchaseDate" & _
                                " FROM eaAsset INNER JOIN eaDepreciation ON eaAsset.AssetID = eaDepreciation.AssetID INNER JOIN eaDepreciationClass ON eaAsset.AssetUserDefined9 = eaDepreciationClass.DepreciationClassID"

            ' Uses a local ds that hides the class field, so this method leaves the shared result
            ' untouched.
            Dim ds As DataSet = SQLHelper.ExecuteDataSet(gConnectionString, CommandType.Text, str, Nothing)

            Dim AssetNo As String

            Dim PrevPrevDeprAmount As Double
            Dim PrevYearEndDate As Date

            Dim CurrPrevDeprAmount As Double
            Dim CurrYear As Integer
            Dim CurrLife As String

            Dim CurrPurchaseAmount As Double        'Purchase cost may change with transfer

            Dim SalvageValue As Double

            Dim PurchaseDate As Date

            Dim CurrMonthBegDate As Date
            Dim CurrMonthEndDate As Date

            Dim MonthsLifeBegDate As Date

            Dim DaysYear As Integer

            Dim DaysDepr As Integer
            Dim MonthsDepr As Integer

            Dim DeprPeriod As Double

            Dim CoMonths As Integer
            Dim UserID As Long

            UserID = gUserID

            ' These dates are built from text plus the previous calendar year and converted using
            ' the current culture's date order.
            PrevYearEndDate = "1/7/" & (Year(Now()) - 1)
            CurrMonthEndDate = gdtTo
            CurrMonthBegDate = "30/6/" & (Year(Now()) - 1)

            Dim i As Integer
            ' Walks every depreciation row; each pass overwrites the same locals, so nothing
            ' carries from one asset to the next.
            For i = 0 To ds.Tables(0).Rows.Count - 1

                AssetNo = ds.Tables(0).Rows(i)("AssetNo")

                CurrYear = ds.Tables(0).Rows(i)("DepreciationPeriod")

                CurrLife = ds.Tables(0).Rows(i)("GLCode")

                PurchaseDate = ds.Tables(0).Rows(i)("DepreciationPurchaseDate")

                MonthsLifeBegDate = ds.Tables(0).Rows(i)("DepreciationPurchaseDate")

                ' Life in days is months divided by twelve times 365, e.g. a 36-month period gives
                ' 1095 days.
                DaysYear = (CurrYear / 12 * 365)

                ' Inclusive day count between the global end date and the prior-year date; the
                ' absolute value makes the order of the two dates irrelevant.
                DaysDepr = Math.Abs(DateDiff(DateInterval.Day, CurrMonthEndDate, PrevYearEndDate)) + 1

                Dim TestDateTo As Boolean
                ' True when the gap between the start boundary and the purchase date is longer
                ' than the asset's life. In that case the day count used is the full life;
                ' otherwise it is the gap plus one day.
                TestDateTo = (Math.Abs(DateDiff(DateInterval.Day, CurrMonthBegDate, MonthsLifeBegDate)) > (CurrYear / 12 * 365))
                If TestDateTo Then
                    MonthsDepr = (CurrYear / 12 * 365)
                Else
                    MonthsDepr = Math.Abs(DateDiff(DateInterval.Day, CurrMonthBegDate, MonthsLifeBegDate)) + 1
                End If

                Dim TestDateFrom As Boolean
                ' True when the purchase date plus the life in days falls before the prior-year
                ' date, meaning the life ended before that boundary; such rows get zero for the
                ' earlier amount.
                TestDateFrom = (PurchaseDate.AddDays(DaysYear) < PrevYearEndDate)

                If TestDateFrom Then
                    PrevPrevDeprAmount = 0
                Else
                    PrevPrevDeprAmount = ds.Tables(0).Rows(i)("")
                End If


                CurrPrevDeprAmount = ds.Tables(0).Rows(i)("")

                CoMonths = ds.Tables(0).Rows(i)("")

                SalvageValue = ds.Tables(0).Rows(i)("")

                CurrPurchaseAmount = ds.Tables(0).Rows(i)("")

                DeprPeriod = ds.Tables(0).Rows(i)("")


            Next

        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Computes, for each undisposed asset matching the GL code, asset number, location and site
    ''' filters, the straight-line depreciation that falls inside the global From–To window. It
    ''' returns the inputs and that amount in a table it builds itself.
    ''' </summary>
    Public Function rptDepreciation() As DataSet
        ' Created before the Try so that the code after the Catch can always add it to the result,
        ' even when building fails midway.
        Dim dt As New DataTable

        ' Create the column objects
        Dim AssetID As New DataColumn("AssetID") '0
        Dim AssetNo As New DataColumn("AssetNo") '1
        Dim AssetTypeDescription As New DataColumn("AssetTypeDescription") '2
        Dim AssetCategoryDescription As New DataColumn("AssetCategoryDescription") '3
        Dim GLCode As New DataColumn("GLCode") '4
        Dim DepreciationBeginDate As New DataColumn("DepreciationBeginDate") '5
        Dim DepreciationPurchaseDate As New DataColumn("DepreciationPurchaseDate") '6
        Dim DepreciationLastDepreciationDate As New DataColumn("DepreciationLastDepreciationDate") '7
        Dim DepreciationPurchaseCost As New DataColumn("DepreciationPurchaseCost") '8
        Dim DepreciationSalvageValue As New DataColumn("DepreciationSalvageValue") '9
        Dim DepreciationPeriod As New DataColumn("DepreciationPeriod") '10
        Dim DepreciationValueByMonth As New DataColumn("DepreciationValueByMonth") '11
        Dim DepreciationCurrentValue As New DataColumn("DepreciationCurrentValue") '12
        Dim DepreciationDateByMonth As New DataColumn("DepreciationDateByMonth") '13

        ' Building the Recordset
        Try

            Dim DeprPurchaseDate As Date
            Dim CurrDepDate As Date
            Dim DeprStartDate As Date
            Dim DeprFinalDate As Date
            Dim DeprPurchaseCost As Double
            Dim DeprSalvageValue As Double
            Dim DeprAmount As Double
            Dim DeprCurrentValue As Double
            Dim DeprValueByDay As Double
            Dim DeprLifeDaysNo As Long
            Dim CurrDaysNo As Long
            Dim PrevDaysNo As Long
            Dim DeprPeriod As Integer
            Dim ds1 As DataSet
            Dim prvTransaction As Date
            Dim nextTransaction As Date
            Dim TransactionRow As DataRow

            ' Create the table
            dt = New DataTable("table")
            ' Column types are fixed here so that the dates and numbers copied in below are stored
            ' as typed values rather than text.
            AssetID.DataType = Type.GetType("System.Int64")
            dt.Columns.Add(AssetID)
            AssetNo.DataType = Type.GetType("System.String")
            dt.Columns.Add(AssetNo)
            AssetTypeDescription.DataType = Type.GetType("System.String")
            dt.Columns.Add(AssetTypeDescription)
            AssetCategoryDescription.DataType = Type.GetType("System.String")
            dt.Columns.Add(AssetCategoryDescription)
            GLCode.DataType = Type.GetType("System.String")
            dt.Columns.Add(GLCode)
            DepreciationBeginDate.DataType = Type.GetType("System.DateTime")
            dt.Columns.Add(DepreciationBeginDate)
            DepreciationPurchaseDate.DataType = Type.GetType("System.DateTime")
            dt.Columns.Add(DepreciationPurchaseDate)
            DepreciationLastDepreciationDate.DataType = Type.GetType("System.DateTime")
            dt.Columns.Add(DepreciationLastDepreciationDate)
            DepreciationPurchaseCost.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationPurchaseCost)
            DepreciationSalvageValue.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationSalvageValue)
            DepreciationPeriod.DataType = Type.GetType("System.Int32")
            dt.Columns.Add(DepreciationPeriod)
            DepreciationValueByMonth.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationValueByMonth)
            DepreciationCurrentValue.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationCurrentValue)
            DepreciationDateByMonth.DataType = Type.GetType("System.DateTime")
            dt.Columns.Add(DepreciationDateByMonth)

            ' Every filter is a contains match (leading and trailing %), with single quotes
            ' doubled. Rows are ordered by purchase date, which fixes the row order of the output
            ' table.
            strqry = "SELECT a.AssetID, a.AssetNo, at.AssetTypeDescription, ac.AssetCategoryDescription, a.AssetAdditionalInfo, d.DepreciationBeginDate, d.DepreciationPurchaseDate, d.DepreciationLastDepreciationDate, " & _
                    "d.DepreciationPurchaseCost, d.DepreciationSalvageValue, d.DepreciationPeriod, d.DepreciationCurrentValue, dc.GLCode " & _
                    "FROM eaAsset AS a INNER JOIN eaAssetType AS at ON a.AssetTypeID = at.AssetTypeID INNER JOIN " & _
                    "eaAssetCategory AS ac ON at.AssetCategoryID = ac.AssetCategoryID INNER JOIN eaDepreciation AS d " & _
                    "ON a.AssetID = d.AssetID INNER JOIN eaDepreciationClass AS dc ON a.AssetUserDefined9 = dc.DepreciationClassID " & _
                    "INNER JOIN eaLocation AS l ON a.LocationID = l.LocationID INNER JOIN eaSite AS s ON l.SiteID = s.SiteID " & _
                    "WHERE dc.GLCode LIKE '%" & Replace(gGLCode, "'", "''") & "%' AND a.AssetNo LIKE '%" & Replace(gAssetNo, "'", "''") & "%' AND l.LocationName LIKE '%" & Replace(gLocationName, "'", "''") & "%' AND s.SiteName LIKE  '%" & Replace(gSiteName, "'", "''") & "%' AND (a.AssetIsDisposed = 0) ORDER BY d.DepreciationPurchaseDate"

            ds = clsGeneralMethods.returnSQLDataset(strqry, "table")

            Dim i As Integer
            ' One output row is produced per query row, in query order.
            For i = 0 To ds.Tables(0).Rows.Count - 1

                DeprPurchaseCost = ds.Tables(0).Rows(i)("DepreciationPurchaseCost")

                DeprSalvageValue = ds.Tables(0).Rows(i)("DepreciationSalvageValue")

                DeprPeriod = ds.Tables(0).Rows(i)("DepreciationPeriod")

                DeprPurchaseDate = ds.Tables(0).Rows(i)("DepreciationPurchaseDate")

                DeprAmount = 0

                PrevDaysNo = 0
                CurrDaysNo = 0

                ' The report window starts as the global From–To range and is clamped per asset
                ' below.
                DeprStartDate = gdtFrom

                DeprFinalDate = gdtTo

                ' Depreciation is straight-line on the full purchase cost; the salvage value is
                ' read but not subtracted.
                DeprAmount = DeprPurchaseCost

                ' The division is floating-point and the result is rounded to a whole number of
                ' days, e.g. 12 months gives 365 and 18 months gives 547.5, which rounds to 548.
                DeprLifeDaysNo = (DeprPeriod / 12 * 365)

                ' Daily charge, e.g. a cost of 3650 over 365 days is 10 per day. A zero period
                ' does not throw here because this is Double division; that case is handled
                ' further down.
                DeprValueByDay = DeprAmount / DeprLifeDaysNo

                ' Last day of the asset's life, counting the purchase day as day one; e.g.
                ' 2021-01-01 with 365 days gives 2021-12-31.
                CurrDepDate = DeprPurchaseDate.AddDays(DeprLifeDaysNo - 1)

                ' Clamps the window start to the purchase date, since no depreciation accrues
                ' before purchase.
                If DeprStartDate <= DeprPurchaseDate Then
                    DeprStartDate = DeprPurchaseDate
                End If

                ' Clamps the window end to the last day of life, so an asset whose life ended
                ' early stops accruing at that date.
                If DeprFinalDate >= CurrDepDate Then
                    DeprFinalDate = CurrDepDate
                End If

                ' The previous-event date starts at the window start, so a disposal with no
                ' earlier recall is measured from the start of the window.
                prvTransaction = DeprStartDate
                nextTransaction = DeprStartDate

                ' Sold Recalled

                ds1 = clsDatabaseFunctions.GetDisposeRecallTransaction(ds.Tables(0).Rows(i).Item("AssetID").ToString())

                ' Days to exclude from the window, built up from the asset's disposal and recall
                ' rows.
                PrevDaysNo = 0

                If Not ds1 Is Nothing Then
                    If Not ds1.Tables(0) Is Nothing Then
                        ' Rows are processed in the order returned, and each recall resets the
                        ' date from which the next disposal is measured. The result therefore
                        ' depends on that order.
                        For Each TransactionRow In ds1.Tables(0).Rows
                            'TransactionID/TransactionTypeID

                            'Disposed Or Sold
                            If CLng(TransactionRow("TransactionTypeID").ToString()) = 6 Then
                                ' The event date is taken from the transaction comment: the text
                                ' before the first hyphen, trimmed, converted to a DateTime. A
                                ' comment that does not convert throws, which ends the whole
                                ' report in the Catch below.
                                nextTransaction = CType(TransactionRow("TransactionComments").ToString().Split("-")(0).Trim(), DateTime)

                                ' within this period.
                                If (nextTransaction >= DeprStartDate And nextTransaction <= DeprFinalDate) Then
                                    ' Adds the inclusive span from the last recall (or window
                                    ' start) to the disposal. For example, a window starting
                                    ' 2021-07-01 and a disposal on 2021-09-30 add 92 days.
                                    PrevDaysNo = PrevDaysNo + DateDiff(DateInterval.Day, prvTransaction, nextTransaction) + 1
                                End If
                            ElseIf CLng(TransactionRow("TransactionTypeID").ToString()) = 7 Then
                                ' Recalled
                                prvTransaction = CType(TransactionRow("TransactionComments").ToString().Split("-")(0).Trim(), DateTime)

                                ' Keeps a recall date inside the window so that spans measured
                                ' from it never reach past either end.
                                If prvTransaction > DeprFinalDate Then
                                    prvTransaction = DeprFinalDate
                                ElseIf prvTransaction < DeprStartDate Then
                                    prvTransaction = DeprStartDate
                                End If
                            End If
                        Next
                    Else
                        PrevDaysNo = 0
                    End If
                Else
                    PrevDaysNo = 0
                End If


                ' End of Disposed or sold

                If DeprPeriod = 0 Then
                    ' A zero-month period produces no depreciation for the window.
                    DeprAmount = 0
                Else
                    ' Inclusive days in the window minus the excluded days. For example,
                    ' 2021-07-01 to 2021-12-31 is 184 days; with a 92-day exclusion it becomes 183
                    ' - 92 + 1 = 92.
                    CurrDaysNo = (DateDiff(DateInterval.Day, DeprStartDate, DeprFinalDate) - PrevDaysNo + 1)

                    ' Exclusions can exceed the window length, so the count is floored at zero
                    ' rather than producing negative depreciation.
                    If CurrDaysNo < 0 Then
                        CurrDaysNo = 0
                    End If

                    ' When the counted days cover the full life, the whole cost is charged instead
                    ' of the daily rate times the days, so rounding in the day count cannot push
                    ' the amount past the cost.
                    If CurrDaysNo >= DeprLifeDaysNo Then
                        DeprAmount = DeprPurchaseCost
                    Else
                        ' For example, 184 days at 10 per day gives 1840.
                        DeprAmount = (DeprValueByDay * CurrDaysNo)
                    End If

                End If

                Dim row As DataRow

                ' Create new row
                row = dt.NewRow()

                row("AssetID") = ds.Tables(0).Rows(i).Item("AssetID")
                row("AssetNo") = ds.Tables(0).Rows(i).Item("AssetNo")
                ' The report shows AssetAdditionalInfo in the AssetTypeDescription column, cut to
                ' its first 50 characters. Shorter values are copied as the original field object.
                If ds.Tables(0).Rows(i)("AssetAdditionalInfo").ToString().Length > 50 Then
                    row("AssetTypeDescription") = ds.Tables(0).Rows(i)("AssetAdditionalInfo").ToString().Substring(0, 50)
                Else
                    row("AssetTypeDescription") = ds.Tables(0).Rows(i)("AssetAdditionalInfo")
                End If
                row("AssetCategoryDescription") = ds.Tables(0).Rows(i).Item("AssetCategoryDescription")
                row("GLCode") = ds.Tables(0).Rows(i).Item("GLCode")
                row("DepreciationBeginDate") = ds.Tables(0).Rows(i).Item("DepreciationBeginDate")
                row("DepreciationPurchaseDate") = ds.Tables(0).Rows(i).Item("DepreciationPurchaseDate")
                row("DepreciationLastDepreciationDate") = ds.Tables(0).Rows(i).Item("DepreciationLastDepreciationDate")
                row("DepreciationPurchaseCost") = ds.Tables(0).Rows(i).Item("DepreciationPurchaseCost")
                row("DepreciationSalvageValue") = ds.Tables(0).Rows(i).Item("DepreciationSalvageValue")
                row("DepreciationPeriod") = ds.Tables(0).Rows(i).Item("DepreciationPeriod")
                ' Holds the amount charged within the window, not a monthly figure.
                row("DepreciationValueByMonth") = DeprAmount
                row("DepreciationCurrentValue") = ds.Tables(0).Rows(i).Item("DepreciationCurrentValue")
                ' Every row is stamped with the global end date rather than the clamped end of
                ' each asset's window.
                row("DepreciationDateByMonth") = gdtTo


                dt.Rows.Add(row)
            Next


        Catch ex As Exception
            ' Rows added before the failure remain in dt and are still returned below.
            LogError("Error " & ex.Message)
        End Try

        ' If the query call threw, ds may still hold an earlier report's DataSet. Its tables are
        ' cleared here, so the caller only ever receives the computed table.
        If ds Is Nothing Then ds = New DataSet
        ds.Tables.Clear()
        ds.Tables.Add(dt)

        Return ds

    End Function

    ''' <summary>
    ''' Lists undisposed assets purchased within the global From–To range and works out two figures
    ''' for each. The first is the depreciation charged within the separate depreciation window
    ''' (gdtDepFrom–gdtDepTo). The second is the remaining value from purchase up to the end of that
    ''' window. Both use the same straight-line daily rate and the same disposal and recall rules as
    ''' rptDepreciation.
    ''' </summary>
    Public Function rptAssetWithDepreciation() As DataSet
        ' Reset for each asset inside the loop; the initial value only matters if no rows are
        ' read.
        Dim PrevDaysNo As Long = 0 'Initialise
        Dim dt As New DataTable

        ' Create the column objects
        Dim AssetID As New DataColumn("AssetID") '0
        Dim AssetNo As New DataColumn("AssetNo") '1
        Dim AssetTypeDescription As New DataColumn("AssetTypeDescription") '2
        Dim AssetCategoryDescription As New DataColumn("AssetCategoryDescription") '3
        Dim GLCode As New DataColumn("GLCode") '4
        Dim DepreciationBeginDate As New DataColumn("DepreciationBeginDate") '5
        Dim DepreciationPurchaseDate As New DataColumn("DepreciationPurchaseDate") '6
        Dim DepreciationLastDepreciationDate As New DataColumn("DepreciationLastDepreciationDate") '7
        Dim DepreciationPurchaseCost As New DataColumn("DepreciationPurchaseCost") '8
        Dim DepreciationSalvageValue As New DataColumn("DepreciationSalvageValue") '9
        Dim DepreciationPeriod As New DataColumn("DepreciationPeriod") '10
        Dim DepreciationCurrentValue As New DataColumn("DepreciationCurrentValue") '11
        Dim SiteName As New DataColumn("SiteName") '12
        Dim LocationName As New DataColumn("LocationName") '13
        Dim AssetSerialNo As New DataColumn("AssetSerialNo") '14
        Dim DepreciationAmount As New DataColumn("DepreciationAmount") '15

        ' Building the Recordset
        Try

            Dim DeprPurchaseDate As Date
            Dim CurrDepDate As Date
            Dim DeprStartDate As Date
            Dim DeprFinalDate As Date
            Dim DeprPurchaseCost As Double
            Dim DeprSalvageValue As Double
            Dim DeprAmount As Double
            Dim DeprCurrentValue As Double
            Dim DeprValueByDay As Double
            Dim DeprLifeDaysNo As Long
            Dim CurrDaysNo As Long
            Dim DeprPeriod As Integer
            Dim ds1 As DataSet
            Dim prvTransaction As Date
            Dim nextTransaction As Date
            Dim TransactionRow As DataRow

            ' Create the table
            dt = New DataTable("table")
            ' Same column layout as rptDepreciation, without the by-month columns but with site,
            ' location, serial number and a depreciation amount.
            AssetID.DataType = Type.GetType("System.Int64")
            dt.Columns.Add(AssetID)
            AssetNo.DataType = Type.GetType("System.String")
            dt.Columns.Add(AssetNo)
            AssetTypeDescription.DataType = Type.GetType("System.String")
            dt.Columns.Add(AssetTypeDescription)
            AssetCategoryDescription.DataType = Type.GetType("System.String")
            dt.Columns.Add(AssetCategoryDescription)
            GLCode.DataType = Type.GetType("System.String")
            dt.Columns.Add(GLCode)
            DepreciationBeginDate.DataType = Type.GetType("System.DateTime")
            dt.Columns.Add(DepreciationBeginDate)
            DepreciationPurchaseDate.DataType = Type.GetType("System.DateTime")
            dt.Columns.Add(DepreciationPurchaseDate)
            DepreciationLastDepreciationDate.DataType = Type.GetType("System.DateTime")
            dt.Columns.Add(DepreciationLastDepreciationDate)
            DepreciationPurchaseCost.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationPurchaseCost)
            DepreciationSalvageValue.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationSalvageValue)
            DepreciationPeriod.DataType = Type.GetType("System.Int32")
            dt.Columns.Add(DepreciationPeriod)
            DepreciationCurrentValue.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationCurrentValue)
            SiteName.DataType = Type.GetType("System.String")
            dt.Columns.Add(SiteName)
            LocationName.DataType = Type.GetType("System.String")
            dt.Columns.Add(LocationName)
            AssetSerialNo.DataType = Type.GetType("System.String")
            dt.Columns.Add(AssetSerialNo)
            DepreciationAmount.DataType = Type.GetType("System.Double")
            dt.Columns.Add(DepreciationAmount)

            ' The purchase date must fall between the start of the From day and 23:59:59 on the To
            ' day. The other filters are contains matches with single quotes doubled, and rows are
            ' ordered by purchase date.
            strqry = "SELECT     a.AssetID, a.AssetNo, at.AssetTypeDescription, ac.AssetCategoryDescription, a.AssetAdditionalInfo, d.DepreciationBeginDate, " & _
                 "d.DepreciationPurchaseDate, d.DepreciationLastDepreciationDate, d.DepreciationPurchaseCost, d.DepreciationSalvageValue, d.DepreciationPeriod, " & _
                 "d.DepreciationCurrentValue, dc.GLCode, l.LocationName, s.SiteName, a.AssetSerialNo FROM         dbo.eaAsset AS a INNER JOIN " & _
                 "dbo.eaAssetType AS at ON a.AssetTypeID = at.AssetTypeID INNER JOIN dbo.eaAssetCategory AS ac ON at.AssetCategoryID = ac.AssetCategoryID " & _
                 "INNER JOIN dbo.eaDepreciation AS d ON a.AssetID = d.AssetID INNER JOIN dbo.eaDepreciationClass AS dc ON " & _
                 "a.AssetUserDefined9 = dc.DepreciationClassID INNER JOIN dbo.eaLocation AS l ON a.LocationID = l.LocationID INNER JOIN dbo.eaSite AS s ON l.SiteID " & _
                 "= s.SiteID WHERE d.DepreciationPurchaseDate BETWEEN CONVERT(DATETIME, '" & Format(gdtFrom, "yyyy-MM-dd 00:00:00") & "', 102) " & _
                 "AND CONVERT(DATETIME, '" & Format(gdtTo, "yyyy-MM-dd 23:59:59") & "', 102) AND dc.GLCode LIKE '%" & Replace(gGLCode, "'", "''") & "%' AND l.LocationName LIKE '%" & Replace(gLocationName, "'", "''") & "%' " & _
                 "AND s.SiteName LIKE  '%" & Replace(gSiteName, "'", "''") & "%' AND a.AssetNo LIKE '%" & Replace(gAssetNo, "'", "''") & "%' " & _
                 "AND (a.AssetIsDisposed = 0) ORDER BY d.DepreciationPurchaseDate"

            ds = clsGeneralMethods.returnSQLDataset(strqry, "table")


            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' All per-asset accumulators are reset here so that values never carry over from
                ' the previous row.
                DeprAmount = 0
                DeprCurrentValue = 0
                PrevDaysNo = 0
                CurrDaysNo = 0
                DeprPurchaseCost = ds.Tables(0).Rows(i)("DepreciationPurchaseCost")
                DeprSalvageValue = ds.Tables(0).Rows(i)("DepreciationSalvageValue")
                DeprPeriod = ds.Tables(0).Rows(i)("DepreciationPeriod")
                DeprPurchaseDate = ds.Tables(0).Rows(i)("DepreciationPurchaseDate")
                ' The first pass measures the charge within the depreciation window, clamped below
                ' to the asset's purchase date and last day of life.
                DeprStartDate = gdtDepFrom
                DeprFinalDate = gdtDepTo
                DeprAmount = DeprPurchaseCost
                ' As in rptDepreciation, life in days is months / 12 * 365 rounded to a whole
                ' number, and the daily rate spreads the full cost over it.
                DeprLifeDaysNo = (DeprPeriod / 12 * 365)
                DeprValueByDay = DeprAmount / DeprLifeDaysNo
                CurrDepDate = DeprPurchaseDate.AddDays(DeprLifeDaysNo - 1)
                If DeprStartDate <= DeprPurchaseDate Then
                    DeprStartDate = DeprPurchaseDate
                End If
                If DeprFinalDate >= CurrDepDate Then
                    DeprFinalDate = CurrDepDate
                End If
                prvTransaction = DeprStartDate
                ' Unlike rptDepreciation, the disposal date starts at the window end; it only
                ' matters if no disposal row replaces it.
                nextTransaction = DeprFinalDate

                ' Sold Recalled

                ds1 = clsDatabaseFunctions.GetDisposeRecallTransaction(ds.Tables(0).Rows(i).Item("AssetID").ToString())

                PrevDaysNo = 0

                If Not ds1 Is Nothing Then
                    If Not ds1.Tables(0) Is Nothing Then


                        ' First pass: only disposals inside the clamped window add excluded days,
                        ' measured from the last recall or the window start.
                        For Each TransactionRow In ds1.Tables(0).Rows
                            'TransactionID/TransactionTypeID

                            'Disposed Or Sold
                            If CLng(TransactionRow("TransactionTypeID").ToString()) = 6 Then
                                ' The date is the text before the first hyphen of the comment,
                                ' trimmed and converted; a value that does not convert ends the
                                ' report in the Catch.
                                nextTransaction = CType(TransactionRow("TransactionComments").ToString().Split("-")(0).Trim(), DateTime)

                                ' within this period.
                                If (nextTransaction >= DeprStartDate And nextTransaction <= DeprFinalDate) Then
                                    PrevDaysNo = PrevDaysNo + DateDiff(DateInterval.Day, prvTransaction, nextTransaction) + 1
                                End If
                            ElseIf CLng(TransactionRow("TransactionTypeID").ToString()) = 7 Then
                                ' Recalled
                                prvTransaction = CType(TransactionRow("TransactionComments").ToString().Split("-")(0).Trim(), DateTime)

                                ' Recall dates are kept inside the window so that the spans that
                                ' follow stay within it.
                                If prvTransaction > DeprFinalDate Then
                                    prvTransaction = DeprFinalDate
                                ElseIf prvTransaction < DeprStartDate Then
                                    prvTransaction = DeprStartDate
                                End If
                            End If
                        Next

                    Else
                        PrevDaysNo = 0
                    End If
                Else
                    PrevDaysNo = 0
                End If


                ' End of Disposed or sold

                If DeprPeriod = 0 Then
                    ' With no depreciation period, the asset keeps its full cost as current value
                    ' and nothing is charged.
                    DeprCurrentValue = DeprPurchaseCost
                    DeprAmount = 0
                Else
                    ' Inclusive window days minus the excluded days, floored at zero; the full
                    ' cost is charged once the days reach the asset's life.
                    CurrDaysNo = (DateDiff(DateInterval.Day, DeprStartDate, DeprFinalDate) - PrevDaysNo) + 1
                    If CurrDaysNo < 0 Then
                        CurrDaysNo = 0
                    End If
                    If CurrDaysNo >= DeprLifeDaysNo Then
                        DeprAmount = DeprPurchaseCost
                    Else
                        DeprAmount = DeprValueByDay * CurrDaysNo
                    End If
                    ' Second pass: the accumulators are reset and the window is redrawn from the
                    ' purchase date to the end of the depreciation window. This gives life-to-date
                    ' depreciation for the current value, separate from the in-window charge
                    ' above.
                    DeprCurrentValue = 0
                    PrevDaysNo = 0
                    CurrDaysNo = 0
                    prvTransaction = DeprPurchaseDate
                    nextTransaction = DeprPurchaseDate
                    DeprStartDate = DeprPurchaseDate
                    ' The end is still clamped to the last day of life below, so an asset past its
                    ' life is measured only to that day.
                    DeprFinalDate = gdtDepTo
                    CurrDepDate = DeprPurchaseDate.AddDays(DeprLifeDaysNo - 1)

                    ' Sold, Recalled
                    If DeprStartDate <= DeprPurchaseDate Then
                        DeprStartDate = DeprPurchaseDate
                    End If
                    If DeprFinalDate >= CurrDepDate Then
                        DeprFinalDate = CurrDepDate
                    End If
                    If Not ds1 Is Nothing Then
                        If Not ds1.Tables(0) Is Nothing Then

                            ' Second pass over the same transaction rows. A disposal counts
                            ' whenever it is on or before the window end, with no lower bound, and
                            ' recall dates are clamped to the purchase date instead of a window
                            ' start.
                            For Each TransactionRow In ds1.Tables(0).Rows
                                'TransactionID/TransactionTypeID

                                'Disposed Or Sold
                                If CLng(TransactionRow("TransactionTypeID").ToString()) = 6 Then
                                    nextTransaction = CType(TransactionRow("TransactionComments").ToString().Split("-")(0).Trim(), DateTime)

                                    ' within this period.
                                    If (nextTransaction <= DeprFinalDate) Then
                                        ' Adds the inclusive span from the last recall (or
                                        ' purchase date) to the disposal to the days excluded from
                                        ' life-to-date depreciation.
                                        PrevDaysNo = PrevDaysNo + DateDiff(DateInterval.Day, prvTransaction, nextTransaction) + 1
                                    End If
                                ElseIf CLng(TransactionRow("TransactionTypeID").ToString()) = 7 Then
                                    ' Recalled
                                    prvTransaction = CType(TransactionRow("TransactionComments").ToString().Split("-")(0).Trim(), DateTime)

                                    If prvTransaction > DeprFinalDate Then
                                        prvTransaction = DeprFinalDate
                                    ElseIf prvTransaction < DeprPurchaseDate Then
                                        prvTransaction = DeprPurchaseDate
                                    End If
                                End If
                            Next

                        Else
                            PrevDaysNo = 0
                        End If
                    Else
                        PrevDaysNo = 0
                    End If

                    ' Life-to-date days, e.g. purchase 2021-01-01 and window end 2021-12-31 with
                    ' no transactions gives 365.
                    CurrDaysNo = (DateDiff(DateInterval.Day, DeprStartDate, DeprFinalDate) - PrevDaysNo) + 1
                    If CurrDaysNo < 0 Then
                        CurrDaysNo = 0
                    End If
                    ' Once the days reach the full life the value is zero. Otherwise it is cost
                    ' minus rate times days; e.g. cost 3650, 10 per day, 200 days leaves 1650.
                    If CurrDaysNo >= DeprLifeDaysNo Then
                        DeprCurrentValue = 0
                    Else
                        DeprCurrentValue = DeprPurchaseCost - (DeprValueByDay * CurrDaysNo)
                    End If
                End If

                Dim row As DataRow

                ' Create new row
                row = dt.NewRow()

                row("AssetID") = ds.Tables(0).Rows(i).Item("AssetID")
                row("AssetNo") = ds.Tables(0).Rows(i).Item("AssetNo")
                ' AssetAdditionalInfo is shown as the type description, cut to 50 characters; here
                ' the shorter branch also stores the text form.
                If ds.Tables(0).Rows(i)("AssetAdditionalInfo").ToString().Length > 50 Then
                    row("AssetTypeDescription") = ds.Tables(0).Rows(i)("AssetAdditionalInfo").ToString().Substring(0, 50)
                Else
                    row("AssetTypeDescription") = ds.Tables(0).Rows(i)("AssetAdditionalInfo").ToString()
                End If
                row("AssetCategoryDescription") = ds.Tables(0).Rows(i).Item("AssetCategoryDescription")
                row("GLCode") = ds.Tables(0).Rows(i).Item("GLCode")
                row("DepreciationBeginDate") = ds.Tables(0).Rows(i).Item("DepreciationBeginDate")
                row("DepreciationPurchaseDate") = ds.Tables(0).Rows(i).Item("DepreciationPurchaseDate")
                row("DepreciationLastDepreciationDate") = ds.Tables(0).Rows(i).Item("DepreciationLastDepreciationDate")
                row("DepreciationPurchaseCost") = ds.Tables(0).Rows(i).Item("DepreciationPurchaseCost")
                row("DepreciationSalvageValue") = ds.Tables(0).Rows(i).Item("DepreciationSalvageValue")
                row("DepreciationPeriod") = ds.Tables(0).Rows(i).Item("DepreciationPeriod")
                ' Life-to-date remaining value from the second pass.
                row("DepreciationCurrentValue") = DeprCurrentValue
                row("SiteName") = ds.Tables(0).Rows(i).Item("SiteName")
                row("LocationName") = ds.Tables(0).Rows(i).Item("LocationName")
                row("AssetSerialNo") = ds.Tables(0).Rows(i).Item("AssetSerialNo")
                ' Amount charged within the depreciation window from the first pass.
                row("DepreciationAmount") = DeprAmount

                dt.Rows.Add(row)
            Next


        Catch ex As Exception
            ' Rows built before a failure stay in dt and are returned with it.
            LogError("Error " & ex.Message)
        End Try

        ' If the query threw, ds may still be an earlier report's DataSet. Clearing its tables
        ' makes the computed table the only one the caller receives.
        If ds Is Nothing Then ds = New DataSet
        ds.Tables.Clear()
        ds.Tables.Add(dt)

        Return ds

    End Function

#End Region

End Class

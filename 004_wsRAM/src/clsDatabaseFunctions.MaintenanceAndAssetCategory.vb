' Shared database helpers for maintenance schedules and asset categories, all working from the
' connection string in ApplicationVariables. A schedule's type is the MaintenanceOccursTabSelected
' value: 0 to 3 are date based, 4 is distance based and 5 is hours based, and
' MaintenanceOccursDescription holds either a due date or an interval depending on that type. The
' overdue counters combine a date window on AssetNextMaintenance with reading-based checks, taking
' their advance-warning values from configuration. The methods keep no state between calls, and
' each one handles its own errors by returning a default, logging, or letting the exception reach
' the caller.
Imports System.Data.SqlClient
Imports ZenlaRix

Partial Public Class clsDatabaseFunctions

    ''' <summary>
    ''' Returns 1 when the computed due date for the maintenance record is on or before the current
    ''' time, and 0 when it is later or when anything fails. The due date is worked out from the
    ''' record's schedule type and its start date.
    ''' </summary>
    Public Shared Function CompareDateMaintenance(intMaintenanceID As Long) As Long
        CompareDateMaintenance = 0
        Try
            ' Only the first row of the first table is read, so an ID with no row throws on
            ' Rows(0). That lands in the Catch and gives 0.
            Dim ds As New vwMaintenanceDataSet
            Dim da As New vwMaintenanceDataAdapter
            da.Fill(ds, intMaintenanceID)
            Dim datestart As Date
            ' Type 0 stores the due date itself in the description column, so no arithmetic is
            ' done on the start date.
            If ds.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 0 Then
                datestart = ds.Tables(0).Rows(0).Item("MaintenanceOccursDescription")
            ElseIf ds.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 1 Then

                Dim lngOccursDayOfWeek As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek")
                Dim lngOccursNoOfWeeks As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfWeeks")
                Dim datemaintenance As Date = ds.Tables(0).Rows(0).Item("MaintenanceStartDate")
                ' Weekly schedule: move the start date forward by the configured number of weeks
                ' before aligning to the wanted weekday.
                datemaintenance = DateAdd(DateInterval.WeekOfYear, lngOccursNoOfWeeks, datemaintenance)
                'Days needed to add to get to start of the week
                Dim lngDaysOfWeekToAdd As Long = 0
                lngDaysOfWeekToAdd = GetDaysOfWeekToAdd(datemaintenance.DayOfWeek, lngOccursDayOfWeek)
                ' DateAdd with DateInterval.Weekday adds calendar days, the same as
                ' DateInterval.Day, so this shifts the date by the offset from GetDaysOfWeekToAdd.
                datemaintenance = DateAdd(DateInterval.Weekday, lngDaysOfWeekToAdd, datemaintenance)
                datestart = datemaintenance

            ElseIf ds.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 2 Then

                ' Monthly schedule, first method: a day number within the month reached after
                ' adding the configured months.
                If ds.Tables(0).Rows(0).Item("MaintenanceOccursUseMonthMethod1") = True Then
                    Dim lngOccursDay As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays")
                    Dim lngOccursMonth As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")
                    Dim datemaintenance As Date = ds.Tables(0).Rows(0).Item("MaintenanceStartDate")

                    datemaintenance = DateAdd(DateInterval.Month, lngOccursMonth, datemaintenance)
                    datemaintenance = SetDayToStartOfMonth(datemaintenance)
                    ' The day number is one-based, so a configured day of 15 adds 14 days to the
                    ' date returned by SetDayToStartOfMonth.
                    datestart = DateAdd(DateInterval.Day, lngOccursDay - 1, datemaintenance)
                Else

                    ' In this second monthly method the NoOfDays column is used as a count of
                    ' weeks to add after the weekday is found.
                    Dim lngOccursWeeks As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfDays")
                    Dim lngOccursMonth As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursNoOfMonths")
                    Dim lngOccursDayOfWeek As Long = ds.Tables(0).Rows(0).Item("MaintenanceOccursDayOfTheWeek")
                    Dim datemaintenance As Date = ds.Tables(0).Rows(0).Item("MaintenanceStartDate")

                    datemaintenance = DateAdd(DateInterval.Month, lngOccursMonth, datemaintenance)
                    datemaintenance = SetDayToStartOfMonth(datemaintenance)


                    Dim lngDaysOfWeekToAdd As Long = 0
                    lngDaysOfWeekToAdd = GetDaysOfWeekToAdd(datemaintenance.DayOfWeek, lngOccursDayOfWeek)
                    datemaintenance = DateAdd(DateInterval.Day, lngDaysOfWeekToAdd, datemaintenance)

                    ' A week count of zero or less keeps the first matching weekday after the
                    ' month start.
                    If lngOccursWeeks > 0 Then
                        datemaintenance = DateAdd(DateInterval.WeekOfYear, lngOccursWeeks, datemaintenance)
                    End If
                    datestart = datemaintenance

                End If
            ElseIf ds.Tables(0).Rows(0).Item("MaintenanceOccursTabSelected") = 3 Then
                ' Type 3 is due exactly one year after the start date, and no other column is
                ' read.
                datestart = DateAdd(DateInterval.Year, 1, ds.Tables(0).Rows(0).Item("MaintenanceStartDate"))
            End If
            ' A schedule type outside 0 to 3 leaves datestart at the default Date value, which is
            ' earlier than Now, so such records report 1.
            If datestart <= Now Then
                CompareDateMaintenance = 1
            Else
                CompareDateMaintenance = 0
            End If

        Catch ex As Exception
            ' Any failure, including a missing row or a null column that cannot convert, shows a
            ' message box and reports not due.
            MessageBox.Show("Error SetDayToEndOfMonth " & ex.Message)
            CompareDateMaintenance = 0
        End Try
    End Function

    ''' <summary>
    ''' Counts maintained, undisposed assets that are due or nearly due. Date-based schedules are
    ''' counted in SQL, then the distance-based (type 4) and hours-based (type 5) schedules are
    ''' checked row by row and added to that count. Errors are swallowed, and the count reached so
    ''' far is returned.
    ''' </summary>
    Public Shared Function MaintenanceCheckOverDue() As Integer
        Dim objDataset As DataSet
        Dim conn As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
        Try
            conn.Open()
            Dim strMaintenanceWarningNoDaysAdvance As String
            'Get Advanced Warning No of Days
            strMaintenanceWarningNoDaysAdvance = clsxConfigurations.GetValue(conn, "MaintenanceWarningNoDaysAdvance")
            ' A missing setting is written back with a default of 1 day, so later calls and other
            ' readers of the configuration find a stored value.
            If String.IsNullOrEmpty(strMaintenanceWarningNoDaysAdvance) Then
                strMaintenanceWarningNoDaysAdvance = 1
                clsxConfigurations.Insert(conn, "MaintenanceWarningNoDaysAdvance", strMaintenanceWarningNoDaysAdvance, "Maintenance Warning No of Days in Advance")
            End If

            Dim strSQL As String = "SELECT " &
                                " COUNT(*) AS NoOfRecords " &
                                "FROM eaAsset " &
                                "INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " &
                                "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " &
                                "WHERE " &
                                "(eaAsset.AssetIsDisposed = 0) " &
                                "And (eaAsset.AssetIsMaintained = 1) " &
                                "And (eaMaintenanceOccurs.MaintenanceOccursTabSelected < 4) "
            'Add records before the date
            Dim sSQL As String = strSQL &
                "And (eaAsset.AssetNextMaintenance BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) " &
                "AND CONVERT(DATETIME, '" & Format(Now.AddDays(strMaintenanceWarningNoDaysAdvance), "yyyy-MM-dd") & " 23:59:59', 102))"
            ' The window runs from a fixed early date to 23:59:59 on the day that is today plus
            ' the advance days, so with 1 day it ends at the end of tomorrow. The string setting
            ' is converted to a number by AddDays.
            Using cmd As New SqlCommand(sSQL, conn)
                Dim dreader As SqlDataReader = cmd.ExecuteReader
                While dreader.Read
                    ' COUNT(*) always yields a single row, so this assignment sets the starting
                    ' total that the two loops below add to.
                    MaintenanceCheckOverDue = dreader(0)
                End While
                dreader.Close()
            End Using

            Dim strMaintenanceWarningKMAdvance As String
            'Get Advanced Warning Kilometres
            strMaintenanceWarningKMAdvance = clsxConfigurations.GetValue(conn, "MaintenanceWarningKMAdvance")
            ' The distance warning defaults to 500 and is stored in configuration when absent.
            If String.IsNullOrEmpty(strMaintenanceWarningKMAdvance) Then
                strMaintenanceWarningKMAdvance = 500
                clsxConfigurations.Insert(conn, "MaintenanceWarningKMAdvance", strMaintenanceWarningKMAdvance, "Maintenance Warning Kilometers in Advance")
            End If

            ' For type 4 the description column holds the service interval, and AssetUserDefined10
            ' holds the current reading.
            sSQL = "SELECT " &
                    " eaAsset.AssetID, " &
                    "eaAsset.AssetIsMaintained, " &
                    "eaAsset.AssetIsDisposed, " &
                    "eaMaintenanceOccurs.MaintenanceOccursTabSelected, " &
                    "eaAsset.AssetUserDefined10 AS CurrentOdoReading, " &
                    "eaMaintenanceOccurs.MaintenanceOccursDescription As OdoSetting " &
                    "FROM eaAsset " &
                    "INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " &
                    "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " &
                    "WHERE (eaAsset.AssetIsMaintained = 1) And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) " &
                    "And (eaAsset.AssetIsDisposed = 0)"

            Using cmd As New SqlCommand(sSQL, conn)
                Dim da As New SqlDataAdapter(cmd)
                objDataset = New DataSet
                da.Fill(objDataset, "eaAsset")
            End Using
            Dim intMod As Integer
            Dim intOdoSetting As Integer
            Dim intOdoNow As Integer
            Dim row1 As DataRow
            For Each row1 In objDataset.Tables(0).Rows
                intOdoSetting = row1.Item("OdoSetting")
                intOdoNow = row1.Item("CurrentOdoReading")
                ' A zero interval is skipped because integer Mod by zero throws.
                If intOdoSetting <> 0 Then
                    intMod = intOdoNow Mod intOdoSetting
                    ' The remaining distance to the next multiple of the interval is compared
                    ' numerically with the warning setting. With an interval of 5000 and a reading
                    ' of 14600, Mod gives 4600 and 400 remains, which is at most 500, so the asset
                    ' counts. A reading of 12700 leaves 2300 and does not count.
                    If (intOdoSetting - intMod) <= strMaintenanceWarningKMAdvance Then
                        MaintenanceCheckOverDue += 1
                    End If
                End If
            Next
            objDataset.Dispose()

            Dim strMaintenanceWarningHrAdvance As String
            'Get Advanced Warning Hours
            strMaintenanceWarningHrAdvance = clsxConfigurations.GetValue(conn, "MaintenanceWarningHrAdvance")
            If String.IsNullOrEmpty(strMaintenanceWarningHrAdvance) Then
                strMaintenanceWarningHrAdvance = 500
                clsxConfigurations.Insert(conn, "MaintenanceWarningHrAdvance", strMaintenanceWarningHrAdvance, "Maintenance Warning Hours in Advance")
            End If

            ' Hours schedules use type 5 with the same interval logic, and the current reading
            ' again comes from AssetUserDefined10.
            sSQL = "SELECT " &
                    " eaAsset.AssetID, " &
                    "eaAsset.AssetIsMaintained, " &
                    "eaAsset.AssetIsDisposed, " &
                    "eaMaintenanceOccurs.MaintenanceOccursTabSelected, " &
                    "eaAsset.AssetUserDefined10 AS CurrentHrReading, " &
                    "eaMaintenanceOccurs.MaintenanceOccursDescription As HrSetting " &
                    "FROM eaAsset " &
                    "INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " &
                    "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID " &
                    "WHERE (eaAsset.AssetIsMaintained = 1) And (eaMaintenanceOccurs.MaintenanceOccursTabSelected = 5) " &
                    "And (eaAsset.AssetIsDisposed = 0)"

            Using cmd As New SqlCommand(sSQL, conn)
                Dim da As New SqlDataAdapter(cmd)
                objDataset = New DataSet
                da.Fill(objDataset, "eaAsset")
            End Using

            Dim intHrSetting As Integer
            Dim intHrNow As Integer
            Dim row2 As DataRow
            For Each row2 In objDataset.Tables(0).Rows
                intHrSetting = row2.Item("HrSetting")
                intHrNow = row2.Item("CurrentHrReading")
                If intHrSetting <> 0 Then
                    intMod = intHrNow Mod intHrSetting
                    If (intHrSetting - intMod) <= strMaintenanceWarningHrAdvance Then
                        MaintenanceCheckOverDue += 1
                    End If
                End If
            Next
            objDataset.Dispose()
            ' A setting that is not numeric, or a null reading, throws into the empty Catch, so
            ' the caller gets whatever total had been reached before the failure.
            Exit Function


        Catch ex As Exception
        Finally
            ' The Finally block closes the connection on both the normal and the exception path.
            conn.Close()
            conn.Dispose()
        End Try
        Exit Function

    End Function
    ''' <summary>
    ''' Counts assets whose next maintenance date falls in the advance window, minus those whose
    ''' mileage since the last mileage transaction is still below their distance interval. Returns 0
    ''' if the main query fails.
    ''' </summary>
    Public Shared Function MaintenanceCheckOverDue_1() As Long
        MaintenanceCheckOverDue_1 = 0
        Dim objDataset As DataSet
        Dim intMileageAdded As Integer = 0
        Dim intMileageTransaction As Integer = 0
        Dim arrAssetID As New ArrayList
        Dim intDay As Integer = 1
        Try
            Dim strMaintenanceWarningNoDaysAdvance As String
            'Get Advanced Warning No of Days
            strMaintenanceWarningNoDaysAdvance = clsxConfigurations.GetValue("MaintenanceWarningNoDaysAdvance")
            ' No default is written to configuration here. Any failure reading or converting the
            ' setting leaves intDay at 1.
            If String.IsNullOrEmpty(strMaintenanceWarningNoDaysAdvance) Then
                strMaintenanceWarningNoDaysAdvance = 1
            End If
            intDay = CInt(strMaintenanceWarningNoDaysAdvance)
        Catch ex As Exception
        End Try
        Try
            ' This window has no disposed or schedule-type filter, so every maintained asset in
            ' the date range is included in the starting count.
            Dim strSQL As String = "SELECT AssetID FROM eaAsset " & _
                                "WHERE (AssetIsMaintained = 1) And (AssetNextMaintenance " & _
                                "BETWEEN CONVERT(DATETIME, '2000-01-01 00:00:00', 102) " & _
                                "AND CONVERT(DATETIME, '" & Format(Now.AddDays(intDay), "yyyy-MM-dd") & " 23:59:59',102))"
            objDataset = clsGeneralMethods.returnSQLDataset(strSQL, "table1")
            For Each row As DataRow In objDataset.Tables(0).Rows
                Dim dtsMileage As New DataSet
                ' One query per asset finds its type 4 schedule. Assets without one return no rows
                ' and are never excluded.
                dtsMileage = clsGeneralMethods.returnSQLDataset("SELECT     dbo.eaAsset.AssetID, dbo.eaMaintenance.MaintenanceID, " & _
                           "dbo.eaMaintenanceOccurs.MaintenanceOccursID, dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected, " & _
                           "dbo.eaMaintenanceOccurs.MaintenanceOccursDescription, " & _
                           "dbo.eaAsset.AssetUserDefined10 AS CurrentOdo FROM         dbo.eaMaintenance INNER JOIN dbo.eaMaintenanceOccurs ON " & _
                           "dbo.eaMaintenance.MaintenanceOccursID = dbo.eaMaintenanceOccurs.MaintenanceOccursID INNER JOIN dbo.eaAsset ON " & _
                           "dbo.eaMaintenance.MaintenanceID = dbo.eaAsset.MaintenanceID WHERE     (dbo.eaMaintenanceOccurs.MaintenanceOccursTabSelected = 4) " & _
                            "AND (dbo.eaAsset.AssetID = " & row("AssetID") & ")", "TableMileageMaintenance")
                For Each rowMileage As DataRow In dtsMileage.Tables(0).Rows

                    ' Type 1 transactions are sorted newest first, so Rows(0) below is the most
                    ' recent one.
                    Dim strSQlMileage As String = "SELECT TransactionID, TransactionDate, AssetID, TransactionComments, TransactionTypeID FROM dbo.eaTransaction " & _
                           "WHERE(TransactionTypeID = 1) And (AssetID =" & rowMileage("AssetID") & ") " & _
                            "ORDER BY TransactionDate DESC "
                    Dim dtsMileageDataset As New DataSet
                    dtsMileageDataset = clsGeneralMethods.returnSQLDataset(strSQlMileage, "TableMileageMaintenanceOverDue")
                    If dtsMileageDataset IsNot Nothing AndAlso dtsMileageDataset.Tables(0) IsNot Nothing AndAlso dtsMileageDataset.Tables(0).Rows.Count > 0 Then
                        Dim strTransactionComments As String
                        Dim intPosition As Integer
                        strTransactionComments = CStr(dtsMileageDataset.Tables(0).Rows(0)("TransactionComments"))
                        intPosition = strTransactionComments.IndexOf("Mileage")
                        ' A reading that is not a number, or an asset with no odometer value,
                        ' counts as no reading, and the asset stays in the count.
                        If intPosition >= 0 AndAlso IsNumeric(strTransactionComments.Substring(intPosition + 8)) AndAlso IsNumeric(rowMileage("CurrentOdo")) Then
                            ' Reads the number starting 8 characters after the start of "Mileage",
                            ' which skips the word and one separator. For "Odo Mileage:45000" this
                            ' gives "45000".
                            intMileageAdded = CInt(strTransactionComments.Substring(intPosition + 8))
                            Dim intCurrentOdo As Integer = CInt(rowMileage("CurrentOdo"))
                            intMileageTransaction = CInt(rowMileage("MaintenanceOccursDescription"))
                            ' With an interval of 5000, a recorded mileage of 40000 and a current
                            ' odometer of 43000, the difference of 3000 is below the interval, so
                            ' the asset is set aside as not yet due by distance. At 46000 it stays
                            ' in the count.
                            If (intCurrentOdo - intMileageAdded) < intMileageTransaction Then
                                arrAssetID.Add(rowMileage("AssetID"))
                            End If
                        End If
                    End If
                Next
            Next

            ' Every excluded asset found in the window lowers the count by one.
            MaintenanceCheckOverDue_1 = objDataset.Tables(0).Rows.Count - arrAssetID.Count
        Catch ex As Exception
            ' The result is assigned only after all loops finish, so any error leaves the return
            ' value at 0.
            LogError("Error " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' True only when the asset exists, is not disposed and its MaintenanceID matches an
    ''' eaMaintenance row through the inner join. There is no Try, so database errors reach the
    ''' caller.
    ''' </summary>
    Public Shared Function MaintenanceCheckIfSet(ByVal lngAssetID As Long) As Boolean
        Dim strSQL As String = "SELECT eaAsset.AssetID, eaMaintenance.MaintenanceID FROM eaAsset " & _
                               "INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " & _
                               "WHERE " & _
                               "(eaAsset.AssetID = " & lngAssetID & ") AND (eaAsset.AssetIsDisposed = 0)"
        Dim dtsMaintenance As DataSet = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL, Nothing)
        If dtsMaintenance.Tables(0).Rows.Count > 0 Then
            MaintenanceCheckIfSet = True
        Else
            MaintenanceCheckIfSet = False
        End If
    End Function

    Public Shared Function MaintenanceGetDataset(ByVal intMaintenanceID As Long) As DataSet
        'Return 1 record by the ID
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@MaintenanceID", intMaintenanceID)
        Return clseaMaintenance.GetDataSetLike(params)
    End Function
    ''' <summary>
    ''' Inserts a maintenance row and returns True once the command has run. Errors are logged and
    ''' return False.
    ''' </summary>
    Public Shared Function MaintenanceInsert(ByVal intOccursID As Long, ByVal strInstructions As String, ByVal intAssignedToID As Long, ByVal dateStartDate As Date, ByVal dateWarrantyEnds As Date, ByVal dateWarrantyBegins As Date, ByVal strWarrantyProvider As String, ByVal boolIsActive As Boolean) As Boolean
        Dim strSQL As String
        MaintenanceInsert = False
        Try
            ' IDs and dates are placed directly in the SQL text, with the dates in a fixed
            ' yyyy-MM-dd HH:mm:ss format so the current culture does not change them. In VB True
            ' converts to -1, so Math.Abs(True * 1) gives 1 and False gives 0.
            strSQL = "INSERT INTO eaMaintenance (MaintenanceOccursID, " & _
                                                "MaintenanceInstructions, " & _
                                                "MaintenanceStartDate, " & _
                                                "MaintenanceAssignedToID, " & _
                                                "MaintenanceWarrantyEnds, " & _
                                                "MaintenanceWarrantyBegins, " & _
                                                "MaintenanceWarrantyProvider, " & _
                                                "MaintenanceIsActive) " & _
                                                " VALUES (" & intOccursID & ", " & _
                                                "@MaintenanceInstructions, " & _
                                                "CONVERT(DATETIME, '" & Format(dateStartDate, "yyyy-MM-dd HH:mm:ss") & _
                                                "', 102), " & intAssignedToID & ", " & _
                                                 "CONVERT(DATETIME, '" & Format(dateWarrantyEnds, "yyyy-MM-dd HH:mm:ss") & _
                                                "', 102), " & _
                                                 "CONVERT(DATETIME, '" & Format(dateWarrantyBegins, "yyyy-MM-dd HH:mm:ss") & _
                                                "', 102), " & _
                                                "@MaintenanceWarrantyProvider, " & _
                                                Math.Abs(boolIsActive * 1) & ")"
            Using conn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    ' A Nothing string is stored as an empty string rather than NULL.
                    cmd.Parameters.AddWithValue("@MaintenanceInstructions", If(strInstructions, String.Empty))
                    cmd.Parameters.AddWithValue("@MaintenanceWarrantyProvider", If(strWarrantyProvider, String.Empty))
                    cmd.ExecuteNonQuery()
                End Using
                conn.Close()
            End Using
            MaintenanceInsert = True
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Passes the instructions before the occurs ID, which is the order clseaMaintenance.Update
    ''' takes them. Any exception gives False.
    ''' </summary>
    Public Shared Function MaintenanceUpdate(ByVal intMaintenanceID As Long, ByVal intOccursID As Long, ByVal strInstructions As String, ByVal intAssignedToID As Long, ByVal dateStartDate As Date, ByVal dateWarrantyEnds As Date, ByVal dateWarrantyBegins As Date, ByVal strWarrantyProvider As String, ByVal boolIsActive As Boolean) As Boolean

        Try
            clseaMaintenance.Update(intMaintenanceID, strInstructions, intOccursID, dateStartDate, intAssignedToID, dateWarrantyEnds, dateWarrantyBegins, strWarrantyProvider, boolIsActive)
            MaintenanceUpdate = True
        Catch ex As Exception
            MaintenanceUpdate = False
        End Try
    End Function
    ''' <summary>
    ''' Sets a new start date, then for date-based schedules resets the schedule's description to
    ''' the current time. Returns True only if every step succeeds, and exceptions are swallowed so
    ''' a failure gives False.
    ''' </summary>
    Public Shared Function MaintenanceUpdateStartDate(ByVal intMaintenanceID As Long, ByVal dateStartDate As Date) As Boolean
        Dim intMaintenanceOccursID As Integer = 0
        Dim intMaintenanceOccursTabSelected As Integer
        Try
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@MaintenanceStartDate", dateStartDate)
            ' The start date is saved first, so it stays changed even if the lookup or the
            ' description update below fails.
            clseaMaintenance.Update(intMaintenanceID, params)
            Dim strSQL As String = "SELECT  eaMaintenance.MaintenanceID, eaMaintenance.MaintenanceOccursID, eaMaintenanceOccurs.MaintenanceOccursTabSelected " & _
                                        "FROM eaMaintenance " & _
                                        "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE (eaMaintenance.MaintenanceID = @MaintenanceID)"
            Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim cmd As SqlCommand = New SqlCommand(strSQL, conn)
                Dim dr As SqlDataReader
                conn.Open()
                cmd.Parameters.AddWithValue("@MaintenanceID", intMaintenanceID).Value = intMaintenanceID
                dr = cmd.ExecuteReader()
                While dr.Read = True
                    intMaintenanceOccursID = dr("MaintenanceOccursID")
                    intMaintenanceOccursTabSelected = dr("MaintenanceOccursTabSelected")
                End While
                dr.Close()
                conn.Close()
            End Using
            ' An ID of 0 means no joined row was read, so no schedule is touched.
            If intMaintenanceOccursID > 0 Then
                ' Types 4 and 5 keep their description because it holds their interval. Types 0 to
                ' 3 get the current time, which CompareDateMaintenance reads as the due date for
                ' type 0.
                If intMaintenanceOccursTabSelected < 4 Then
                    Dim params2(0) As SqlParameter
                    params2(0) = New SqlParameter("@MaintenanceOccursDescription", DateTime.Now)
                    clseaMaintenanceOccurs.Update(intMaintenanceOccursID, params2)
                End If
            End If
            MaintenanceUpdateStartDate = True
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Prefix search: a trailing % is appended, so an empty description returns every category with
    ''' the given active flag. Wildcards in the input still act as LIKE patterns. Errors are not
    ''' caught.
    ''' </summary>
    Public Shared Function AssetCategoryGetDataset(ByVal strCategoryDescription As String, ByVal boolIsActive As Boolean) As DataSet
        Dim strSQL As String
        Dim dts As New DataSet
        strSQL = "SELECT AssetCategoryID, AssetCategoryCode, AssetCategoryDescription, " & _
                 "AssetCategoryIsActive " & _
                 "FROM eaAssetCategory WHERE " & _
                 "(AssetCategoryDescription Like @AssetCategoryDescription) " & _
                 "And (AssetCategoryIsActive = @AssetCategoryIsActive) ORDER BY " & _
                 "AssetCategoryCode, AssetCategoryDescription"


        Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmd As SqlCommand = New SqlCommand(strSQL, conn)
            conn.Open()
            With cmd
                .Parameters.AddWithValue("@AssetCategoryDescription", strCategoryDescription & "%").Value = strCategoryDescription & "%"
                .Parameters.AddWithValue("@AssetCategoryIsActive", boolIsActive).Value = boolIsActive
            End With
            Dim dta As New SqlDataAdapter(cmd)
            dta.Fill(dts, "eaAssetCategory")
            conn.Close()
        End Using
        Return dts
    End Function
    ''' <summary>
    ''' Inserts a category, storing the active flag as 1 or 0 by the same Math.Abs conversion.
    ''' Nothing strings become empty strings, and any error returns False.
    ''' </summary>
    Public Shared Function AssetCategoryInsert(ByVal strAssetCategoryCode As String, ByVal strCategoryDescription As String, ByVal boolIsActive As Boolean) As Boolean
        Dim strSQL As String
        Try
            strSQL = "INSERT INTO eaAssetCategory (AssetCategoryCode, AssetCategoryDescription, AssetCategoryIsActive) " & _
                     "VALUES (@AssetCategoryCode, @AssetCategoryDescription, " & Math.Abs(boolIsActive * 1) & ")"
            Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    cmd.Parameters.AddWithValue("@AssetCategoryCode", If(strAssetCategoryCode, String.Empty))
                    cmd.Parameters.AddWithValue("@AssetCategoryDescription", If(strCategoryDescription, String.Empty))
                    cmd.ExecuteNonQuery()
                End Using
                conn.Close()
            End Using
            AssetCategoryInsert = True
        Catch ex As Exception
            AssetCategoryInsert = False
        End Try
    End Function
    ''' <summary>
    ''' Updates a category by ID and returns True even when no row matches. Exceptions are not
    ''' caught and reach the caller.
    ''' </summary>
    Public Shared Function AssetCategoryUpdate(ByVal intAssetCategoryID As Long, ByVal strCategoryCode As String, ByVal strCategoryDescription As String, ByVal boolIsActive As Boolean) As Boolean
        Dim strSQL As String
        strSQL = "UPDATE eaAssetCategory SET AssetCategoryDescription = @AssetCategoryDescription, " & _
                                                                         "AssetCategoryIsActive = @AssetCategoryIsActive, " & _
                                                                         "AssetCategoryCode = @AssetCategoryCode " & _
                                                                         "WHERE (AssetCategoryID = @AssetCategoryID)"
        Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
            conn.Open()
            Using cmd As New SqlCommand(strSQL, conn)
                cmd.Parameters.AddWithValue("@AssetCategoryDescription", If(strCategoryDescription, String.Empty))
                cmd.Parameters.AddWithValue("@AssetCategoryCode", If(strCategoryCode, String.Empty))
                cmd.Parameters.AddWithValue("@AssetCategoryID", intAssetCategoryID)
                cmd.Parameters.AddWithValue("@AssetCategoryIsActive", boolIsActive)
                cmd.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using
        AssetCategoryUpdate = True
        Exit Function
    End Function
    Public Shared Function AssetCategoryGetID(ByVal strCategoryDescription As String) As Long
        Dim strSQL As String
        AssetCategoryGetID = 0
        Try
            ' An exact match, % and _ included. If several rows match, the last one read wins. No
            ' match, or any error, returns 0.
            strSQL = "SELECT AssetCategoryID FROM eaAssetCategory WHERE AssetCategoryDescription = @Description"
            Using conn As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim cmd As SqlCommand = New SqlCommand(strSQL, conn)
                conn.Open()
                cmd.Parameters.AddWithValue("@Description", strCategoryDescription).Value = strCategoryDescription
                Dim dr As SqlDataReader = cmd.ExecuteReader
                While dr.Read()
                    AssetCategoryGetID = dr(0)
                End While
                dr.Close()
            End Using
        Catch ex As Exception
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Finds the asset's site through its location. An asset whose location has no eaLocation row
    ''' yields no row and returns 0, and errors are logged and also return 0.
    ''' </summary>
    Public Shared Function AssetGetSiteID(ByVal lngAssetID As Long) As Long
        Dim sSQL As String
        Dim d As DataSet
        AssetGetSiteID = 0
        Try
            sSQL = "SELECT eaLocation.SiteID FROM eaAsset " & _
                   "INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID " & _
                   "WHERE (AssetID = " & lngAssetID & ")"
            d = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
            If d.Tables(0).Rows.Count > 0 Then
                AssetGetSiteID = d.Tables(0).Rows(0).Item("SiteID")
            End If
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the asset's LocationID, or 0 when the asset is not found. A null LocationID fails
    ''' conversion, so it is logged and also returns 0.
    ''' </summary>
    Public Shared Function AssetGetLocationID(ByVal lngAssetID As Long) As Long
        Dim sSQL As String
        Dim d As DataSet
        AssetGetLocationID = 0
        Try
            sSQL = "SELECT LocationID FROM eaAsset WHERE (AssetID = " & lngAssetID & ")"
            d = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, sSQL, Nothing)
            If d.Tables(0).Rows.Count > 0 Then
                AssetGetLocationID = d.Tables(0).Rows(0).Item("LocationID")
            End If
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function
End Class

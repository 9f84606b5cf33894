' Static data-access and date helpers for the maintenance screens: lookups for departments,
' contact attachments, attachment types, conditions and maintenance-recurrence records, plus the
' calendar arithmetic that places the next maintenance date. Most lookups build a generated
' ZenlaRix dataset and its matching adapter, call Fill with the filter values and hand the dataset
' to the caller. Writes add or edit one row in memory, push it with the adapter's Update, then
' Commit a DeklaritTransaction, and dispose both in Finally. ConditionGetID is the one method that
' runs raw SQL, over the shared gConnectionString. Failures are logged or shown in a message box
' and reported through sentinel values (0, -1, False).
Imports System.Data.SqlClient

Imports Valtatia.SerialSync.Desktop.Xml
Imports Valtatia.SerialSync.Desktop
Imports InTheHand.Net.Bluetooth

Imports Microsoft.PointOfService
Imports System.Threading.Thread

Partial Public Class clsDatabaseFunctions
    ''' <summary>
    ''' Turns a department code into its ID by reading the dataset that DepartmentGetDataset returns
    ''' for that code.
    ''' </summary>
    Public Shared Function getDepartmentID(ByVal strDepartmentCode As String) As Long
        Dim dsDepartment As DataSet
        getDepartmentID = 0
        Try
            dsDepartment = DepartmentGetDataset(strDepartmentCode)
            ' Exactly one matching row is required. Zero or several matches both give -1, while an
            ' exception shows a message box and leaves the initial 0, so callers can tell "not
            ' found or ambiguous" from "lookup failed".
            If dsDepartment.Tables(0).Rows.Count = 1 Then
                ' Item returns Object, and it becomes the Long result through implicit conversion.
                getDepartmentID = dsDepartment.Tables(0).Rows(0).Item("DepartmentID")
            Else
                getDepartmentID = -1
            End If
        Catch ex As Exception
            MessageBox.Show("Error getDepartmentID " & ex.Message)
        Finally
            dsDepartment.Dispose()
        End Try
    End Function

#Region "AttachmentType"

    ''' <summary>
    ''' Returns the contact attachments for one foreign ID as a filled vwContactAttachmentDataSet,
    ''' for callers to bind or read.
    ''' </summary>
    Public Shared Function ContactAttachmentGetDataset _
             (ByVal intForeignID As Long) As DataSet
        Try
            ' The function's value is set before Fill runs. If Fill throws, the error is logged
            ' and the caller still gets this dataset in whatever state Fill left it, not Nothing.
            ContactAttachmentGetDataset _
                = New ZenlaRix.vwContactAttachmentDataSet
            Dim _daContactAttachment _
               As New ZenlaRix.vwContactAttachmentDataAdapter

            _daContactAttachment.Fill _
                 (CType(ContactAttachmentGetDataset, ZenlaRix.vwContactAttachmentDataSet), intForeignID)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Hands the insert to clsxAttachment.Insert. There is no Try here, so any exception from it
    ''' reaches the caller, and True means only that the call returned.
    ''' </summary>
    Public Shared Function ContactAttachmentInsert _
            (ByVal strAttachmentFileName As String _
            , ByVal intAttachmentTypeID As Long _
            , ByVal intForeignID As Long) As Boolean
        clsxAttachment.Insert _
            (strAttachmentFileName, intAttachmentTypeID, intForeignID)

        Return True
    End Function
    ''' <summary>
    ''' Full-record update through clsxAttachment.Update, with the same rule as the insert: True on
    ''' return, and exceptions pass straight to the caller.
    ''' </summary>
    Public Shared Function ContactAttachmentUpdate _
          (ByVal intAttachmentID As Long _
          , ByVal strAttachmentFileName As String _
          , ByVal intAttachmentTypeID As Long _
          , ByVal intForeignID As Long) As Boolean
        clsxAttachment.Update _
            (intAttachmentID, strAttachmentFileName, intAttachmentTypeID, intForeignID)

        Return True
    End Function
    Public Shared Function ContactAttachmentUpdateFileName _
         (ByVal intAttachmentID As Long _
         , ByVal strAttachmentFileName As String) As Boolean
        clsxAttachment.Update _
           (intAttachmentID _
            , New SqlParameter() _
                 {New SqlParameter("@AttachmentFileName" _
                  , strAttachmentFileName)})

        Return True
    End Function
    ''' <summary>
    ''' Reads attachment types matching a description into a vwContactAttachmentTypeDataSet. On
    ''' error it logs and returns the dataset as it stands, as ContactAttachmentGetDataset does.
    ''' </summary>
    Public Shared Function AttachmentTypeGetDataset _
         (ByVal strTypeDescription As String) As DataSet
        Try
            AttachmentTypeGetDataset _
                = New ZenlaRix.vwContactAttachmentTypeDataSet
            Dim _daAttachmentType _
               As New ZenlaRix.vwContactAttachmentTypeDataAdapter

            _daAttachmentType.Fill _
                 (CType(AttachmentTypeGetDataset, ZenlaRix.vwContactAttachmentTypeDataSet), strTypeDescription)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Adds one attachment type. Returns True after the commit, or False with a logged message if
    ''' any step throws.
    ''' </summary>
    Public Shared Function AttachmentTypeInsert _
            (ByVal strTypeDescription As String) As Boolean

        ' The transaction object is created before the dataset and adapter, and it is disposed in
        ' Finally whether or not Commit ran.
        Dim _DeklaritTransaction As New ZenlaRix.DeklaritTransaction

        Dim _dsxAttachmentType As New ZenlaRix.xContactAttachmentTypeDataSet
        Dim _daxAttachmentType As New ZenlaRix.xContactAttachmentTypeDataAdapter

        Try
            ' The new row exists only in memory, with Added state, until the adapter's Update
            ' sends it.
            _dsxAttachmentType.xAttachmentType.AddxAttachmentTypeRow _
                (strTypeDescription)

            _daxAttachmentType.Update(_dsxAttachmentType)

            ' Commit runs only after Update has returned. An exception from Update skips it and
            ' goes straight to the Catch, which returns False.
            _DeklaritTransaction.Commit()

            AttachmentTypeInsert = True
        Catch ex As Exception
            AttachmentTypeInsert = False
            LogError("Error " & ex.Message)
        Finally
            _dsxAttachmentType.Dispose()
            _DeklaritTransaction.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Changes the description of one attachment type found by ID, following the same fill, edit,
    ''' Update and Commit order as the insert.
    ''' </summary>
    Public Shared Function AttachmentTypeUpdate _
        (ByVal intAttachmentTypeID As Long _
        , ByVal strTypeDescription As String) As Boolean

        Dim _DeklaritTransaction As New ZenlaRix.DeklaritTransaction

        Dim _dsxAttachmentType As New ZenlaRix.xContactAttachmentTypeDataSet
        Dim _daxAttachmentType As New ZenlaRix.xContactAttachmentTypeDataAdapter

        Try
            ' Fill loads the row for this ID. If no row comes back, the index 0 on the next line
            ' throws, and the method returns False with a logged error.
            _daxAttachmentType.Fill(_dsxAttachmentType, intAttachmentTypeID)

            _dsxAttachmentType.xAttachmentType(0).AttachmentTypeDescription = strTypeDescription

            _daxAttachmentType.Update(_dsxAttachmentType)

            _DeklaritTransaction.Commit()

            AttachmentTypeUpdate = True
        Catch ex As Exception
            AttachmentTypeUpdate = False
            LogError("Error " & ex.Message)
        Finally
            _dsxAttachmentType.Dispose()
            _DeklaritTransaction.Dispose()
        End Try
    End Function
#End Region

#Region "Condition"
    ''' <summary>
    ''' Looks up a condition's ID by exact description through a parameterized query on eaCondition.
    ''' Returns 0 when no row matches.
    ''' </summary>
    Public Shared Function ConditionGetID _
       (ByVal strCondition As String) As Long

        Dim LngConditionID As Long = 0

        Dim strSQL As String = "SELECT ConditionID FROM eaCondition WHERE (ConditionDescription = @ConditionDescription)"
        ' The Using block closes and disposes the connection even if ExecuteReader throws. That
        ' exception is not caught here, so it reaches the caller.
        Using conBarcodeReader As New SqlClient.SqlConnection(gConnectionString)
            Dim recBarcodeReader As SqlClient.SqlDataReader
            'Fetch a record 
            Dim cmdGetBarcode As New SqlClient.SqlCommand(strSQL, conBarcodeReader)
            conBarcodeReader.Open()
            'Specify the parameterized value
            cmdGetBarcode.Parameters.AddWithValue("@ConditionDescription", strCondition).Value = strCondition
            'Instantiate the DataReader
            recBarcodeReader = cmdGetBarcode.ExecuteReader

            ' Each row read overwrites the result, so when several conditions share a description
            ' the last row returned wins.
            While recBarcodeReader.Read = True
                LngConditionID = CType(recBarcodeReader(0), Long)
            End While
            recBarcodeReader.Close()
            conBarcodeReader.Close()
        End Using
        Return LngConditionID
    End Function

    ''' <summary>
    ''' Fills a vwConditionDataSet filtered by description and active flag. A Fill failure is logged
    ''' and the dataset comes back as it stands.
    ''' </summary>
    Public Shared Function ConditionGetDataset _
         (ByVal strConditionDescription As String _
         , ByVal boolIsActive As Boolean) As DataSet

        Try
            ConditionGetDataset _
                = New ZenlaRix.vwConditionDataSet
            Dim _daCondition _
               As New ZenlaRix.vwConditionDataAdapter

            _daCondition.Fill _
                 (CType(ConditionGetDataset, ZenlaRix.vwConditionDataSet) _
                     , strConditionDescription _
                    , boolIsActive)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function

    Public Shared Function ConditionInsert_1 _
               (ByVal strConditionDescription As String _
               , ByVal boolIsActive As Boolean) As Boolean

    End Function

    Public Shared Function ConditionUpdate_1 _
        (ByVal intConditionID As Long _
        , ByVal strConditionDescription As String _
        , ByVal boolIsActive As Boolean) As Boolean

    End Function

    ''' <summary>
    ''' Finds the ID of the active condition described as "Excellent", for callers that need a
    ''' default condition.
    ''' </summary>
    Public Shared Function ConditionGetDefault() As Long
        ConditionGetDefault = 0

        Dim dsCondition As DataSet
        Dim Row As DataRow
        Try
            ' Only active rows are requested. An inactive "Excellent" row therefore counts as
            ' missing and gives -1.
            dsCondition = ConditionGetDataset("Excellent", True)
            If dsCondition.Tables(0).Rows.Count = 0 Then
                ConditionGetDefault = -1
            Else

                ' If several rows match, the loop leaves the last row's ConditionID. An exception
                ' leaves 0 and is logged.
                For Each Row In dsCondition.Tables(0).Rows
                    ConditionGetDefault = Row.Item("ConditionID")

                Next
            End If
        Catch ex As Exception
            LogError("Error " & ex.Message)
        Finally
            dsCondition.Dispose()
        End Try
    End Function
#End Region

#Region "Maintenance"

#Region "MaintenanceOccurs"

    ''' <summary>
    ''' Fills the view dataset of recurrence definitions filtered by description. Errors are logged
    ''' and the dataset is returned as it stands.
    ''' </summary>
    Public Shared Function MaintenanceOccursGetDataset _
        (ByVal strMaintenanceOccursDescription As String) As DataSet

        Try
            MaintenanceOccursGetDataset _
                = New ZenlaRix.vwMaintenanceOccursDataSet
            Dim _daMaintenanceOccurs _
               As New ZenlaRix.vwMaintenanceOccursDataAdapter

            _daMaintenanceOccurs.Fill _
                 (CType(MaintenanceOccursGetDataset, ZenlaRix.vwMaintenanceOccursDataSet) _
                     , strMaintenanceOccursDescription)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Unlike the description lookup, this fills the table-level eaMaintenanceOccursDataSet for a
    ''' single ID, and its log message names the method.
    ''' </summary>
    Public Shared Function MaintenanceOccursGetDatasetByID _
       (ByVal lngMaintenanceOccursID As Long) As DataSet

        Try
            MaintenanceOccursGetDatasetByID _
                = New ZenlaRix.eaMaintenanceOccursDataSet
            Dim _daMaintenanceOccurs _
               As New ZenlaRix.eaMaintenanceOccursDataAdapter

            _daMaintenanceOccurs.Fill _
                 (CType(MaintenanceOccursGetDatasetByID, ZenlaRix.eaMaintenanceOccursDataSet) _
                     , lngMaintenanceOccursID)
        Catch ex As Exception
            LogError("MaintenanceOccursGetDatasetByID " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Stores a new recurrence definition: a description plus day, month, weekday, week-count,
    ''' month-method and tab values. Returns True after the commit, or False with a logged error.
    ''' </summary>
    Public Shared Function MaintenanceOccursInsert _
             (ByVal strDescription As String _
            , ByVal intDays As Long _
            , ByVal intMonths As Long _
            , ByVal intDayOfTheWeek As Long _
            , ByVal intNoOfWeeks As Long _
            , ByVal boolUseFirstMonthMethod As Boolean _
            , ByVal boolIsActive As Boolean _
            , ByVal intSelectedTab As Long) As Boolean

        Dim _DeklaritTransaction As New ZenlaRix.DeklaritTransaction

        Dim _dseaMaintenanceOccurs As New ZenlaRix.eaMaintenanceOccursDataSet
        Dim _daeaMaintenanceOccurs As New ZenlaRix.eaMaintenanceOccursDataAdapter

        Try
            ' The generated row method takes its values in column order, not parameter order:
            ' boolIsActive goes fourth, before the weekday and week values, and intSelectedTab
            ' goes last. Reordering these arguments would silently store values in the wrong
            ' columns.
            _dseaMaintenanceOccurs.eaMaintenanceOccurs.AddeaMaintenanceOccursRow _
                (strDescription, intDays, intMonths, boolIsActive, intDayOfTheWeek, intNoOfWeeks, boolUseFirstMonthMethod, intSelectedTab)

            _daeaMaintenanceOccurs.Update(_dseaMaintenanceOccurs)

            _DeklaritTransaction.Commit()

            MaintenanceOccursInsert = True
        Catch ex As Exception
            MaintenanceOccursInsert = False
            LogError("Error " & ex.Message)
        Finally
            _dseaMaintenanceOccurs.Dispose()
            _DeklaritTransaction.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every field of one recurrence row. Callers must note that intTabSelected comes
    ''' before boolIsActive here, while the insert takes boolIsActive first.
    ''' </summary>
    Public Shared Function MaintenanceOccursUpdate _
        (ByVal intMaintenanceOccursID As Long _
        , ByVal strDescription As String _
        , ByVal intDays As Long _
        , ByVal intMonths As Long _
        , ByVal intDayOfTheWeek As Long _
        , ByVal intNoOfWeeks As Long _
        , ByVal boolUseFirstMonthMethod As Boolean _
        , ByVal intTabSelected As Long _
        , ByVal boolIsActive As Boolean) As Boolean

        Dim _DeklaritTransaction As New ZenlaRix.DeklaritTransaction

        Dim _dseaMaintenanceOccurs As New ZenlaRix.eaMaintenanceOccursDataSet
        Dim _daeaMaintenanceOccurs As New ZenlaRix.eaMaintenanceOccursDataAdapter

        Try
            ' The row is loaded by ID. A missing ID makes index 0 throw, which returns False with
            ' a logged error.
            _daeaMaintenanceOccurs.Fill(_dseaMaintenanceOccurs, intMaintenanceOccursID)

            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursDescription = strDescription
            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursNoOfDays = intDays
            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursNoOfMonths = intMonths
            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursDayOfTheWeek = intDayOfTheWeek
            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursNoOfWeeks = intNoOfWeeks
            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursUseMonthMethod1 = boolUseFirstMonthMethod
            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursTabSelected = intTabSelected
            _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursIsActive = boolIsActive

            _daeaMaintenanceOccurs.Update(_dseaMaintenanceOccurs)

            _DeklaritTransaction.Commit()

            MaintenanceOccursUpdate = True
        Catch ex As Exception
            MaintenanceOccursUpdate = False
            LogError("Error " & ex.Message)
        Finally
            _dseaMaintenanceOccurs.Dispose()
            _DeklaritTransaction.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Writes a new value into the description column of one recurrence row. GetMaintenanceEntry
    ''' later reads that column with CDate as a due date, so the text passed in must parse as a date
    ''' for its date filter.
    ''' </summary>
    Public Shared Function MaintenanceOccursUpdateDate _
    (ByVal intMaintenanceOccursID As Long _
    , ByVal strDescription As String) As Boolean

        Dim _DeklaritTransaction As New ZenlaRix.DeklaritTransaction

        Dim _dseaMaintenanceOccurs As New ZenlaRix.eaMaintenanceOccursDataSet
        Dim _daeaMaintenanceOccurs As New ZenlaRix.eaMaintenanceOccursDataAdapter

        Try
            _daeaMaintenanceOccurs.Fill(_dseaMaintenanceOccurs, intMaintenanceOccursID)

            ' Rows whose tab value is 4 keep their current description, and the new text is
            ' dropped for them.
            If _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursTabSelected <> 4 Then
                _dseaMaintenanceOccurs.eaMaintenanceOccurs(0).MaintenanceOccursDescription = strDescription
            End If

            ' Update and Commit still run when nothing changed, so the method returns True for
            ' tab-4 rows as well.
            _daeaMaintenanceOccurs.Update(_dseaMaintenanceOccurs)

            _DeklaritTransaction.Commit()

            MaintenanceOccursUpdateDate = True
        Catch ex As Exception
            MaintenanceOccursUpdateDate = False
            LogError("Error " & ex.Message)
        Finally
            _dseaMaintenanceOccurs.Dispose()
            _DeklaritTransaction.Dispose()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns the maintenance entries matching the given location, site, serial, department,
    ''' category, asset and asset-type filters and the checked flag. It can keep only the entries
    ''' that are already due.
    ''' </summary>
    Public Shared Function GetMaintenanceEntry _
        (ByVal strLocationName As String _
        , ByVal strSiteName As String _
        , ByVal strSerialNo As String _
        , ByVal strDepartmentName As String _
        , ByVal strCategoryDescription As String _
        , ByVal strAssetNo As String _
        , ByVal strAssetTypeDescription As String _
        , ByVal boolIsChecked As Boolean _
        , ByVal boolSelected As Boolean _
        , ByVal boolDoDate As Boolean) As DataSet
        Dim _dsMaintenanceEntry As New ZenlaRix.sMaintenanceEntryDataSet
        Dim _daMaintenanceEntry As New ZenlaRix.sMaintenanceEntryDataAdapter
        Dim NewDataSet As New ZenlaRix.sMaintenanceEntryDataSet

        Try
            ' The adapter applies every filter. The returned rows carry
            ' MaintenanceOccursDescription, which the due-date test below treats as a date.
            _daMaintenanceEntry.Fill(_dsMaintenanceEntry _
                        , strLocationName _
                        , strSiteName _
                        , strSerialNo _
                        , strDepartmentName _
                        , strCategoryDescription _
                        , strAssetNo _
                        , strAssetTypeDescription _
                        , boolIsChecked)
            ' With boolDoDate set, only rows whose due date is on or before the current moment are
            ' copied into the separate NewDataSet.
            If boolDoDate = True Then

                For Each Row As DataRow In _dsMaintenanceEntry.Tables(0).Rows
                    ' Date.Now includes the time of day. A description that parses to today's date
                    ' at midnight is therefore already due, while one at a later hour today is not
                    ' yet. A description CDate cannot parse throws, ends the loop, and leaves only
                    ' the rows imported so far.
                    If CDate(Row.Item("MaintenanceOccursDescription")) <= Date.Now Then
                        ' ImportRow copies the row's values and state into NewDataSet's first
                        ' table, and the filled dataset stays unchanged.
                        NewDataSet.Tables(0).ImportRow(Row)
                    End If
                Next
            Else
                ' Without the date filter, the caller gets the filled dataset itself, not a copy.
                NewDataSet = _dsMaintenanceEntry
            End If

        Catch ex As Exception
            ' On error a message box is shown, and the method still returns NewDataSet: empty,
            ' partly filtered, or the filled dataset, depending on where the failure happened.
            MessageBox.Show("Error GetMaintenanceEntry " & ex.Message)
        End Try

        Return NewDataSet
    End Function

    ''' <summary>
    ''' Returns how many days (0 to 6) to move forward from one weekday to the next occurrence of
    ''' another, using DayOfWeek numbering (0 = Sunday). The table equals (desired - current + 7)
    ''' Mod 7. Example: current 5 (Friday) and desired 1 (Monday) give 1 - 5 + 7 = 3. Equal days
    ''' give 0, so a date already on the wanted weekday stays put.
    ''' </summary>
    Public Shared Function GetDaysOfWeekToAdd(ByVal intCurrentDayofWeek As Long, ByVal intDesiredDayOfWeek As Long) As Long
        GetDaysOfWeekToAdd = 0
        Try
            ' A value outside 0 to 6 in either argument matches no Case and leaves the initial 0.
            Select Case intCurrentDayofWeek
                Case 0
                    Select Case intDesiredDayOfWeek
                        Case 0
                            GetDaysOfWeekToAdd = 0
                        Case 1
                            GetDaysOfWeekToAdd = 1
                        Case 2
                            GetDaysOfWeekToAdd = 2
                        Case 3
                            GetDaysOfWeekToAdd = 3
                        Case 4
                            GetDaysOfWeekToAdd = 4
                        Case 5
                            GetDaysOfWeekToAdd = 5
                        Case 6
                            GetDaysOfWeekToAdd = 6
                    End Select
                Case 1
                    Select Case intDesiredDayOfWeek
                        Case 0
                            GetDaysOfWeekToAdd = 6
                        Case 1
                            GetDaysOfWeekToAdd = 0
                        Case 2
                            GetDaysOfWeekToAdd = 1
                        Case 3
                            GetDaysOfWeekToAdd = 2
                        Case 4
                            GetDaysOfWeekToAdd = 3
                        Case 5
                            GetDaysOfWeekToAdd = 4
                        Case 6
                            GetDaysOfWeekToAdd = 5
                    End Select
                Case 2
                    Select Case intDesiredDayOfWeek
                        Case 0
                            GetDaysOfWeekToAdd = 5
                        Case 1
                            GetDaysOfWeekToAdd = 6
                        Case 2
                            GetDaysOfWeekToAdd = 0
                        Case 3
                            GetDaysOfWeekToAdd = 1
                        Case 4
                            GetDaysOfWeekToAdd = 2
                        Case 5
                            GetDaysOfWeekToAdd = 3
                        Case 6
                            GetDaysOfWeekToAdd = 4
                    End Select
                Case 3
                    Select Case intDesiredDayOfWeek
                        Case 0
                            GetDaysOfWeekToAdd = 4
                        Case 1
                            GetDaysOfWeekToAdd = 5
                        Case 2
                            GetDaysOfWeekToAdd = 6
                        Case 3
                            GetDaysOfWeekToAdd = 0
                        Case 4
                            GetDaysOfWeekToAdd = 1
                        Case 5
                            GetDaysOfWeekToAdd = 2
                        Case 6
                            GetDaysOfWeekToAdd = 3
                    End Select
                Case 4
                    Select Case intDesiredDayOfWeek
                        Case 0
                            GetDaysOfWeekToAdd = 3
                        Case 1
                            GetDaysOfWeekToAdd = 4
                        Case 2
                            GetDaysOfWeekToAdd = 5
                        Case 3
                            GetDaysOfWeekToAdd = 6
                        Case 4
                            GetDaysOfWeekToAdd = 0
                        Case 5
                            GetDaysOfWeekToAdd = 1
                        Case 6
                            GetDaysOfWeekToAdd = 2
                    End Select
                Case 5
                    Select Case intDesiredDayOfWeek
                        Case 0
                            GetDaysOfWeekToAdd = 2
                        Case 1
                            GetDaysOfWeekToAdd = 3
                        Case 2
                            GetDaysOfWeekToAdd = 4
                        Case 3
                            GetDaysOfWeekToAdd = 5
                        Case 4
                            GetDaysOfWeekToAdd = 6
                        Case 5
                            GetDaysOfWeekToAdd = 0
                        Case 6
                            GetDaysOfWeekToAdd = 1
                    End Select
                Case 6
                    Select Case intDesiredDayOfWeek
                        Case 0
                            GetDaysOfWeekToAdd = 1
                        Case 1
                            GetDaysOfWeekToAdd = 2
                        Case 2
                            GetDaysOfWeekToAdd = 3
                        Case 3
                            GetDaysOfWeekToAdd = 4
                        Case 4
                            GetDaysOfWeekToAdd = 5
                        Case 5
                            GetDaysOfWeekToAdd = 6
                        Case 6
                            GetDaysOfWeekToAdd = 0
                    End Select
            End Select
        Catch ex As Exception
            MessageBox.Show("Error GetDaysToAdd " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the MaintenanceOccursID of a maintenance record, read from MaintenanceGetDataset. No
    ''' rows or an error leaves 0, and several rows leave the last one's value.
    ''' </summary>
    Public Shared Function getOccursID(ByVal intMaintenanceID As Long) As Long
        getOccursID = 0
        Dim dsMaintenance As DataSet
        Dim Row As DataRow
        Try
            dsMaintenance = MaintenanceGetDataset(intMaintenanceID)
            For Each Row In dsMaintenance.Tables(0).Rows
                getOccursID = Row.Item("MaintenanceOccursID")
            Next
        Catch ex As Exception
            MessageBox.Show("Error getOccursID " & ex.Message)
        Finally
            dsMaintenance.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Reports whether MaintenanceGetDataset returns any row for this maintenance ID.
    ''' </summary>
    Public Shared Function checkMaintenanceExits(ByVal intMaintenanceID As Long) As Boolean
        ' The result starts as True and the Catch does not change it, so a failed lookup shows a
        ' message and reports the record as existing.
        checkMaintenanceExits = True
        Dim intRows As Integer
        Dim dsMaintenance As DataSet

        Try
            dsMaintenance = MaintenanceGetDataset(intMaintenanceID)
            intRows = dsMaintenance.Tables(0).Rows.Count
            If intRows > 0 Then
                checkMaintenanceExits = True
            Else
                checkMaintenanceExits = False
            End If

        Catch ex As Exception
            MessageBox.Show("Error checkMaintenanceExits " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the chosen weekday occurrence in the month that is intNoOfMonths after
    ''' dateCurrentDate. intDayOfWeek uses DayOfWeek numbering (0 = Sunday). intDayNumber 0, 1 and 2
    ''' give the first, second and third occurrence, and 3 gives the last one in the month. Any other
    ''' value leaves the first occurrence.
    ''' </summary>
    Public Shared Function GetMonthlyType2Value(ByVal dateCurrentDate As DateTime, ByVal intDayNumber As Long, ByVal intDayOfWeek As Long, ByVal intNoOfMonths As Long) As DateTime
        Dim intDaysToAdd As Long = 0
        Try

            ' DateAdd by month moves to the target month. Adding 1 month to the 31st lands on that
            ' month's last day, but the next line moves to the 1st anyway, so the starting day of
            ' the month does not affect the result.
            GetMonthlyType2Value = DateAdd(DateInterval.Month, intNoOfMonths, dateCurrentDate)
            GetMonthlyType2Value = SetDayToStartOfMonth(GetMonthlyType2Value)
            ' Example: if the 1st is a Saturday (6) and Monday (1) is wanted, GetDaysOfWeekToAdd
            ' gives 2, which lands on the 3rd, the first Monday.
            intDaysToAdd = GetDaysOfWeekToAdd(CType(GetMonthlyType2Value.DayOfWeek, Long), intDayOfWeek)
            ' With DateAdd, DateInterval.Weekday counts calendar days like DateInterval.Day, so
            ' the offsets here and below are plain days.
            GetMonthlyType2Value = DateAdd(DateInterval.Weekday, intDaysToAdd, GetMonthlyType2Value)

            Select Case intDayNumber
                Case 0
                    'do nothing 

                Case 1
                    ' Whole weeks are added to the first occurrence. Continuing the example, 7
                    ' gives the 10th and 14 gives the 17th, both Mondays.
                    GetMonthlyType2Value = DateAdd(DateInterval.Weekday, 7, GetMonthlyType2Value)
                Case 2
                    GetMonthlyType2Value = DateAdd(DateInterval.Weekday, 14, GetMonthlyType2Value)
                Case 3
                    ' For the last occurrence, step back six days from the month's last day and
                    ' then move forward to the wanted weekday. This lands within the seven days
                    ' ending on that last day.
                    GetMonthlyType2Value = SetDayToEndOfMonth(GetMonthlyType2Value)
                    ' Example: in a 30-day month whose 30th is a Thursday, with Monday wanted,
                    ' this gives the 24th, a Friday (5). GetDaysOfWeekToAdd(5, 1) is then 3, which
                    ' gives the 27th, the last Monday.
                    GetMonthlyType2Value = DateAdd(DateInterval.Weekday, -6, GetMonthlyType2Value)
                    intDaysToAdd = GetDaysOfWeekToAdd(CType(GetMonthlyType2Value.DayOfWeek, Long), intDayOfWeek)
                    GetMonthlyType2Value = DateAdd(DateInterval.Weekday, intDaysToAdd, GetMonthlyType2Value)

            End Select

        Catch ex As Exception
            ' After the message box the function returns whatever value it held when the exception
            ' occurred.
            MessageBox.Show("Error GetMonthlyType2Value " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first date on or after dateCurrentDate whose day is at least intDay. intDay is
    ''' first capped to the month's length, with February capped at 28, or 29 in a leap year. For
    ''' intDay up to 31 the loop therefore stays inside the same month. A date already on or past intDay comes back
    ''' unchanged. Example: the 10th of April with intDay 31 is capped to 30 and gives the 30th of
    ''' April. The return type is Object.
    ''' </summary>
    Public Shared Function AddDaysForMonthlyType1(ByVal dateCurrentDate As DateTime, ByVal intDay As Long)

        Dim CompareDate As Date = dateCurrentDate
        ' The month is taken from the incoming date, so the cap applies to the month the loop
        ' starts in.
        Dim month As Long = dateCurrentDate.Month
        Try
            Select Case month
                Case 2
                    If intDay > Date.DaysInMonth(dateCurrentDate.Year, 2) Then
                        intDay = Date.DaysInMonth(dateCurrentDate.Year, 2)
                    End If
                Case 4
                    If intDay > 30 Then
                        intDay = 30
                    End If
                Case 6
                    If intDay > 30 Then
                        intDay = 30
                    End If
                Case 9
                    If intDay > 30 Then
                        intDay = 30
                    End If
                Case 11
                    If intDay > 30 Then
                        intDay = 30
                    End If
                ' Months 1 and 12 match a Case but do nothing. Months 3, 5, 7, 8 and 10 match no
                ' Case. Both groups have 31 days, so intDay is left as given.
                Case 1
                Case 12
            End Select
            ' Each step adds one calendar day and keeps the time of day. The number of steps is
            ' intDay minus the starting day when the start is earlier.
            Do Until CompareDate.Day >= intDay
                CompareDate = DateAdd(DateInterval.Day, 1, CompareDate)
            Loop

        Catch ex As Exception
            MessageBox.Show("Error AddDaysForMonthlyType1 " & ex.Message)
        End Try
        Return CompareDate
    End Function


    ''' <summary>
    ''' Steps back one day at a time until the day is 1. A date already on the 1st comes back
    ''' unchanged.
    ''' </summary>
    Public Shared Function SetDayToStartOfMonth(ByVal dateCurrentDate As DateTime) As DateTime
        Dim CompareDate As Date = dateCurrentDate
        Dim day As Long = CompareDate.Day
        Try
            ' Each pass moves back one day and re-reads the day number. A date on the 20th takes
            ' 19 steps, and the time of day is kept.
            Do While day > 1
                CompareDate = DateAdd(DateInterval.Day, -1, CompareDate)
                day = CompareDate.Day
            Loop
        Catch ex As Exception
            MessageBox.Show("Error SetDayToStartOfMonth " & ex.Message)
        End Try

        Return CompareDate
    End Function

    ''' <summary>
    ''' Moves forward one day at a time and stops on the last day of the month: the 31st or 30th,
    ''' and in February the 28th, or the 29th in a leap year. A date already on the last day comes
    ''' back unchanged.
    ''' </summary>
    Public Shared Function SetDayToEndOfMonth(ByVal dateCurrentDate As DateTime) As DateTime
        Dim CompareDate As Date = dateCurrentDate
        Dim day As Long = CompareDate.Day
        Try
            ' DaysInMonth is recomputed from CompareDate on each pass. The loop stops on the last
            ' day, so the month never changes during the walk, and the time of day is kept.
            Do While day < Date.DaysInMonth(CompareDate.Year, CompareDate.Month)
                CompareDate = DateAdd(DateInterval.Day, 1, CompareDate)
                day = CompareDate.Day
            Loop
        Catch ex As Exception
            MessageBox.Show("Error SetDayToEndOfMonth " & ex.Message)
        End Try
        Return CompareDate
    End Function

#End Region

End Class

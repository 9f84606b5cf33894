Option Strict Off
Option Explicit On

Imports Valtatia
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Data.SqlClient
Imports System.Data
Imports System.DateTime


Partial Friend NotInheritable Class clseaMobileMaintenance


#Region "Insert Function"
    ''' <summary>
    ''' Inserts one eaMobileMaintenance row on a new connection opened from
    ''' ApplicationVariables.gConnectionString and returns the identity value it generated. The key
    ''' column is left to the database. The other two overloads differ only in taking the key from
    ''' the caller or using the caller's connection.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal strMobileMaintenanceAssetNo As String, ByVal strMobileMaintenanceNotes As String, ByVal dtMobileMaintenanceCompletionDate As Date, ByVal lngConditionID As Long, ByVal lngContactID As Long, ByVal intCustomerID As System.Nullable(Of Integer), ByVal strMaintenanceNumber As String, ByVal strMaintenanceMachine As String, ByVal strMaintenanceFilterType As String, ByVal decMaintenanceAirHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyWetWgt As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedWgt As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedBackPressure As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedWgt As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedBackPressure As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceStartHours As System.Nullable(Of Decimal), ByVal decMaintenanceEndHours As System.Nullable(Of Decimal)) As Long


        ' Any failure, from opening the connection through reading the new id, reaches the caller
        ' as the ApplicationException built below, with the original error kept as InnerException.
        Try

            ' Each column here needs a matching @name in VALUES and exactly one Parameters.Add
            ' below. Parameters bind by name, so the order they are added in does not matter, but
            ' a name left out or added twice makes the statement fail.
            Dim strStatement As String = "INSERT INTO [eaMobileMaintenance] " & _
                "([MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours]) " & _
                "VALUES (@MobileMaintenanceAssetNo, @MobileMaintenanceNotes, @MobileMaintenanceCompletionDate, @ConditionID, @ContactID, @CustomerID, @MaintenanceNumber, @MaintenanceMachine, @MaintenanceFilterType, @MaintenanceAirHumidity, @MaintenanceDirtyWetWgt, @MaintenanceDirtyDriedWgt, @MaintenanceDirtyDriedBackPressure, @MaintenanceDirtyDriedHumidity, @MaintenanceCleanDriedWgt, @MaintenanceCleanDriedBackPressure, @MaintenanceCleanDriedHumidity, @MaintenanceStartHours, @MaintenanceEndHours)"
            ' The connection is disposed at End Using even on error, so it never outlives this
            ' call.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strStatement, scConnection)

                    ' Asset number and notes get no DBNull substitution. A parameter whose Value
                    ' is Nothing counts as not supplied, so passing Nothing here makes the insert
                    ' fail. An empty string is stored as an empty string. NVarChar with no size
                    ' lets SqlClient size the parameter from the value.
                    scCommand.Parameters.Add("@MobileMaintenanceAssetNo", SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo

                    scCommand.Parameters.Add("@MobileMaintenanceNotes", SqlDbType.NVarChar).Value = strMobileMaintenanceNotes

                    ' SQL datetime starts at year 1753, so an unset Date (01/01/0001) fails at
                    ' ExecuteNonQuery with an overflow error, which is wrapped below.
                    scCommand.Parameters.Add("@MobileMaintenanceCompletionDate", SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate

                    scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID

                    scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                    'COMMENT: Allow Insertion/Update of Nulls from TextBoxes

                    'Determine Whether to Insert Null Value into Database
                    If Not intCustomerID.HasValue Then
                        ' Both branches must add @CustomerID, or the statement is left with an
                        ' undeclared variable. Int rather than BigInt matches the Nullable(Of
                        ' Integer) argument.
                        scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If strMaintenanceNumber Is Nothing Then
                        ' Only Nothing becomes NULL. An empty string from a blank TextBox is
                        ' stored as "" rather than NULL. The same holds for machine and filter
                        ' type.
                        scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = strMaintenanceNumber
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If strMaintenanceMachine Is Nothing Then
                        scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = strMaintenanceMachine
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If strMaintenanceFilterType Is Nothing Then
                        scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = strMaintenanceFilterType
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceAirHumidity.HasValue Then
                        ' Decimal with no precision or scale is sized from each value, so 12.5 is
                        ' sent as precision 3, scale 1. The column's own type decides what is
                        ' finally stored.
                        scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = decMaintenanceAirHumidity
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyWetWgt.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyWetWgt
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyDriedWgt.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedWgt
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyDriedBackPressure.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedBackPressure
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyDriedHumidity.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedHumidity
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceCleanDriedWgt.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = decMaintenanceCleanDriedWgt
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceCleanDriedBackPressure.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceCleanDriedBackPressure
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceCleanDriedHumidity.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceCleanDriedHumidity
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceStartHours.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = decMaintenanceStartHours
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceEndHours.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = decMaintenanceEndHours
                    End If


                    ' This must run before the identity query below, because @@Identity reads the
                    ' last identity value generated on this connection.
                    scCommand.ExecuteNonQuery()

                End Using

                'Get the newly created id
                Using scCommand As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)

                    ' @@Identity comes back as a decimal, and Option Strict Off converts it to
                    ' Long implicitly. If nothing generated an identity on this connection, the
                    ' result is DBNull and the conversion throws. The caller then gets the wrapped
                    ' exception although ExecuteNonQuery has already inserted the row.
                    Insert = scCommand.ExecuteScalar

                End Using

                ' Only reached on success. End Using closes the connection on every path.
                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' Rethrown unwrapped so an abort stays a ThreadAbortException. This catch must stay
            ' before the general one, which would otherwise wrap it.
            Throw

        Catch ex As Exception

            ' ex.Message is repeated in the text and ex is kept as InnerException, so callers can
            ' still reach the original SqlException and its error number.
            Throw New System.ApplicationException("clseaMobileMaintenance.Insert: Error inserting record to table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Same insert, but the caller supplies MobileMaintenanceID and nothing is read back. Whatever
    ''' the database rejects about the supplied key reaches the caller as the wrapped
    ''' ApplicationException.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal lngMobileMaintenanceID As Long, ByVal strMobileMaintenanceAssetNo As String, ByVal strMobileMaintenanceNotes As String, ByVal dtMobileMaintenanceCompletionDate As Date, ByVal lngConditionID As Long, ByVal lngContactID As Long, ByVal intCustomerID As System.Nullable(Of Integer), ByVal strMaintenanceNumber As String, ByVal strMaintenanceMachine As String, ByVal strMaintenanceFilterType As String, ByVal decMaintenanceAirHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyWetWgt As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedWgt As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedBackPressure As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedWgt As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedBackPressure As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceStartHours As System.Nullable(Of Decimal), ByVal decMaintenanceEndHours As System.Nullable(Of Decimal))


        Try

            Dim strStatement As String = "SET IDENTITY_INSERT [eaMobileMaintenance] ON; INSERT INTO [eaMobileMaintenance] " & _
                "([MobileMaintenanceID], [MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours]) " & _
                "VALUES (@MobileMaintenanceID, @MobileMaintenanceAssetNo, @MobileMaintenanceNotes, @MobileMaintenanceCompletionDate, @ConditionID, @ContactID, @CustomerID, @MaintenanceNumber, @MaintenanceMachine, @MaintenanceFilterType, @MaintenanceAirHumidity, @MaintenanceDirtyWetWgt, @MaintenanceDirtyDriedWgt, @MaintenanceDirtyDriedBackPressure, @MaintenanceDirtyDriedHumidity, @MaintenanceCleanDriedWgt, @MaintenanceCleanDriedBackPressure, @MaintenanceCleanDriedHumidity, @MaintenanceStartHours, @MaintenanceEndHours); SET IDENTITY_INSERT [eaMobileMaintenance] OFF"
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strStatement, scConnection)

                    ' BigInt matches the Long key. This is the only column this overload adds to
                    ' the list.
                    scCommand.Parameters.Add("@MobileMaintenanceID", SqlDbType.BigInt).Value = lngMobileMaintenanceID

                    ' Same rule as the first overload: Nothing here fails the insert rather than
                    ' storing NULL.
                    scCommand.Parameters.Add("@MobileMaintenanceAssetNo", SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo

                    scCommand.Parameters.Add("@MobileMaintenanceNotes", SqlDbType.NVarChar).Value = strMobileMaintenanceNotes

                    ' Same datetime range rule: dates before 1753 fail.
                    scCommand.Parameters.Add("@MobileMaintenanceCompletionDate", SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate

                    scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID

                    scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                    'COMMENT: Allow Insertion/Update of Nulls from TextBoxes

                    'Determine Whether to Insert Null Value into Database
                    If Not intCustomerID.HasValue Then
                        ' Both branches must add @CustomerID so the statement always finds it.
                        scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If strMaintenanceNumber Is Nothing Then
                        ' Only Nothing maps to NULL; "" is stored as an empty string.
                        scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = strMaintenanceNumber
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If strMaintenanceMachine Is Nothing Then
                        scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = strMaintenanceMachine
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If strMaintenanceFilterType Is Nothing Then
                        scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = strMaintenanceFilterType
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceAirHumidity.HasValue Then
                        ' Decimal is sized from each value, as in the first overload.
                        scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = decMaintenanceAirHumidity
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyWetWgt.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyWetWgt
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyDriedWgt.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedWgt
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyDriedBackPressure.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedBackPressure
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceDirtyDriedHumidity.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedHumidity
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceCleanDriedWgt.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = decMaintenanceCleanDriedWgt
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceCleanDriedBackPressure.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceCleanDriedBackPressure
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceCleanDriedHumidity.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceCleanDriedHumidity
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceStartHours.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = decMaintenanceStartHours
                    End If


                    'Determine Whether to Insert Null Value into Database
                    If Not decMaintenanceEndHours.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        'Do Insert Valid Value into Database
                        scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = decMaintenanceEndHours
                    End If


                    ' No identity query follows, so the key passed in is the caller's only handle
                    ' on the new row.
                    scCommand.ExecuteNonQuery()

                End Using

                ' End Using also closes the connection; this line only runs on success.
                scConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' Kept ahead of the general catch so an abort is not wrapped.
            Throw

        Catch ex As Exception

            ' The message matches the other overloads, so callers cannot tell from the text which
            ' overload failed.
            Throw New System.ApplicationException("clseaMobileMaintenance.Insert: Error inserting record to table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Same insert on a connection the caller owns. It must already be open, and it is never
    ''' opened, closed or disposed here, so the caller can run several inserts on one connection and
    ''' must release it afterwards.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strMobileMaintenanceAssetNo As String, ByVal strMobileMaintenanceNotes As String, ByVal dtMobileMaintenanceCompletionDate As Date, ByVal lngConditionID As Long, ByVal lngContactID As Long, ByVal intCustomerID As System.Nullable(Of Integer), ByVal strMaintenanceNumber As String, ByVal strMaintenanceMachine As String, ByVal strMaintenanceFilterType As String, ByVal decMaintenanceAirHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyWetWgt As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedWgt As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedBackPressure As System.Nullable(Of Decimal), ByVal decMaintenanceDirtyDriedHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedWgt As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedBackPressure As System.Nullable(Of Decimal), ByVal decMaintenanceCleanDriedHumidity As System.Nullable(Of Decimal), ByVal decMaintenanceStartHours As System.Nullable(Of Decimal), ByVal decMaintenanceEndHours As System.Nullable(Of Decimal)) As Long

        ' Errors are wrapped as in the other overloads. The caller's connection stays open after a
        ' failure, and the row may already exist if only the identity read failed.
        Try

            Dim strStatement As String = "INSERT INTO [eaMobileMaintenance] " & _
                "([MobileMaintenanceAssetNo], [MobileMaintenanceNotes], [MobileMaintenanceCompletionDate], [ConditionID], [ContactID], [CustomerID], [MaintenanceNumber], [MaintenanceMachine], [MaintenanceFilterType], [MaintenanceAirHumidity], [MaintenanceDirtyWetWgt], [MaintenanceDirtyDriedWgt], [MaintenanceDirtyDriedBackPressure], [MaintenanceDirtyDriedHumidity], [MaintenanceCleanDriedWgt], [MaintenanceCleanDriedBackPressure], [MaintenanceCleanDriedHumidity], [MaintenanceStartHours], [MaintenanceEndHours]) " & _
                "VALUES (@MobileMaintenanceAssetNo, @MobileMaintenanceNotes, @MobileMaintenanceCompletionDate, @ConditionID, @ContactID, @CustomerID, @MaintenanceNumber, @MaintenanceMachine, @MaintenanceFilterType, @MaintenanceAirHumidity, @MaintenanceDirtyWetWgt, @MaintenanceDirtyDriedWgt, @MaintenanceDirtyDriedBackPressure, @MaintenanceDirtyDriedHumidity, @MaintenanceCleanDriedWgt, @MaintenanceCleanDriedBackPressure, @MaintenanceCleanDriedHumidity, @MaintenanceStartHours, @MaintenanceEndHours)"
            ' The command gets no Transaction. SqlClient refuses to execute a command without one
            ' while its connection has a pending local transaction, so the caller must not have
            ' begun one on scConnection.
            Using scCommand As New SqlCommand(strStatement, scConnection)

                ' Same rule: asset number and notes must not be Nothing.
                scCommand.Parameters.Add("@MobileMaintenanceAssetNo", SqlDbType.NVarChar).Value = strMobileMaintenanceAssetNo

                scCommand.Parameters.Add("@MobileMaintenanceNotes", SqlDbType.NVarChar).Value = strMobileMaintenanceNotes

                ' Dates before 1753 fail, including an unset Date.
                scCommand.Parameters.Add("@MobileMaintenanceCompletionDate", SqlDbType.DateTime).Value = dtMobileMaintenanceCompletionDate

                scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID

                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID

                'COMMENT: Allow Insertion/Update of Nulls from TextBoxes

                'Determine Whether to Insert Null Value into Database
                If Not intCustomerID.HasValue Then
                    ' Both branches must add @CustomerID.
                    scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
                End If


                'Determine Whether to Insert Null Value into Database
                If strMaintenanceNumber Is Nothing Then
                    ' Only Nothing maps to NULL; "" is stored as an empty string.
                    scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceNumber", SqlDbType.NVarChar).Value = strMaintenanceNumber
                End If


                'Determine Whether to Insert Null Value into Database
                If strMaintenanceMachine Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceMachine", SqlDbType.NVarChar).Value = strMaintenanceMachine
                End If


                'Determine Whether to Insert Null Value into Database
                If strMaintenanceFilterType Is Nothing Then
                    scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceFilterType", SqlDbType.NVarChar).Value = strMaintenanceFilterType
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceAirHumidity.HasValue Then
                    ' Decimal precision and scale are inferred from each value.
                    scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceAirHumidity", SqlDbType.Decimal).Value = decMaintenanceAirHumidity
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceDirtyWetWgt.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceDirtyWetWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyWetWgt
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceDirtyDriedWgt.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceDirtyDriedWgt", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedWgt
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceDirtyDriedBackPressure.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceDirtyDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedBackPressure
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceDirtyDriedHumidity.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceDirtyDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceDirtyDriedHumidity
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceCleanDriedWgt.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceCleanDriedWgt", SqlDbType.Decimal).Value = decMaintenanceCleanDriedWgt
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceCleanDriedBackPressure.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceCleanDriedBackPressure", SqlDbType.Decimal).Value = decMaintenanceCleanDriedBackPressure
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceCleanDriedHumidity.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceCleanDriedHumidity", SqlDbType.Decimal).Value = decMaintenanceCleanDriedHumidity
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceStartHours.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceStartHours", SqlDbType.Decimal).Value = decMaintenanceStartHours
                End If


                'Determine Whether to Insert Null Value into Database
                If Not decMaintenanceEndHours.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    'Do Insert Valid Value into Database
                    scCommand.Parameters.Add("@MaintenanceEndHours", SqlDbType.Decimal).Value = decMaintenanceEndHours
                End If


                ' This must come before the identity query and share scConnection with it.
                scCommand.ExecuteNonQuery()

            End Using

            'Get the newly created id
            Using scCommand As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)

                ' Reads the last identity generated on the caller's connection. It comes from the
                ' insert just above because nothing runs on that connection in between here.
                ' DBNull fails the Long conversion and is wrapped like any other error.
                Insert = scCommand.ExecuteScalar

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' Kept ahead of the general catch so an abort is not wrapped.
            Throw

        Catch ex As Exception

            ' ex stays as InnerException, so the SqlClient error is still available.
            Throw New System.ApplicationException("clseaMobileMaintenance.Insert: Error inserting record to table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function


#End Region

End Class

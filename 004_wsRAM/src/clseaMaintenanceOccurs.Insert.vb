' Adds one row to eaMaintenanceOccurs and returns the key the database generated for it. The short
' overload opens a connection from gConnectionString and passes it to the longer one. That
' overload runs a parameterized INSERT and then reads @@Identity on the same connection, which is
' required because @@Identity belongs to the session that made the insert. Any failure other than
' a thread abort reaches the caller as an ApplicationException, with the original kept as
' InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceOccurs

    ''' <summary>
    ''' Inserts one eaMaintenanceOccurs row on a connection of its own and returns the generated key.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal strMaintenanceOccursDescription As String, ByVal intMaintenanceOccursNoOfDays As Integer, ByVal intMaintenanceOccursNoOfMonths As Integer, ByVal blnMaintenanceOccursIsActive As Boolean, ByVal intMaintenanceOccursNoOfWeeks As Integer, ByVal intMaintenanceOccursDayOfTheWeek As Integer, ByVal blnMaintenanceOccursUseMonthMethod1 As Boolean, ByVal intMaintenanceOccursTabSelected As Integer) As Long
        ' The Using block closes this connection on a normal return and also when the inner Insert
        ' throws.
        Using scConnection As New SqlConnection(gConnectionString)
            scConnection.Open()
            Return Insert(scConnection, strMaintenanceOccursDescription, intMaintenanceOccursNoOfDays, intMaintenanceOccursNoOfMonths, blnMaintenanceOccursIsActive, intMaintenanceOccursNoOfWeeks, intMaintenanceOccursDayOfTheWeek, blnMaintenanceOccursUseMonthMethod1, intMaintenanceOccursTabSelected)
        End Using
    End Function

    ''' <summary>
    ''' Inserts one eaMaintenanceOccurs row on the caller's open connection and returns the generated key.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strMaintenanceOccursDescription As String, ByVal intMaintenanceOccursNoOfDays As Integer, ByVal intMaintenanceOccursNoOfMonths As Integer, ByVal blnMaintenanceOccursIsActive As Boolean, ByVal intMaintenanceOccursNoOfWeeks As Integer, ByVal intMaintenanceOccursDayOfTheWeek As Integer, ByVal blnMaintenanceOccursUseMonthMethod1 As Boolean, ByVal intMaintenanceOccursTabSelected As Integer) As Long

        ' The caller owns scConnection, and it must already be open, because nothing here opens,
        ' closes or disposes it.
        Try
            Dim strSQL As String = "INSERT INTO [eaMaintenanceOccurs] ([MaintenanceOccursDescription], [MaintenanceOccursNoOfDays], [MaintenanceOccursNoOfMonths], [MaintenanceOccursIsActive], [MaintenanceOccursNoOfWeeks], [MaintenanceOccursDayOfTheWeek], [MaintenanceOccursUseMonthMethod1], [MaintenanceOccursTabSelected]) " _
                & "VALUES (@MaintenanceOccursDescription, @MaintenanceOccursNoOfDays, @MaintenanceOccursNoOfMonths, @MaintenanceOccursIsActive, @MaintenanceOccursNoOfWeeks, @MaintenanceOccursDayOfTheWeek, @MaintenanceOccursUseMonthMethod1, @MaintenanceOccursTabSelected)"
            Using cmdInsert As New SqlCommand(strSQL, scConnection)
                ' SqlClient treats a parameter whose Value is Nothing as not supplied, so a
                ' Nothing description makes the insert fail.
                cmdInsert.Parameters.Add("@MaintenanceOccursDescription", SqlDbType.NVarChar).Value = strMaintenanceOccursDescription
                cmdInsert.Parameters.Add("@MaintenanceOccursNoOfDays", SqlDbType.Int).Value = intMaintenanceOccursNoOfDays
                cmdInsert.Parameters.Add("@MaintenanceOccursNoOfMonths", SqlDbType.Int).Value = intMaintenanceOccursNoOfMonths
                ' Boolean values go to the database as bit, with True sent as 1 and False as 0.
                cmdInsert.Parameters.Add("@MaintenanceOccursIsActive", SqlDbType.Bit).Value = blnMaintenanceOccursIsActive
                cmdInsert.Parameters.Add("@MaintenanceOccursNoOfWeeks", SqlDbType.Int).Value = intMaintenanceOccursNoOfWeeks
                cmdInsert.Parameters.Add("@MaintenanceOccursDayOfTheWeek", SqlDbType.Int).Value = intMaintenanceOccursDayOfTheWeek
                cmdInsert.Parameters.Add("@MaintenanceOccursUseMonthMethod1", SqlDbType.Bit).Value = blnMaintenanceOccursUseMonthMethod1
                cmdInsert.Parameters.Add("@MaintenanceOccursTabSelected", SqlDbType.Int).Value = intMaintenanceOccursTabSelected
                cmdInsert.ExecuteNonQuery()
            End Using
            ' @@Identity returns the last identity value made on this connection, so this query
            ' must run right after the insert, before any other insert on scConnection.
            Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                ' Assigning to the function name sets the return value. A DBNull scalar would fail
                ' the CLng cast and reach the caller wrapped by the handler below.
                Insert = CLng(cmdIdentity.ExecuteScalar)
            End Using
        Catch eX As System.Threading.ThreadAbortException
            ' A thread abort is passed on untouched, so it is never reported as a table error.
            Throw
        Catch eX As Exception
            Throw New ApplicationException("clseaMaintenanceOccurs.Insert: Error inserting record to table ""eaMaintenanceOccurs"": " & eX.Message, eX)
        End Try

    End Function

End Class

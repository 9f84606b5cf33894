' Runs SQL against a caller-supplied connection string and returns either a single scalar as a
' Long or a filled DataSet. ExecuteDataSet relies on PrepareCommand to open the connection and
' attach the text, command type and parameters before the adapter fills. Failures are rethrown as
' they are or wrapped in a generic Exception that keeps the original as its inner exception.
Imports System.Data.SqlClient

Public Class clsSQLHelper
    Public Shared Function ExecuteScalar(ByVal connString As String, ByVal strQuery As String) As Long
        Dim lngID As Long = 0
        Try
            Using connection As New SqlConnection(connString)
                Dim command As New SqlCommand(strQuery, connection)
                command.Connection.Open()

                ' The Object result is converted implicitly to Long, so a query that returns no
                ' rows (Nothing) yields 0.
                lngID = command.ExecuteScalar()
            End Using
        Catch ex As SqlException
            Throw
        End Try

        Return lngID

    End Function


    Public Shared Function ExecuteDataSet(ByVal connString As String, ByVal cmdType As CommandType, _
                            ByVal cmdText As String, Optional ByVal cmdParms() As SqlParameter = Nothing) As DataSet

        Dim cmd As New SqlCommand
        Dim conn As New SqlConnection(connString)
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet

        Try
            PrepareCommand(cmd, conn, cmdType, cmdText, cmdParms)
            da.SelectCommand = cmd
            da.Fill(ds)
            ' Clearing detaches the caller's SqlParameter objects, since a parameter can belong to
            ' only one command's collection at a time, so the same array can be passed to another
            ' call.
            cmd.Parameters.Clear()
            Return ds
        Catch sqlex As SqlException
            Throw New Exception("SQL Exception ", sqlex)
        Catch ex As Exception
            Throw New Exception("ExecuteDataSet", ex)
        Finally
            ' Runs on success and on failure, closing the connection that PrepareCommand opened.
            conn.Close()
            cmd = Nothing
            da = Nothing
        End Try
    End Function

    Public Shared Function PrepareCommand(ByRef cmd As SqlCommand, ByRef conn As SqlConnection, _
                            ByRef cmdType As CommandType, ByRef cmdText As String, _
                            ByRef cmdParms() As SqlParameter) As Boolean

        ' An already-open connection is used as is, so a caller can share one connection across
        ' calls.
        If conn.State <> ConnectionState.Open Then
            conn.Open()
        End If
        Try
            cmd.Connection = conn
            cmd.CommandText = cmdText
            ' Removes any parameters left on a reused command before the new ones are added.
            cmd.Parameters.Clear()
            cmd.CommandType = cmdType

            ' Nothing is the optional default in ExecuteDataSet and means the command takes no
            ' parameters.
            If Not IsNothing(cmdParms) Then
                For Each p As SqlParameter In cmdParms
                    cmd.Parameters.Add(p)
                Next
            End If

        Catch sqlex As SqlException
            Throw New Exception("SQL Exception ", sqlex)
        Catch ex As Exception
            Throw New Exception("PrepareCommand : ", ex)
        End Try
    End Function

End Class

' Runs SQL text against the database named by g_strSRMConnectionString, opening and disposing a
' new connection for each call, so no two calls share a connection or a transaction. There are
' three operations: fill a DataTable, execute a non-query and read a scalar. Each has a Public
' overload taking an optional CommandType and a Friend overload taking OdbcParameter values that
' are bound in order to the ? markers.
Imports System.Data.Odbc

Public Class clsDBHelpers

    ''' <summary>
    ''' A call with only the SQL string resolves to this overload, since the parameter-array
    ''' overload needs a second argument.
    ''' </summary>
    Public Shared Function ExecuteCommand(ByVal strSQL As String, Optional ByVal cmdType As CommandType = CommandType.Text) As DataTable
        Dim dt As New DataTable
        Try
            Using conn = New OdbcConnection(g_strSRMConnectionString)
                conn.Open()
                Using cmd As New OdbcCommand(strSQL, conn)
                    cmd.CommandType = cmdType

                    Using da As New OdbcDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            ' Errors are rethrown to the caller; nothing is handled at this level.
            Throw ex

        End Try
        Return dt
    End Function

    Friend Shared Function ExecuteCommand(ByVal strSQL As String, ByVal parameters() As OdbcParameter) As DataTable
        Dim dt As New DataTable
        Using conn = New OdbcConnection(g_strSRMConnectionString)
            conn.Open()
            Using cmd As New OdbcCommand(strSQL, conn)
                cmd.CommandType = CommandType.Text
                ' AddRange attaches the parameters in array order, which must match the order of
                ' the ? markers in strSQL.
                cmd.Parameters.AddRange(parameters)
                Using da As New OdbcDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            conn.Close()
        End Using
        Return dt
    End Function

    Public Shared Function ExecuteNonQuery(ByVal strSQL As String, Optional ByVal cmdType As CommandType = CommandType.Text) As Integer
        Dim result As Integer = 0
        Try
            Using conn = New OdbcConnection(g_strSRMConnectionString)
                conn.Open()
                Using cmd As New OdbcCommand(strSQL, conn)
                    cmd.CommandType = cmdType
                    ' Returns the number of rows the statement affected, for example 1 for an
                    ' UPDATE that matched one box.
                    result = cmd.ExecuteNonQuery()
                End Using
                conn.Close()
            End Using

        Catch ex As Exception
            Throw ex
        End Try

        Return result
    End Function

    Friend Shared Function ExecuteNonQuery(ByVal strSQL As String, ByVal parameters() As OdbcParameter) As Integer
        Dim result As Integer = 0
        Using conn = New OdbcConnection(g_strSRMConnectionString)
            conn.Open()
            Using cmd As New OdbcCommand(strSQL, conn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddRange(parameters)
                result = cmd.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using
        Return result
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is an Object. It holds the first column of the
    ''' first row, or Nothing when no row comes back, and callers convert it themselves.
    ''' </summary>
    Public Shared Function ExecuteScarlar(ByVal strSQL As String, Optional ByVal cmdType As CommandType = CommandType.Text)
        Dim result
        Try
            Using conn = New OdbcConnection(g_strSRMConnectionString)
                conn.Open()
                Using cmd As New OdbcCommand(strSQL, conn)
                    cmd.CommandType = cmdType
                    result = cmd.ExecuteScalar()
                End Using
                conn.Close()
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return result
    End Function

    Friend Shared Function ExecuteScarlar(ByVal strSQL As String, ByVal parameters() As OdbcParameter) As Object
        Dim result As Object
        Using conn = New OdbcConnection(g_strSRMConnectionString)
            conn.Open()
            Using cmd As New OdbcCommand(strSQL, conn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddRange(parameters)
                ' With a returning clause in the SQL, this first-column value is the key of the
                ' newly inserted row.
                result = cmd.ExecuteScalar()
            End Using
            conn.Close()
        End Using
        Return result
    End Function

End Class

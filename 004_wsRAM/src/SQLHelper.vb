Imports System.Data.SqlClient

''' <summary>
''' The SQL helper the data screens call as SQLHelper: clsSQLHelper's ExecuteDataSet and
''' ExecuteScalar, plus ExecuteNonQuery over the same PrepareCommand.
''' </summary>
Public Class SQLHelper
    Inherits clsSQLHelper

    ''' <summary>
    ''' Runs one statement on its own connection and returns the number of rows it changed.
    ''' </summary>
    Public Shared Function ExecuteNonQuery(ByVal connString As String, ByVal cmdType As CommandType, _
                            ByVal cmdText As String, Optional ByVal cmdParms() As SqlParameter = Nothing) As Integer

        Dim cmd As New SqlCommand
        Dim conn As New SqlConnection(connString)

        Try
            PrepareCommand(cmd, conn, cmdType, cmdText, cmdParms)
            Dim intRows As Integer = cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Return intRows
        Catch sqlex As SqlException
            Throw New Exception("SQL Exception ", sqlex)
        Catch ex As Exception
            Throw New Exception("ExecuteNonQuery", ex)
        Finally
            conn.Close()
            cmd = Nothing
        End Try
    End Function

End Class

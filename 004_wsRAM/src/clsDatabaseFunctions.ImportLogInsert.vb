' Records one import event as a row in eaImportLog, opening a fresh connection for the single
' insert and closing it in Finally whether or not the insert succeeds.
Option Strict On

Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class clsDatabaseFunctions

#Region "Insert a record in Import table"

    Public Shared Function ImportLogInsert(ByVal strAssetNo As String, ByVal strDescription As String, ByVal dtdate As Date) As Long
        Dim sqlConn As New SqlConnection(ApplicationVariables.gConnectionString)
        Dim blnSuccess As Boolean = True
        Try
            Dim sqlInsert2 As New SqlDataAdapter
            Dim cmdInsert2 As SqlCommand
            sqlConn.Open()

            ' Parameters carry the values, so quotes or other SQL characters in the description
            ' are stored as text.
            cmdInsert2 = New SqlCommand("INSERT INTO eaImportLog (ImportLogAssetNo, ImportLogDescription, ImportLogDate) VALUES (@Val1, @Val2, @Val3)", sqlConn)
            With cmdInsert2
                .Parameters.Add("@Val1", SqlDbType.VarChar, 50).Value = strAssetNo
                .Parameters.Add("@Val2", SqlDbType.VarChar, 250).Value = strDescription
                .Parameters.Add("@Val3", SqlDbType.DateTime, 8).Value = dtdate
            End With

            'Assign Command to Command Property of 
            'DataAdapter
            sqlInsert2.InsertCommand = cmdInsert2
            sqlInsert2.InsertCommand.ExecuteNonQuery()

        Catch ex As Exception
            blnSuccess = False
            Throw
        Finally
            'Remember to close the connection
            sqlConn.Close()
        End Try

        ' CInt(True) is -1, so a normal return always yields -1; on failure the exception is
        ' rethrown and this line is never reached.
        Return CInt(blnSuccess)

    End Function

#End Region

End Class

' Declares database backup and connection helpers; as written, the Boolean functions with empty
' bodies return the default False and BackupData does nothing.
Option Strict Off

Imports System.Data.SqlClient

Public Class clsDatabaseManagement


    Public Function SQLDB_Backup(ByVal strServerName As String, ByVal strDBName As String, ByVal strDBLogin As String, ByVal strDBPassword As String, ByVal strBackDev As String, ByVal strBackSet As String, ByVal strBackDesc As String) As Boolean

    End Function

    Private Function SQLDB_Connect(ByVal strServerName As String, ByVal strDBLogin As String, ByVal strDBPassword As String) As Boolean

        Dim blnRetVal As Boolean = False

        Try

            ' Nothing in the Try can throw, so this function always returns True without
            ' contacting any server.
            blnRetVal = True


        Catch ex As Exception

            blnRetVal = False

        End Try

        Return blnRetVal

    End Function

    Public Shared Function ServerBackUp(ByVal serverName As String, ByVal Uid As String, ByVal Pwd As String, ByVal dbName As String, ByVal backupPath As String) As Boolean

    End Function


    Public Shared Sub BackupData()


    End Sub
End Class

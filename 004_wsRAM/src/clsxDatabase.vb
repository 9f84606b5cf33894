#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

#End Region

#Region " clsxDatabase "

''' <summary>
''' clsxDatabase Class for the xDatabase table: the databases (one per site) this machine can
''' switch to, with their connection strings and the shared folder their backups go to.
''' </summary>
Friend NotInheritable Class clsxDatabase

    Private Const SELECT_COLUMNS As String = "SELECT [DatabaseID], [DatabaseSiteName], [DatabaseName], [DatabaseLocalConnectionString], [DatabaseRemoteConnectionString], [DatabaseSharedFolder] FROM [xDatabase]"

    ''' <summary>
    ''' Insert a record into the xDatabase table with a new DatabaseID, which is returned.
    ''' </summary>
    Friend Shared Function Insert(ByVal strDatabaseSiteName As String, ByVal strDatabaseName As String, ByVal strDatabaseLocalConnectionString As String, ByVal strDatabaseRemoteConnectionString As String, ByVal strDatabaseSharedFolder As String) As Guid
        Dim guidDatabaseID As Guid = Guid.NewGuid()
        Try
            clsGeneralMethods.SqlDataSet("INSERT INTO [xDatabase] ([DatabaseID], [DatabaseSiteName], [DatabaseName], [DatabaseLocalConnectionString], [DatabaseRemoteConnectionString], [DatabaseSharedFolder]) " & _
                                         "VALUES (@DatabaseID, @DatabaseSiteName, @DatabaseName, @DatabaseLocalConnectionString, @DatabaseRemoteConnectionString, @DatabaseSharedFolder)", "xDatabase", _
                                         Parameters(guidDatabaseID, strDatabaseSiteName, strDatabaseName, strDatabaseLocalConnectionString, strDatabaseRemoteConnectionString, strDatabaseSharedFolder))
        Catch ex As Exception
            Throw New ApplicationException("clsxDatabase.Insert: Error inserting data into table ""xDatabase"": " & ex.Message, ex)
        End Try
        Return guidDatabaseID
    End Function

    ''' <summary>
    ''' Update every column of one xDatabase record.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidDatabaseID As Guid, ByVal strDatabaseSiteName As String, ByVal strDatabaseName As String, ByVal strDatabaseLocalConnectionString As String, ByVal strDatabaseRemoteConnectionString As String, ByVal strDatabaseSharedFolder As String)
        Try
            clsGeneralMethods.SqlDataSet("UPDATE [xDatabase] SET [DatabaseSiteName] = @DatabaseSiteName, [DatabaseName] = @DatabaseName, [DatabaseLocalConnectionString] = @DatabaseLocalConnectionString, " & _
                                         "[DatabaseRemoteConnectionString] = @DatabaseRemoteConnectionString, [DatabaseSharedFolder] = @DatabaseSharedFolder WHERE ([DatabaseID] = @DatabaseID)", "xDatabase", _
                                         Parameters(guidDatabaseID, strDatabaseSiteName, strDatabaseName, strDatabaseLocalConnectionString, strDatabaseRemoteConnectionString, strDatabaseSharedFolder))
        Catch ex As Exception
            Throw New ApplicationException("clsxDatabase.Update: Error updating data in table ""xDatabase"": " & ex.Message, ex)
        End Try
    End Sub

    Private Shared Function Parameters(ByVal guidDatabaseID As Guid, ByVal strDatabaseSiteName As String, ByVal strDatabaseName As String, ByVal strDatabaseLocalConnectionString As String, ByVal strDatabaseRemoteConnectionString As String, ByVal strDatabaseSharedFolder As String) As SqlParameter()
        Return New SqlParameter() {New SqlParameter("@DatabaseID", guidDatabaseID), _
                                   New SqlParameter("@DatabaseSiteName", If(CObj(strDatabaseSiteName), DBNull.Value)), _
                                   New SqlParameter("@DatabaseName", If(CObj(strDatabaseName), DBNull.Value)), _
                                   New SqlParameter("@DatabaseLocalConnectionString", If(CObj(strDatabaseLocalConnectionString), DBNull.Value)), _
                                   New SqlParameter("@DatabaseRemoteConnectionString", If(CObj(strDatabaseRemoteConnectionString), DBNull.Value)), _
                                   New SqlParameter("@DatabaseSharedFolder", If(CObj(strDatabaseSharedFolder), DBNull.Value))}
    End Function

    ''' <summary>
    ''' Every record, ordered by one column of xDatabase (optionally followed by ASC or DESC).
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Try
            If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, _
                "^\s*\[?(DatabaseID|DatabaseSiteName|DatabaseName|DatabaseLocalConnectionString|DatabaseRemoteConnectionString|DatabaseSharedFolder)\]?(\s+(ASC|DESC))?\s*$", _
                System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
            Return clsGeneralMethods.SqlDataSet(SELECT_COLUMNS & " ORDER BY " & strOrderBy, "xDatabase")
        Catch ex As Exception
            Throw New ApplicationException("clsxDatabase.GetDataSetSort: Error retrieving data from table ""xDatabase"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The shared (backup) folder of the database with this ID; "" when there is none.
    ''' </summary>
    Friend Shared Function GetSharedFolder(ByVal guidDatabaseID As Guid) As String
        Return GetColumn("DatabaseSharedFolder", "DatabaseID", guidDatabaseID)
    End Function

    ''' <summary>
    ''' The shared (backup) folder of the database whose local connection string is this one.
    ''' </summary>
    Friend Shared Function GetSharedFolder(ByVal strLocalConnectionString As String) As String
        Return GetColumn("DatabaseSharedFolder", "DatabaseLocalConnectionString", strLocalConnectionString)
    End Function

    ''' <summary>
    ''' The database name of the database with this ID; "" when there is none.
    ''' </summary>
    Friend Shared Function GetDatabaseName(ByVal guidDatabaseID As Guid) As String
        Return GetColumn("DatabaseName", "DatabaseID", guidDatabaseID)
    End Function

    Private Shared Function GetColumn(ByVal strColumn As String, ByVal strKeyColumn As String, ByVal objKey As Object) As String
        Dim ds As DataSet = clsGeneralMethods.SqlDataSet("SELECT [" & strColumn & "] FROM [xDatabase] WHERE ([" & strKeyColumn & "] = @Key)", "xDatabase", New SqlParameter("@Key", objKey))
        If ds.Tables(0).Rows.Count = 0 OrElse IsDBNull(ds.Tables(0).Rows(0)(0)) Then Return ""
        Return CStr(ds.Tables(0).Rows(0)(0))
    End Function

End Class

#End Region ' "clsxDatabase"

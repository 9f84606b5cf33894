' Runs queries over the global gConnectionString: GetDataSet fills a DataSet from raw SQL, and the
' lookup builders use it to map a description column to an id column. Reseed resets a table's
' identity seed with DBCC CHECKIDENT, either on an open connection the caller supplies or on one
' it opens itself.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Module mdlSQLHelper

    Public Function GenerateLookupInt(ByVal strTable As String, ByVal strDesc As String, ByVal strID As String) As Dictionary(Of String, Integer)
        ' Names are formatted straight into the SQL, e.g. ("tblUnit", "Name", "UnitID") gives
        ' "SELECT Name, UnitID FROM tblUnit;".
        Dim ds As DataSet = GetDataSet(String.Format("SELECT {0}, {1} FROM {2};", strDesc, strID, strTable))

        Dim dict As New Dictionary(Of String, Integer)
        If ds.Tables.Count > 0 Then
            For Each objRow As Object In ds.Tables(0).Rows
                ' Dictionary.Add throws ArgumentException on a repeated description, so the
                ' description column must be unique in the table.
                dict.Add(objRow(strDesc), objRow(strID))
            Next
        End If

        Return dict
    End Function

    Public Function GenerateLookupLong(ByVal strTable As String, ByVal strDesc As String, ByVal strID As String) As Dictionary(Of String, Long)
        Dim ds As DataSet = GetDataSet(String.Format("SELECT {0}, {1} FROM {2};", strDesc, strID, strTable))

        Dim dict As New Dictionary(Of String, Long)
        If ds.Tables.Count > 0 Then
            For Each objRow As Object In ds.Tables(0).Rows
                dict.Add(objRow(strDesc), objRow(strID))
            Next
        End If

        Return dict
    End Function

    Public Function GetDataSet(strSql As String) As DataSet
        Using conn = New SqlConnection(gConnectionString)
            conn.Open()

            Using cmd As SqlCommand = New SqlCommand(strSql, conn)
                Using da As SqlDataAdapter = New SqlDataAdapter(cmd)
                    Dim dataSet = New DataSet()
                    da.Fill(dataSet)

                    ' Returning from inside the Using blocks still disposes the adapter, command
                    ' and connection.
                    Return dataSet
                End Using
            End Using

            conn.Close()
        End Using
    End Function

    ''' <summary>
    ''' The caller must pass a connection that is already open; this overload does not open or close
    ''' it.
    ''' </summary>
    Public Function Reseed(scConnection As SqlConnection, strTable As String, intID As Integer)
        Dim iReturn As Integer = 0

        ' Doubling single quotes keeps a table name containing an apostrophe inside the quoted
        ' literal, e.g. ("tblX", 0) gives "DBCC CHECKIDENT ('tblX', RESEED, 0);".
        Dim strSQL As String = String.Format("DBCC CHECKIDENT ('{0}', RESEED, {1});", Replace(strTable, "'", "''"), intID)
        Using cmd As New SqlCommand(strSQL, scConnection)
            iReturn = cmd.ExecuteNonQuery
        End Using

        Return iReturn
    End Function

    Public Function Reseed(strTable As String, intID As Integer)
        Dim iReturn As Integer = 0

        Using scConnection As New SqlConnection(gConnectionString)
            scConnection.Open()

            ' Delegates to the overload above, which needs the connection already open.
            iReturn = Reseed(scConnection, strTable, intID)

            scConnection.Close()
        End Using

        Return iReturn
    End Function

End Module

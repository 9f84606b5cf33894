#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

#End Region

#Region " clseaZone "

''' <summary>
''' clseaZone Class for eaZone table: the members the zone screens, the imports and the HQ sync
''' call, in the shape of clseaRegion and clseaSite.
''' </summary>
Friend NotInheritable Class clseaZone

    Private Const SELECT_COLUMNS As String = "SELECT [ZoneID], [RegionID], [ZoneName], [ZoneDescription], [ZoneNote], [ZoneIsActive], [ZoneGuid] FROM [eaZone]"

#Region " Insertion "

    ''' <summary>
    ''' Insert a record into the eaZone table and return its new ZoneID. A new ZoneGuid is made
    ''' when none is given.
    ''' </summary>
    Friend Shared Function Insert(ByVal lngRegionID As Long, ByVal strZoneName As String, ByVal strZoneDescription As String, ByVal strZoneNote As String, ByVal blnZoneIsActive As Boolean, Optional ByVal guidZone As Guid = Nothing) As Long
        Try
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Return Insert(scConnection, lngRegionID, strZoneName, strZoneDescription, strZoneNote, blnZoneIsActive, guidZone)
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clseaZone.Insert: Error inserting data into table ""eaZone"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert a record into the eaZone table on the caller's open connection.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngRegionID As Long, ByVal strZoneName As String, ByVal strZoneDescription As String, ByVal strZoneNote As String, ByVal blnZoneIsActive As Boolean, Optional ByVal guidZone As Guid = Nothing) As Long
        Const strSQL As String = "INSERT INTO [eaZone] ([RegionID], [ZoneName], [ZoneDescription], [ZoneNote], [ZoneIsActive], [ZoneGuid]) VALUES (@RegionID, @ZoneName, @ZoneDescription, @ZoneNote, @ZoneIsActive, @ZoneGuid); SELECT @@Identity"
        If guidZone = Guid.Empty Then guidZone = Guid.NewGuid()
        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddWithValue("@RegionID", lngRegionID)
            scCommand.Parameters.AddWithValue("@ZoneName", If(CObj(strZoneName), DBNull.Value))
            scCommand.Parameters.AddWithValue("@ZoneDescription", If(CObj(strZoneDescription), DBNull.Value))
            scCommand.Parameters.AddWithValue("@ZoneNote", If(CObj(strZoneNote), DBNull.Value))
            scCommand.Parameters.AddWithValue("@ZoneIsActive", blnZoneIsActive)
            scCommand.Parameters.AddWithValue("@ZoneGuid", guidZone)
            Return CLng(scCommand.ExecuteScalar())
        End Using
    End Function

#End Region

#Region " Update "

    ''' <summary>
    ''' Update every column of one eaZone record.
    ''' </summary>
    Friend Shared Sub Update(ByVal lngZoneID As Long, ByVal lngRegionID As Long, ByVal strZoneName As String, ByVal strZoneDescription As String, ByVal strZoneNote As String, ByVal blnZoneIsActive As Boolean)
        Try
            Using scConnection As New SqlClient.SqlConnection(gConnectionString)
                scConnection.Open()
                Update(scConnection, lngZoneID, lngRegionID, strZoneName, strZoneDescription, strZoneNote, blnZoneIsActive)
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clseaZone.Update: Error updating data in table ""eaZone"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update every column of one eaZone record on the caller's open connection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngZoneID As Long, ByVal lngRegionID As Long, ByVal strZoneName As String, ByVal strZoneDescription As String, ByVal strZoneNote As String, ByVal blnZoneIsActive As Boolean)
        Const strSQL As String = "UPDATE [eaZone] SET [RegionID] = @RegionID, [ZoneName] = @ZoneName, [ZoneDescription] = @ZoneDescription, [ZoneNote] = @ZoneNote, [ZoneIsActive] = @ZoneIsActive WHERE ([ZoneID] = @ZoneID)"
        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
            scCommand.Parameters.AddWithValue("@ZoneID", lngZoneID)
            scCommand.Parameters.AddWithValue("@RegionID", lngRegionID)
            scCommand.Parameters.AddWithValue("@ZoneName", If(CObj(strZoneName), DBNull.Value))
            scCommand.Parameters.AddWithValue("@ZoneDescription", If(CObj(strZoneDescription), DBNull.Value))
            scCommand.Parameters.AddWithValue("@ZoneNote", If(CObj(strZoneNote), DBNull.Value))
            scCommand.Parameters.AddWithValue("@ZoneIsActive", blnZoneIsActive)
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Sets only ZoneIsActive (zones are deactivated, not deleted) and returns -1.
    ''' </summary>
    Public Shared Function ZoneChangeStatus(ByVal lngZoneID As Long, ByVal blnIsActive As Boolean) As Long
        clsGeneralMethods.SqlDataSet("UPDATE [eaZone] SET [ZoneIsActive] = @ZoneIsActive WHERE ([ZoneID] = @ZoneID)", "eaZone", _
                                     New SqlClient.SqlParameter("@ZoneIsActive", blnIsActive), New SqlClient.SqlParameter("@ZoneID", lngZoneID))
        Return -1
    End Function

#End Region

#Region " Select Data "

    ''' <summary>
    ''' The eaZone record with this ZoneID (no rows when there is none).
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngZoneID As Long) As DataSet
        Try
            Return clsGeneralMethods.SqlDataSet(SELECT_COLUMNS & " WHERE ([ZoneID] = @ZoneID)", "eaZone", New SqlClient.SqlParameter("@ZoneID", lngZoneID))
        Catch ex As Exception
            Throw New ApplicationException("clseaZone.GetDataSet: Error retrieving data from table ""eaZone"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Zones whose name contains strZoneName and whose active flag is blnIsActive. A RegionID of 0
    ''' means all regions. On failure the error is logged and Nothing is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngRegionID As Long, ByVal strZoneName As String, ByVal blnIsActive As Boolean) As DataSet
        Dim strSql As String = "SELECT ZoneID, RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive FROM eaZone WHERE (ZoneName LIKE N'%' + @ZoneName + N'%') AND (ZoneIsActive = @ZoneIsActive)"
        Dim ds As DataSet = Nothing
        Try
            If lngRegionID <> 0 Then strSql &= " AND (RegionID = @RegionID)"
            ds = clsGeneralMethods.SqlDataSet(strSql & " ORDER BY ZoneName", "eaZone", _
                                              New SqlClient.SqlParameter("@ZoneName", If(strZoneName, "")), _
                                              New SqlClient.SqlParameter("@ZoneIsActive", blnIsActive), _
                                              New SqlClient.SqlParameter("@RegionID", lngRegionID))
        Catch ex As Exception
            mdlLogging.LogError("Error " & ex.Message)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Zones whose columns are LIKE every parameter (named "@" + column), ordered by strOrderBy,
    ''' which may hold only eaZone column names each with an optional ASC or DESC.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Try
            If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, _
                "^\s*\[?(ZoneID|RegionID|ZoneName|ZoneDescription|ZoneNote|ZoneIsActive|ZoneGuid)\]?(\s+(ASC|DESC))?(\s*,\s*\[?(ZoneID|RegionID|ZoneName|ZoneDescription|ZoneNote|ZoneIsActive|ZoneGuid)\]?(\s+(ASC|DESC))?)*\s*$", _
                System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
            End If
            Dim strWhere As String = ""
            For Each spParam As SqlParameter In aspParams
                strWhere &= If(strWhere = "", " WHERE ", " AND ") & "[" & spParam.ParameterName.TrimStart("@"c) & "] LIKE " & spParam.ParameterName
            Next
            Return clsGeneralMethods.SqlDataSet(SELECT_COLUMNS & strWhere & " ORDER BY " & strOrderBy, "eaZone", aspParams)
        Catch ex As Exception
            Throw New ApplicationException("clseaZone.GetDataSetLikeSort: Error retrieving data from table ""eaZone"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region " Public Utility Methods "

    ''' <summary>
    ''' Returns lngZoneID itself when the row exists and 0 otherwise. cnn must be open.
    ''' </summary>
    Friend Shared Function CheckID(ByVal cnn As SqlClient.SqlConnection, ByVal lngZoneID As Long) As Long
        Dim sID As Long = 0
        Try
            Using myCommand As New SqlClient.SqlCommand("SELECT ZoneID FROM eaZone WHERE (ZoneID = @ZoneID)", cnn)
                myCommand.Parameters.AddWithValue("@ZoneID", lngZoneID)
                Dim objID As Object = myCommand.ExecuteScalar()
                If objID IsNot Nothing AndAlso Not IsDBNull(objID) Then sID = CLng(objID)
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clseaZone.CheckID: Error retrieving data from table ""eaZone"": " & ex.Message, ex)
        End Try
        Return sID
    End Function

    ''' <summary>
    ''' The ZoneID of a zone with this name, 0 when there is none.
    ''' </summary>
    Public Shared Function CheckName(ByVal strName As String) As Long
        CheckName = 0
        Try
            Dim ds As DataSet = clsGeneralMethods.SqlDataSet("SELECT ZoneID FROM eaZone WHERE ZoneName = @Name", "eaZone", New SqlClient.SqlParameter("@Name", strName))
            For Each dr As DataRow In ds.Tables(0).Rows
                CheckName = CLng(dr(0))
            Next
        Catch ex As Exception
            Throw New ApplicationException("clseaZone.CheckName: Error retrieving data from table ""eaZone"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The ZoneID with this name in this region; when none matches and blnAutoInsert is True, a new
    ''' zone (the name as name and description, active) is created there, as clseaRegion.GetID
    ''' does. Errors reach the caller. cnn must be open and is not closed here.
    ''' </summary>
    Friend Shared Function GetIDInRegion(ByVal cnn As SqlClient.SqlConnection, ByVal lngRegionID As Long, ByVal strZoneName As String, Optional ByVal blnAutoInsert As Boolean = True) As Long
        Dim sID As Long = 0
        Try
            Using myCommand As New SqlClient.SqlCommand("SELECT ZoneID FROM eaZone WHERE (RegionID = @RegionID) AND (ZoneName = @ZoneName)", cnn)
                myCommand.Parameters.AddWithValue("@RegionID", lngRegionID)
                myCommand.Parameters.AddWithValue("@ZoneName", strZoneName)
                Using myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
                    While myReader.Read()
                        sID = CType(myReader(0), Long)
                    End While
                End Using
            End Using
            If blnAutoInsert AndAlso sID = 0 Then sID = Insert(cnn, lngRegionID, strZoneName, strZoneName, "", True)
        Catch ex As Exception
            Throw New ApplicationException("clseaZone.GetIDInRegion: Error retrieving data from table ""eaZone"": " & ex.Message, ex)
        End Try
        Return sID
    End Function

    ''' <summary>
    ''' The ZoneID with this name in this region (none is created); lngDefault when none matches or the query fails.
    ''' </summary>
    Friend Shared Function GetIDInRegion(ByVal lngRegionID As Long, ByVal strZoneName As String, Optional ByVal lngDefault As Long = 0) As Long
        Dim sID As Long = lngDefault
        Try
            Using cn As New SqlClient.SqlConnection(gConnectionString)
                cn.Open()
                Dim lngFound As Long = GetIDInRegion(cn, lngRegionID, strZoneName, False)
                If lngFound <> 0 Then sID = lngFound
            End Using
        Catch ex As Exception
        End Try
        Return sID
    End Function

#End Region

End Class

#End Region ' "clseaZone"

Imports System.Data.SqlClient

''' <summary>
''' clseaLocation members used by the SRM (storage carrier) integration: a location per carrier,
''' holding the carrier's id, code, area and coordinates.
''' </summary>
Partial Friend NotInheritable Class clseaLocation

    ''' <summary>
    ''' Insert a carrier location into eaLocation and return its new LocationID; the position is DBNull
    ''' for a carrier not in the rack.
    ''' </summary>
    Friend Shared Function Insert(ByVal lngSiteID As Long, ByVal strLocationName As String, ByVal strLocationDescription As String, ByVal strLocationNotes As String, ByVal blnLocationIsActive As Boolean, _
                                  ByVal intSRMLcID As Integer, ByVal strSRMLcCode As String, ByVal intSRMAreaNo As Object, ByVal intSRMXKO As Object, ByVal intSRMYKO As Object, ByVal intSRMZKO As Object, ByVal intSRMSide As Object) As Long
        Try
            Dim objID As Object = clsGeneralMethods.ReturnIDSQL("INSERT INTO [eaLocation] ([SiteID], [LocationName], [LocationDescription], [LocationNotes], [LocationIsActive], [LocationGuid], [SRMLcID], [SRMLcCode], [SRMAreaNo], [SRMXKO], [SRMYKO], [SRMZKO], [SRMSide]) " & _
                                                                "VALUES (@SiteID, @LocationName, @LocationDescription, @LocationNotes, @LocationIsActive, @LocationGuid, @SRMLcID, @SRMLcCode, @SRMAreaNo, @SRMXKO, @SRMYKO, @SRMZKO, @SRMSide); SELECT @@Identity", _
                                                                New SqlParameter("@SiteID", lngSiteID), New SqlParameter("@LocationName", If(CObj(strLocationName), DBNull.Value)), _
                                                                New SqlParameter("@LocationDescription", If(CObj(strLocationDescription), DBNull.Value)), New SqlParameter("@LocationNotes", If(CObj(strLocationNotes), DBNull.Value)), _
                                                                New SqlParameter("@LocationIsActive", blnLocationIsActive), New SqlParameter("@LocationGuid", Guid.NewGuid()), _
                                                                New SqlParameter("@SRMLcID", intSRMLcID), New SqlParameter("@SRMLcCode", If(CObj(strSRMLcCode), DBNull.Value)), New SqlParameter("@SRMAreaNo", intSRMAreaNo), _
                                                                New SqlParameter("@SRMXKO", intSRMXKO), New SqlParameter("@SRMYKO", intSRMYKO), New SqlParameter("@SRMZKO", intSRMZKO), New SqlParameter("@SRMSide", intSRMSide))
            Return CLng(objID)
        Catch ex As Exception
            Throw New ApplicationException("clseaLocation.Insert: Error inserting data into table ""eaLocation"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The LocationID of the site's location for one carrier (its SRMLcID), 0 when there is none.
    ''' </summary>
    Friend Shared Function GetID(ByVal lngSiteID As Long, ByVal intSRMLcID As Integer) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 [LocationID] FROM [eaLocation] WHERE [SiteID] = @SiteID AND [SRMLcID] = @SRMLcID ORDER BY [LocationID]", _
                                                            New SqlParameter("@SiteID", lngSiteID), New SqlParameter("@SRMLcID", intSRMLcID))
        Return If(objID Is Nothing, 0, CLng(objID))
    End Function

    ''' <summary>
    ''' The eaLocation rows (all columns) whose columns equal every parameter ("@" + column).
    ''' </summary>
    Friend Shared Function GeLocationstDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim strWhere As String = ""
        For Each prmParam As SqlParameter In aspParams
            strWhere &= If(strWhere = "", " WHERE ", " AND ") & "[" & prmParam.ParameterName.TrimStart("@"c) & "] = " & prmParam.ParameterName
        Next
        Return clsGeneralMethods.SqlDataTable("SELECT * FROM [eaLocation]" & strWhere, "eaLocation", aspParams)
    End Function

End Class

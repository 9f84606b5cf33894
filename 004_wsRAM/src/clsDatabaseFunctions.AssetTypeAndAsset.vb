' Reads and writes asset types and assets in the eaAssetType and eaAsset tables, all as Shared
' members of one partial class that share the connection string in gConnectionString. Lookups come
' back three ways: as DataSets from GetParameterisedDataset or SqlHelper.ExecuteDataset, as single
' values from an inline data reader, or through generated typed datasets and adapters, with the
' mobile asset-type writes committed through a transaction object. Both AssetInsert overloads
' build the insert text with numbers and dates inlined and bind the free-text fields through
' AddAssetTextParameters, so the placeholder names in each statement must match that helper. Error
' handling varies by method: many log and return Nothing, False or 0, AssetTypeInsert rethrows,
' and the methods with no Try let exceptions reach the caller. The report query also reads the
' shared gConditionID, so its results depend on that value at call time.
Imports System.Data.SqlClient

Partial Public Class clsDatabaseFunctions

#Region "AssetType"
    ''' <summary>
    ''' Returns the AssetType dataset
    ''' ''' </summary>
    ''' <param name="strAssetTypeName"></param>
    ''' <param name="strAssetTypeDescription"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetTypeGetDataset(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As Data.DataSet
        ' Both filters are prefix matches. A Nothing argument becomes an empty string, so the
        ' pattern is just '%' and matches any non-null value. For example, the name "Lap" matches
        ' "Laptop" but not "Old Laptop". A row whose description is NULL never matches, because
        ' LIKE on NULL is not true.
        Try
            Dim strSQL As String
            strSQL = "SELECT AssetTypeID, AssetTypeName, AssetTypeDescription, AssetTypeModel, " &
                     "AssetTypeLength, CompanyID, AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, " &
                     "AssetTypeCheckoutLength, AssetCategoryID, AssetManufacturerID " &
                     "FROM eaAssetType " &
                     "WHERE (AssetTypeName LIKE @AssetTypeName + N'%') AND (AssetTypeDescription LIKE @AssetTypeDescription + N'%') " &
                     "ORDER BY AssetTypeName"

            ' The text is bound as a parameter, so it cannot change the statement. A % or _ typed
            ' by the user still acts as a LIKE wildcard inside the prefix.
            Return GetParameterisedDataset(strSQL,
                                           New SqlParameter("@AssetTypeName", SqlDbType.NVarChar) With {.Value = If(strAssetTypeName, "")},
                                           New SqlParameter("@AssetTypeDescription", SqlDbType.NVarChar) With {.Value = If(strAssetTypeDescription, "")})
        Catch ex As Exception
            ' On any failure the caller gets Nothing rather than an empty DataSet, so callers must
            ' test for Nothing before reading Tables.
            LogError("Error " & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Insert a AssetType
    ''' ''' </summary>
    ''' <param name="strAssetTypeName"></param>
    ''' <param name="strAssetTypeDescription"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetTypeInsert(ByVal strAssetTypeName As String,
                                           ByVal strAssetTypeDescription As String,
                                           ByVal strModel As String,
                                           ByVal intLength As String,
                                           ByVal intSupplierID As String,
                                           ByVal intWidth As String,
                                           ByVal intHeight As String,
                                           ByVal intWeight As String,
                                           ByVal intCheckoutLength As String,
                                           ByVal intCategoryID As String,
                                           ByVal intManufacturerID As String,
                                           ByVal boolIsActive As Boolean) As Boolean

        ' The connection is created outside the Try so that the Finally block can reach it even
        ' when Open fails. Calling Close on a connection that never opened does not throw.
        Dim dbConn As New SqlClient.SqlConnection(gConnectionString)
        Dim dbCmd As SqlCommand
        Dim SQLInsert As String
        Dim blnSuccessful As Boolean = True

        Try

            ' The adapter only holds the insert command. The row is written by calling
            ' ExecuteNonQuery directly, not through an adapter Update.
            Dim dba As New SqlClient.SqlDataAdapter
            dbConn.Open()

            ' The thirteen columns pair with @Val1 to @Val13 by position. Note that CompanyID
            ' takes @Val11, which is bound to intSupplierID and not to the argument next to it in
            ' the signature.
            SQLInsert = "INSERT INTO eaAssetType (AssetTypeName, AssetTypeDescription, AssetTypeModel, AssetTypeLength, " &
                        "AssetTypeWidth, AssetTypeHeight, AssetTypeWeight, AssetTypeCheckoutLength, AssetCategoryID, " &
                        "AssetManufacturerID, CompanyID, AssetTypeIsActive, AssetTypeGuid) " &
                        "VALUES (@Val1, @Val2, @Val3, @Val4, @Val5, @Val6, @Val7, @Val8, @Val9, @Val10, @Val11, @Val12, @Val13)"

            dbCmd = New SqlCommand(SQLInsert, dbConn)
            With dbCmd
                .Parameters.Add("@Val1", SqlDbType.VarChar).Value = strAssetTypeName
                .Parameters.Add("@Val2", SqlDbType.VarChar).Value = strAssetTypeDescription
                .Parameters.Add("@Val3", SqlDbType.VarChar).Value = strModel
                ' These arguments arrive as strings and are declared Int. SqlClient converts them
                ' when the command executes, so a string that is not a whole number makes
                ' ExecuteNonQuery throw, and the Catch then rethrows.
                .Parameters.Add("@Val4", SqlDbType.Int).Value = intLength
                .Parameters.Add("@Val5", SqlDbType.Int).Value = intWidth
                .Parameters.Add("@Val6", SqlDbType.Int).Value = intHeight
                .Parameters.Add("@Val7", SqlDbType.Int).Value = intWeight
                .Parameters.Add("@Val8", SqlDbType.Int).Value = intCheckoutLength
                .Parameters.Add("@Val9", SqlDbType.Int).Value = intCategoryID
                .Parameters.Add("@Val10", SqlDbType.Int).Value = intManufacturerID
                .Parameters.Add("@Val11", SqlDbType.Int).Value = intSupplierID
                .Parameters.Add("@Val12", SqlDbType.Bit).Value = boolIsActive
                ' A new Guid is generated per call, so each inserted type gets its own
                ' AssetTypeGuid no matter what the other values are.
                .Parameters.Add("@Val13", SqlDbType.UniqueIdentifier).Value = Guid.NewGuid

                dba.InsertCommand = dbCmd
                dba.InsertCommand.ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' The exception is rethrown right after the flag is cleared. Callers therefore see
            ' either True or an exception, never a returned False.
            blnSuccessful = False
            Throw
        Finally
            ' Runs on both success and failure, so the connection opened above is released either
            ' way.
            dbConn.Close()
        End Try

        Return blnSuccessful

    End Function

    ''' <summary>
    ''' Placeholder for updating a AssetType; always returns False
    ''' ''' </summary>
    ''' <param name="strAssetTypeName"></param>
    ''' <param name="strAssetTypeDescription"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetTypeUpdate_1(ByVal intAssetTypeID As Long,
                                           ByVal strAssetTypeName As String,
                                           ByVal strAssetTypeDescription As String,
                                           ByVal strModel As String,
                                           ByVal intLength As String,
                                           ByVal intSupplierID As String,
                                           ByVal intWidth As String,
                                           ByVal intHeight As String,
                                           ByVal intWeight As String,
                                           ByVal intCheckoutLength As String,
                                           ByVal intCategoryID As String,
                                           ByVal intManufacturerID As String,
                                           ByVal boolIsActive As Boolean) As Boolean

    End Function

    ''' <summary>
    ''' Read the AssetType ID for a given name
    ''' </summary>
    ''' <param name="strAssetTypeName"></param>
    ''' <returns>Long</returns>
    ''' <remarks></remarks>
    Public Shared Function AssetTypeGetID(ByVal strAssetTypeName As String, _
                                  Optional ByVal lngDefault As Long = -1) As Long

        ' The caller's default, -1 unless given, is what comes back when no type has exactly this
        ' name.
        Dim lngReturn As Long = lngDefault
        Dim strSQL As String
        Dim oReader As SqlClient.SqlDataReader

        strSQL = "SELECT AssetTypeID " & _
                 "FROM eaAssetType " & _
                 "WHERE (AssetTypeName = @AssetTypeName)"

        ' There is no Try here, so failures to connect or query reach the caller. The Using block
        ' still disposes the connection when that happens.
        Using DBConnection As New SqlClient.SqlConnection(gConnectionString)
            Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, DBConnection)
            DBConnection.Open()

            '3) Add parameter values if it has:
            command.Parameters.AddWithValue("@AssetTypeName", strAssetTypeName).Value = strAssetTypeName

            oReader = command.ExecuteReader()
            ' Names are matched exactly. If several types share a name, the loop keeps the ID from
            ' the last row read, and with no ORDER BY that row is not fixed.
            While oReader.Read
                lngReturn = oReader(0)
            End While
            oReader.Close()
            DBConnection.Close()
        End Using

        Return lngReturn

    End Function

    ''' <summary>
    ''' Insert a AssetType Mobile
    ''' </summary>
    ''' <param name="strAssetTypeName"></param>
    ''' <param name="strAssetTypeDescription"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetTypeMobileInsert(ByVal strAssetTypeName As String, _
                                                 ByVal strAssetTypeDescription As String, _
                                                 ByVal intCheckoutLength As String, _
                                                  ByVal intCategoryID As String) As Boolean
        ' The transaction and dataset are created before the Try so that Finally can dispose them
        ' on every path. Commit is reached only after Update succeeds.
        Dim objTransaction As New ZenlaRix.DeklaritTransaction
        Dim dstAssetType As New ZenlaRix.eaMobileNewAssetTypeDataSet
        Dim dtaAssetType As New ZenlaRix.eaMobileNewAssetTypeDataAdapter

        Try
            ' CInt and CLng turn the string arguments into numbers. A non-numeric string throws
            ' inside the Try and ends in a logged False. A fractional value is rounded, so a
            ' checkout length of "12.6" is stored as 13.
            dstAssetType.eaMobileNewAssetType.AddeaMobileNewAssetTypeRow(strAssetTypeName, _
                                                                         strAssetTypeDescription, _
                                                                         CInt(intCheckoutLength), _
                                                                         CLng(intCategoryID))

            ' The single row just added is sent to the database as an insert by the typed adapter.
            dtaAssetType.Update(dstAssetType)
            objTransaction.Commit()
            Return True

        Catch ex As Exception
            LogError("Error " & ex.Message)
            Return False
        Finally
            dstAssetType.Dispose()
            objTransaction.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns the AssetType dataset
    ''' ''' </summary>
    ''' <param name="strAssetTypeName"></param>
    ''' <param name="strAssetTypeDescription"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetTypeMobileGetDataset(ByVal strAssetTypeName As String, _
                                                     ByVal strAssetTypeDescription As String) As Data.DataSet
        Try
            Dim dstAssetType As New ZenlaRix.vwAssetTypeMobileDataSet
            ' The dataset is made the return value before Fill runs, and the Catch does not clear
            ' it. A failed fill therefore logs the error and still returns this dataset, which may
            ' be empty or partly filled, rather than Nothing.
            AssetTypeMobileGetDataset = dstAssetType
            Dim dtaAssetType As New ZenlaRix.vwAssetTypeMobileDataAdapter

            dtaAssetType.Fill(dstAssetType, strAssetTypeName, strAssetTypeDescription)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function
    'delete the asset type
    Public Shared Function MobileAssetTypeDelete(intAssetTypeID As Long) As Boolean
        Dim objTransaction As New ZenlaRix.DeklaritTransaction
        Dim dstAssetType As New ZenlaRix.eaMobileNewAssetTypeDataSet
        Dim dtaAssetType As New ZenlaRix.eaMobileNewAssetTypeDataAdapter

        Try
            ' The fill loads rows for the given ID. If none exist, index 0 throws and the method
            ' returns False. This Catch writes nothing to the log, unlike the insert above.
            dtaAssetType.Fill(dstAssetType, intAssetTypeID)
            ' Only the first loaded row is marked deleted, and the following Update carries out
            ' that delete.
            dstAssetType.eaMobileNewAssetType(0).Delete()
            dtaAssetType.Update(dstAssetType)
            objTransaction.Commit()
            Return True

        Catch ex As Exception
            Return False
        Finally
            dstAssetType.Dispose()
            objTransaction.Dispose()
        End Try
    End Function

#End Region

#Region "eaAsset"

    ''' <summary>
    ''' Return a dataset based on SQL Command
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAutomateDatasetReport(ByVal strSQL As String) As DataSet

        ' The caller's SQL text runs exactly as given, with no parameters. Any error, including
        ' bad SQL, comes back as Nothing without being logged.
        Try
            Return SqlHelper.ExecuteDataset(gConnectionString, CommandType.Text, strSQL, Nothing)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Return the eaAsset dataset for the report section
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetGetDatasetReport(ByVal lngRegionID As Long,
                                       ByVal lngZoneID As Long,
                                       ByVal lngSiteID As Long,
                                       ByVal lngLocationID As Long,
                                       Optional strDepartment As String = "",
                                       Optional blnExcel As Boolean = False) As DataSet
        Dim strSQLWhere As String
        Dim strSQL As String
        Try
            ' The report always leaves out consumable and disposed assets. The department filter
            ' is a prefix match, so the default empty department matches every asset whose
            ' department name is not null.
            strSQLWhere = "WHERE (eaAsset.AssetIsConsumable = 0) AND (eaAsset.AssetIsDisposed = 0)" &
                " AND (xDepartment.DepartmentName LIKE @DepartmentName + N'%')"

            ' Each location level is filtered only when its ID is above zero, so 0 means all. For
            ' example, region 3, zone 0 and site 12 add "AND (eaRegion.RegionID = 3) AND
            ' (eaSite.SiteID = 12)". The IDs are Long values written into the text as digits.
            If lngRegionID > 0 Then strSQLWhere = strSQLWhere & " AND (eaRegion.RegionID = " & lngRegionID & ")"
            If lngZoneID > 0 Then strSQLWhere = strSQLWhere & " AND (eaZone.ZoneID = " & lngZoneID & ")"
            If lngSiteID > 0 Then strSQLWhere = strSQLWhere & " AND (eaSite.SiteID = " & lngSiteID & ")"
            If lngLocationID > 0 Then strSQLWhere = strSQLWhere & " AND (eaLocation.LocationID = " & lngLocationID & ")"
            ' gConditionID is shared state set outside this method. A condition chosen earlier
            ' keeps narrowing every report until it is set back to 0 or below.
            If gConditionID > 0 Then strSQLWhere = strSQLWhere & " AND (eaCondition.ConditionID = " & gConditionID & ")"

            ' blnExcel picks the column set. False returns the raw column names with the hierarchy
            ' IDs and flags and applies no ORDER BY. True returns display aliases sorted from
            ' department down to type.
            If blnExcel = False Then
                strSQL = "SELECT eaAsset.AssetNo, " &
                   "xDepartment.DepartmentName, eaCondition.ConditionDescription, eaAsset.AssetSerialNo, " &
                   "eaAssetCategory.AssetCategoryDescription, eaLocation.LocationName, eaSite.SiteName, " &
                   "eaZone.ZoneName, eaRegion.RegionName, eaLocation.LocationID, eaSite.SiteID, eaZone.ZoneID, " &
                   "eaRegion.RegionID, eaAsset.AssetAdditionalInfo, eaAsset.AssetIsConsumable, eaAsset.AssetIsDisposed, eaAssetType.AssetTypeModel, " &
                "eaAssetType.AssetTypeDescription, eaAsset.AssetNextMaintenance, " &
                "eaAsset.AssetIsMaintained " &
                "FROM eaAsset INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN eaCondition " &
                    "ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN eaAssetType " &
                    "ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN eaAssetCategory " &
                    "ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN eaLocation " &
                    "ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID " &
                    "INNER JOIN eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN eaRegion ON eaZone.RegionID = eaRegion.RegionID " &
                    strSQLWhere
            Else
                ' All the joins are inner joins, so an asset that is missing its department,
                ' condition, type, category or any link in the location chain does not appear in
                ' either layout.
                strSQL = "SELECT xDepartment.DepartmentName AS Department, eaRegion.RegionName AS Region, eaZone.ZoneName AS Zone, eaSite.SiteName AS Site, eaLocation.LocationName AS Location, " &
                    "eaAssetCategory.AssetCategoryDescription AS Category, eaAssetType.AssetTypeName AS Type, eaAsset.AssetNo AS [Asset No], eaAsset.AssetItemBarCode AS Barcode, " &
                    "eaAssetType.AssetTypeModel AS Model, eaAsset.AssetSerialNo AS [Serial No], eaCondition.ConditionDescription AS Condition, eaSite.SiteDescription AS [Next Maintenance], " &
                    "eaAsset.AssetNextMaintenance, eaAsset.AssetAdditionalInfo AS [Add Info], eaAsset.AssetIsMaintained " &
                    "FROM            eaAsset INNER JOIN " &
                    "xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID INNER JOIN " &
                    "eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID INNER JOIN " &
                    "eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID INNER JOIN " &
                    "eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID INNER JOIN " &
                    "eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " &
                    "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " &
                    "eaZone ON eaSite.ZoneID = eaZone.ZoneID INNER JOIN " &
                    "eaRegion ON eaZone.RegionID = eaRegion.RegionID " & strSQLWhere & "ORDER BY Department, Region, Zone, Site, Location, Category, Type"
            End If

            ' If building or running the query throws, the error is logged and the caller
            ' receives Nothing.
            Return GetParameterisedDataset(strSQL,
                                           New SqlParameter("@DepartmentName", SqlDbType.NVarChar) With {.Value = If(strDepartment, "")})
        Catch ex As Exception
            LogError("Error " & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Return The Asset's Region
    ''' </summary>
    ''' <param name="lngAssetID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetGetRegionID(ByVal lngAssetID As Long) As Long
        Dim lngReturn As Long = 0
        Dim strSQL As String
        Dim oReader As SqlClient.SqlDataReader

        Try
            ' The query walks from the asset to its location, then its site, then its zone,
            ' because the region ID is stored on the zone row.
            strSQL = "SELECT eaZone.RegionID " &
                     "FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " &
                     "eaSite ON eaLocation.SiteID = eaSite.SiteID INNER JOIN " &
                     "eaZone ON eaSite.ZoneID = eaZone.ZoneID " &
                     "WHERE(eaAsset.AssetID = @ID)"

            Using DBConnection As New SqlClient.SqlConnection(gConnectionString)
                Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, DBConnection)
                DBConnection.Open()

                '3) Add parameter values if it has:
                command.Parameters.AddWithValue("@ID", lngAssetID).Value = lngAssetID

                ' The result is 0 when the asset has no row or any link in the location, site,
                ' zone chain is missing. It is also 0 on any error, including a NULL RegionID
                ' failing the conversion to Long, because the Catch only logs the error.
                oReader = command.ExecuteReader()
                ' AssetID picks at most one asset and each join adds at most one parent row, so
                ' the loop sets the value once or not at all.
                While oReader.Read
                    lngReturn = oReader(0)
                End While
                oReader.Close()
            End Using
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return lngReturn

    End Function
    ''' <summary>
    ''' Return The Asset's Zone
    ''' </summary>
    ''' <param name="lngAssetID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetGetZoneID(ByVal lngAssetID As Long) As Long
        Dim lngReturn As Long = 0
        Dim strSQL As String
        Dim oReader As SqlClient.SqlDataReader

        Try
            ' The query stops at the site, because the zone ID is stored on the site row. The
            ' result is 0 when the asset or its location or site is missing, and also on any
            ' logged error.
            strSQL = "SELECT eaSite.ZoneID " &
                     "FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN " &
                     "eaSite ON eaLocation.SiteID = eaSite.SiteID " &
                     "WHERE(eaAsset.AssetID = @ID)"

            Using DBConnection As New SqlClient.SqlConnection(gConnectionString)
                Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, DBConnection)
                DBConnection.Open()

                '3) Add parameter values if it has:
                command.Parameters.AddWithValue("@ID", lngAssetID).Value = lngAssetID

                ' As in AssetGetRegionID, a NULL ZoneID cannot convert to Long. The error is
                ' caught and logged, and the method returns 0.
                oReader = command.ExecuteReader()
                While oReader.Read
                    lngReturn = oReader(0)
                End While
                oReader.Close()
            End Using
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try

        Return lngReturn

    End Function
    ''' <summary>
    ''' Read a asset no for a given id
    ''' </summary>
    ''' <param name="intAssetID"></param>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function AssetGetAssetNo(ByVal intAssetID As Long) As String
        ' An empty string is what comes back when no asset has this ID.
        Dim strReturn As String = ""
        Dim strSQL As String
        Dim oReader As SqlClient.SqlDataReader

        strSQL = "SELECT AssetNo " &
                 "FROM eaAsset WHERE (AssetID = @AssetID)"

        ' There is no Try, so connection and query errors reach the caller. Assigning a NULL
        ' AssetNo to the String in the loop would also throw from here.
        Using DBConnection As New SqlClient.SqlConnection(gConnectionString)
            Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, DBConnection)
            DBConnection.Open()

            '3) Add parameter values if it has:
            command.Parameters.AddWithValue("@AssetID", intAssetID).Value = intAssetID

            oReader = command.ExecuteReader()
            While oReader.Read
                strReturn = oReader(0)
            End While
            oReader.Close()
            DBConnection.Close()
        End Using

        Return strReturn

    End Function
    ''' <summary>
    ''' Return the asset dataset by AssetID paramter
    ''' ''' </summary>
    ''' <param name="lngAssetID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetGetDatasetByID(ByVal lngAssetID As String) As DataSet
        Try
            Dim strSQL As String
            ' CLng converts the string argument and its digits go straight into the text. "42"
            ' gives "WHERE(AssetID = 42)", while "42.5" rounds to the even 42. A non-numeric
            ' string throws inside the Try, is logged, and the method returns Nothing.
            strSQL = "SELECT AssetID, LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, " &
                     "MaintenanceID, AssetUserDefined1, AssetUserDefined3, AssetUserDefined2, " &
                      "AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, " &
                      "AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, " &
                      "AssetUserDefined10,  AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, " &
                      "AssetUserDefined14, AssetUserDefined15, AssetTypeID, " &
                     "AssetNo, AssetIsDisposed, AssetPicture, AssetIsMaintained, AssetDueBackDate, " &
                     "AssetIsCheckedOut, AssetNextMaintenance, AssetIsConsumable " &
                     "FROM eaAsset WHERE(AssetID = " & CLng(lngAssetID) & ")"

            ' No parameters are passed, because the ID is already part of the statement text.
            Return SqlHelper.ExecuteDataset(gConnectionString, CommandType.Text, strSQL, Nothing)
        Catch ex As Exception
            LogError("Error " & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Return the asset dataset
    ''' ''' </summary>
    ''' <param name="strAssetNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetGetDataset(ByVal strAssetNo As String, ByVal boolIsDisposed As Boolean) As Data.DataSet
        Try
            ' The typed view dataset is filled by asset number and the disposed flag. The adapter
            ' decides how those two values filter the rows.
            Dim dstAsset As New ZenlaRix.vwAssetDataSet
            ' If Fill throws, the error is logged and Nothing is returned.
            AssetGetDataset = dstAsset
            Dim dtaAsset As New ZenlaRix.vwAssetDataAdapter

            dtaAsset.Fill(dstAsset, strAssetNo, boolIsDisposed)
        Catch ex As Exception
            LogError("Error " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Insert a asset into the asset table
    ''' ''' </summary>
    ''' <param name="intLocationID"></param>
    ''' <param name="intDepartmentID"></param>
    ''' <param name="strSerialNo"></param>
    ''' <param name="intConditionID"></param>
    ''' <param name="strAdditionalInfo"></param>
    ''' <param name="intMaintenanceID"></param>
    ''' <param name="strUserDefined1"></param>
    ''' <param name="strUserDefined2"></param>
    ''' <param name="strUserDefined3"></param>
    ''' <param name="strUserDefined4"></param>
    ''' <param name="strUserDefined5"></param>
    ''' <param name="intUserDefined6"></param>
    ''' <param name="intUserDefined7"></param>
    ''' <param name="intUserDefined8"></param>
    ''' <param name="intUserDefined9"></param>
    ''' <param name="intUserDefined10"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetInsert(ByVal intLocationID As Long,
                                       ByVal intDepartmentID As Long,
                                       ByVal strSerialNo As String,
                                       ByVal intConditionID As Long,
                                       ByVal strAdditionalInfo As String,
                                       ByVal intMaintenanceID As Long,
                                       ByVal strUserDefined1 As String,
                                       ByVal strUserDefined2 As String,
                                       ByVal strUserDefined3 As String,
                                       ByVal strUserDefined4 As String,
                                       ByVal strUserDefined5 As String,
                                       ByVal intUserDefined6 As Long,
                                       ByVal intUserDefined7 As Long,
                                       ByVal intUserDefined8 As Long,
                                       ByVal intUserDefined9 As Long,
                                       ByVal intUserDefined10 As Long,
                                       ByVal dateUserDefined11 As DateTime?,
                                       ByVal dateUserDefined12 As DateTime?,
                                       ByVal dateUserDefined13 As DateTime?,
                                       ByVal dateUserDefined14 As DateTime?,
                                       ByVal dateUserDefined15 As DateTime?,
                                       ByVal strAssetNo As String,
                                       ByVal intTypeID As Long,
                                       ByVal boolIsDisposed As Boolean,
                                       ByVal bytPicture() As Byte,
                                       ByVal boolIsMaintained As Boolean,
                                       ByVal dateNextMaintenance As DateTime,
                                       ByVal blnIsconsumable As Boolean,
                                       Optional ByVal blnShowError As Boolean = True) As Boolean

        Dim strSQL As String
        ' The Boolean flags become 0 or 1 text, because the values are written into the statement
        ' rather than bound as parameters.
        Dim intMaintained As Integer = 0
        Dim strIsConsumable As String = "0"

        If blnIsconsumable Then strIsConsumable = "1"

        Try
            If boolIsMaintained Then intMaintained = 1

            ' Values pair with columns by position, so keep both lists in step.
            strSQL = "INSERT INTO eaAsset (LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, " &
                     "AssetUserDefined1, AssetUserDefined2, AssetUserDefined3, " &
                     "AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, " &
                     "AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, " &
                     "AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, " &
                     "AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, AssetNextMaintenance, AssetIsConsumable) " &
                     "VALUES (" & intLocationID & ", " & intDepartmentID & ", @SerialNo, " &
                     intConditionID & ", @AdditionalInfo, " &
                     "@UserDefined1, @UserDefined2, @UserDefined3, @UserDefined4, @UserDefined5, " &
                     "'" & intUserDefined6 & "', " & intUserDefined7 & ", " & intUserDefined8 & ", " & intUserDefined9 & ", " & intUserDefined10 & ", " &
                     If(dateUserDefined11.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined11.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined12.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined12.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined13.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined13.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined14.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined14.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined15.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined15.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     "" & intTypeID & ", @AssetNo, 0, " & intMaintained & ", CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102), 0, CONVERT(DATETIME, '" & Format(dateNextMaintenance, "yyyy-MM-dd") & " 00:00:00', 102), " & String.Format("{0})", strIsConsumable)

            ' The statement is built before the connection opens, so a failure while building the
            ' text never opens a connection. Both the connection and the command are disposed by
            ' Using on every path.
            Using DBConnection As New SqlClient.SqlConnection(gConnectionString)
                DBConnection.Open()
                Using command As New SqlCommand(strSQL, DBConnection)
                    ' The names added here must match the @SerialNo, @AdditionalInfo,
                    ' @UserDefined1 to 5 and @AssetNo placeholders in the text. If a name is
                    ' missing, the execute throws and the method returns False.
                    AddAssetTextParameters(command, strSerialNo, strAdditionalInfo, strUserDefined1, strUserDefined2,
                                           strUserDefined3, strUserDefined4, strUserDefined5, strAssetNo)
                    command.ExecuteNonQuery()
                End Using
            End Using
            Return True

        Catch ex As Exception
            LogError("Error " & ex.Message)
            ' Every failure is logged. The message box appears only when blnShowError is True,
            ' which lets batch callers turn off the prompt for each row.
            If blnShowError = True Then
                MessageBox.Show("Error " & ex.Message, "Asset Insert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Return False
        End Try

    End Function
    ''' <summary>
    ''' This overload runs on the connection the caller passes in. It neither opens nor closes that
    ''' connection, so the caller owns its lifetime and must have it open before calling.
    ''' </summary>
    Public Shared Function AssetInsert(ByVal SQLConnection As SqlConnection,
                                       ByVal intLocationID As Long,
                                       ByVal intDepartmentID As Long,
                                       ByVal strSerialNo As String,
                                       ByVal intConditionID As Long,
                                       ByVal strAdditionalInfo As String,
                                       ByVal intMaintenanceID As Long,
                                       ByVal strUserDefined1 As String,
                                       ByVal strUserDefined2 As String,
                                       ByVal strUserDefined3 As String,
                                       ByVal strUserDefined4 As String,
                                       ByVal strUserDefined5 As String,
                                       ByVal intUserDefined6 As Long,
                                       ByVal intUserDefined7 As Long,
                                       ByVal intUserDefined8 As Long,
                                       ByVal intUserDefined9 As Long,
                                       ByVal intUserDefined10 As Long,
                                       ByVal dateUserDefined11 As DateTime?,
                                       ByVal dateUserDefined12 As DateTime?,
                                       ByVal dateUserDefined13 As DateTime?,
                                       ByVal dateUserDefined14 As DateTime?,
                                       ByVal dateUserDefined15 As DateTime?,
                                       ByVal strAssetNo As String,
                                       ByVal intTypeID As Long,
                                       ByVal boolIsDisposed As Boolean,
                                       ByVal bytPicture() As Byte,
                                       ByVal boolIsMaintained As Boolean,
                                       ByVal dateNextMaintenance As DateTime,
                                       ByVal blnIsconsumable As Boolean) As Boolean
        Dim SQLInsert As String
        Dim intMaintained As Integer = 0
        Dim lngAssetdID As Long

        Try
            If boolIsMaintained Then intMaintained = 1

            ' Unlike the overload above, the insert writes AssetIsConsumable as 0 every time. The
            ' real flag is set by a second statement once the new row's ID is known.
            SQLInsert = "INSERT INTO eaAsset (LocationID, DepartmentID, AssetSerialNo, ConditionID, AssetAdditionalInfo, " &
                     "AssetUserDefined1, AssetUserDefined2, AssetUserDefined3, " &
                     "AssetUserDefined4, AssetUserDefined5, AssetUserDefined6, " &
                     "AssetUserDefined7, AssetUserDefined8, AssetUserDefined9, " &
                     "AssetUserDefined10, AssetUserDefined11, AssetUserDefined12, AssetUserDefined13, AssetUserDefined14, " &
                     "AssetUserDefined15, AssetTypeID, AssetNo, AssetIsDisposed, AssetIsMaintained, AssetDueBackDate, AssetIsCheckedOut, AssetNextMaintenance, AssetIsConsumable) " &
                     "VALUES (" & intLocationID & ", " & intDepartmentID & ", @SerialNo, " &
                     intConditionID & ", @AdditionalInfo, " &
                     "@UserDefined1, @UserDefined2, @UserDefined3, @UserDefined4, @UserDefined5, " &
                     "'" & intUserDefined6 & "', " & intUserDefined7 & ", " & intUserDefined8 & ", " & intUserDefined9 & ", " & intUserDefined10 & ", " &
                     If(dateUserDefined11.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined11.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined12.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined12.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined13.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined13.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined14.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined14.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     If(dateUserDefined15.HasValue, "CONVERT(DATETIME, '" & Format(dateUserDefined15.Value, "yyyy-MM-dd") & " 00:00:00', 102)", "NULL") & ", " &
                     "" & intTypeID & ", @AssetNo, 0, " & intMaintained & ", CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', 102), 0, CONVERT(DATETIME, '" & Format(dateNextMaintenance, "yyyy-MM-dd") & " 00:00:00', 102), 0)"

            Using command As New SqlCommand(SQLInsert, SQLConnection)
                AddAssetTextParameters(command, strSerialNo, strAdditionalInfo, strUserDefined1, strUserDefined2,
                                       strUserDefined3, strUserDefined4, strUserDefined5, strAssetNo)
                command.ExecuteNonQuery()
            End Using

            ' The new row's ID is found again through getAssetID using the asset number, and the
            ' UPDATE then sets the flag on that ID. If this lookup or the update fails after the
            ' insert succeeded, the row stays with AssetIsConsumable = 0 and the method returns
            ' False.
            lngAssetdID = getAssetID(strAssetNo)
            If blnIsconsumable Then
                SQLInsert = "UPDATE eaAsset SET AssetIsConsumable = 1 WHERE(AssetID = " & lngAssetdID & ")"
            Else
                SQLInsert = "UPDATE eaAsset SET AssetIsConsumable = 0 WHERE(AssetID = " & lngAssetdID & ")"
            End If
            Using SqlCmd As New SqlCommand(SQLInsert, SQLConnection)
                SqlCmd.ExecuteNonQuery()
            End Using
            Return True

        Catch ex As Exception
            LogError("Error " & ex.Message)
            ' This overload has no blnShowError parameter, so a failure here shows a message box
            ' every time as well as being logged.
            MessageBox.Show("Error " & ex.Message, "Asset Insert", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Update the Corresponding DueBackDateTime for the selected Asset regardless of checkin/checkout status
    ''' </summary>
    ''' <param name="intAssetID"></param>
    ''' <param name="dateDueBack"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AssetUpdateDateDueBack(ByVal intAssetID As Long, ByVal dateDueBack As Date) As Boolean
        Dim strSQL As String

        ' Only the date part is kept, so a due-back time of 17:45 is stored as 00:00:00 on the
        ' same day.
        strSQL = "UPDATE eaAsset SET AssetDueBackDate = CONVERT(DATETIME, '" & Format(dateDueBack, "yyyy-MM-dd") & " 00:00:00', 102) WHERE(AssetID = @AssetID)"
        Using DBConnection As New SqlClient.SqlConnection(gConnectionString)
            DBConnection.Open()

            ' The number of affected rows is ignored, so an AssetID that matches no row still
            ' returns True. Because there is no Try, a database error is thrown to the caller
            ' instead of returning False.
            Using command As New SqlClient.SqlCommand(strSQL, DBConnection)
                command.Parameters.AddWithValue("@AssetID", intAssetID)
                command.ExecuteNonQuery()
            End Using

            DBConnection.Close()
        End Using

        Return True

    End Function

    ''' <summary>
    ''' Fill opens the connection itself and closes it when done, and the Using blocks dispose the
    ''' adapter, command and connection. There is no Catch here, so errors go to the caller's own
    ''' Try, which logs them and returns Nothing.
    ''' </summary>
    Private Shared Function GetParameterisedDataset(ByVal strSQL As String, ByVal ParamArray parameters() As SqlParameter) As DataSet
        Dim dstReturn As New DataSet
        Using dbConn As New SqlConnection(gConnectionString)
            Using dbCmd As New SqlCommand(strSQL, dbConn)
                ' The caller's parameters are attached as they are. Each query method creates new
                ' SqlParameter objects on every call for this reason.
                dbCmd.Parameters.AddRange(parameters)
                Using dba As New SqlDataAdapter(dbCmd)
                    dba.Fill(dstReturn)
                End Using
            End Using
        End Using
        Return dstReturn
    End Function

    ''' <summary>
    ''' Shared by both AssetInsert overloads. It binds the eight free-text values so that their
    ''' contents are never part of the SQL text.
    ''' </summary>
    Private Shared Sub AddAssetTextParameters(ByVal command As SqlCommand,
                                              ByVal strSerialNo As String,
                                              ByVal strAdditionalInfo As String,
                                              ByVal strUserDefined1 As String,
                                              ByVal strUserDefined2 As String,
                                              ByVal strUserDefined3 As String,
                                              ByVal strUserDefined4 As String,
                                              ByVal strUserDefined5 As String,
                                              ByVal strAssetNo As String)
        ' A Nothing argument is stored as an empty string rather than NULL. Every value is sent as
        ' non-Unicode VarChar, with its size taken from the value.
        command.Parameters.Add("@SerialNo", SqlDbType.VarChar).Value = If(strSerialNo, "")
        command.Parameters.Add("@AdditionalInfo", SqlDbType.VarChar).Value = If(strAdditionalInfo, "")
        command.Parameters.Add("@UserDefined1", SqlDbType.VarChar).Value = If(strUserDefined1, "")
        command.Parameters.Add("@UserDefined2", SqlDbType.VarChar).Value = If(strUserDefined2, "")
        command.Parameters.Add("@UserDefined3", SqlDbType.VarChar).Value = If(strUserDefined3, "")
        command.Parameters.Add("@UserDefined4", SqlDbType.VarChar).Value = If(strUserDefined4, "")
        command.Parameters.Add("@UserDefined5", SqlDbType.VarChar).Value = If(strUserDefined5, "")
        command.Parameters.Add("@AssetNo", SqlDbType.VarChar).Value = If(strAssetNo, "")
    End Sub
#End Region

End Class

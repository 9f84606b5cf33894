' Data-access helpers for the eaAsset table. Each method runs one or two SQL statements through
' SqlClient, parameterised where it takes input, and turns the reader or DataSet result into a
' simple value, a DataSet or a row count. Methods that take a SqlConnection expect it to be open
' and leave it open, so the caller owns its lifetime and any transaction around it. The others
' open their own connection from ApplicationVariables.gConnectionString inside a Using block.
' Lookups that find no row fall back to a default such as Nothing, "", 0, -1 or False, and several
' Try blocks return that default on any exception.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Drawing

#End Region 'Imports

Partial Friend NotInheritable Class clseaAsset
    ''' <summary>
    ''' Runs on the caller's open connection and closes only the reader. strResult has no initial
    ''' value, so the result is Nothing when no asset matches or the column is NULL. If more than
    ''' one row came back, the last non-NULL value would win.
    ''' </summary>
    Friend Shared Function GetUserDefined2(ByVal cnn As SqlConnection, _
                                    ByVal lngAssetID As Long _
                                    ) As String

        Dim strSQL As String
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim strResult As String



        strSQL = "SELECT AssetUserDefined2 FROM eaAsset WHERE (AssetID = @AssetID)"

        cmd = New SqlCommand(strSQL, cnn)
        ' AddWithValue infers BigInt from the Long argument, and the trailing .Value assignment
        ' sets the same value again.
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

        dr = cmd.ExecuteReader
        While dr.Read
            ' A NULL column is skipped rather than assigned, so a DBNull-to-String conversion
            ' never happens here.
            If dr(0) IsNot DBNull.Value Then
                strResult = dr(0)
            End If
        End While
        dr.Close()
        Return strResult

    End Function

    ''' <summary>
    ''' Same contract as GetUserDefined2, reading AssetUserDefined3 instead: an open caller-owned
    ''' connection, and Nothing for a missing row or NULL value.
    ''' </summary>
    Friend Shared Function GetUserDefined3(ByVal cnn As SqlConnection, _
                                  ByVal lngAssetID As Long _
                                  ) As String

        Dim strSQL As String
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim strResult As String


        strSQL = "SELECT AssetUserDefined3 FROM eaAsset WHERE (AssetID = @AssetID)"

        cmd = New SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID


        dr = cmd.ExecuteReader
        While dr.Read
            If dr(0) IsNot DBNull.Value Then
                strResult = dr(0)
            End If
        End While
        dr.Close()
        Return strResult

    End Function

    ''' <summary>
    ''' Same contract as GetUserDefined2, reading AssetUserDefined4.
    ''' </summary>
    Friend Shared Function GetUserDefined4(ByVal cnn As SqlConnection, _
                                  ByVal lngAssetID As Long _
                                  ) As String

        Dim strSQL As String
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim strResult As String


        strSQL = "SELECT AssetUserDefined4 FROM eaAsset WHERE (AssetID = @AssetID)"

        cmd = New SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID


        dr = cmd.ExecuteReader
        While dr.Read
            If dr(0) IsNot DBNull.Value Then
                strResult = dr(0)
            End If
        End While
        dr.Close()
        Return strResult

    End Function

    ''' <summary>
    ''' Same contract as GetUserDefined2, reading AssetUserDefined5.
    ''' </summary>
    Friend Shared Function GetUserDefined5(ByVal cnn As SqlConnection, _
                                  ByVal lngAssetID As Long _
                                  ) As String

        Dim strSQL As String
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim strResult As String


        strSQL = "SELECT AssetUserDefined5 FROM eaAsset WHERE (AssetID = @AssetID)"

        cmd = New SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID


        dr = cmd.ExecuteReader
        While dr.Read
            If dr(0) IsNot DBNull.Value Then
                strResult = dr(0)
            End If
        End While
        dr.Close()
        Return strResult

    End Function

    ''' <summary>
    ''' Every filter is a LIKE, and a filter left "" is matched as "%", any value. A NULL column fails LIKE even against
    ''' "%", so an asset with no serial number never appears. The inner joins also drop assets
    ''' lacking a location, condition, department, type or category row.
    ''' </summary>
    Friend Shared Function GetDataSetSelect(ByVal strLocationName As String, _
                                            ByVal strSiteName As String, _
                                            ByVal strConditionDescription As String, _
                                            ByVal strSerialNo As String, _
                                             ByVal strDepartmentName As String, _
                                             ByVal strCategoryDescription As String, _
                                             ByVal strAssetNo As String, _
                                             ByVal blnIsDisposed As Boolean _
                                            ) As DataSet

        Dim ds As New DataSet
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim strSQL As String

        ' LocationName
        strSQL = "SELECT eaAsset.AssetID, eaLocation.LocationName," & _
                 " eaSite.SiteName, eaCondition.ConditionDescription, eaAsset.AssetSerialNo," & _
                 " xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription," & _
                 " eaAsset.AssetNo, eaAsset.AssetIsDisposed" & _
                 " FROM eaAsset" & _
                 " INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID" & _
                 " INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID" & _
                 " INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID" & _
                 " INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID" & _
                 " INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID" & _
                 " INNER JOIN eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID" & _
                 " WHERE (eaSite.SiteName Like @SiteName)" & _
                 " And (eaCondition.ConditionDescription Like @ConditionDescription)" & _
                 " And (eaLocation.LocationName Like @LocationName)" & _
                 " And (eaAsset.AssetSerialNo Like @AssetSerialNo)" & _
                 " And (xDepartment.DepartmentName Like @DepartmentName)" & _
                 " And (eaAssetCategory.AssetCategoryDescription Like @AssetCategoryDescription)" & _
                 " And (eaAsset.AssetNo Like @AssetNo)" & _
                 " And  (eaAsset.AssetIsDisposed = @AssetIsDisposed)" & _
                 ""

        ' The connection is opened before the parameters are added, but the command only runs when
        ' da.Fill executes it, after the wildcard substitution below.
        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            cmd = New SqlCommand(strSQL, cnn)
            cnn.Open()

            With cmd

                '       Parameter
                .Parameters.AddWithValue("@LocationName", strLocationName).Value = strLocationName
                .Parameters.AddWithValue("@SiteName", strSiteName).Value = strSiteName
                .Parameters.AddWithValue("@ConditionDescription", strConditionDescription).Value = strConditionDescription
                .Parameters.AddWithValue("@AssetSerialNo", strSerialNo).Value = strSerialNo
                .Parameters.AddWithValue("@DepartmentName", strDepartmentName).Value = strDepartmentName
                .Parameters.AddWithValue("@AssetCategoryDescription", strCategoryDescription).Value = strCategoryDescription
                .Parameters.AddWithValue("@AssetNo", strAssetNo).Value = strAssetNo
                ' The disposed flag is matched exactly. Active and disposed assets are therefore
                ' never returned together by one call.
                .Parameters.AddWithValue("@AssetIsDisposed", blnIsDisposed).Value = blnIsDisposed
                ' A filter left empty ("") matches any value
                For Each prm As SqlParameter In .Parameters
                    ' The TypeOf test keeps the Boolean @AssetIsDisposed out of the substitution.
                    ' A filter passed as Nothing is not a String, so it is not widened to "%".
                    ' Non-empty filters are sent unchanged, so they act as exact matches unless
                    ' the caller includes LIKE wildcards such as "%".
                    If TypeOf prm.Value Is String AndAlso prm.Value = "" Then prm.Value = "%"
                Next

                '   Get Data Adapter Collection
                da = New SqlDataAdapter(cmd)
                ' The result table is named "eaAsset" inside the returned DataSet, and callers
                ' must index it by that name.
                da.Fill(ds, "eaAsset")
            End With
            cnn.Close()

        End Using
        Return ds

    End Function


    ''' <summary>
    ''' Returns the type description of one asset, or Nothing when the asset or its type row is
    ''' missing. Any exception also leaves Nothing, because the Catch block is empty and strResult
    ''' is never assigned on that path.
    ''' </summary>
    Friend Shared Function GetAssetType(ByVal lngAssetID As Long _
                                        ) As String

        Dim strSQL As String
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim strResult As String

        Try
            strSQL = "SELECT eaAssetType.AssetTypeDescription" & _
                     " FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID" & _
                     " WHERE (eaAsset.AssetID = @AssetID)"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cmd = New SqlCommand(strSQL, cnn)

                cnn.Open()
                cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

                dr = cmd.ExecuteReader
                While dr.Read
                    ' A NULL description makes this conversion throw, and the Catch below turns
                    ' that into a Nothing result.
                    strResult = dr(0)
                End While
                '   Close dataReader
                dr.Close()
                cnn.Close()
            End Using
        Catch ex As Exception

        End Try

        Return strResult

    End Function

    ''' <summary>
    ''' Lists every asset that is neither consumable nor disposed and has a matching eaAssetType
    ''' row. The list is returned as table "eaAsset" with ID, number and type description. It takes
    ''' no parameters and does no filtering beyond those two flags.
    ''' </summary>
    Friend Shared Function GetDatasetInspection() As DataSet

        Dim ds As New DataSet
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim strSQL As String


        strSQL = "SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription" & _
                 " FROM eaAsset INNER JOIN" & _
                 " eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID" & _
                 " WHERE(eaAsset.AssetIsConsumable = 0) And (eaAsset.AssetIsDisposed = 0)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            cmd = New SqlCommand(strSQL, cnn)
            cnn.Open()


            da = New SqlDataAdapter(cmd)
            da.Fill(ds, "eaAsset")

            cnn.Close()

        End Using
        Return ds

    End Function

    ''' <summary>
    ''' Reads the picture bytes on the caller's already-open connection. The result is Nothing for a
    ''' NULL column, a missing asset or any exception, since the Catch block is empty.
    ''' </summary>
    Friend Shared Function GetPicture(ByVal cnn As SqlConnection, _
                                      ByVal lngAssetID As Long _
                                      ) As Byte()

        Dim cmd As SqlClient.SqlCommand
        Dim strSQL As String
        Dim bytAssetPicture() As Byte
        Dim dr As SqlClient.SqlDataReader

        Try
            ' Obtain Asset Picture
            strSQL = "SELECT AssetPicture FROM eaAsset WHERE (AssetID = @AssetID)"
            cmd = New SqlCommand(strSQL, cnn)
            cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

            dr = cmd.ExecuteReader
            While dr.Read
                ' The column is read by name, so renaming AssetPicture in the SELECT would break
                ' this lookup.
                If dr("AssetPicture") Is DBNull.Value Then
                    bytAssetPicture = Nothing
                Else
                    bytAssetPicture = dr("AssetPicture")
                End If
            End While
            dr.Close()

        Catch ex As Exception

        End Try

        Return bytAssetPicture


    End Function

    ''' <summary>
    ''' True only when the asset row exists and MaintenanceID is not NULL. A missing asset, a NULL
    ''' MaintenanceID or any exception all give False.
    ''' </summary>
    Friend Shared Function CheckMaintenance(ByVal lngAssetID As Long) As Boolean

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim result As Boolean = False

        Try
            strSQL = "SELECT MaintenanceID FROM eaAsset WHERE (AssetID = @AssetID)"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

                cnn.Open()
                cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

                dr = cmd.ExecuteReader
                While dr.Read
                    If dr("MaintenanceID") Is DBNull.Value Then
                        result = False
                    Else
                        result = True
                    End If
                End While
                '   Close dataReader
                dr.Close()
                cnn.Close()

            End Using
        Catch ex As Exception

        End Try

        Return result

    End Function


    ''' <summary>
    ''' Moves every asset of one type to another type in a single UPDATE. The value passed as
    ''' lngAssetID is compared against AssetTypeID, not AssetID. The caller must supply an open
    ''' connection, and the affected row count is discarded.
    ''' </summary>
    Friend Shared Sub UpdateAssetTypeID(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long, ByVal lngNewAssetID As Long)

        Dim strSQL As String

        strSQL = "UPDATE eaAsset SET AssetTypeID = @NewAssetTypeID" + _
                " WHERE(AssetTypeID = @AssetTypeID)"

        Using cmd As New SqlCommand(strSQL, scConnection)
            cmd.Parameters.AddWithValue("@AssetTypeID", lngAssetID)
            cmd.Parameters.AddWithValue("@NewAssetTypeID", lngNewAssetID)
            ' The parameters are bound by name, so the order they are added in does not have to
            ' match their order in the SQL.
            cmd.ExecuteNonQuery()
        End Using
    End Sub 'UpdateAssetTypeID

    ''' <summary>
    ''' Returns the next maintenance date only for an asset flagged AssetIsMaintained. Otherwise,
    ''' and for a NULL date or any exception, the result is the default Date value, because
    ''' dtmReturn is never assigned on those paths.
    ''' </summary>
    Friend Shared Function GetNextMaintenanceDate(ByVal lngAssetID As Long) As Date

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim dtmReturn As Date

        Try
            strSQL = "SELECT AssetNextMaintenance FROM eaAsset" & _
                     " WHERE (AssetID = @AssetID) And (AssetIsMaintained = @AssetIsMaintained)"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)


                cnn.Open()
                cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
                cmd.Parameters.AddWithValue("@AssetIsMaintained", True).Value = True

                dr = cmd.ExecuteReader
                While dr.Read
                    dtmReturn = dr("AssetNextMaintenance")
                End While

                dr.Close()
                cnn.Close()
            End Using
        Catch ex As Exception

        End Try


        Return dtmReturn


    End Function

    ''' <summary>
    ''' Checks whether a consumable with this asset number has an iInventory row at the given
    ''' location. By default the check looks only at non-disposed assets, and passing True checks
    ''' disposed ones instead. The inner join means an asset with no inventory row at that location
    ''' is never found.
    ''' </summary>
    Friend Shared Function CheckConsumableAlreadyExistInLocation(ByVal strAssetNumer As String, ByVal lngLocationID As Long, Optional ByVal blnIsDisposed As Boolean = False) As Boolean

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim blnReturn As Boolean = False

        strSQL = "SELECT eaAsset.AssetID" & _
                 " FROM eaAsset INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID" & _
                 " WHERE (eaAsset.AssetIsConsumable = 1) And (eaAsset.AssetNo = @AssetNo)" & _
                 " And (iInventory.LocationID = @LocationID) AND (eaAsset.AssetIsDisposed = @Disposed)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetNo", strAssetNumer).Value = strAssetNumer
            cmd.Parameters.AddWithValue("@LocationID", lngLocationID).Value = lngLocationID
            cmd.Parameters.AddWithValue("@Disposed", blnIsDisposed).Value = blnIsDisposed

            dr = cmd.ExecuteReader
            While dr.Read
                ' Any single matching row is enough. Reading continues to the end, but the result
                ' stays True.
                blnReturn = True
            End While
            dr.Close()
            cnn.Close()

        End Using
        Return blnReturn

    End Function

    ''' <summary>
    ''' Finds a disposed consumable with this asset number that has an inventory row at the
    ''' location, returning -1 when none exists. If several match, the ID from the last row read is
    ''' returned.
    ''' </summary>
    Friend Shared Function GetDisposedConsumable(ByVal strAssetNumer As String, ByVal lngLocationID As Long) As Long

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lngReturn As Long = -1

        strSQL = "SELECT eaAsset.AssetID" & _
                 " FROM eaAsset INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID" & _
                 " WHERE (eaAsset.AssetIsConsumable = 1) And (eaAsset.AssetNo = @AssetNo)" & _
                 " And (iInventory.LocationID = @LocationID) AND (eaAsset.AssetIsDisposed = 1)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetNo", strAssetNumer).Value = strAssetNumer
            cmd.Parameters.AddWithValue("@LocationID", lngLocationID).Value = lngLocationID


            dr = cmd.ExecuteReader
            While dr.Read
                lngReturn = dr(0)
            End While
            dr.Close()
            cnn.Close()

        End Using
        Return lngReturn

    End Function

    ''' <summary>
    ''' Looks up the type of a consumable by asset number. The result is 0 when no consumable has
    ''' that number, and the last row's type when several do. Non-consumable assets with the same
    ''' number are ignored.
    ''' </summary>
    Friend Shared Function GetTypeID(ByVal strAssetNumer As String) As Long

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lngReturn As Long = 0

        strSQL = "SELECT AssetTypeID" & _
                 " FROM eaAsset" & _
                 " WHERE (AssetNo = @AssetNo) And (AssetIsConsumable = 1)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetNo", strAssetNumer).Value = strAssetNumer


            dr = cmd.ExecuteReader
            While dr.Read
                lngReturn = dr(0)
            End While
            dr.Close()
            cnn.Close()

        End Using
        Return lngReturn
    End Function

    ' Using for Barcode popup screen to populate grid
    Friend Shared Function GetDatasetOnAssetNumber(ByVal strAssetNo As String) As DataSet

        Dim ds As New DataSet
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim strSQL As String


        strSQL = "SELECT AssetID, AssetItemBarCode, AssetNo, LocationID, AssetIsConsumable," & _
                 " AssetIsCheckedOut, AssetIsDisposed" & _
                 " FROM eaAsset WHERE (AssetItemBarCode Like @AssetItemBarCode)" & _
                 " Or (AssetNo Like @AssetNo)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            cmd = New SqlCommand(strSQL, cnn)
            cnn.Open()

            With cmd

                .Parameters.AddWithValue("@AssetItemBarCode", strAssetNo).Value = strAssetNo
                .Parameters.AddWithValue("@AssetNo", strAssetNo).Value = strAssetNo

                '   Get Data Adapter Collection
                da = New SqlDataAdapter(cmd)
                ' This overload names the result table "tTransactions", while the overload below
                ' uses "eaAsset". Callers must read the table name matching the overload they
                ' call.
                da.Fill(ds, "tTransactions")

            End With
            cnn.Close()

        End Using
        Return ds

    End Function

    ' Use to synrgize transactions
    Friend Shared Function GetDatasetOnAssetNumber(ByVal cnn As SqlConnection, _
                                            ByVal strAssetNo As String) As DataSet

        Dim ds As New DataSet
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim strSQL As String


        strSQL = "SELECT AssetID, AssetItemBarCode, AssetNo, LocationID, AssetIsConsumable," & _
                 " AssetIsCheckedOut, AssetIsDisposed" & _
                 " FROM eaAsset WHERE (AssetItemBarCode Like @AssetItemBarCode)" & _
                 " Or (AssetNo Like @AssetNo)"


        cmd = New SqlCommand(strSQL, cnn)

        With cmd
            .Parameters.AddWithValue("@AssetItemBarCode", strAssetNo).Value = strAssetNo
            .Parameters.AddWithValue("@AssetNo", strAssetNo).Value = strAssetNo

            '   Get Data Adapter Collection
            da = New SqlDataAdapter(cmd)
            da.Fill(ds, "eaAsset")

        End With

        Return ds

    End Function

    ''' <summary>
    ''' Sets the barcode of one asset and returns ExecuteNonQuery's affected-row count. That count
    ''' is 0 when no asset has the given ID, which lets callers detect a missing asset.
    ''' </summary>
    Friend Shared Function UpdateBarcode(ByVal lngAssetID As Long, ByVal strBarcode As String) As Long


        Dim strSQL As String
        Dim lngReturn As Long

        strSQL = "UPDATE eaAsset" & _
                 " SET AssetItemBarCode = @BarCode" & _
                 " WHERE (AssetID = @AssetID)"


        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            cnn.Open()

            Using cmd As New SqlCommand(strSQL, cnn)
                cmd.Parameters.AddWithValue("@AssetID", lngAssetID)
                cmd.Parameters.AddWithValue("@BarCode", strBarcode)

                lngReturn = cmd.ExecuteNonQuery()
            End Using

            '   Close Connection
            cnn.Close()
        End Using

        Return lngReturn
    End Function

    ''' <summary>
    ''' Returns "" when the asset is missing or its barcode is NULL.
    ''' </summary>
    Friend Shared Function GetBarcode(ByVal lngAssetID As Long) As String

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim strBarcode As String = ""
        Dim cmd As SqlCommand

        strSQL = "SELECT AssetItemBarCode FROM eaAsset" & _
                 " WHERE (AssetID = @AssetID)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)


            cmd = New SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID


            '       Data Reader
            dr = cmd.ExecuteReader
            While dr.Read
                ' Only the first row is examined. Both branches leave the loop after one pass, and
                ' the NULL check comes first, so a NULL barcode is never converted to String.
                If dr(0) Is DBNull.Value Then
                    Exit While
                End If


                strBarcode = dr(0)
                Exit While
            End While
            '   Close dataReader
            dr.Close()

            cnn.Close()
        End Using
        Return strBarcode


    End Function

    ''' <summary>
    ''' Obtain Asset ID based on asset number
    ''' </summary>
    ''' <param name="cnn">Connection</param>
    ''' <param name="strAssetNumber">Asset Number</param>
    ''' <returns>Asset ID</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetID(ByVal cnn As SqlConnection, _
                                 ByVal strAssetNumber As String) As Long

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lngAssetID As Long = 0
        Dim cmd As SqlCommand


        strSQL = "SELECT AssetID FROM eaAsset WHERE (AssetNo = @AssetNo)"


        cmd = New SqlCommand(strSQL, cnn)


        cmd.Parameters.AddWithValue("@AssetNo", strAssetNumber).Value = strAssetNumber

        '       Data Reader
        dr = cmd.ExecuteReader
        While dr.Read
            lngAssetID = dr(0)
            ' Only the first row is used. If several assets shared a number, which ID comes back
            ' depends on the order the server returns rows in.
            Exit While
        End While
        '   Close dataReader
        dr.Close()

        Return lngAssetID

    End Function

    ''' <summary>
    ''' Obtain Asset ID based on asset number
    ''' </summary>
    ''' <param name="strAssetNumber">Asset Number</param>
    ''' <returns>Asset ID</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetID(ByVal strAssetNumber As String) As Long

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lngAssetID As Long = 0
        Dim cmd As SqlCommand


        strSQL = "SELECT AssetID FROM eaAsset WHERE (AssetNo = @AssetNo)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            cmd = New SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetNo", strAssetNumber).Value = strAssetNumber

            '       Data Reader
            dr = cmd.ExecuteReader
            While dr.Read
                lngAssetID = dr(0)
                Exit While
            End While
            '   Close dataReader
            dr.Close()


            cnn.Close()
        End Using

        Return lngAssetID

    End Function

    ''' <summary>
    ''' Obtain Asset ID based on asset number
    ''' </summary>
    ''' <param name="strAssetNumber">Asset Number</param>
    ''' <returns>Asset ID</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetID(ByVal strAssetNumber As String, ByVal blnIsDispose As Boolean) As Long

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim lngAssetID As Long = 0
        Dim cmd As SqlCommand


        strSQL = "SELECT AssetID FROM eaAsset WHERE (AssetNo = @AssetNo) And (AssetIsDisposed = @AssetIsDisposed)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            cmd = New SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetNo", strAssetNumber).Value = strAssetNumber
            cmd.Parameters.AddWithValue("@AssetIsDisposed", blnIsDispose).Value = blnIsDispose

            '       Data Reader
            dr = cmd.ExecuteReader
            While dr.Read
                lngAssetID = dr(0)
                Exit While
            End While
            '   Close dataReader
            dr.Close()


            cnn.Close()
        End Using

        Return lngAssetID

    End Function

    ''' <summary>
    ''' Obtain the previous Site and Location
    ''' </summary>
    ''' <param name="intAssetID">Asset ID</param>
    ''' <param name="intSiteID">[Ref] Site ID</param>
    ''' <param name="intLocationID">[Ref] Location ID</param>
    ''' <remarks></remarks>
    Friend Shared Sub GetPreviousLocation(ByVal intAssetID As Integer, ByRef intSiteID As Integer, ByRef intLocationID As Integer)

        Dim strSQL As String
        Dim dr As SqlDataReader

        ' Site Data 
        strSQL = "SELECT eaAsset.LocationID, eaLocation.SiteID" & _
               " FROM eaAsset INNER JOIN" & _
               " eaLocation ON eaAsset.LocationID = eaLocation.LocationID" & _
               " WHERE (eaAsset.AssetID = @AssetID)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmd As New SqlCommand(strSQL, cnn)
            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetID", intAssetID).Value = intAssetID
            dr = cmd.ExecuteReader()

            While dr.Read
                intSiteID = dr("SiteID")
                intLocationID = dr("LocationID")
            End While
            dr.Close()

            cnn.Close()
        End Using


    End Sub 'GetPreviousLocation

    ''' <summary>
    ''' Builds the next asset number for a type. It takes the type's category code as a prefix and
    ''' finds the largest numeric suffix among existing asset numbers starting with that code. It
    ''' then adds one and pads the result to at least three digits. For example, with code "PC" and
    ''' existing numbers "PC007", "PC12" and "PCX", the suffixes are "007", "12" and "X". The
    ''' largest number is 12, the next is 13, and the result is "PC013".
    ''' </summary>
    Friend Shared Function GetNextAssetNumber(ByVal lngAssetTypeID As Long) As String


        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim strAssetCategoryCode As String
        Dim strAssetNumber As String
        Dim dblNumber As Double = 0
        Dim strResult As String

        Try

            ' Get asset category type from selected asset type
            strSQL = "SELECT eaAssetCategory.AssetCategoryCode" & _
                     " FROM eaAssetType INNER JOIN" & _
                     " eaAssetCategory ON eaAssetType.AssetCategoryID = eaAssetCategory.AssetCategoryID" & _
                     " WHERE (eaAssetType.AssetTypeID = @AssetTypeID)"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)


                Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

                cnn.Open()

                cmd.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID).Value = lngAssetTypeID


                dr = cmd.ExecuteReader
                While dr.Read
                    strAssetCategoryCode = dr(0)
                    ' Only the first category row is used. If the type has no category,
                    ' strAssetCategoryCode stays Nothing and concatenates below as an empty
                    ' prefix.
                    Exit While
                End While

                '   Close dataReader
                dr.Close()
                ' Close Connection
                cnn.Close()

            End Using ' Using cnn As SqlConnection

            ' Number Generation
            strSQL = "SELECT AssetNo" & _
                         " FROM eaAsset" & _
                         " WHERE (AssetNo Like @AssetNo)"


            Dim cn As New SqlConnection(ApplicationVariables.gConnectionString)

            Try

                Dim cmdNumber As New SqlClient.SqlCommand(strSQL, cn)

                cn.Open()

                ' The trailing "%" makes the query return every asset number that starts with the
                ' category code.
                cmdNumber.Parameters.AddWithValue("@AssetNo", strAssetCategoryCode & "%").Value = strAssetCategoryCode & "%"

                Dim drNumber As SqlClient.SqlDataReader

                drNumber = cmdNumber.ExecuteReader
                While drNumber.Read
                    ' Replace removes every occurrence of the code, not only the leading one. Trim
                    ' then drops surrounding spaces before the numeric test.
                    strAssetNumber = Trim(Replace(drNumber(0), strAssetCategoryCode, ""))
                    '   Check if the selected value is numeric, and it is bigger than or equal neverNumber - interger/numeric
                    If IsNumeric(strAssetNumber) Then
                        ' Comparing a Double with a String converts the String to a number, so
                        ' "12" ranks above "9" rather than below it as text would.
                        If dblNumber < strAssetNumber Then
                            dblNumber = strAssetNumber
                        End If
                    End If
                End While
                ' Close dataReader
                drNumber.Close()

                cn.Close()

            Finally
                ' cn was created with New and is never reassigned, so the test always passes. The
                ' Finally block ensures the connection is disposed even when the read throws.
                If cn IsNot Nothing Then
                    cn.Dispose()
                End If

            End Try

            ' Increase the number by 1
            dblNumber = dblNumber + 1
            ' Short numbers are zero-padded to three digits: 1 becomes "001" and 13 becomes "013".
            ' From 1000 upward the number is used as is, with 999 + 1 giving "1000". When no
            ' numbered asset exists, dblNumber is still 0 and the first number is "001".
            If CStr(dblNumber).Length <= 3 Then
                strAssetNumber = Right("000" & CStr(dblNumber), 3)
            Else
                strAssetNumber = CStr(dblNumber)
            End If


        Catch ex As Exception
            ' On any error the numeric part is dropped, so the result is just the category code,
            ' or "" when the code was never read.
            strAssetNumber = ""
        End Try

        Return strAssetCategoryCode & strAssetNumber

    End Function

    ' Use by Asset Transfer Screen
    Friend Shared Function IsDisposed(ByVal strAssetNumber As String) As Boolean

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim blnResult As Boolean = False

        ' check if asset is disposed
        strSQL = "SELECT AssetIsDisposed FROM eaAsset WHERE (AssetNo = @AssetNo)"

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetNo", strAssetNumber).Value = strAssetNumber

            dr = cmd.ExecuteReader
            While dr.Read
                blnResult = dr(0)
                Exit While
            End While

            '   Close dataReader
            dr.Close()
            cnn.Close()

        End Using
        Return blnResult

    End Function

    ''' <summary>
    ''' Looks up the disposed flag by asset ID. A missing asset returns False, so callers cannot
    ''' tell "not found" from "not disposed".
    ''' </summary>
    Friend Shared Function IsDisposed(ByVal lngAssetID As Long) As Boolean

        Dim strSQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim blnResult As Boolean = False

        ' check if asset is disposed
        strSQL = "SELECT AssetIsDisposed FROM eaAsset WHERE (AssetID = @AssetID)"
        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)

            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            cnn.Open()

            cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

            dr = cmd.ExecuteReader
            While dr.Read
                blnResult = dr(0)
                Exit While
            End While

            '   Close dataReader
            dr.Close()
            cnn.Close()

        End Using


        Return blnResult

    End Function


End Class

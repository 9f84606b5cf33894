Imports System.Data.SqlClient

''' <summary>
''' clsiInventory members used by the SRM (storage carrier) integration: the inventory rows of a
''' carrier location with their linked SRM goods (iInventory.SRMGoodsID).
''' </summary>
Partial Friend NotInheritable Class clsiInventory

    Private Const SRM_SELECT As String = "SELECT i.[InventoryID], i.[AssetID], i.[LocationID], i.[InventoryInStockQty], i.[InventoryUnit], i.[SRMGoodsID], a.[AssetNo], t.[AssetTypeName] " & _
                                         "FROM [iInventory] i INNER JOIN [eaAsset] a ON a.[AssetID] = i.[AssetID] INNER JOIN [eaAssetType] t ON t.[AssetTypeID] = a.[AssetTypeID]"

    ''' <summary>
    ''' The inventory rows held at one location, with asset number and type name.
    ''' </summary>
    Friend Shared Function GetInventorySRM(ByVal lngLocationID As Long) As DataTable
        Return clsGeneralMethods.SqlDataTable(SRM_SELECT & " WHERE i.[LocationID] = @LocationID ORDER BY a.[AssetNo]", "iInventory", New SqlParameter("@LocationID", lngLocationID))
    End Function

    ''' <summary>
    ''' The inventory rows at one location that are linked to one SRM good.
    ''' </summary>
    Friend Shared Function GetInventorySRM(ByVal lngLocationID As Long, ByVal intGoodsID As Integer) As DataTable
        Return clsGeneralMethods.SqlDataTable(SRM_SELECT & " WHERE i.[LocationID] = @LocationID AND i.[SRMGoodsID] = @SRMGoodsID ORDER BY a.[AssetNo]", "iInventory", _
                                              New SqlParameter("@LocationID", lngLocationID), New SqlParameter("@SRMGoodsID", intGoodsID))
    End Function

    ''' <summary>
    ''' The inventory rows of one asset, wherever they are.
    ''' </summary>
    Friend Shared Function GetInventoryByAssetIDSRM(ByVal lngAssetID As Long) As DataTable
        Return clsGeneralMethods.SqlDataTable(SRM_SELECT & " WHERE i.[AssetID] = @AssetID ORDER BY i.[InventoryID]", "iInventory", New SqlParameter("@AssetID", lngAssetID))
    End Function

    ''' <summary>
    ''' Update the columns named by the parameters ("@" + column) of one iInventory record.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal lngInventoryID As Long, ByVal ParamArray aspParams() As SqlParameter)
        Dim lstAssignments As New List(Of String)
        Try
            For Each prmParam As SqlParameter In aspParams
                If Not prmParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                End If
                lstAssignments.Add("[" & prmParam.ParameterName.TrimStart("@"c) & "] = " & prmParam.ParameterName)
            Next prmParam
            Using cnConnection As New SqlConnection(gConnectionString)
                cnConnection.Open()
                Using cmCommand As New SqlCommand("UPDATE [iInventory] SET " & String.Join(", ", lstAssignments.ToArray()) & " WHERE [InventoryID] = @InventoryID", cnConnection)
                    cmCommand.Parameters.Add("@InventoryID", SqlDbType.BigInt).Value = lngInventoryID
                    cmCommand.Parameters.AddRange(aspParams)
                    cmCommand.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            Throw New System.ApplicationException("clsiInventory.Update: Error updating record in table ""iInventory"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update the columns named by the parameters ("@" + column) of one iInventory record on the caller's open connection.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngInventoryID As Long, ByVal ParamArray aspParams() As SqlParameter)
        Dim lstSetFields As New List(Of String)
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            Using cmd As New SqlCommand("UPDATE [iInventory] SET " & String.Join(", ", lstSetFields.ToArray) & " WHERE [InventoryID] = @InventoryID", scConnection)
                cmd.Parameters.Add("@InventoryID", SqlDbType.BigInt).Value = lngInventoryID
                cmd.Parameters.AddRange(aspParams)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsiInventory.Update: Error updating record in table ""iInventory"": " & ex.Message, ex)
        End Try
    End Sub

End Class

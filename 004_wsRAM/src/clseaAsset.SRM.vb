Imports System.Data.SqlClient

''' <summary>
''' clseaAsset look-ups used by the SRM (storage carrier) integration.
''' </summary>
Partial Friend NotInheritable Class clseaAsset

    ''' <summary>
    ''' The InventoryID of the stock of this asset type held at this location, 0 when there is none.
    ''' The SRM sync updates that inventory row's quantity, or adds asset and stock when 0.
    ''' </summary>
    Friend Shared Function CheckConsumableAlreadyExistInLocationByAssetType(ByVal lngAssetTypeID As Long, ByVal lngLocationID As Long) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 i.[InventoryID] FROM [iInventory] i INNER JOIN [eaAsset] a ON a.[AssetID] = i.[AssetID] " & _
                                                            "WHERE a.[AssetTypeID] = @AssetTypeID AND i.[LocationID] = @LocationID ORDER BY i.[InventoryID]", _
                                                            New SqlParameter("@AssetTypeID", lngAssetTypeID), New SqlParameter("@LocationID", lngLocationID))
        Return If(objID Is Nothing, 0, CLng(objID))
    End Function

    ''' <summary>
    ''' The AssetID of the asset of this type numbered strAssetNo that sits at a location of this
    ''' site, 0 when there is none.
    ''' </summary>
    Friend Shared Function GetIDForSRM(ByVal lngAssetTypeID As Long, ByVal lngSiteID As Long, ByVal strAssetNo As String) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 a.[AssetID] FROM [eaAsset] a INNER JOIN [eaLocation] l ON l.[LocationID] = a.[LocationID] " & _
                                                            "WHERE a.[AssetTypeID] = @AssetTypeID AND l.[SiteID] = @SiteID AND a.[AssetNo] = @AssetNo ORDER BY a.[AssetID]", _
                                                            New SqlParameter("@AssetTypeID", lngAssetTypeID), New SqlParameter("@SiteID", lngSiteID), New SqlParameter("@AssetNo", If(strAssetNo, "")))
        Return If(objID Is Nothing, 0, CLng(objID))
    End Function

    ''' <summary>
    ''' The AssetID at a location of this site whose number is the scanned barcode, or else whose
    ''' asset type is named after the SRM good; 0 when neither exists.
    ''' </summary>
    Friend Shared Function GetIDAssetTypeForSRM(ByVal lngSiteID As Long, ByVal strBarcode As String, ByVal strGoodName As String) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 a.[AssetID] FROM [eaAsset] a INNER JOIN [eaLocation] l ON l.[LocationID] = a.[LocationID] " & _
                                                            "INNER JOIN [eaAssetType] t ON t.[AssetTypeID] = a.[AssetTypeID] " & _
                                                            "WHERE l.[SiteID] = @SiteID AND (a.[AssetNo] = @Barcode OR t.[AssetTypeName] = @GoodName) " & _
                                                            "ORDER BY CASE WHEN a.[AssetNo] = @Barcode THEN 0 ELSE 1 END, a.[AssetID]", _
                                                            New SqlParameter("@SiteID", lngSiteID), New SqlParameter("@Barcode", If(strBarcode, "")), New SqlParameter("@GoodName", If(strGoodName, "")))
        Return If(objID Is Nothing, 0, CLng(objID))
    End Function

End Class

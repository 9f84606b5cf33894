Imports System.Data.SqlClient

''' <summary>
''' Departments, sites and locations, contacts, depreciation classes and the SRM inventory insert,
''' with the check-in, dispose/recall and mobile-location sets.
''' </summary>
Partial Public Class clsDatabaseFunctions

    ''' <summary>
    ''' Departments whose code starts with strDepartmentCode ("" or "%" = all), ordered by code.
    ''' On failure the error is logged and Nothing is returned.
    ''' </summary>
    Public Shared Function DepartmentGetDataset(ByVal strDepartmentCode As String) As DataSet
        Try
            Return clsGeneralMethods.SqlDataSet("SELECT DepartmentID, DepartmentCode, DepartmentName FROM xDepartment WHERE (DepartmentCode LIKE @DepartmentCode + N'%') ORDER BY DepartmentCode", _
                                                "xDepartment", New SqlParameter("@DepartmentCode", If(strDepartmentCode, "")))
        Catch ex As Exception
            LogError("DepartmentGetDataset " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The locations created on the mobiles that wait to be written to eaLocation: MobileNewLocationCode,
    ''' SiteName, MobileNewLocationID. On failure the error is logged and the set is returned empty or partly filled.
    ''' </summary>
    Public Shared Function LocationMobileGetDataset() As DataSet
        Try
            Dim dstLocation As New ZenlaRix.vwLocationMobileDataSet
            LocationMobileGetDataset = dstLocation
            Dim dtaLocation As New ZenlaRix.vwLocationMobileDataAdapter

            dtaLocation.Fill(dstLocation)
        Catch ex As Exception
            LogError("Error " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The dispose/sale (type 6) and recall transactions of one asset, oldest first: TransactionID,
    ''' TransactionTypeID, TransactionDate, TransactionComments. Nothing after an error.
    ''' </summary>
    Public Shared Function GetDisposeRecallTransaction(ByVal strAssetID As String) As DataSet
        Try
            Return clsGeneralMethods.SqlDataSet("SELECT t.TransactionID, t.TransactionTypeID, t.TransactionDate, t.TransactionComments FROM eaTransaction t " & _
                                                "INNER JOIN eaTransactionTypes tt ON t.TransactionTypeID = tt.TransactionTypeID " & _
                                                "WHERE (t.AssetID = @AssetID) AND (t.TransactionTypeID = 6 OR tt.TransactionTypeDescription LIKE N'%Recall%') " & _
                                                "ORDER BY t.TransactionDate, t.TransactionID", "eaTransaction", New SqlParameter("@AssetID", CLng(strAssetID)))
        Catch ex As Exception
            LogError("GetDisposeRecallTransaction " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The check-in transactions (intTransactionTypeID) dated from dtFrom to dtTo, with asset, site, location
    ''' and contact, filtered by the starts of company, contact name ("First Last"), site and location.
    ''' No table holds a funding flag, so blnFunding does not filter.
    ''' </summary>
    Public Shared Function GetAssetCheckInDataset(ByVal strCompany As String, ByVal strContactName As String, ByVal strSiteName As String, ByVal strLocationName As String, _
                                                  ByVal dtFrom As Date, ByVal dtTo As Date, ByVal intTransactionTypeID As Long, ByVal blnFunding As Boolean) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaSite.SiteDescription, eaLocation.LocationDescription, " & _
            "xContacts.ContactFirstName + ' ' + xContacts.ContactLastName AS Name, xCompanies.CompanyName, eaTransaction.TransactionDate, eaTransaction.TransactionComments " & _
            "FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
            "INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID INNER JOIN eaSite ON eaLocation.SiteID = eaSite.SiteID " & _
            "LEFT JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID LEFT JOIN xCompanies ON xContacts.CompanyID = xCompanies.CompanyID " & _
            "WHERE (eaTransaction.TransactionTypeID = @TransactionTypeID) AND (eaTransaction.TransactionDate BETWEEN @From AND @To) " & _
            "AND (ISNULL(xCompanies.CompanyName, N'') LIKE @Company + N'%') AND (ISNULL(xContacts.ContactFirstName + ' ' + xContacts.ContactLastName, N'') LIKE @Contact + N'%') " & _
            "AND (eaSite.SiteDescription LIKE @Site + N'%') AND (eaLocation.LocationDescription LIKE @Location + N'%') ORDER BY eaTransaction.TransactionDate", "table1", _
            New SqlParameter("@TransactionTypeID", intTransactionTypeID), New SqlParameter("@From", dtFrom.Date), New SqlParameter("@To", dtTo.Date.AddDays(1).AddSeconds(-1)), _
            New SqlParameter("@Company", If(strCompany, "")), New SqlParameter("@Contact", If(strContactName, "")), _
            New SqlParameter("@Site", If(strSiteName, "")), New SqlParameter("@Location", If(strLocationName, "")))
    End Function

#Region " Departments "

    ''' <summary>
    ''' Inserts a department and returns its new DepartmentID.
    ''' </summary>
    Public Shared Function DepartmentInsert(ByVal strDepartmentCode As String, ByVal strDepartmentName As String) As Long
        Try
            Return CLng(clsGeneralMethods.ReturnIDSQL("INSERT INTO xDepartment (DepartmentCode, DepartmentName) VALUES (@DepartmentCode, @DepartmentName); SELECT @@Identity", _
                                                      New SqlParameter("@DepartmentCode", If(strDepartmentCode, "")), New SqlParameter("@DepartmentName", If(strDepartmentName, ""))))
        Catch ex As Exception
            LogError("DepartmentInsert " & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Updates code and name of one department; False after an error.
    ''' </summary>
    Public Shared Function DepartmentUpdate(ByVal lngDepartmentID As Long, ByVal strDepartmentCode As String, ByVal strDepartmentName As String) As Boolean
        Try
            clsGeneralMethods.ReturnIDSQL("UPDATE xDepartment SET DepartmentCode = @DepartmentCode, DepartmentName = @DepartmentName WHERE (DepartmentID = @DepartmentID)", _
                                          New SqlParameter("@DepartmentID", lngDepartmentID), New SqlParameter("@DepartmentCode", If(strDepartmentCode, "")), New SqlParameter("@DepartmentName", If(strDepartmentName, "")))
            Return True
        Catch ex As Exception
            LogError("DepartmentUpdate " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The DepartmentID of the department with this name, 0 when there is none.
    ''' </summary>
    Public Shared Function DepartmentGetRecordID(ByVal strDepartmentName As String) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 DepartmentID FROM xDepartment WHERE (DepartmentName = @DepartmentName) ORDER BY DepartmentID", New SqlParameter("@DepartmentName", If(strDepartmentName, "")))
        Return If(objID Is Nothing, 0, CLng(objID))
    End Function

#End Region

#Region " Sites and locations "

    ''' <summary>
    ''' Sites whose name starts with strSiteName and whose active flag is blnIsActive, by name.
    ''' </summary>
    Public Shared Function SiteGetDataset(ByVal strSiteName As String, ByVal blnIsActive As Boolean) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID FROM eaSite WHERE (SiteName LIKE @SiteName + N'%') AND (SiteIsActive = @SiteIsActive) ORDER BY SiteName", _
                                            "eaSite", New SqlParameter("@SiteName", If(strSiteName, "")), New SqlParameter("@SiteIsActive", blnIsActive))
    End Function

    ''' <summary>
    ''' Active locations of one site whose name starts with strLocationName, by name.
    ''' </summary>
    Public Shared Function LocationGetDataset(ByVal strLocationName As String, ByVal lngSiteID As Long) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT LocationID, SiteID, LocationName, LocationDescription, LocationNotes, LocationIsActive FROM eaLocation WHERE (SiteID = @SiteID) AND (LocationName LIKE @LocationName + N'%') AND (LocationIsActive = 1) ORDER BY LocationName", _
                                            "eaLocation", New SqlParameter("@SiteID", lngSiteID), New SqlParameter("@LocationName", If(strLocationName, "")))
    End Function

    ''' <summary>
    ''' The LocationID with this name in this site; lngDefault when there is none.
    ''' </summary>
    Public Shared Function getLocationID(ByVal strLocationName As String, ByVal lngSiteID As Long, Optional ByVal lngDefault As Long = 0) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 LocationID FROM eaLocation WHERE (SiteID = @SiteID) AND (LocationName = @LocationName) ORDER BY LocationID", _
                                                            New SqlParameter("@SiteID", lngSiteID), New SqlParameter("@LocationName", If(strLocationName, "")))
        Return If(objID Is Nothing, lngDefault, CLng(objID))
    End Function

    ''' <summary>
    ''' The LocationID with this name in this site; 0 when there is none.
    ''' </summary>
    Public Shared Function LocationGetID(ByVal strLocationName As String, ByVal lngSiteID As Long) As Long
        Return getLocationID(strLocationName, lngSiteID, 0)
    End Function

    ''' <summary>
    ''' The LocationID the asset with this number is at; -1 when there is no such asset (the audit's "not found").
    ''' </summary>
    Public Shared Function getLocationIDAssetInLocation(ByVal strAssetNo As String) As Long
        Dim objID As Object = clsGeneralMethods.ReturnIDSQL("SELECT TOP 1 LocationID FROM eaAsset WHERE (AssetNo = @AssetNo) ORDER BY AssetID", New SqlParameter("@AssetNo", If(strAssetNo, "")))
        Return If(objID Is Nothing, -1, CLng(objID))
    End Function

    ''' <summary>
    ''' Active locations of active sites for the location report, narrowed to a region, zone or
    ''' site when its ID is not 0.
    ''' </summary>
    Public Shared Function LocationGetDatasetReport(ByVal lngRegionID As Long, ByVal lngZoneID As Long, ByVal lngSiteID As Long) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT l.LocationID, s.SiteDescription, l.LocationDescription, l.LocationIsActive, s.SiteIsActive, l.SiteID " & _
                                            "FROM eaLocation l INNER JOIN eaSite s ON s.SiteID = l.SiteID INNER JOIN eaZone z ON z.ZoneID = s.ZoneID " & _
                                            "WHERE (l.LocationIsActive = 1) AND (s.SiteIsActive = 1) AND (@RegionID = 0 OR z.RegionID = @RegionID) AND (@ZoneID = 0 OR s.ZoneID = @ZoneID) AND (@SiteID = 0 OR l.SiteID = @SiteID) " & _
                                            "ORDER BY s.SiteDescription, l.LocationDescription", "eaLocation", _
                                            New SqlParameter("@RegionID", lngRegionID), New SqlParameter("@ZoneID", lngZoneID), New SqlParameter("@SiteID", lngSiteID))
    End Function

    ''' <summary>
    ''' Deletes one location uploaded by a mobile; False after an error.
    ''' </summary>
    Public Shared Function MobileLocationDelete(ByVal lngMobileNewLocationID As Long) As Boolean
        Try
            clsGeneralMethods.ReturnIDSQL("DELETE FROM eaMobileNewLocations WHERE (MobileNewLocationID = @MobileNewLocationID)", New SqlParameter("@MobileNewLocationID", lngMobileNewLocationID))
            Return True
        Catch ex As Exception
            LogError("MobileLocationDelete " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stock (and the user-defined fields the consumables grid shows) of every consumable (not disposed) below its minimum, by region, zone, site and location whose names
    ''' start with the given texts.
    ''' </summary>
    Public Shared Function GetDatasetStockLevelSite(ByVal strRegion As String, ByVal strZone As String, ByVal strSiteName As String, ByVal strLocationName As String) As DataSet
        Try
            Return clsGeneralMethods.SqlDataSet("SELECT iInventory.InventoryID, eaAsset.AssetID, eaAsset.AssetNo, eaAssetType.AssetTypeDescription, eaRegion.RegionName, eaZone.ZoneName, eaSite.SiteName, eaLocation.LocationName, " & _
                "xDepartment.DepartmentName, eaAssetCategory.AssetCategoryDescription, iInventory.InventoryInStockQty, iInventory.InventoryMinStockQty, iInventory.InventoryMaxStockQty, " & _
                "eaAsset.AssetUserDefined1, eaAsset.AssetUserDefined2, eaAsset.AssetUserDefined3, eaAsset.AssetUserDefined4, eaAsset.AssetUserDefined5, eaAsset.AssetUserDefined6, eaAsset.AssetUserDefined7, eaAsset.AssetUserDefined8, " & _
                "eaAsset.AssetUserDefined9, eaAsset.AssetUserDefined10, eaAsset.AssetUserDefined11, eaAsset.AssetUserDefined12, eaAsset.AssetUserDefined13, eaAsset.AssetUserDefined14, eaAsset.AssetUserDefined15 " & _
                "FROM iInventory INNER JOIN eaAsset ON eaAsset.AssetID = iInventory.AssetID INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " & _
                "INNER JOIN eaAssetCategory ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID INNER JOIN eaLocation ON eaLocation.LocationID = iInventory.LocationID " & _
                "INNER JOIN eaSite ON eaSite.SiteID = eaLocation.SiteID INNER JOIN eaZone ON eaZone.ZoneID = eaSite.ZoneID INNER JOIN eaRegion ON eaRegion.RegionID = eaZone.RegionID " & _
                "LEFT JOIN xDepartment ON xDepartment.DepartmentID = iInventory.DepartmentID " & _
                "WHERE (eaAsset.AssetIsConsumable = 1) AND (eaAsset.AssetIsDisposed = 0) AND (iInventory.InventoryInStockQty < iInventory.InventoryMinStockQty) AND (eaRegion.RegionName LIKE @Region + N'%') AND (eaZone.ZoneName LIKE @Zone + N'%') " & _
                "AND (eaSite.SiteName LIKE @SiteName + N'%') AND (eaLocation.LocationName LIKE @LocationName + N'%') ORDER BY eaAsset.AssetNo", "table1", _
                New SqlParameter("@Region", If(strRegion, "")), New SqlParameter("@Zone", If(strZone, "")), New SqlParameter("@SiteName", If(strSiteName, "")), New SqlParameter("@LocationName", If(strLocationName, "")))
        Catch ex As Exception
            LogError("GetDatasetStockLevelSite " & ex.Message)
            Return Nothing
        End Try
    End Function

#End Region

#Region " Contacts "

    ''' <summary>
    ''' Contacts of companies whose type is Customer, matched by the starts of first name, last
    ''' name and company name, by last name.
    ''' </summary>
    Public Shared Function ContactGetCustomerContactDataset(ByVal strFirstName As String, ByVal strLastName As String, ByVal strCompanyName As String) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT c.ContactFirstName, c.ContactLastName, c.CompanyID, c.ContactID, co.CompanyTypeID, t.CompanyTypeName, co.CompanyName " & _
                                            "FROM xContacts c INNER JOIN xCompanies co ON co.CompanyID = c.CompanyID INNER JOIN xCompanyTypes t ON t.CompanyTypeID = co.CompanyTypeID " & _
                                            "WHERE (t.CompanyTypeName LIKE N'%Customer%') AND (c.ContactFirstName LIKE @FirstName + N'%') AND (c.ContactLastName LIKE @LastName + N'%') AND (co.CompanyName LIKE @CompanyName + N'%') " & _
                                            "ORDER BY c.ContactLastName", "xContacts", _
                                            New SqlParameter("@FirstName", If(strFirstName, "")), New SqlParameter("@LastName", If(strLastName, "")), New SqlParameter("@CompanyName", If(strCompanyName, "")))
    End Function

    ''' <summary>
    ''' The active employees, by last name.
    ''' </summary>
    Public Shared Function ContactGetEmployees() As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT ContactID, ContactCode, ContactFirstName, ContactLastName, ContactFirstName + ' ' + ContactLastName AS Name FROM xContacts " & _
                                            "WHERE (ContactIsEmployee = 1) AND (ContactIsActive = 1) ORDER BY ContactLastName, ContactFirstName", "xContacts")
    End Function

#End Region

#Region " Depreciation "

    ''' <summary>
    ''' The earliest purchase date of any asset's depreciation record; today when there is none.
    ''' </summary>
    Public Shared Function AssetGetOldestPurchaseDate() As Date
        Dim objDate As Object = clsGeneralMethods.ReturnIDSQL("SELECT MIN(DepreciationPurchaseDate) FROM eaDepreciation")
        Return If(objDate Is Nothing, Date.Today, CDate(objDate))
    End Function

    ''' <summary>
    ''' The GL codes, one row per depreciation class that has one.
    ''' </summary>
    Public Shared Function GLCodeGetDataset() As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT DepreciationClassID, GLCode, DepreciationClassName FROM eaDepreciationClass WHERE (GLCode IS NOT NULL) AND (GLCode <> N'') ORDER BY GLCode", "eaDepreciationClass")
    End Function

    ''' <summary>
    ''' The depreciation classes with this GL code (an empty result means it is free).
    ''' </summary>
    Public Shared Function GLCodeExists(ByVal strGLCode As String) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT DepreciationClassID, GLCode FROM eaDepreciationClass WHERE (GLCode = @GLCode)", "eaDepreciationClass", New SqlParameter("@GLCode", If(strGLCode, "")))
    End Function

    ''' <summary>
    ''' The depreciation classes with this name (an empty result means it is free).
    ''' </summary>
    Public Shared Function DepreciationClassNameExists(ByVal strDepreciationClassName As String) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT DepreciationClassID, DepreciationClassName FROM eaDepreciationClass WHERE (DepreciationClassName = @DepreciationClassName)", "eaDepreciationClass", _
                                            New SqlParameter("@DepreciationClassName", If(strDepreciationClassName, "")))
    End Function

    ''' <summary>
    ''' Depreciation classes whose name and GL code start with the given texts, by name.
    ''' </summary>
    Public Shared Function DepreciationClassGetDataset(ByVal strDepreciationClassName As String, ByVal strGLCode As String) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT DepreciationClassID, DepreciationClassName, DepreciationClassMethodID, DepreciationClassPercentage, DepreciationClassYears, DepreciationClassMonths, GLCode " & _
                                            "FROM eaDepreciationClass WHERE (DepreciationClassName LIKE @Name + N'%') AND (ISNULL(GLCode, N'') LIKE @GLCode + N'%') ORDER BY DepreciationClassName", "eaDepreciationClass", _
                                            New SqlParameter("@Name", If(strDepreciationClassName, "")), New SqlParameter("@GLCode", If(strGLCode, "")))
    End Function

    ''' <summary>
    ''' The depreciation class with this ID (no rows when there is none).
    ''' </summary>
    Public Shared Function DepreciationClassGetDatasetByID(ByVal lngDepreciationClassID As Long) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT DepreciationClassID, DepreciationClassName, DepreciationClassMethodID, DepreciationClassPercentage, DepreciationClassYears, DepreciationClassMonths, GLCode " & _
                                            "FROM eaDepreciationClass WHERE (DepreciationClassID = @DepreciationClassID)", "eaDepreciationClass", New SqlParameter("@DepreciationClassID", lngDepreciationClassID))
    End Function

    ''' <summary>
    ''' Inserts a depreciation class and returns its ID (0 after an error). The callers pass 0 as
    ''' the last argument; no column takes it.
    ''' </summary>
    Public Shared Function DepreciationClassInsert(ByVal strDepreciationClassName As String, ByVal lngDepreciationClassMethodID As Long, ByVal decDepreciationClassPercentage As Decimal, _
                                                   ByVal intDepreciationClassYears As Integer, ByVal intDepreciationClassMonths As Integer, ByVal strGLCode As String, ByVal intUnused As Integer) As Long
        Try
            Return CLng(clsGeneralMethods.ReturnIDSQL("INSERT INTO eaDepreciationClass (DepreciationClassName, DepreciationClassMethodID, DepreciationClassPercentage, DepreciationClassYears, DepreciationClassMonths, GLCode) " & _
                                                      "VALUES (@Name, @MethodID, @Percentage, @Years, @Months, @GLCode); SELECT @@Identity", _
                                                      New SqlParameter("@Name", If(strDepreciationClassName, "")), New SqlParameter("@MethodID", lngDepreciationClassMethodID), New SqlParameter("@Percentage", decDepreciationClassPercentage), _
                                                      New SqlParameter("@Years", intDepreciationClassYears), New SqlParameter("@Months", intDepreciationClassMonths), New SqlParameter("@GLCode", If(strGLCode, ""))))
        Catch ex As Exception
            LogError("DepreciationClassInsert " & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Updates one depreciation class; False after an error. The last argument is not stored.
    ''' </summary>
    Public Shared Function DepreciationClassUpdate(ByVal lngDepreciationClassID As Long, ByVal strDepreciationClassName As String, ByVal lngDepreciationClassMethodID As Long, ByVal decDepreciationClassPercentage As Decimal, _
                                                   ByVal intDepreciationClassYears As Integer, ByVal intDepreciationClassMonths As Integer, ByVal strGLCode As String, ByVal intUnused As Integer) As Boolean
        Try
            clsGeneralMethods.ReturnIDSQL("UPDATE eaDepreciationClass SET DepreciationClassName = @Name, DepreciationClassMethodID = @MethodID, DepreciationClassPercentage = @Percentage, " & _
                                          "DepreciationClassYears = @Years, DepreciationClassMonths = @Months, GLCode = @GLCode WHERE (DepreciationClassID = @ID)", _
                                          New SqlParameter("@ID", lngDepreciationClassID), New SqlParameter("@Name", If(strDepreciationClassName, "")), New SqlParameter("@MethodID", lngDepreciationClassMethodID), _
                                          New SqlParameter("@Percentage", decDepreciationClassPercentage), New SqlParameter("@Years", intDepreciationClassYears), _
                                          New SqlParameter("@Months", intDepreciationClassMonths), New SqlParameter("@GLCode", If(strGLCode, "")))
            Return True
        Catch ex As Exception
            LogError("DepreciationClassUpdate " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when an asset uses the class (its class is kept in eaAsset.AssetUserDefined9).
    ''' </summary>
    Public Shared Function DepreciationClassInUse(ByVal lngDepreciationClassID As Long) As Boolean
        Return clsGeneralMethods.ReturnIDSQL("SELECT COUNT(*) FROM eaAsset WHERE (AssetUserDefined9 = @DepreciationClassID)", New SqlParameter("@DepreciationClassID", lngDepreciationClassID)) > 0
    End Function

    ''' <summary>
    ''' Deletes one depreciation class; False after an error.
    ''' </summary>
    Public Shared Function DepreciationClassDelete(ByVal lngDepreciationClassID As Long) As Boolean
        Try
            clsGeneralMethods.ReturnIDSQL("DELETE FROM eaDepreciationClass WHERE (DepreciationClassID = @DepreciationClassID)", New SqlParameter("@DepreciationClassID", lngDepreciationClassID))
            Return True
        Catch ex As Exception
            LogError("DepreciationClassDelete " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The assets of this depreciation class, whose depreciation period follows the class's months.
    ''' </summary>
    Public Shared Function AssetNeedToBeUpdatedDepreciationPeriod(ByVal lngDepreciationClassID As Long) As DataSet
        Return clsGeneralMethods.SqlDataSet("SELECT AssetID, AssetNo FROM eaAsset WHERE (AssetUserDefined9 = @DepreciationClassID) ORDER BY AssetID", "eaAsset", New SqlParameter("@DepreciationClassID", lngDepreciationClassID))
    End Function

    ''' <summary>
    ''' Sets the depreciation period (months) of an asset's depreciation record; False after an error.
    ''' </summary>
    Public Shared Function DepreciationPeriodUpdate(ByVal lngAssetID As Long, ByVal intMonths As Integer) As Boolean
        Try
            clsGeneralMethods.ReturnIDSQL("UPDATE eaDepreciation SET DepreciationPeriod = @Months WHERE (AssetID = @AssetID)", New SqlParameter("@Months", intMonths), New SqlParameter("@AssetID", lngAssetID))
            Return True
        Catch ex As Exception
            LogError("DepreciationPeriodUpdate " & ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region " SRM "

    ''' <summary>
    ''' InventoryInsert for the SRM integration: also stores the linked SRM good.
    ''' </summary>
    Public Shared Function InventoryInsertSRM(ByVal intMinStockQty As Integer, ByVal intMaxStockQty As Integer, ByVal intReorderStockQty As Integer, ByVal intPackedQty As Integer, ByVal intInStockQty As Integer, _
                                              ByVal lngAssetID As Long, ByVal strUnit As String, ByVal dblCost As Double, ByVal lngLocationID As Long, ByVal lngDepartmentID As Long, ByVal intSRMGoodsID As Integer) As Long
        Try
            Return CLng(clsGeneralMethods.ReturnIDSQL("INSERT INTO iInventory (InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID, SRMGoodsID) " & _
                                                      "VALUES (@Min, @Max, @Reorder, @Packed, @InStock, @AssetID, @Unit, @Cost, @LocationID, @DepartmentID, @SRMGoodsID); SELECT @@Identity", _
                                                      New SqlParameter("@Min", intMinStockQty), New SqlParameter("@Max", intMaxStockQty), New SqlParameter("@Reorder", intReorderStockQty), _
                                                      New SqlParameter("@Packed", intPackedQty), New SqlParameter("@InStock", intInStockQty), New SqlParameter("@AssetID", lngAssetID), _
                                                      New SqlParameter("@Unit", If(strUnit, "")), New SqlParameter("@Cost", dblCost), New SqlParameter("@LocationID", lngLocationID), _
                                                      New SqlParameter("@DepartmentID", lngDepartmentID), New SqlParameter("@SRMGoodsID", intSRMGoodsID)))
        Catch ex As Exception
            LogError("InventoryInsertSRM " & ex.Message)
            Return 0
        End Try
    End Function

#End Region

End Class

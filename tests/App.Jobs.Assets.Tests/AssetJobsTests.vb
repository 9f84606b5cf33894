Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' Each job of the main window's "Asset System" group, run as a person does (AssetJobs), checked
''' in the database.
''' </summary>
<Collection("AssetsDatabase")>
Public Class AssetJobsTests

    Private ReadOnly m_db As AssetsDatabase

    Public Sub New(ByVal db As AssetsDatabase)
        m_db = db
    End Sub

    Private Function LastLogId() As Long
        Return CLng(If(m_db.Scalar("SELECT MAX(LogId) FROM xErrorLogging"), 0L))
    End Function

    Private Function AssetValue(ByVal strColumn As String, ByVal strAssetNo As String) As Object
        Return m_db.Scalar("SELECT " & strColumn & " FROM eaAsset LEFT JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID WHERE AssetNo = @AssetNo", New SqlParameter("@AssetNo", strAssetNo))
    End Function

    <Fact>
    Public Sub ListAssets_AddSavesTheAssetAtItsLocation()
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AddAsset", "N-1", "Yard")
        Assert.True("Yard" = CStr(AssetValue("LocationName", "N-1")), String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog))
        Assert.Contains("SAVED frmAssetEdit", astrLines)

        ' The editor of maintenance version 2, as the configuration chooses it.
        m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'MaintenanceVersion', N'2', N'')")
        Try
            astrLines = m_db.RunJob("AddAsset", "N-2", "Store")
        Finally
            m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = N'MaintenanceVersion'")
        End Try
        Assert.True("Store" = CStr(AssetValue("LocationName", "N-2")), String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog))
        Assert.Contains("SAVED frmAssetEdit_V2", astrLines)
    End Sub

    <Fact>
    Public Sub ListAssets_AddConsumableSavesItsStockAtTheLocation()
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AddConsumable", "C-1", "Store", "12")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(12 = CInt(If(m_db.Scalar("SELECT InventoryInStockQty FROM iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID " &
                                             "INNER JOIN eaLocation ON iInventory.LocationID = eaLocation.LocationID WHERE AssetNo = N'C-1' AND LocationName = N'Store'"), 0)), strWhy)
    End Sub

    <Fact>
    Public Sub CheckOut_RecordsTheTransactionAndMarksTheAssetOut()
        m_db.AddAsset("O-1", "Store")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("CheckOut", "O-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(CBool(AssetValue("AssetIsCheckedOut", "O-1")), strWhy)
        Assert.True(1 = CInt(TransactionCount("O-1", "Check Out")), strWhy)
    End Sub

    <Fact>
    Public Sub CheckIn_ClearsTheCheckOutAndRecordsTheTransaction()
        m_db.AddAsset("I-1", "Store", True)
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("CheckIn", "I-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.False(CBool(AssetValue("AssetIsCheckedOut", "I-1")), strWhy)
        Assert.True(1 = CInt(TransactionCount("I-1", "Check In")), strWhy)
    End Sub

    <Fact>
    Public Sub Move_ChangesTheAssetsLocation()
        m_db.AddAsset("M-1", "Store")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("Move", "M-1", "Yard")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True("Yard" = CStr(AssetValue("LocationName", "M-1")), strWhy)
        Assert.True(CInt(TransactionCount("M-1", "Move")) > 0, strWhy)
    End Sub

    <Fact>
    Public Sub Dispose_MarksTheAssetDisposed()
        m_db.AddAsset("D-1", "Store")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("Dispose", "D-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(CBool(AssetValue("AssetIsDisposed", "D-1")), strWhy)
        Assert.True(1 = CInt(TransactionCount("D-1", "Dispose")), strWhy)
    End Sub

    <Fact>
    Public Sub Audit_RecordsTheAssetFoundAtTheLocation()
        m_db.AddAsset("U-1", "Store")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("Audit", "Store", "U-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(1 = CInt(TransactionCount("U-1", "Adjustment")), strWhy)
    End Sub

    <Fact>
    Public Sub Audit_ListsTheAssetNotScannedAsMissing()
        m_db.AddAsset("U-2", "Yard")
        m_db.AddAsset("U-3", "Yard")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("Audit", "Yard", "U-2")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(astrLines.Contains("LISTED U-3 Missing Asset"), strWhy)
        Assert.False(astrLines.Any(Function(s) s.StartsWith("LISTED U-2 ")), strWhy)
    End Sub

    <Fact>
    Public Sub Audit_ListsAnUnknownNumberAsUnknown()
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("Audit", "Yard", "X-404")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(astrLines.Contains("LISTED X-404 Unknown Asset"), strWhy)
    End Sub

    <Fact>
    Public Sub MaintenanceEntry_RecordsTheMaintenance()
        m_db.AddAsset("S-1", "Store")
        m_db.Execute("UPDATE eaAsset SET AssetIsMaintained = 1 WHERE AssetNo = N'S-1'")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("Maintenance", "S-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(1 = CInt(TransactionCount("S-1", "Maintenance")), strWhy)
    End Sub

    <Fact>
    Public Sub BookingAndReturn_CheckTheBookedAssetOutAndBackIn()
        m_db.AddAsset("B-1", "Store")
        m_db.Execute("INSERT INTO iBookingSchedule (BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled) " &
                     "SELECT @From, ContactID, @To, 0, 1, 0 FROM xContacts WHERE ContactLastName = N'Smith'", New SqlParameter("@From", Date.Today), New SqlParameter("@To", Date.Today.AddDays(3)))
        Dim strBookingID As String = CStr(m_db.Scalar("SELECT MAX(BookingID) FROM iBookingSchedule"))
        m_db.Execute("INSERT INTO ilnkBookingAsset (AssetInventoryID, LocationID, BookingID, lnkBookingAssetIsActive, lnkBookingAssetQty, lnkBookingAssetIsConsumable, lnkBookingReturnQty, lnkBookingIsCheckedOut, lnkBookingCheckedOutQty, AssetID) " &
                     "SELECT AssetID, LocationID, @BookingID, 1, 1, 0, 0, 0, 0, AssetID FROM eaAsset WHERE AssetNo = N'B-1'", New SqlParameter("@BookingID", CLng(strBookingID)))
        Dim lngLog As Long = LastLogId()

        Dim astrLines() As String = m_db.RunJob("Booking", strBookingID, "B-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(CBool(AssetValue("AssetIsCheckedOut", "B-1")), strWhy)
        Assert.True(1 = CInt(TransactionCount("B-1", "Check Out")), strWhy)

        astrLines = m_db.RunJob("Return", strBookingID, "B-1")
        strWhy = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.False(CBool(AssetValue("AssetIsCheckedOut", "B-1")), strWhy)
        Assert.True(1 = CInt(TransactionCount("B-1", "Check In")), strWhy)
    End Sub

    Private Function TransactionCount(ByVal strAssetNo As String, ByVal strType As String) As Object
        Return m_db.Scalar("SELECT COUNT(*) FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " &
                           "INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " &
                           "WHERE AssetNo = @AssetNo AND TransactionTypeDescription = @Type", New SqlParameter("@AssetNo", strAssetNo), New SqlParameter("@Type", strType))
    End Function

End Class

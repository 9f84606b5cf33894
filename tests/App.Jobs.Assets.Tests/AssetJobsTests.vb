Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Compression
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

    ''' <summary>
    ''' The list's location tree has its captioned root; the pickers' choices (a location added in its
    ''' picker) stay in their boxes, shown by name, with the type's details; the asset is saved with
    ''' the type, location and condition picked.

    ''' </summary>
    <Fact>
    Public Sub ListAssets_AddSavesTheAssetAtItsLocation()
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AddAsset", "N-1", "Shelf")
        Assert.True("Shelf" = CStr(AssetValue("LocationName", "N-1")), String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog))
        Assert.Contains("SAVED frmAssetEdit", astrLines)
        Assert.Contains("SHOWN Drill|North|Z1|Depot|Shelf|Cordless drill|D1|Tools", astrLines)
        Assert.Contains("TREE Assets\North", astrLines)
        Assert.True("Drill|Good" = CStr(m_db.Scalar("SELECT AssetTypeName + N'|' + ConditionDescription FROM eaAsset INNER JOIN eaAssetType ON eaAsset.AssetTypeID = eaAssetType.AssetTypeID " &
                                                   "INNER JOIN eaCondition ON eaAsset.ConditionID = eaCondition.ConditionID WHERE AssetNo = N'N-1'")), String.Join(vbLf, astrLines))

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

    ''' <summary>
    ''' Editing an asset bought at 10:30 on 15/03/2024 that has a transaction, in both editors: the department
    ''' picked with its button (the one it has) is saved, the purchase date stays without an error,
    ''' Assigned To lists Smith of the internal company, the history is exported to a workbook and
    ''' the asset, which had no maintenance record, gets one.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_EditKeepsThePickedDepartmentAndPurchaseDateAndExportsTheHistory()
        m_db.Execute("INSERT INTO eaReason (ReasonDescription) SELECT N'Damaged' WHERE NOT EXISTS (SELECT * FROM eaReason)")
        For Each strVersion As String In {"1", "2"}
            Dim strAssetNo As String = "E-" & strVersion
            Dim strBook As String = Path.Combine(Path.GetTempPath(), "asset-history-" & Guid.NewGuid().ToString("N") & ".xlsx")
            m_db.AddAsset(strAssetNo, "Store")
            m_db.Execute("INSERT INTO eaDepreciation (DepreciationPurchaseOrder, DepreciationBeginDate, DepreciationPurchaseDate, DepreciationLastDepreciationDate, DepreciationPurchaseCost, " &
                         "DepreciationSalvageValue, AssetID, DepreciationPeriod, DepreciationCurrentValue) SELECT N'PO-1', @Bought, @Bought, @Bought, 500, 50, AssetID, 36, 500 FROM eaAsset WHERE AssetNo = @AssetNo",
                         New SqlParameter("@Bought", New Date(2024, 3, 15, 10, 30, 0)), New SqlParameter("@AssetNo", strAssetNo))
            m_db.Execute("INSERT INTO eaTransaction (TransactionDate, AssetID, UserID, ReasonID, TransactionComments, TransactionTypeID) " &
                         "SELECT GETDATE(), AssetID, (SELECT UserID FROM xUsers WHERE UserName = N'admin'), (SELECT MIN(ReasonID) FROM eaReason), N'Left at the yard', 2 FROM eaAsset WHERE AssetNo = @AssetNo",
                         New SqlParameter("@AssetNo", strAssetNo))
            m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'MaintenanceVersion', @Version, N'')", New SqlParameter("@Version", strVersion))
            Dim lngLog As Long = LastLogId()
            Dim astrLines() As String
            Try
                astrLines = m_db.RunJob("EditAsset", strAssetNo, "WK", strBook)
            Finally
                m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = N'MaintenanceVersion'")
            End Try
            Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
            Assert.True("Works" = CStr(m_db.Scalar("SELECT DepartmentName FROM eaAsset INNER JOIN xDepartment ON eaAsset.DepartmentID = xDepartment.DepartmentID WHERE AssetNo = @AssetNo", New SqlParameter("@AssetNo", strAssetNo))), strWhy)
            Assert.True(New Date(2024, 3, 15, 10, 30, 0) = CDate(m_db.Scalar("SELECT DepreciationPurchaseDate FROM eaDepreciation INNER JOIN eaAsset ON eaDepreciation.AssetID = eaAsset.AssetID WHERE AssetNo = @AssetNo", New SqlParameter("@AssetNo", strAssetNo))), strWhy)
            Assert.Equal({"OPENED frmAssetView_V2", "SAVED " & If(strVersion = "1", "frmAssetEdit", "frmAssetEdit_V2")}, astrLines)
            Assert.Contains("Left at the yard", ReadWorkbook(strBook))
            Assert.True(1 = CInt(m_db.Scalar("SELECT COUNT(*) FROM eaMaintenance WHERE MaintenanceOccursID = (SELECT eaMaintenance.MaintenanceOccursID FROM eaAsset " &
                                             "INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID WHERE AssetNo = @AssetNo)", New SqlParameter("@AssetNo", strAssetNo))), strWhy)
        Next
    End Sub

    ''' <summary>
    ''' Editing an asset's number to another asset's, in both editors (Yes to the change): the save
    ''' is refused as a duplicate and the number stays the other asset's alone.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_EditToAnotherAssetsNumberIsRefused()
        m_db.AddAsset("A-1", "Store")
        For Each strVersion As String In {"1", "2"}
            m_db.AddAsset("A-" & strVersion & "X", "Store")
            m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'MaintenanceVersion', @Version, N'')", New SqlParameter("@Version", strVersion))
            Dim astrLines() As String
            Try
                astrLines = m_db.RunJob("EditAsset", "A-" & strVersion & "X", "WK", "", "A-1")
            Finally
                m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = N'MaintenanceVersion'")
            End Try
            Dim strWhy As String = String.Join(vbLf, astrLines)
            Assert.True(1 = CInt(m_db.Scalar("SELECT COUNT(*) FROM eaAsset WHERE AssetNo = N'A-1'")), strWhy)
            Assert.True(astrLines.Any(Function(s) s.StartsWith("DIALOG Form Validation Error(s)") AndAlso s.Contains("This Asset No already exists")), strWhy)
        Next
    End Sub

    ''' <summary>
    ''' With Customer calvevik the asset list opens frmAssetEdit_Calvevik: an asset is added, then
    ''' edited and saved, and the editor closes with the program still up.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_CalvevikEditorAddsAndEditsTheAsset()
        m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'Customer', N'calvevik', N'')")
        Dim lngLog As Long = LastLogId()
        Dim astrAdded(), astrEdited() As String
        Try
            astrAdded = m_db.RunJob("AddAsset", "K-1", "Yard")
            astrEdited = m_db.RunJob("EditAsset", "K-1", "WK")
        Finally
            m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = N'Customer'")
        End Try
        Dim strWhy As String = String.Join(vbLf, astrAdded.Concat(astrEdited)) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True("Yard" = CStr(AssetValue("LocationName", "K-1")), strWhy)
        ' (What the add job prints of the list's tree and the editor's boxes aside.)
        Assert.True({"OPENED frmAssetView_V2", "SAVED frmAssetEdit_Calvevik"}.SequenceEqual(astrAdded.Where(Function(s) Not s.StartsWith("TREE") AndAlso Not s.StartsWith("SHOWN"))), strWhy)
        Assert.True({"OPENED frmAssetView_V2", "SAVED frmAssetEdit_Calvevik"}.SequenceEqual(astrEdited), strWhy)
    End Sub

    ''' <summary>
    ''' The text of a workbook's sheets and shared strings.
    ''' </summary>
    Private Shared Function ReadWorkbook(ByVal strFile As String) As String
        Dim strText As String = ""
        Using zaBook As ZipArchive = ZipFile.OpenRead(strFile)
            For Each zeEntry As ZipArchiveEntry In zaBook.Entries.Where(Function(z) z.FullName.StartsWith("xl/"))
                Using srEntry As New StreamReader(zeEntry.Open())
                    strText &= srEntry.ReadToEnd()
                End Using
            Next
        End Using
        Return strText
    End Function

    ''' <summary>
    ''' The consumable editor opens without a message and empty; the pickers' choices are shown by
    ''' name and the stock is saved at the location picked. A new consumable under another asset's
    ''' number is refused, and that asset gets no stock.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_AddConsumableSavesItsStockAtTheLocationButNotUnderAnotherAssetsNumber()
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AddConsumable", "C-1", "Store", "12")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(12 = CInt(If(m_db.Scalar("SELECT InventoryInStockQty FROM iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID " &
                                             "INNER JOIN eaLocation ON iInventory.LocationID = eaLocation.LocationID WHERE AssetNo = N'C-1' AND LocationName = N'Store'"), 0)), strWhy)
        Assert.DoesNotContain(astrLines, Function(s) s.StartsWith("DIALOG"))
        Assert.Equal({"SHOWN ", "SHOWN Drill|North|Z1|Depot|Store|Cordless drill|D1|Tools"}, astrLines.Where(Function(s) s.StartsWith("SHOWN")).ToArray())

        m_db.AddAsset("A-C1", "Store")
        astrLines = m_db.RunJob("AddConsumable", "A-C1", "Store", "7")
        strWhy = String.Join(vbLf, astrLines)
        Assert.True(astrLines.Any(Function(s) s.StartsWith("DIALOG Form Validation Error(s)") AndAlso s.Contains("No already exists")), strWhy)
        Assert.True(0 = CInt(m_db.Scalar("SELECT COUNT(*) FROM iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID WHERE AssetNo = N'A-C1'")), strWhy)
    End Sub

    ''' <summary>
    ''' An edited consumable is shown by name and its stock saved; the next new consumable does not
    ''' open with its number.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_EditConsumableSavesItsStock()
        m_db.RunJob("AddConsumable", "C-2", "Yard", "5")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("EditConsumable", "C-2", "9")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(9 = CInt(If(m_db.Scalar("SELECT InventoryInStockQty FROM iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID WHERE AssetNo = N'C-2'"), 0)), strWhy)
        Assert.Equal({"SHOWN Drill|North|Z1|Depot|Yard", "SHOWN "}, astrLines.Where(Function(s) s.StartsWith("SHOWN")).ToArray())
    End Sub

    ''' <summary>
    ''' Edit, Maintenance tab: a schedule every 2 weeks on Monday is saved as the asset's maintenance.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_EditSavesAWeeklyMaintenanceSchedule()
        m_db.AddAsset("W-1", "Store")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("EditSchedule", "W-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.Contains("SHOWN Drill|North|Z1|Depot|Store|Good", astrLines)

        Assert.True("2|1|1" = CStr(m_db.Scalar("SELECT CAST(MaintenanceOccursNoOfWeeks AS NVARCHAR(10)) + N'|' + CAST(MaintenanceOccursDayOfTheWeek AS NVARCHAR(10)) + N'|' + CAST(MaintenanceOccursTabSelected AS NVARCHAR(10)) " &
                                               "FROM eaAsset INNER JOIN eaMaintenance ON eaAsset.MaintenanceID = eaMaintenance.MaintenanceID " &
                                               "INNER JOIN eaMaintenanceOccurs ON eaMaintenance.MaintenanceOccursID = eaMaintenanceOccurs.MaintenanceOccursID WHERE AssetNo = N'W-1'")), strWhy)
    End Sub


    ''' <summary>
    ''' A schedule every 2 weeks on Friday from Monday 18/01/2027 reopens, in both editors, with its
    ''' own next date, Friday 05/02/2027, and a Save keeps it as the asset's next maintenance. The
    ''' first save, of an asset with no maintenance yet, makes one maintenance record for it.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_ReopenedWeeklyScheduleKeepsItsNextDate()
        For Each strVersion As String In {"1", "2"}
            Dim strAssetNo As String = "W-F" & strVersion
            m_db.AddAsset(strAssetNo, "Store")
            m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'MaintenanceVersion', @Version, N'')", New SqlParameter("@Version", strVersion))
            Dim lngLog As Long = LastLogId()
            Dim astrLines() As String
            Try
                astrLines = m_db.RunJob("ReopenSchedule", strAssetNo)
            Finally
                m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = N'MaintenanceVersion'")
            End Try
            Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
            Assert.True(astrLines.Contains("SHOWN " & CStr(New Date(2027, 2, 5))), strWhy)
            Assert.True(New Date(2027, 2, 5) = CDate(AssetValue("AssetNextMaintenance", strAssetNo)), strWhy)
            Assert.True(1 = CInt(m_db.Scalar("SELECT COUNT(*) FROM eaMaintenance WHERE MaintenanceOccursID = (SELECT MaintenanceOccursID FROM eaMaintenance WHERE MaintenanceID = " &
                                             "(SELECT MaintenanceID FROM eaAsset WHERE AssetNo = @AssetNo))", New SqlParameter("@AssetNo", strAssetNo))), strWhy)
        Next
    End Sub

    ''' <summary>
    ''' The V2 editor: a monthly schedule saved with the start 10/03/2027 keeps that start date, not
    ''' the next date.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_V2MonthlyScheduleKeepsItsStartDate()
        m_db.AddAsset("M-V2", "Store")
        m_db.Execute("INSERT INTO xConfigurations (ConfigurationKey, ConfigurationValue, ConfigurationPC) VALUES (N'MaintenanceVersion', N'2', N'')")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String
        Try
            astrLines = m_db.RunJob("MonthlySchedule", "M-V2")
        Finally
            m_db.Execute("DELETE FROM xConfigurations WHERE ConfigurationKey = N'MaintenanceVersion'")
        End Try
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(New Date(2027, 3, 10) = CDate(m_db.Scalar("SELECT MaintenanceStartDate FROM eaMaintenance WHERE MaintenanceID = (SELECT MaintenanceID FROM eaAsset WHERE AssetNo = N'M-V2')")).Date, strWhy)
    End Sub

    ''' <summary>
    ''' After Reports > Asset Checked Out > Open, a region added through the asset editor's region
    ''' picker opens the zone box; two locations added one after the other through the location
    ''' picker: each opens with an empty name, and each is saved once.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_EachLocationAddedThroughThePickerOpensEmpty()
        Dim astrLines() As String = m_db.RunJob("AddLocations", "Bay 1", "Bay 2")
        Assert.True(astrLines.Contains("ZONE True"), String.Join(vbLf, astrLines))
        Assert.Equal({"SHOWN ", "SHOWN "}, astrLines.Where(Function(s) s.StartsWith("SHOWN")).ToArray())
        Assert.True(2 = CInt(m_db.Scalar("SELECT COUNT(*) FROM eaLocation WHERE LocationName IN (N'Bay 1', N'Bay 2')")), String.Join(vbLf, astrLines))
    End Sub

    ''' <summary>
    ''' The location picker's search lists the site's locations whose name holds the text typed.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_LocationPickerSearchListsTheMatchingLocations()
        Dim astrLines() As String = m_db.RunJob("SearchLocation", "Yar")
        Dim strWhy As String = String.Join(vbLf, astrLines)
        Assert.True(astrLines.Contains("LISTED Yard"), strWhy)
        Assert.False(astrLines.Contains("LISTED Store"), strWhy)
    End Sub

    ''' <summary>
    ''' After Reports > Employee Report with no department chosen, List Assets > Add opens the asset
    ''' editor and the asset is saved.
    ''' </summary>
    <Fact>
    Public Sub ListAssets_AddAfterTheEmployeeReportSavesTheAsset()
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AddAfterEmployeeReport", "R-1", "Store")
        Assert.True("Store" = CStr(AssetValue("LocationName", "R-1")), String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog))
    End Sub

    ''' <summary>
    ''' The asset picker's "Add" (here from the Bookings Report's asset "...") opens the asset editor
    ''' and the asset is saved.
    ''' </summary>
    <Fact>
    Public Sub AssetPicker_AddSavesTheAsset()
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AddThroughAssetPicker", "P-1", "Store")
        Assert.True("Store" = CStr(AssetValue("LocationName", "P-1")), String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog))
    End Sub

    <Fact>
    Public Sub CheckOut_RecordsTheTransactionAndMarksTheAssetOut()
        m_db.AddAsset("O-1", "Store")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("CheckOut", "O-1")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(CBool(AssetValue("AssetIsCheckedOut", "O-1")), strWhy)
        Assert.True(1 = CInt(TransactionCount("O-1", "Check Out")), strWhy)
        ' The check-out is the asset's current transaction, the one the checked-out lists and reports show.
        Assert.True(CBool(m_db.Scalar("SELECT TransactionIsCurrent FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID WHERE AssetNo = N'O-1'")), strWhy)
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

    ''' <summary>
    ''' With label printing not activated the label list has no tick column; its Print goes on to
    ''' the label layout, which is missing here, instead of failing.
    ''' </summary>
    <Fact>
    Public Sub CheckIn_ScanScreenLabelPrintWithoutTickColumnReachesTheLayoutCheck()
        m_db.AddAsset("L-1", "Store")
        Dim astrLines() As String = m_db.RunJob("ScanScreenLabels")
        Assert.Contains(astrLines, Function(s) s.StartsWith("DIALOG") AndAlso s.Contains("Missing asset label format"))
    End Sub

    ''' <summary>
    ''' The scan screen's layout rows: the logged-in user's own row wins over the row for all machines.
    ''' </summary>
    <Fact>
    Public Sub CheckIn_ScanScreenAppliesTheUsersOwnLayout()
        m_db.Execute("INSERT INTO xForms (FormsID, FormsName, FormsObjectName, FormsObjectProperty, FormsObjectValue, FormsMachineName, AccessID) " &
                     "VALUES (NEWID(), N'frmAutoCheckInOut', N'btnPrintLabel', N'text', N'All Label', N'All', NULL)")
        m_db.Execute("INSERT INTO xForms (FormsID, FormsName, FormsObjectName, FormsObjectProperty, FormsObjectValue, FormsMachineName, AccessID) " &
                     "SELECT NEWID(), N'frmAutoCheckInOut', N'btnPrintLabel', N'text', N'Admin Label', NULL, CAST(UserID AS NVARCHAR(20)) FROM xUsers WHERE UserName = N'admin'")
        Try
            Assert.Contains("SCAN Admin Label", m_db.RunJob("ScanScreenLayout"))
        Finally
            m_db.Execute("DELETE FROM xForms WHERE FormsName = N'frmAutoCheckInOut'")
        End Try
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

    ''' <summary>
    ''' A consumable move above its stock is cancelled at the question, and one of less than one is
    ''' refused; in both, the locations keep their stock.
    ''' </summary>
    <Fact>
    Public Sub Move_ConsumableAboveItsStockOrBelowOneIsNotMoved()
        AddConsumableStock("CM-1", "Store", 5)
        Dim astrLines() As String = m_db.RunJob("MoveConsumable", "CM-1", "Yard", "8")
        Dim strWhy As String = String.Join(vbLf, astrLines)
        Assert.Contains("DIALOG Moving Asset The quantity value entered exceeds the value in stock. Proceed?", astrLines)
        Assert.True(5 = CInt(StockAt("CM-1", "Store")), strWhy)
        Assert.True(StockAt("CM-1", "Yard") Is Nothing, strWhy)

        AddConsumableStock("CM-3", "Store", 5)
        astrLines = m_db.RunJob("MoveConsumable", "CM-3", "Yard", "-3")
        strWhy = String.Join(vbLf, astrLines)
        Assert.Contains(astrLines, Function(s) s.StartsWith("DIALOG Incorrect Data Quantity Value"))
        Assert.True(5 = CInt(StockAt("CM-3", "Store")), strWhy)
        Assert.True(StockAt("CM-3", "Yard") Is Nothing, strWhy)
    End Sub

    ''' <summary>
    ''' Moving a consumable's whole stock offers to remove its old location.
    ''' </summary>
    <Fact>
    Public Sub Move_ConsumableWholeStockOffersToRemoveTheOldLocation()
        AddConsumableStock("CM-2", "Store", 5)
        Dim astrLines() As String = m_db.RunJob("MoveConsumable", "CM-2", "Yard", "5")
        Dim strWhy As String = String.Join(vbLf, astrLines)
        Assert.Contains(astrLines, Function(s) s.StartsWith("DIALOG Delete Previous Location"))
        Assert.True(5 = CInt(StockAt("CM-2", "Yard")), strWhy)
    End Sub

    ''' <summary>
    ''' A consumable's number searched before two assets': the asset grid lists the assets alone, and
    ''' the Consumables tab the consumable alone, not M-4, which was a consumable and keeps a stock row.
    ''' </summary>
    <Fact>
    Public Sub Move_SearchOfSeveralNumbersListsNoConsumableAmongTheAssets()
        AddConsumableStock("CM-4", "Store", 5)
        AddConsumableStock("M-4", "Store", 1)
        m_db.Execute("UPDATE eaAsset SET AssetIsConsumable = 0 WHERE AssetNo = N'M-4'")
        m_db.AddAsset("M-5", "Store")
        Dim astrLines() As String = m_db.RunJob("MoveSearch", "CM-4", "M-4", "M-5")
        Assert.Equal({"OPENED frmMove_V2", "LISTED M-4", "LISTED M-5", "STOCKED CM-4"}, astrLines)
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
    Public Sub Audit_GroupHeadersListTheirKindOfDiscrepancy()
        m_db.Execute("INSERT INTO eaLocation (LocationName, LocationDescription, LocationIsActive, SiteID) SELECT N'Bay', N'Bay', 1, SiteID FROM eaSite")
        m_db.AddAsset("U-5", "Bay")
        Dim astrLines() As String = m_db.RunJob("Audit", "Bay", "X-405")
        Assert.True({"GROUP Missing: U-5", "GROUP New Asset: X-405"}.SequenceEqual(astrLines.Where(Function(s) s.StartsWith("GROUP "))), String.Join(vbLf, astrLines))
    End Sub

    ''' <summary>
    ''' The export of a completed audit at Yard lists Yard's discrepancies and the asset found there,
    ''' which has a discrepancy at Store, and not Store's discrepancies.
    ''' </summary>
    <Fact>
    Public Sub Audit_ExportListsOnlyTheLocationsDiscrepancies()
        m_db.AddAsset("U-8", "Yard")
        m_db.Execute("INSERT INTO eaDiscrepancy (LocationID, DiscrepancyStatusID, DiscrepancyAssetNo) SELECT LocationID, 2, N'U-8' FROM eaLocation WHERE LocationName = N'Store'")
        m_db.Execute("INSERT INTO eaDiscrepancy (LocationID, DiscrepancyStatusID, DiscrepancyAssetNo) SELECT LocationID, 1, N'X-408' FROM eaLocation WHERE LocationName = N'Store'")
        Dim strBook As String = Path.Combine(Path.GetTempPath(), "audit-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AuditExport", strBook, "Yard", "U-8", "X-409")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Dim strBookText As String = ReadWorkbook(strBook)
        Assert.True(strBookText.Contains("X-409") AndAlso strBookText.Contains("U-8"), strWhy)
        Assert.False(strBookText.Contains("X-408"), strWhy)
    End Sub

    ''' <summary>
    ''' An asset kept at Store, scanned at Yard and moved there with Move Here: the move is logged from Store.
    ''' </summary>
    <Fact>
    Public Sub Audit_MoveHereLogsTheMoveFromTheOldLocation()
        m_db.AddAsset("U-6", "Store")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("AuditMove", "Yard", "U-6")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(Equals("Yard", AssetValue("LocationName", "U-6")), strWhy)
        Assert.True(1 = CInt(m_db.Scalar("SELECT COUNT(*) FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " &
                                         "WHERE AssetNo = N'U-6' AND TransactionComments = N'Move from Depot at Store'")), strWhy)
    End Sub

    ''' <summary>
    ''' A scan before a location is chosen in the tree is refused: nothing is recorded, and Move Here
    ''' leaves the asset where it is.
    ''' </summary>
    <Fact>
    Public Sub Audit_ScanBeforeALocationIsChosenIsRefused()
        m_db.AddAsset("U-7", "Store")
        Dim astrLines() As String = m_db.RunJob("AuditMove", "-", "U-7")
        Dim strWhy As String = String.Join(vbLf, astrLines)
        Assert.True(0 = CInt(m_db.Scalar("SELECT COUNT(*) FROM eaDiscrepancy WHERE DiscrepancyAssetNo = N'U-7'")), strWhy)
        Assert.True(Equals("Store", AssetValue("LocationName", "U-7")), strWhy)
        Assert.True(astrLines.Any(Function(s) s.StartsWith("DIALOG Select location")), strWhy)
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

    ''' <summary>
    ''' Two assets ticked: both are recorded with the one picked and the description.
    ''' </summary>
    <Fact>
    Public Sub MaintenanceEntry_RecordsEveryTickedAssetAlike()
        m_db.AddAsset("M-1", "Store")
        m_db.AddAsset("M-2", "Store")
        m_db.Execute("UPDATE eaAsset SET AssetIsMaintained = 1 WHERE AssetNo IN (N'M-1', N'M-2')")
        Dim lngLog As Long = LastLogId()
        Dim astrLines() As String = m_db.RunJob("Maintenance", "M-", "M-1", "M-2")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.True(2 = CInt(m_db.Scalar("SELECT COUNT(*) FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " &
                                         "WHERE AssetNo IN (N'M-1', N'M-2') AND TransactionComments LIKE N'%Smith(Serviced)' " &
                                         "AND ContactID = (SELECT ContactID FROM xContacts WHERE ContactLastName = N'Smith')")), strWhy)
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

    <Fact>
    Public Sub Booking_CancelAtTheOverLengthPromptLeavesTheLineToCheckOut()
        m_db.AddAsset("B-2", "Store")
        ' Returned in 60 days, past the type's 30: the check-out asks first, and the job answers Cancel
        Dim strBookingID As String = AddBooking(60, False, "B-2")
        Dim lngLog As Long = LastLogId()

        Dim astrLines() As String = m_db.RunJob("Booking", strBookingID, "B-2")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.False(CBool(AssetValue("AssetIsCheckedOut", "B-2")), strWhy)
        Assert.False(CBool(m_db.Scalar("SELECT lnkBookingIsCheckedOut FROM ilnkBookingAsset WHERE BookingID = @ID", New SqlParameter("@ID", CLng(strBookingID)))), strWhy)
    End Sub

    <Fact>
    Public Sub Return_ListsOnlyWhatIsStillOutAndOffersTheQuantityDueBack()
        m_db.AddAsset("B-3", "Store", True)
        m_db.AddAsset("C-3", "Store")
        m_db.Execute("UPDATE eaAsset SET AssetIsConsumable = 1 WHERE AssetNo = N'C-3'")
        m_db.Execute("INSERT INTO iInventory (AssetID, LocationID, DepartmentID, InventoryMinStockQty, InventoryInStockQty) SELECT AssetID, LocationID, DepartmentID, 0, 20 FROM eaAsset WHERE AssetNo = N'C-3'")
        ' B-3 is out; of the 10 C-3 booked, 4 went out
        Dim strBookingID As String = AddBooking(3, True, "B-3")
        m_db.Execute("INSERT INTO ilnkBookingAsset (AssetInventoryID, LocationID, BookingID, lnkBookingAssetIsActive, lnkBookingAssetQty, lnkBookingAssetIsConsumable, lnkBookingReturnQty, lnkBookingIsCheckedOut, lnkBookingCheckedOutQty, AssetID) " &
                     "SELECT InventoryID, LocationID, @BookingID, 1, 10, 1, 0, 1, 4, AssetID FROM iInventory WHERE AssetID = (SELECT AssetID FROM eaAsset WHERE AssetNo = N'C-3')", New SqlParameter("@BookingID", CLng(strBookingID)))
        Dim lngLog As Long = LastLogId()

        Dim astrLines() As String = m_db.RunJob("Return", strBookingID, "B-3")
        Dim strWhy As String = String.Join(vbLf, astrLines) & vbLf & m_db.LoggedErrors(lngLog)
        Assert.False(CBool(AssetValue("AssetIsCheckedOut", "B-3")), strWhy)
        ' Back in, so it cannot be checked in again
        Assert.DoesNotContain("LISTED B-3", astrLines)
        ' The 4 that went out come back, not the 6 never issued
        Assert.True(4 = CInt(m_db.Scalar("SELECT lnkBookingReturnQty FROM ilnkBookingAsset WHERE lnkBookingAssetIsConsumable = 1 AND BookingID = @ID", New SqlParameter("@ID", CLng(strBookingID)))), strWhy)
        Assert.True(24 = CInt(m_db.Scalar("SELECT InventoryInStockQty FROM iInventory WHERE AssetID = (SELECT AssetID FROM eaAsset WHERE AssetNo = N'C-3')")), strWhy)
    End Sub

    ''' <summary>
    ''' A booking for Smith from today, returned in this many days, with the asset's line (checked
    ''' out for the booking or not); its id.
    ''' </summary>
    Private Function AddBooking(ByVal intReturnDays As Integer, ByVal blnLineOut As Boolean, ByVal strAssetNo As String) As String
        m_db.Execute("INSERT INTO iBookingSchedule (BookingDateTime, ContactID, BookingReturnDate, BookingIsReturn, BookingEnteredBy, BookingIsCancelled) " &
                     "SELECT @From, ContactID, @To, 0, 1, 0 FROM xContacts WHERE ContactLastName = N'Smith'", New SqlParameter("@From", Date.Today), New SqlParameter("@To", Date.Today.AddDays(intReturnDays)))
        Dim strBookingID As String = CStr(m_db.Scalar("SELECT MAX(BookingID) FROM iBookingSchedule"))
        m_db.Execute("INSERT INTO ilnkBookingAsset (AssetInventoryID, LocationID, BookingID, lnkBookingAssetIsActive, lnkBookingAssetQty, lnkBookingAssetIsConsumable, lnkBookingReturnQty, lnkBookingIsCheckedOut, lnkBookingCheckedOutQty, AssetID) " &
                     "SELECT AssetID, LocationID, @BookingID, 1, 1, 0, 0, @Out, 0, AssetID FROM eaAsset WHERE AssetNo = @AssetNo",
                     New SqlParameter("@BookingID", CLng(strBookingID)), New SqlParameter("@Out", blnLineOut), New SqlParameter("@AssetNo", strAssetNo))
        Return strBookingID
    End Function

    ''' <summary>A consumable of type Drill with this stock at the location, as the consumable editor saves one.</summary>
    Private Sub AddConsumableStock(ByVal strAssetNo As String, ByVal strLocation As String, ByVal intStock As Integer)
        m_db.AddAsset(strAssetNo, strLocation)
        m_db.Execute("UPDATE eaAsset SET AssetIsConsumable = 1 WHERE AssetNo = @AssetNo", New SqlParameter("@AssetNo", strAssetNo))
        m_db.Execute("INSERT INTO iInventory (InventoryMinStockQty, InventoryMaxStockQty, InventoryReorderStockQty, InventoryPackedQty, InventoryInStockQty, AssetID, InventoryUnit, InventoryCost, LocationID, DepartmentID) " &
                     "SELECT 0, 0, 0, 0, @Stock, AssetID, N'', 0, LocationID, DepartmentID FROM eaAsset WHERE AssetNo = @AssetNo",
                     New SqlParameter("@Stock", intStock), New SqlParameter("@AssetNo", strAssetNo))
    End Sub

    Private Function StockAt(ByVal strAssetNo As String, ByVal strLocation As String) As Object
        Return m_db.Scalar("SELECT InventoryInStockQty FROM iInventory INNER JOIN eaAsset ON iInventory.AssetID = eaAsset.AssetID INNER JOIN eaLocation ON iInventory.LocationID = eaLocation.LocationID " &
                           "WHERE AssetNo = @AssetNo AND LocationName = @Location", New SqlParameter("@AssetNo", strAssetNo), New SqlParameter("@Location", strLocation))
    End Function

    Private Function TransactionCount(ByVal strAssetNo As String, ByVal strType As String) As Object
        Return m_db.Scalar("SELECT COUNT(*) FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID " &
                           "INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID " &
                           "WHERE AssetNo = @AssetNo AND TransactionTypeDescription = @Type", New SqlParameter("@AssetNo", strAssetNo), New SqlParameter("@Type", strType))
    End Function

End Class

Imports System.Data.SqlClient
Imports Xunit

<Collection("SqlServer")>
Public Class DataLayerTests

    Private ReadOnly m_fxServer As SqlServerFixture

    Public Sub New(ByVal fxServer As SqlServerFixture)
        m_fxServer = fxServer
        ApplicationVariables.gConnectionString = fxServer.ConnectionString
    End Sub

    ' Region edit screen: Insert returns the key from SELECT @@Identity on the same connection,
    ' and the record reads back under that key.
    <Fact>
    Public Sub RegionInsert_ReturnsIdentity_AndReadsBack()
        Dim lngFirst As Long = clseaRegion.Insert("North", "Northern region", "", True)
        Dim lngSecond As Long = clseaRegion.Insert("South", "Southern region", "note", False)

        Assert.True(lngFirst > 0)
        Assert.Equal(lngFirst + 1, lngSecond)
        Dim drRegion As DataRow = clseaRegion.GetDataSet(lngSecond).Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal("South", drRegion("RegionName"))
        Assert.Equal("note", drRegion("RegionNote"))
        Assert.False(CBool(drRegion("RegionIsActive")))
    End Sub

    ' Mobile/HQ sync: Save merges every new or changed record in one MERGE through #Source, gives
    ' the new records their keys and leaves unchanged ones alone.
    <Fact>
    Public Sub DbRegionSave_MergesNewAndChangedRows()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Dim lstRegions As New List(Of DbRegion) From {
                New DbRegion With {.RegionName = "East", .RegionDescription = "", .RegionNote = "", .RegionIsActive = True, .RegionGuid = Guid.NewGuid()},
                New DbRegion With {.RegionName = "West", .RegionDescription = "", .RegionNote = "", .RegionIsActive = True, .RegionGuid = Guid.NewGuid()},
                New DbRegion With {.RegionName = "Centre", .RegionDescription = "", .RegionNote = "", .RegionIsActive = True, .RegionGuid = Guid.NewGuid()}}

            Dim chInsert As DbRegion.Changes = DbRegion.Save(lstRegions, scConnection)
            Assert.Equal(3, chInsert.Inserted)
            Assert.Equal(0, chInsert.Updated)
            Assert.All(lstRegions, Sub(r) Assert.True(r.RegionID > 0))
            Assert.Equal(3, lstRegions.Select(Function(r) r.RegionID).Distinct().Count())

            lstRegions(1).RegionDescription = "Western region"
            Dim chUpdate As DbRegion.Changes = DbRegion.Save(lstRegions, scConnection)
            Assert.Equal(0, chUpdate.Inserted)
            Assert.Equal(1, chUpdate.Updated)

            Dim dbWest As DbRegion = DbRegion.LoadByID(lstRegions(1).RegionID, scConnection)
            Assert.Equal("Western region", dbWest.RegionDescription)
        End Using
    End Sub

    ' Load, change, Save and Delete one record: the loaded record is updated in place and then
    ' deleted, with no second row.
    <Fact>
    Public Sub LoadedRecord_SaveUpdatesItAndDeleteRemovesIt()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Dim dbNewLocation As New DbLocation With {.SiteID = 1, .LocationName = "Store", .LocationDescription = "", .LocationNotes = "", .LocationIsActive = True, .LocationGuid = Guid.NewGuid()}
            dbNewLocation.Save(scConnection)
            Dim dbLocation As DbLocation = DbLocation.LoadByID(dbNewLocation.LocationID, scConnection)
            dbLocation.LocationName = "Back store"
            dbLocation.Save(scConnection)
            Assert.Equal(dbNewLocation.LocationID, dbLocation.LocationID)
            Assert.Equal("Back store", DbLocation.LoadByID(dbNewLocation.LocationID, scConnection).LocationName)
            Assert.Equal(1, CountRows(scConnection, "SELECT COUNT(*) FROM [eaLocation] WHERE [LocationGuid] = @Guid", dbNewLocation.LocationGuid))
            dbLocation.Delete(scConnection)
            Assert.Equal(0, CountRows(scConnection, "SELECT COUNT(*) FROM [eaLocation] WHERE [LocationGuid] = @Guid", dbNewLocation.LocationGuid))

            Dim dbNewCheckIn As New DbInvCheckIn With {.MobileInvCheckInAssetNo = "C-1", .MobileInvCheckInScannedDate = New Date(2024, 5, 1), .MobileInvCheckInQty = 2D,
                .MobileInvCheckInSite = "Main", .MobileInvCheckInLocation = "Store", .MobileInvCheckInGuid = Guid.NewGuid()}
            dbNewCheckIn.Save(scConnection)
            Dim dbCheckIn As DbInvCheckIn = DbInvCheckIn.LoadByID(dbNewCheckIn.MobileInvCheckInID, scConnection)
            dbCheckIn.MobileInvCheckInQty = 5D
            dbCheckIn.Save(scConnection)
            Assert.Equal(dbNewCheckIn.MobileInvCheckInID, dbCheckIn.MobileInvCheckInID)
            Assert.Equal(1, CountRows(scConnection, "SELECT COUNT(*) FROM [eaMobileInvCheckIn] WHERE [MobileInvCheckInGuid] = @Guid", dbNewCheckIn.MobileInvCheckInGuid))
            dbCheckIn.Delete(scConnection)
            Assert.Equal(0, CountRows(scConnection, "SELECT COUNT(*) FROM [eaMobileInvCheckIn] WHERE [MobileInvCheckInGuid] = @Guid", dbNewCheckIn.MobileInvCheckInGuid))

            Dim dbNewUser As New DbUsers With {.UserName = "clerk", .UserPassword = "pw", .UserIsActive = True, .PrivilegeID = 1, .UserGuid = Guid.NewGuid()}
            dbNewUser.Save(scConnection)
            Dim dbUser As DbUsers = DbUsers.LoadByID(dbNewUser.UserID, scConnection)
            dbUser.UserIsActive = False
            dbUser.Save(scConnection)
            Assert.Equal(dbNewUser.UserID, dbUser.UserID)
            Assert.Equal(1, CountRows(scConnection, "SELECT COUNT(*) FROM [xUsers] WHERE [UserGuid] = @Guid", dbNewUser.UserGuid))
            dbUser.Delete(scConnection)
            Assert.Equal(0, CountRows(scConnection, "SELECT COUNT(*) FROM [xUsers] WHERE [UserGuid] = @Guid", dbNewUser.UserGuid))
        End Using
    End Sub

    ' Handheld sync: a user name with an underscore finds that user, not another whose name the
    ' underscore would match as a wildcard.
    <Fact>
    Public Sub UserGetID_UnderscoreInName_FindsThatUser()
        Dim lngUserID As Long = clsxUsers.Insert("jo_smith", "pw", True, 1)
        clsxUsers.Insert("jo1smith", "pw", True, 1)
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Assert.Equal(lngUserID, clsxUsers.GetID(scConnection, "jo_smith"))
        End Using
    End Sub

    ' User screen: a user added without a domain user (as the sync adds them) opens with none.
    <Fact>
    Public Sub UserGetDomainUser_NotSet_ReturnsNothing()
        Assert.Null(clsxUsers.GetDomainUser(clsxUsers.Insert("synced", "pw", True, 1)))
    End Sub

    ' A site without a zone (ZoneID NULL) loads, saves one at a time and saves in bulk.
    <Fact>
    Public Sub SiteWithoutZone_LoadsAndSaves()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Dim dbSite As New DbSite With {.SiteName = "Depot", .SiteDescription = "", .SiteNotes = "", .SiteIsActive = True, .SiteGUID = Guid.NewGuid()}
            dbSite.Save(scConnection)
            Dim dbLoaded As DbSite = DbSite.LoadByID(dbSite.SiteID, scConnection)
            Assert.Null(dbLoaded.ZoneID)

            Dim lstSites As New List(Of DbSite) From {New DbSite With {.SiteName = "Yard", .SiteDescription = "", .SiteNotes = "", .SiteIsActive = True, .SiteGUID = Guid.NewGuid()}}
            Assert.Equal(1, DbSite.Save(lstSites, scConnection).Inserted)
            Assert.Equal(1, CountRows(scConnection, "SELECT COUNT(*) FROM [eaSite] WHERE [SiteGUID] = @Guid AND [ZoneID] IS NULL", lstSites(0).SiteGUID))
        End Using
    End Sub

    ' A password changed only in letter case is stored by the bulk save.
    <Fact>
    Public Sub DbUsersSave_StoresPasswordChangedOnlyInCase()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Dim lstUsers As New List(Of DbUsers) From {New DbUsers With {.UserName = "storeman", .UserPassword = "secret", .UserIsActive = True, .PrivilegeID = 1, .UserGuid = Guid.NewGuid()}}
            DbUsers.Save(lstUsers, scConnection)
            lstUsers(0).UserPassword = "Secret"
            Assert.Equal(1, DbUsers.Save(lstUsers, scConnection).Updated)
            Assert.Equal("Secret", DbUsers.LoadByID(lstUsers(0).UserID, scConnection).UserPassword)
        End Using
    End Sub

    ' Bulk save on a machine whose culture lowers the capital I to a dotless i (Turkish) still
    ' counts the inserted rows.
    <Fact>
    Public Sub BulkSave_UnderTurkishCulture_CountsInserts()
        Dim ciBefore As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
        Try
            Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
                scConnection.Open()
                Dim lstCheckOuts As New List(Of DbCheckOut) From {New DbCheckOut With {.ContactID = 1, .MobileCheckOutAssetNo = "T-1",
                    .MobileCheckOutDueDate = New Date(2024, 6, 1), .MobileCheckOutScannedDate = New Date(2024, 5, 1), .MobileCheckOutGuid = Guid.NewGuid()}}
                Assert.Equal(1, DbCheckOut.Save(lstCheckOuts, scConnection).Inserted)
                Dim lstAsyncCheckOuts As New List(Of DbCheckOut) From {New DbCheckOut With {.ContactID = 1, .MobileCheckOutAssetNo = "T-2",
                    .MobileCheckOutDueDate = New Date(2024, 6, 1), .MobileCheckOutScannedDate = New Date(2024, 5, 1), .MobileCheckOutGuid = Guid.NewGuid()}}
                Assert.Equal(1, DbCheckOut.SaveAsync(lstAsyncCheckOuts, scConnection).Result.Inserted)
                Dim lstCheckIns As New List(Of DbInvCheckIn) From {New DbInvCheckIn With {.MobileInvCheckInAssetNo = "T-3", .MobileInvCheckInScannedDate = New Date(2024, 5, 1),
                    .MobileInvCheckInQty = 1D, .MobileInvCheckInSite = "Main", .MobileInvCheckInLocation = "Store", .MobileInvCheckInGuid = Guid.NewGuid()}}
                Assert.Equal(1, DbInvCheckIn.Save(lstCheckIns, scConnection).Inserted)
                Dim lstTypes As New List(Of DbAssetType) From {New DbAssetType With {.AssetTypeName = "Drill", .AssetTypeDescription = "", .AssetTypeModel = "",
                    .AssetCategoryID = 1, .CompanyID = 1, .AssetTypeIsActive = True, .AssetTypeGuid = Guid.NewGuid()}}
                Assert.Equal(1, DbAssetType.Save(lstTypes, scConnection).Inserted)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciBefore
        End Try
    End Sub

    ' New asset screen: AssetInsert reports success, stores user-defined fields 2 and 3 in their own
    ' columns and an empty user-defined date as NULL.
    <Fact>
    Public Sub AssetInsert_ReturnsTrue_StoresUserDefinedFieldsInTheirColumns()
        Assert.True(clsDatabaseFunctions.AssetInsert(1, 1, "SN-1", 1, "", 0, "one", "two", "three", "four", "five", 0, 0, 0, 0, 0,
                                                     New Date(2024, 5, 1), Nothing, Nothing, Nothing, Nothing, "UD-1", 1, False, Nothing, False, New Date(2024, 6, 1), False, False))
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("SELECT AssetUserDefined2, AssetUserDefined3, AssetUserDefined12 FROM eaAsset WHERE AssetNo = N'UD-1'", scConnection)
                Using sdrAsset As SqlDataReader = scCommand.ExecuteReader()
                    Assert.True(sdrAsset.Read())
                    Assert.Equal("two", sdrAsset("AssetUserDefined2"))
                    Assert.Equal("three", sdrAsset("AssetUserDefined3"))
                    Assert.True(IsDBNull(sdrAsset("AssetUserDefined12")))
                End Using
            End Using
        End Using
    End Sub

    ' Maintenance entry: the transaction keeps the completion date and the cost it was given; an
    ' update of it reports success.
    <Fact>
    Public Sub TransactionInsert_StoresTheGivenDateAndCost()
        Global.My.MyApplication.LoadLookups()
        Dim lngTransactionID As Long = clsDatabaseFunctions.TransactionInsert(1, New Date(2024, 3, 10, 9, 30, 0), 0, 0, 7, 1, 1, "Service", 120, 0, "", "", "", 1, Nothing)
        Assert.True(clsDatabaseFunctions.TransactionUpdate(lngTransactionID, 1, New Date(2024, 3, 10, 9, 30, 0), 0, 0, 7, 1, 1, "Service", 120, 0, "", "", "", 1))
        Dim drTransaction As DataRow = clseaTransaction.GetDataSet(lngTransactionID).Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal(New Date(2024, 3, 10, 9, 30, 0), CDate(drTransaction("TransactionDate")))
        Assert.Equal(120, CInt(drTransaction("TransactionCost")))
    End Sub

    ' Consumable stock: insert (also on the caller's connection), quantity change, update and delete
    ' report success; a check-in adds to the stored stock.
    <Fact>
    Public Sub InventoryFunctions_ReturnTrue_AndCheckInAddsToStock()
        Assert.True(clsDatabaseFunctions.InventoryInsert(1, 50, 5, 1, 10, 901, "box", 2.5, 1, 1))
        Dim lngInventoryID As Long = CLng(clsDatabaseFunctions.InventoryGetDataset(901, 1, 0).Tables(0).Rows(0)("InventoryID"))
        Assert.True(clsDatabaseFunctions.InventoryUpdateQuantity(lngInventoryID, 5, True))
        Assert.Equal(15, clsDatabaseFunctions.InventoryGetCurrentQty(lngInventoryID))
        Assert.True(clsDatabaseFunctions.InventoryUpdateQuantity(lngInventoryID, 8, False))
        Assert.Equal(8, clsDatabaseFunctions.InventoryGetCurrentQty(lngInventoryID))
        Assert.True(clsDatabaseFunctions.InventoryUpdate(lngInventoryID, 1, 50, 5, 1, 12, "box", 2.5))
        Assert.True(clsDatabaseFunctions.InventoryDelete(CInt(lngInventoryID)))
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Assert.True(clsDatabaseFunctions.InventoryInsert(scConnection, 1, 50, 5, 1, 4, 902, "box", 2.5, 1, 1))
        End Using
    End Sub

    ' Maintenance entry: a completed job's date becomes the schedule's start, and the update reports
    ' success.
    <Fact>
    Public Sub MaintenanceUpdateStartDate_ReturnsTrue_AndStoresTheDate()
        Dim lngOccursID As Long = clseaMaintenanceOccurs.Insert("7", 0, 0, False, 0, 1, True, 1)
        Dim lngMaintenanceID As Long = clseaMaintenance.Insert("", lngOccursID, New Date(2024, 1, 1), 0, Now, Now, "", True)
        Assert.True(clsDatabaseFunctions.MaintenanceUpdateStartDate(lngMaintenanceID, New Date(2024, 7, 15)))
        Assert.Equal(New Date(2024, 7, 15), CDate(clsDatabaseFunctions.MaintenanceGetDataset(lngMaintenanceID).Tables(0).Rows(0)("MaintenanceStartDate")))
    End Sub

    ' Grid layouts: a Sort method given no sort order returns the matching rows unsorted.
    <Fact>
    Public Sub FormGridSort_WithoutSortOrder_ReturnsTheRows()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("INSERT INTO [xFormGrid] ([FormGridID], [FormName]) VALUES (@ID, N'frmSortless')", scConnection)
                scCommand.Parameters.AddWithValue("@ID", Guid.NewGuid())
                scCommand.ExecuteNonQuery()
            End Using
            Assert.Equal(1, clsxFormGrid.GetDataSetSort("", New SqlParameter("@FormName", "frmSortless")).Tables(0).Rows.Count)
            Assert.Equal(1, clsxFormGrid.GetDataTableSort(Nothing, scConnection, New SqlParameter("@FormName", "frmSortless")).Rows.Count)
        End Using
    End Sub

    ' Check Out Employee report: two check-outs of one asset to the employee give one row, the newer.
    <Fact>
    Public Sub ReportCheckOutEmployee_KeepsTheNewestCheckOutPerAsset()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            For Each strSql As String In {
                "INSERT INTO [eaAssetType] ([AssetTypeName], [AssetTypeDescription]) VALUES (N'RC ladder', N'Ladder')",
                "INSERT INTO [eaAsset] ([AssetNo], [AssetTypeID]) SELECT N'RC-1', [AssetTypeID] FROM [eaAssetType] WHERE [AssetTypeName] = N'RC ladder'",
                "INSERT INTO [xContacts] ([ContactCode], [ContactFirstName], [ContactLastName]) VALUES (N'RCE1', N'Ann', N'Lee')",
                "INSERT INTO [eaTransaction] ([TransactionDate], [AssetID], [ContactID], [TransactionTypeID], [TransactionComments]) SELECT @First, [AssetID], [ContactID], 3, N'first' FROM [eaAsset], [xContacts] WHERE [AssetNo] = N'RC-1' AND [ContactCode] = N'RCE1'",
                "INSERT INTO [eaTransaction] ([TransactionDate], [AssetID], [ContactID], [TransactionTypeID], [TransactionComments]) SELECT @Second, [AssetID], [ContactID], 3, N'second' FROM [eaAsset], [xContacts] WHERE [AssetNo] = N'RC-1' AND [ContactCode] = N'RCE1'"}
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@First", New Date(2024, 5, 2))
                    scCommand.Parameters.AddWithValue("@Second", New Date(2024, 5, 9))
                    scCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
        ApplicationVariables.gdtFrom = New Date(2024, 5, 1)
        ApplicationVariables.gdtTo = New Date(2024, 5, 31)
        Dim drReport As DataRow = clsDatabaseFunctions.ReportCheckOutEmployee("RCE1").Tables(0).Rows.Cast(Of DataRow).Single()
        Assert.Equal("second", drReport("TransactionComments"))
    End Sub

    ' Monthly maintenance on a weekday ("first Monday of every 1 month") from a date on the 1st: the
    ' month start is that day, so the Monday is the next month's. "Last" finds the weekday on the
    ' month's last day: Sunday 31 January 2027, Thursday 29 February 2024. "Day 29" in that
    ' February is the 29th.
    <Fact>
    Public Sub MonthlyWeekdaySchedule_FromTheFirstOfAMonth_StaysInTheNextMonth()
        Assert.Equal(New Date(2024, 5, 1), clsDatabaseFunctions.SetDayToStartOfMonth(New Date(2024, 5, 1)))
        Assert.Equal(New Date(2024, 5, 6), clsDatabaseFunctions.GetMonthlyType2Value(New Date(2024, 4, 1), 0, DayOfWeek.Monday, 1))
        Assert.Equal(New Date(2027, 1, 31), clsDatabaseFunctions.GetMonthlyType2Value(New Date(2026, 12, 17), 3, DayOfWeek.Sunday, 1))
        Assert.Equal(New Date(2024, 2, 29), clsDatabaseFunctions.GetMonthlyType2Value(New Date(2024, 1, 1), 3, DayOfWeek.Thursday, 1))
        Assert.Equal(New Date(2024, 2, 29), clsDatabaseFunctions.AddDaysForMonthlyType1(New Date(2024, 2, 1), 29))
    End Sub

    ' Import of assets with a new department: the department is stored with the GUID it was given.
    <Fact>
    Public Sub DepartmentInsertWithGuid_StoresTheGuid()
        Dim gDepartment As Guid = Guid.NewGuid()
        clsxDepartment.Insert("QA", "Quality", gDepartment)
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Assert.Equal(1, CountRows(scConnection, "SELECT COUNT(*) FROM [xDepartment] WHERE [DepartmentGuid] = @Guid AND [DepartmentName] = N'Quality'", gDepartment))
        End Using
    End Sub

    Private Shared Function CountRows(ByVal scConnection As SqlConnection, ByVal strSql As String, ByVal gGuid As Guid) As Integer
        Using scCommand As New SqlCommand(strSql, scConnection)
            scCommand.Parameters.AddWithValue("@Guid", gGuid)
            Return CInt(scCommand.ExecuteScalar())
        End Using
    End Function

    ' Main window start (SetSettings): a missing configuration value is stored with its default;
    ' a stored value wins over the default.
    <Fact>
    Public Sub ConfigurationGetValueOrDefault_StoresDefaultOnlyWhenMissing()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Assert.Equal("30", clsxConfigurations.GetValueOrDefault(scConnection, "SyncInterval", "30"))
            Assert.Equal("30", clsxConfigurations.GetValue(scConnection, "SyncInterval"))
            Assert.Equal("30", clsxConfigurations.GetValueOrDefault(scConnection, "SyncInterval", "60"))
        End Using
    End Sub

    ' Contact screens: a company without a code numbers its contacts after its name, and a contact
    ' without a company has company 0.
    <Fact>
    Public Sub ContactLookups_ReadNullCompanyCodeAndCompany()
        Dim lngCompanyID, lngContactID As Long
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("INSERT INTO [xCompanies] ([CompanyName]) VALUES (N'Zephyr Tools'); SELECT SCOPE_IDENTITY()", scConnection)
                lngCompanyID = CLng(scCommand.ExecuteScalar())
            End Using
            Using scCommand As New SqlCommand("INSERT INTO [xContacts] ([ContactFirstName]) VALUES (N'Pat'); SELECT SCOPE_IDENTITY()", scConnection)
                lngContactID = CLng(scCommand.ExecuteScalar())
            End Using
        End Using
        Assert.Equal("Zeph001", clsxContacts.GetNextCodeNumber(lngCompanyID))
        Assert.Equal(0L, clsxContacts.GetCompanyID(lngContactID))
    End Sub

    ' Contact import: a code holding an underscore is new, though an existing code fits it as a
    ' LIKE pattern.
    <Fact>
    Public Sub ContactCodeCheck_TakesAnUnderscoreLiterally()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("INSERT INTO [xContacts] ([ContactCode]) VALUES (N'ABX1')", scConnection)
                scCommand.ExecuteNonQuery()
            End Using
        End Using
        Assert.Equal(0L, clsxContacts.CheckCodeImport("AB_1"))
    End Sub

    ' Kiosk check-in/out: the names the screens pass resolve through the lookups the start fills
    ' after login, the same IDs as the tables hold (the transaction types and condition Good come with the schema).
    <Fact>
    Public Sub StartLookups_ResolveReasonTransactionTypeAndConditionNames()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Using cmd As New SqlCommand("INSERT INTO [eaReason] ([ReasonDescription]) VALUES (N'Damaged')", scConnection)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Global.My.MyApplication.LoadLookups()

        Assert.Equal(CLng(clseaReason.GetID("Damaged")), FindReasonID("Damaged"))
        Assert.Equal(CLng(clseaTransactionTypes.GetID("Check Out")), FindTransactionTypeID("Check Out"))
        Assert.Equal(CLng(clseaCondition.GetID("Good")), FindConditionID("Good"))
    End Sub

    ' Asset editor, Auto Number with a typed prefix: the next number follows the numerically highest
    ' one (PC1001 after PC999 and PC1000), and digits of the prefix stay out of the counter.
    <Fact>
    Public Sub NextAssetNumberByPrefix_FollowsTheHighestNumberAfterThePrefix()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            For Each strAssetNo As String In {"PC999", "PC1000", "A1005"}
                NewAsset(scConnection, strAssetNo, 1)
            Next
        End Using
        Assert.Equal("1001", clseaAsset.GetNextAssetNumberByPrefix("PC"))
        Assert.Equal("006", clseaAsset.GetNextAssetNumberByPrefix("A1"))
    End Sub

    ' Cost worker, on one connection for all hires: a hire without a location fails alone, and the
    ' next hire, whose asset has moved on and has a return date, is closed and reported True.
    <Fact>
    Public Sub CostUpdateLocation_ClosesMovedHire_AfterAFailedOneOnTheSameConnection()
        Using scConnection As New SqlConnection(m_fxServer.ConnectionString)
            scConnection.Open()
            Dim guidNoLocation As Guid = clsaCost.Insert(scConnection, New Date(2024, 5, 1), Nothing, Nothing, NewAsset(scConnection, "CO-1", 9101), 10D, True, Nothing)
            Dim guidMoved As Guid = clsaCost.Insert(scConnection, New Date(2024, 5, 1), Nothing, 9102D, NewAsset(scConnection, "CO-2", 9103), 10D, True, Nothing)
            Using scCommand As New SqlCommand("INSERT INTO [eaTransaction] ([TransactionDate], [TransactionLocationFromID], [TransactionComments]) VALUES (@Date, 9102, N'Move To Yard')", scConnection)
                scCommand.Parameters.AddWithValue("@Date", New Date(2024, 5, 10))
                scCommand.ExecuteNonQuery()
            End Using

            Assert.ThrowsAny(Of Exception)(Function() clsaCost.UpdateLocation(scConnection, guidNoLocation))
            Assert.True(clsaCost.UpdateLocation(scConnection, guidMoved))
        End Using
    End Sub

    Private Shared Function NewAsset(ByVal scConnection As SqlConnection, ByVal strAssetNo As String, ByVal lngLocationID As Long) As Long
        Using scCommand As New SqlCommand("INSERT INTO [eaAsset] ([AssetNo], [LocationID]) VALUES (@AssetNo, @LocationID); SELECT SCOPE_IDENTITY()", scConnection)
            scCommand.Parameters.AddWithValue("@AssetNo", strAssetNo)
            scCommand.Parameters.AddWithValue("@LocationID", lngLocationID)
            Return CLng(scCommand.ExecuteScalar())
        End Using
    End Function

End Class

Imports System.Data
Imports System.Data.SqlClient
Imports Xunit
Imports ZenlaRix

<Collection("Database")>
Public Class AdapterTests

    Private ReadOnly m_fxDatabase As DatabaseFixture

    Public Sub New(ByVal fxDatabase As DatabaseFixture)
        m_fxDatabase = fxDatabase
        ' Each test starts from the schema's seeded rows only; the tables tests fill are emptied.
        fxDatabase.Execute("DELETE FROM [xAttachmentType]", "DELETE FROM [eaMobileNewLocations]", "DELETE FROM [eaMobileDispose]", "DELETE FROM [xCompanies]",
                           "DELETE FROM [eaMobileNewAssetType]", "DELETE FROM [eaAsset]", "DELETE FROM [eaAssetType]", "DELETE FROM [eaAssetCategory]",
                           "DELETE FROM [eaLocation]", "DELETE FROM [eaSite]", "DELETE FROM [xDepartment]", "DELETE FROM [xPostcodes]", "DELETE FROM [eaTransaction]")
    End Sub

    Private Function Descriptions() As List(Of String)
        Dim lstResult As New List(Of String)
        Using scConnection As New SqlConnection(m_fxDatabase.ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand("SELECT [AttachmentTypeDescription] FROM [xAttachmentType] ORDER BY [AttachmentTypeDescription]", scConnection)
                Using sdrReader As SqlDataReader = scCommand.ExecuteReader()
                    While sdrReader.Read()
                        lstResult.Add(sdrReader.GetString(0))
                    End While
                End Using
            End Using
        End Using
        Return lstResult
    End Function

    ' Attachment type screens: new rows get the database's keys, an edited row is written back, a
    ' deleted row goes, and a later Fill reads what was saved.
    <Fact>
    Public Sub Update_InsertsUpdatesAndDeletesRows_AndFillReadsThemBack()
        Dim daTypes As New xContactAttachmentTypeDataAdapter
        Dim dsNew As New xContactAttachmentTypeDataSet
        Dim rowPhoto = dsNew.xAttachmentType.AddxAttachmentTypeRow("Photo")
        Dim rowManual = dsNew.xAttachmentType.AddxAttachmentTypeRow("Manual")
        Dim rowInvoice = dsNew.xAttachmentType.AddxAttachmentTypeRow("Invoice")
        daTypes.Update(dsNew)

        Assert.True(rowPhoto.AttachmentTypeID > 0)
        Assert.Equal(3, {rowPhoto.AttachmentTypeID, rowManual.AttachmentTypeID, rowInvoice.AttachmentTypeID}.Distinct().Count())
        Assert.Equal({"Invoice", "Manual", "Photo"}, Descriptions())

        Dim dsAll As New xContactAttachmentTypeDataSet
        daTypes.Fill(dsAll)
        Assert.Equal(3, dsAll.xAttachmentType.Count)
        Dim rowEdit = dsAll.xAttachmentType.Cast(Of xContactAttachmentTypeDataSet.xAttachmentTypeRow).Single(Function(r) r.AttachmentTypeID = rowManual.AttachmentTypeID)
        Dim rowGone = dsAll.xAttachmentType.Cast(Of xContactAttachmentTypeDataSet.xAttachmentTypeRow).Single(Function(r) r.AttachmentTypeID = rowInvoice.AttachmentTypeID)
        rowEdit.AttachmentTypeDescription = "User manual"
        rowGone.Delete()
        daTypes.Update(dsAll)

        Assert.Equal({"Photo", "User manual"}, Descriptions())
        Assert.Equal(2, daTypes.GetRecordCount())
        Dim dsOne As New xContactAttachmentTypeDataSet
        daTypes.Fill(dsOne, rowManual.AttachmentTypeID)
        Assert.Equal("User manual", dsOne.xAttachmentType(0).AttachmentTypeDescription)
    End Sub

    ' Attachment type list: the reader returns the rows whose description contains the typed text
    ' and that pass the caller's Filter condition.
    <Fact>
    Public Sub DataReader_AppliesSearchTextAndFilter()
        m_fxDatabase.Execute("INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (N'Photo front')",
                             "INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (N'Photo back')",
                             "INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (N'Manual')")
        Dim lstFound As New List(Of String)
        Dim drTypes As New vwContactAttachmentTypeDataReader
        drTypes.Filter = "TM1.[AttachmentTypeDescription] <> N'Photo back'"
        Try
            Dim idrRows As IDataReader = drTypes.Open("hot")
            While idrRows.Read()
                lstFound.Add(idrRows.GetString(1))
            End While
        Finally
            drTypes.Dispose()
        End Try

        Assert.Equal({"Photo front"}, lstFound)
    End Sub

    ' The adapter's error paths: a missing key stops the Fill, and a row changed by someone else
    ' since it was read stops the save with its own exception and leaves the database as it was.
    <Fact>
    Public Sub Adapter_ReportsMissingAndChangedRows()
        Dim daTypes As New xContactAttachmentTypeDataAdapter
        Assert.Throws(Of xContactAttachmentTypeDataAdapter.xAttachmentTypeNotFoundException)(Sub() daTypes.Fill(New xContactAttachmentTypeDataSet, 999))

        Dim dsNew As New xContactAttachmentTypeDataSet
        Dim rowType = dsNew.xAttachmentType.AddxAttachmentTypeRow("Warranty")
        daTypes.Update(dsNew)
        Dim lngID As Long = rowType.AttachmentTypeID

        Dim dsStale As New xContactAttachmentTypeDataSet
        daTypes.Fill(dsStale, lngID)
        ExecuteSql(m_fxDatabase.ConnectionString, "UPDATE [xAttachmentType] SET [AttachmentTypeDescription] = N'Guarantee' WHERE [AttachmentTypeID] = @ID", New Data.SqlClient.SqlParameter("@ID", lngID))
        dsStale.xAttachmentType(0).AttachmentTypeDescription = "Warranty card"
        Assert.Throws(Of xContactAttachmentTypeDataAdapter.xAttachmentTypeDataChangedException)(Sub() daTypes.Update(dsStale))
        Assert.Equal({"Guarantee"}, Descriptions())

    End Sub

    ' Attachment type search: the Fill overloads without a description use the one last searched
    ' for, and a plain DataSet is filled through the typed set and gets its rows merged.
    <Fact>
    Public Sub Fill_ReusesTheLatestDescription_AndMergesIntoAPlainDataSet()
        m_fxDatabase.Execute("INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (N'Photo')",
                             "INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (N'Manual')")
        Dim daTypes As New vwContactAttachmentTypeDataAdapter
        daTypes.Fill(New vwContactAttachmentTypeDataSet, "Photo")
        Dim dsManual As New vwContactAttachmentTypeDataSet
        daTypes.Fill(dsManual, "Manual")
        Assert.Equal("Manual", dsManual.xAttachmentType(0)("AttachmentTypeDescription"))

        Dim dsPlain As New DataSet
        daTypes.Fill(dsPlain)

        Assert.Equal({"Manual"}, dsPlain.Tables("xAttachmentType").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("AttachmentTypeDescription"))))
    End Sub

    ' New locations: a location code that already exists is a duplicate key, so the save stops with
    ' an error and the rows written before it in the same call are rolled back.
    <Fact>
    Public Sub Update_RefusesDuplicateLocationCode_AndSavesNothing()
        m_fxDatabase.Execute("CREATE UNIQUE INDEX [IX_eaMobileNewLocations_Code] ON [eaMobileNewLocations] ([MobileNewLocationCode])",
                             "INSERT INTO [eaMobileNewLocations] ([MobileNewLocationCode], [SiteID]) VALUES (N'L-01', 1)")
        Try
            Dim dsLocations As New eaMobileNewLocationsDataSet
            Dim rowNew = dsLocations.eaMobileNewLocations.NeweaMobileNewLocationsRow()
            rowNew.MobileNewLocationCode = "L-02"
            rowNew.SiteID = 1
            dsLocations.eaMobileNewLocations.AddeaMobileNewLocationsRow(rowNew)
            Dim rowDuplicate = dsLocations.eaMobileNewLocations.NeweaMobileNewLocationsRow()
            rowDuplicate.MobileNewLocationCode = "L-01"
            rowDuplicate.SiteID = 1
            dsLocations.eaMobileNewLocations.AddeaMobileNewLocationsRow(rowDuplicate)

            Dim daLocations As New eaMobileNewLocationsDataAdapter
            Assert.Throws(Of ConstraintException)(Sub() daLocations.Update(dsLocations))

            Assert.Equal(DataRowState.Added, rowDuplicate.RowState)
            Dim dsAll As New eaMobileNewLocationsDataSet
            daLocations.Fill(dsAll)
            Assert.Equal({"L-01"}, dsAll.eaMobileNewLocations.Cast(Of eaMobileNewLocationsDataSet.eaMobileNewLocationsRow).Select(Function(r) r.MobileNewLocationCode))
        Finally
            m_fxDatabase.Execute("DROP INDEX [IX_eaMobileNewLocations_Code] ON [eaMobileNewLocations]")
        End Try
    End Sub

    ' A caller through the plain IDataAdapter interface passes an untyped DataSet: the adapter fills
    ' it through its typed set and merges the rows in.
    <Fact>
    Public Sub Fill_ThroughIDataAdapter_MergesRowsIntoAnUntypedDataSet()
        m_fxDatabase.Execute("INSERT INTO [eaMobileDispose] ([MobileDisposeAssetNo], [ReasonID]) VALUES (N'A-100', 1)",
                             "INSERT INTO [eaMobileDispose] ([MobileDisposeAssetNo], [ReasonID]) VALUES (N'A-200', 1)")
        Dim dsPlain As New DataSet
        Dim daDispose As IDataAdapter = New eaMobileDisposeDataAdapter
        daDispose.Fill(dsPlain)

        Assert.Equal({"A-100", "A-200"}, dsPlain.Tables("eaMobileDispose").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("MobileDisposeAssetNo"))).OrderBy(Function(s) s))
    End Sub

    ' Company look-up: the Fill without code and name repeats the last code and name given, not the
    ' first ones.
    <Fact>
    Public Sub CompaniesFill_WithoutCodeAndName_UsesTheLastOnesGiven()
        m_fxDatabase.Execute("INSERT INTO [xCompanies] ([CompanyCode], [CompanyName]) VALUES (N'AC', N'Acme')",
                             "INSERT INTO [xCompanies] ([CompanyCode], [CompanyName]) VALUES (N'BO', N'Bolt')")
        Dim daCompanies As New sCompaniesDataAdapter
        Dim dsAcme As New sCompaniesDataSet
        daCompanies.Fill(dsAcme, "AC", "Acme")
        Dim dsBolt As New sCompaniesDataSet
        daCompanies.Fill(dsBolt, "BO", "Bolt")

        Dim dsAgain As New sCompaniesDataSet
        daCompanies.Fill(dsAgain)

        Assert.NotEqual(dsAcme.xCompanies(0).CompanyID, dsBolt.xCompanies(0).CompanyID)
        Assert.Equal(dsBolt.xCompanies(0).CompanyID, dsAgain.xCompanies.Cast(Of sCompaniesDataSet.xCompaniesRow).Single().CompanyID)
    End Sub

    ' Asset type search and the defaults list: the Fill without filter values repeats the latest
    ' filtered Fill, not the first.
    <Fact>
    Public Sub AssetTypeAndDefaultsFill_WithoutFilters_UsesTheLatestOnes()
        m_fxDatabase.Execute("INSERT INTO [xCompanies] ([CompanyName]) VALUES (N'Acme')",
                             "INSERT INTO [eaAssetCategory] ([AssetCategoryDescription], [AssetCategoryIsActive]) VALUES (N'Tools', 1)",
                             "INSERT INTO [eaAssetType] ([AssetTypeName], [AssetCategoryID], [CompanyID]) SELECT N'Laptop', [AssetCategoryID], [CompanyID] FROM [eaAssetCategory], [xCompanies]",
                             "INSERT INTO [eaAssetType] ([AssetTypeName], [AssetCategoryID], [CompanyID]) SELECT N'Desk', [AssetCategoryID], [CompanyID] FROM [eaAssetCategory], [xCompanies]",
                             "INSERT INTO [xDefaults] ([DefaultKey], [DefaultValue]) VALUES (N'TestColour', N'Red'), (N'TestSize', N'Large')")
        Dim daTypes As New sAssetTypeDataAdapter
        daTypes.Fill(New sAssetTypeDataSet, "Acme", "Tools", "Laptop")
        daTypes.Fill(New sAssetTypeDataSet, "Acme", "Tools", "Desk")
        Dim dsTypes As New sAssetTypeDataSet
        daTypes.Fill(dsTypes)
        Assert.Equal({"Desk"}, dsTypes.eaAssetType.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("AssetTypeName"))))

        Dim daDefaults As New vwDefaultsDataAdapter
        daDefaults.Fill(New vwDefaultsDataSet, "TestColour")
        daDefaults.Fill(New vwDefaultsDataSet, "TestSize")
        Dim dsDefaults As New vwDefaultsDataSet
        daDefaults.Fill(dsDefaults)
        Assert.Equal({"Large"}, dsDefaults.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DefaultValue"))))
    End Sub

    ' clsDatabaseFunctions' pattern: adapters used while a DeklaritTransaction is open run in it,
    ' so their work is kept by Commit and undone by Dispose without Commit.
    <Fact>
    Public Sub DeklaritTransaction_KeepsWorkOnCommit_AndUndoesItOtherwise()
        Dim dtKept As New DeklaritTransaction
        Try
            Dim dsKept As New xContactAttachmentTypeDataSet
            dsKept.xAttachmentType.AddxAttachmentTypeRow("Kept")
            Call New xContactAttachmentTypeDataAdapter().Update(dsKept)
            dtKept.Commit()
        Finally
            dtKept.Dispose()
        End Try

        Dim dtUndone As New DeklaritTransaction
        Try
            Dim dsUndone As New xContactAttachmentTypeDataSet
            dsUndone.xAttachmentType.AddxAttachmentTypeRow("Undone")
            Call New xContactAttachmentTypeDataAdapter().Update(dsUndone)
        Finally
            dtUndone.Dispose()
        End Try

        Assert.Equal({"Kept"}, Descriptions())
    End Sub

    ' Mobile asset types: a Fill with only the dataset (typed or plain) repeats the latest search,
    ' and the count for paging applies the Filter as the Fill does.
    <Fact>
    Public Sub AssetTypeMobileAdapter_ReplaysLatestSearch_AndCountsWithFilter()
        m_fxDatabase.Execute("INSERT INTO [eaAssetCategory] ([AssetCategoryDescription], [AssetCategoryIsActive]) VALUES (N'Tools', 1)",
                             "INSERT INTO [eaMobileNewAssetType] ([NewAssetTypeBarcode], [NewAssetTypeDescription], [AssetCategoryID]) SELECT N'MB-1', N'Drill', [AssetCategoryID] FROM [eaAssetCategory]",
                             "INSERT INTO [eaMobileNewAssetType] ([NewAssetTypeBarcode], [NewAssetTypeDescription], [AssetCategoryID]) SELECT N'MB-2', N'Drill bit', [AssetCategoryID] FROM [eaAssetCategory]",
                             "INSERT INTO [eaMobileNewAssetType] ([NewAssetTypeBarcode], [NewAssetTypeDescription], [AssetCategoryID]) SELECT N'MX-3', N'Saw', [AssetCategoryID] FROM [eaAssetCategory]")
        Dim daTypes As New vwAssetTypeMobileDataAdapter
        daTypes.Fill(New vwAssetTypeMobileDataSet, "MB", "")
        daTypes.Fill(New vwAssetTypeMobileDataSet, "MX", "")
        Dim dsReplay As New vwAssetTypeMobileDataSet
        daTypes.Fill(dsReplay)
        Assert.Equal({"MX-3"}, dsReplay.eaMobileNewAssetType.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NewAssetTypeBarcode"))))
        Dim dsPlain As New DataSet
        daTypes.Fill(dsPlain)
        Assert.Equal({"MX-3"}, dsPlain.Tables("eaMobileNewAssetType").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NewAssetTypeBarcode"))))

        daTypes.Filter = "TM1.[NewAssetTypeDescription] <> N'Drill bit'"
        Assert.Equal(1, daTypes.GetRecordCount("MB", ""))
    End Sub

    ' Asset type list for the handheld: with a Filter set, the record count counts only the rows
    ' the Filter lets through, as the Fill does.
    <Fact>
    Public Sub GetRecordCount_CountsOnlyTheFilteredAssetTypes()
        m_fxDatabase.Execute("INSERT INTO [eaAssetType] ([AssetTypeName], [AssetCategoryID]) VALUES (N'Laptop', 1)",
                             "INSERT INTO [eaAssetType] ([AssetTypeName], [AssetCategoryID]) VALUES (N'Desk', 2)",
                             "INSERT INTO [eaAssetType] ([AssetTypeName], [AssetCategoryID]) VALUES (N'Chair', 2)")
        Dim daAssetTypes As New vwCommsAssetTypeDataAdapter
        daAssetTypes.Filter = "TM1.[AssetCategoryID] = 2"
        Dim dsAssetTypes As New vwCommsAssetTypeDataSet
        daAssetTypes.Fill(dsAssetTypes)

        Assert.Equal(2, dsAssetTypes.Tables(0).Rows.Count)
        Assert.Equal(2, daAssetTypes.GetRecordCount())
    End Sub

    ' Site Perth, location Store, department Workshop, category Tools and asset type Drill, for the
    ' assets the views join to them (condition Good comes with the schema).
    Private Sub AddAssetLookups()
        m_fxDatabase.Execute("INSERT INTO [eaSite] ([SiteName]) VALUES (N'Perth')",
                             "INSERT INTO [eaLocation] ([SiteID], [LocationName]) SELECT [SiteID], N'Store' FROM [eaSite]",
                             "INSERT INTO [xDepartment] ([DepartmentName]) VALUES (N'Workshop')",
                             "INSERT INTO [eaAssetCategory] ([AssetCategoryDescription], [AssetCategoryIsActive]) VALUES (N'Tools', 1)",
                             "INSERT INTO [eaAssetType] ([AssetTypeName], [AssetTypeDescription], [AssetCategoryID]) SELECT N'Drill', N'Drill', [AssetCategoryID] FROM [eaAssetCategory]")
    End Sub

    ' An asset at that location, department, condition and type, with these values of AssetSerialNo,
    ' AssetIsDisposed, AssetIsCheckedOut and AssetIsMaintained.
    Private Sub AddAsset(ByVal strAssetNo As String, ByVal strFlags As String)
        m_fxDatabase.Execute("INSERT INTO [eaAsset] ([AssetNo], [LocationID], [DepartmentID], [ConditionID], [AssetTypeID], [AssetSerialNo], [AssetIsDisposed], [AssetIsCheckedOut], [AssetIsMaintained]) " &
                             "SELECT N'" & strAssetNo & "', MIN(L.[LocationID]), MIN(D.[DepartmentID]), MIN(C.[ConditionID]), MIN(T.[AssetTypeID]), " & strFlags & " FROM [eaLocation] L, [xDepartment] D, [eaCondition] C, [eaAssetType] T")
    End Sub

    ' Checked-out assets: the reader and the adapter return only the assets whose checked-out
    ' flag is the one asked for.
    <Fact>
    Public Sub AssetIsCheckedOut_ReturnsOnlyAssetsWithTheFlagAskedFor()
        AddAssetLookups()
        AddAsset("A-1", "N'S1', 0, 1, 0")
        AddAsset("A-2", "N'S2', 0, 0, 0")
        Dim lstOut As New List(Of String)
        Dim drAssets As New vwAssetIsCheckedOutDataReader
        Try
            Dim idrRows As IDataReader = drAssets.Open(True, "", "", "", "", "", "", "", False)
            While idrRows.Read()
                lstOut.Add(CStr(idrRows("AssetNo")))
            End While
        Finally
            drAssets.Dispose()
        End Try
        Assert.Equal({"A-1"}, lstOut)

        Dim daAssets As New vwAssetIsCheckedOutDataAdapter
        Dim dsIn As New vwAssetIsCheckedOutDataSet
        daAssets.Fill(dsIn, False, "", "", "", "", "", "", "", False)
        Assert.Equal({"A-2"}, dsIn.eaAsset.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("AssetNo"))))
        Assert.Equal(1, daAssets.GetRecordCount(False, "", "", "", "", "", "", "", False))
    End Sub

    ' Through the plain IDataAdapter interface: FillSchema hands back the data set's own tables, and
    ' Fill of an untyped DataSet fills a typed set with the last search and merges its rows in.
    <Fact>
    Public Sub IDataAdapter_FillSchemaReturnsTheTables_AndFillMergesIntoAPlainDataSet()
        For Each daAny As IDataAdapter In {New vwDefaultsDataAdapter, New vwReportCheckOutCompanyDataAdapter, New sAttachmentDataAdapter, New vwLocationMobileDataAdapter}
            Dim dsTwo As New DataSet
            dsTwo.Tables.Add("First")
            dsTwo.Tables.Add("Second")
            Assert.Equal(dsTwo.Tables.Cast(Of DataTable), daAny.FillSchema(dsTwo, SchemaType.Source))
        Next

        AddAssetLookups()
        AddAsset("A-1", "N'S1', 0, 0, 0")
        m_fxDatabase.Execute("INSERT INTO [xDefaults] ([DefaultKey], [DefaultValue]) VALUES (N'TestShape', N'Round')")
        Dim daDefaults As New vwDefaultsDataAdapter
        daDefaults.Fill(New vwDefaultsDataSet, "TestShape")
        Dim dsDefaults As New DataSet
        DirectCast(daDefaults, IDataAdapter).Fill(dsDefaults)
        Assert.Equal({"Round"}, dsDefaults.Tables("xDefaults").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DefaultValue"))))
        Dim daAssets As New sAssetViewDataAdapter
        daAssets.Fill(New sAssetViewDataSet, "", "", "", "", "", "", "A-1", False)
        Dim dsAssets As New DataSet
        DirectCast(daAssets, IDataAdapter).Fill(dsAssets)
        Assert.Equal({"A-1"}, dsAssets.Tables("eaAsset").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("AssetNo"))))
        Dim daCompany As New vwReportCheckOutCompanyDataAdapter
        daCompany.Fill(New vwReportCheckOutCompanyDataSet, "")
        Dim dsCompany As New DataSet
        daCompany.FillPage(dsCompany, 0, 10)
        Assert.NotNull(dsCompany.Tables("eaTransaction"))
        Dim dsOverdue As New DataSet
        DirectCast(New vwMaintenanceOverdueDataAdapter, IDataAdapter).Fill(dsOverdue)
        Assert.NotNull(dsOverdue.Tables("eaAsset"))
    End Sub

    ' Maintenance report: the record count used for paging counts only the rows the Filter lets
    ' through, as the fill does; a later page follows the AssetID order.
    <Fact>
    Public Sub MaintenanceReport_RecordCountAppliesFilter()
        AddAssetLookups()
        AddAsset("A1", "N'S1', 0, 0, 1")
        AddAsset("A2", "N'S2', 0, 0, 1")
        Dim daReport As New vwMaintenanceReportDataAdapter
        daReport.Filter = "TM1.[AssetNo] = N'A2'"
        Dim dsReport As New vwMaintenanceReportDataSet
        daReport.Fill(dsReport)

        Assert.Equal(1, dsReport.eaAsset.Count)
        Assert.Equal(1, New vwMaintenanceReportDataAdapter() With {.Filter = "TM1.[AssetNo] = N'A2'"}.GetRecordCount())
        Dim dsPage As New vwMaintenanceReportDataSet
        Call New vwMaintenanceReportDataAdapter().FillPage(dsPage, 1, 1)
        Assert.Equal({"A2"}, dsPage.eaAsset.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("AssetNo"))))
    End Sub

    ' Postcode search: Fill, FillPage, the count and the reader keep only the postcodes holding the
    ' typed text; the Fill without a value repeats the last one, and a plain DataSet gets the rows.
    <Fact>
    Public Sub Postcodes_SearchReturnsOnlyMatchingRows()
        m_fxDatabase.Execute("INSERT INTO [xPostcodes] ([PostcodeNumber]) VALUES (N'3000'), (N'4000'), (N'2300'), (N'3001')")
        Dim daPostcodes As New vwPostcodesDataAdapter
        Dim fnNumbers = Function(ds As vwPostcodesDataSet) ds.xPostcodes.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PostcodeNumber"))).ToArray()

        Dim dsFound As New vwPostcodesDataSet
        daPostcodes.Fill(dsFound, "30")
        Assert.Equal({"2300", "3000", "3001"}, fnNumbers(dsFound))
        Assert.Equal(3, New vwPostcodesDataAdapter().GetRecordCount("30"))
        Dim dsPage As New vwPostcodesDataSet
        Call New vwPostcodesDataAdapter().FillPage(dsPage, "0", 1, 2)
        Assert.Equal({"3000", "3001"}, fnNumbers(dsPage))

        daPostcodes.Fill(New vwPostcodesDataSet, "40")
        Dim dsAgain As New vwPostcodesDataSet
        daPostcodes.Fill(dsAgain)
        Assert.Equal({"4000"}, fnNumbers(dsAgain))
        Dim dsPlain As New DataSet
        DirectCast(daPostcodes, IDataAdapter).Fill(dsPlain)
        Assert.Equal(1, dsPlain.Tables("xPostcodes").Rows.Count)

        Dim lstRead As New List(Of String)
        Dim drPostcodes As New vwPostcodesDataReader
        Try
            Dim idrRows As IDataReader = drPostcodes.Open("001")
            While idrRows.Read()
                lstRead.Add(idrRows.GetString(1))
            End While
        Finally
            drPostcodes.Dispose()
        End Try
        Assert.Equal({"3001"}, lstRead)
    End Sub

    ' Asset 10 has three check-outs (type 3) and a check-in (type 4); asset 20 one check-out; all by
    ' user admin (1) for reason No Reason (1), the schema's seeded rows.
    Private Sub AddTransactions()
        For Each strRow As String In {"10, 3, N'out 1'", "10, 3, N'out 2'", "10, 3, N'out 3'", "10, 4, N'in'", "20, 3, N'other asset'"}
            m_fxDatabase.Execute("INSERT INTO [eaTransaction] ([AssetID], [TransactionTypeID], [TransactionComments], [UserID], [ReasonID], [TransactionDate]) VALUES (" & strRow & ", 1, 1, '2024-01-01')")
        Next
    End Sub

    ' Asset history: a parameterless Fill reads the asset of the last Fill, and the page count
    ' honours the Filter the fill applies.
    <Fact>
    Public Sub TransactionAllTypes_FillUsesLastAsset_AndCountAppliesFilter()
        AddTransactions()
        Dim daHistory As New vwTransactionAllTypesDataAdapter
        daHistory.Fill(New vwTransactionAllTypesDataSet, 10)
        daHistory.Fill(New vwTransactionAllTypesDataSet, 20)
        Dim dsLast As New vwTransactionAllTypesDataSet
        daHistory.Fill(dsLast)
        Assert.Equal({"other asset"}, dsLast.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("TransactionComments"))))

        daHistory.Filter = "TM1.[TransactionTypeID] = 3"
        Assert.Equal(3, daHistory.GetRecordCount(10))
    End Sub

    ' Transactions of one type: FillPage with no row limit starts at startRow, and the generic
    ' Fill of a plain DataSet merges the rows of the last type and asset filled.
    <Fact>
    Public Sub TransactionByType_FillPageStartsAtStartRow_AndPlainFillUsesLastIds()
        AddTransactions()
        Dim daByType As New vwTransactionByTypeDataAdapter
        Dim dsPage As New vwTransactionByTypeDataSet
        daByType.FillPage(dsPage, 3, 10, 1, -1)
        Assert.Equal(2, dsPage.eaTransaction.Count)

        daByType.Fill(New vwTransactionByTypeDataSet, 4, 10)
        Dim dsPlain As New DataSet
        daByType.Fill(dsPlain)
        Assert.Equal({"in"}, dsPlain.Tables("eaTransaction").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("TransactionComments"))))
    End Sub

End Class

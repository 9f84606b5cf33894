Imports System.Data
Imports System.Data.SqlClient
Imports Xunit
Imports ZenlaRix

<Collection("Database")>
Public Class AdapterTests

    Private ReadOnly m_fxDatabase As DatabaseFixture

    Public Sub New(ByVal fxDatabase As DatabaseFixture)
        m_fxDatabase = fxDatabase
        fxDatabase.Execute("DELETE FROM [xAttachmentType]", "DELETE FROM [eaMobileNewLocations]")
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

    ' New locations: a location code that already exists is a duplicate key, so the save stops with
    ' an error and the rows written before it in the same call are rolled back.
    <Fact>
    Public Sub Update_RefusesDuplicateLocationCode_AndSavesNothing()
        m_fxDatabase.Execute("INSERT INTO [eaMobileNewLocations] ([MobileNewLocationCode], [SiteID]) VALUES (N'L-01', 1)")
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
    End Sub

    ' Company look-up: the Fill without code and name repeats the last code and name given, not the
    ' first ones.
    <Fact>
    Public Sub CompaniesFill_WithoutCodeAndName_UsesTheLastOnesGiven()
        m_fxDatabase.Execute("DELETE FROM [xCompanies]",
                             "INSERT INTO [xCompanies] ([CompanyCode], [CompanyName]) VALUES (N'AC', N'Acme')",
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

End Class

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

End Class

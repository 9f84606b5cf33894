' Runs the program's head-office web client against the service the fixture starts, checking
' results through direct SQL on the same database. Each test first seeds rows with the fixture's
' Query, then connects, then calls one service method, then reads the tables back. Connect fetches
' the service's date before building the key, and every later call passes that key. The fixture is
' shared by the class and its database is not reset, so the row-count checks hold only because
' each test seeds a different table.
Imports System.Web.Services.Protocols
Imports Xunit

''' <summary>The program's head-office client (wsRAM) against the web-service stand-in, as frmSync_V2 uses it.</summary>
Public Class HeadOfficeServiceTests
    Implements IClassFixture(Of HeadOfficeFixture)

    Private ReadOnly m_fx As HeadOfficeFixture

    Public Sub New(fx As HeadOfficeFixture)
        m_fx = fx
    End Sub

    ''' <summary>Connects as frmSync_V2 does: the HQ URL, then the key built on the service's date.</summary>
    Private Function Connect(ByRef strKeyEncrypted As String) As wsRAM.Cyrofen_Asset_Web_Service_V101
        Dim ws As New wsRAM.Cyrofen_Asset_Web_Service_V101
        ' Timeout is in milliseconds, so each call may take up to 30 seconds.
        ws.Timeout = 30000
        ws.Url = m_fx.Url
        ' The date has to be fetched before the key is built, because the key depends on it.
        Dim strTimePlain As String = ws.GetDateForDevice
        Dim strKeyPlain As String = mdlEncryption.DESDecryptString("")
        ' The encrypted key goes back through the ByRef parameter, because every service call
        ' below needs it alongside the client.
        strKeyEncrypted = mdlEncryption.DESEncryptString(strKeyPlain & strTimePlain)
        Return ws
    End Function

    ''' <summary>
    ''' Builds a one-table DataSet from "name:type" specs. For example, "ZoneID:System.Int32" adds a
    ''' column ZoneID of type Int32.
    ''' </summary>
    Private Shared Function OneTable(tableName As String, ParamArray columns() As String) As DataSet
        Dim ds As New DataSet
        Dim dt As DataTable = ds.Tables.Add(tableName)
        For Each c In columns
            Dim parts = c.Split(":"c)
            dt.Columns.Add(parts(0), Type.GetType(parts(1)))
        Next
        Return ds
    End Function

    <Fact>
    Public Sub GetDataSet_ReadsHeadOfficeRows()
        m_fx.Query("INSERT INTO eaRegion (RegionName, RegionDescription, RegionNote, RegionIsActive) VALUES (N'North', N'Northern', NULL, 1)")
        m_fx.Query("INSERT INTO eaRegion (RegionName, RegionDescription, RegionNote, RegionIsActive) VALUES (N'South', N'Southern', N'n', 0)")
        Dim strKey As String = Nothing
        Using ws = Connect(strKey)
            ' Rows come back in insertion order because the query sorts by RegionID.
            Dim ds As DataSet = ws.GetDataSet("SELECT * FROM eaRegion ORDER BY RegionID", strKey)

            Dim rows = ds.Tables(0).Rows
            Assert.Equal(2, rows.Count)
            Assert.Equal("North", rows(0).Item("RegionName"))
            ' A NULL column comes back as DBNull, and the bit columns come back as Booleans.
            Assert.Equal(DBNull.Value, rows(0).Item("RegionNote"))
            Assert.Equal(True, rows(0).Item("RegionIsActive"))
            Assert.Equal("South", rows(1).Item("RegionName"))
            Assert.Equal(False, rows(1).Item("RegionIsActive"))
        End Using
    End Sub

    <Fact>
    Public Sub HQUpload_UpdatesKnownRowsAndInsertsNewOnesUnderTheirIDs()
        ' IDENTITY_INSERT lets the seed row take ZoneID 5 so the upload can match it.
        m_fx.Query("SET IDENTITY_INSERT eaZone ON; INSERT INTO eaZone (ZoneID, RegionID, ZoneName, ZoneDescription, ZoneNote, ZoneIsActive) VALUES (5, 1, N'Old', N'', N'', 1); SET IDENTITY_INSERT eaZone OFF;")
        Dim ds = OneTable("eaZone", "ZoneID:System.Int32", "RegionID:System.Int32", "ZoneName:System.String", "ZoneDescription:System.String", "ZoneNote:System.String", "ZoneIsActive:System.Boolean")
        ' Row 5 already exists and should be updated. Row 9 is new and should be inserted under ID
        ' 9, not a database-made one.
        ds.Tables(0).Rows.Add(5, 1, "Harbour", "renamed", DBNull.Value, False)
        ds.Tables(0).Rows.Add(9, 2, "Hills", "new", "note", True)
        Dim strKey As String = Nothing
        ' Starting strErr at "before" proves that a successful upload overwrites it with "".
        Dim strErr As String = "before"
        Using ws = Connect(strKey)
            Assert.True(ws.HQUploadZone(strKey, ds, strErr))
        End Using

        Assert.Equal("", strErr)
        Dim dt = m_fx.Query("SELECT ZoneID, ZoneName, ZoneNote, ZoneIsActive FROM eaZone ORDER BY ZoneID")
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal({5, 9}, {CInt(dt.Rows(0)("ZoneID")), CInt(dt.Rows(1)("ZoneID"))})
        Assert.Equal("Harbour", dt.Rows(0)("ZoneName"))
        Assert.Equal(DBNull.Value, dt.Rows(0)("ZoneNote"))
        Assert.Equal(False, dt.Rows(0)("ZoneIsActive"))
        Assert.Equal("Hills", dt.Rows(1)("ZoneName"))
    End Sub

    <Fact>
    Public Sub HQUploadInventory_AddsTheSitesStockToTheHeadOffices()
        m_fx.Query("SET IDENTITY_INSERT iInventory ON; INSERT INTO iInventory (InventoryID, InventoryMinStockQty, InventoryMaxStockQty, InventoryInStockQty, AssetID) VALUES (3, 1, 50, 10, 7); SET IDENTITY_INSERT iInventory OFF;")
        Dim ds = OneTable("iInventory", "InventoryID:System.Int32", "InventoryMinStockQty:System.Int32", "InventoryMaxStockQty:System.Int32", "InventoryInStockQty:System.Int32", "AssetID:System.Int32")
        ' The site holds 4 in stock against the head office's 10, and sends a new minimum of 2.
        ds.Tables(0).Rows.Add(3, 2, 60, 4, 7)
        Dim strKey As String = Nothing
        Dim strErr As String = Nothing
        Using ws = Connect(strKey)
            Assert.True(ws.HQUploadInventory(strKey, ds, strErr))
        End Using

        Dim row = m_fx.Query("SELECT InventoryMinStockQty, InventoryInStockQty FROM iInventory WHERE InventoryID = 3").Rows(0)
        ' In-stock quantities are added, 10 + 4 = 14, while the minimum is replaced, 1 becoming 2.
        Assert.Equal(14, CInt(row("InventoryInStockQty")))
        Assert.Equal(2, CInt(row("InventoryMinStockQty")))
    End Sub

    <Fact>
    Public Sub TransactionsTransfer_AddsTheRowsUnderNewIDsAndCountsThem()
        ' The head office's own row sorts first, so the two uploaded rows are rows 1 and 2 of the
        ' result.
        m_fx.Query("INSERT INTO eaTransaction (AssetID, TransactionComments) VALUES (1, N'head office')")
        Dim ds = OneTable("tTransactions", "TransactionID:System.Int32", "TransactionDate:System.DateTime", "AssetID:System.Int32", "TransactionComments:System.String", "TransactionPO:System.String", "ContactID:System.Int32", "TransactionIsCurrent:System.Boolean")
        ds.Tables(0).Rows.Add(1, New Date(2024, 5, 1, 9, 30, 0), 40, "moved", "Jo Bloggs", 12, True)
        ds.Tables(0).Rows.Add(2, New Date(2024, 5, 2, 10, 0, 0), 41, "checked out", "Jo Bloggs", 12, False)
        Dim strKey As String = Nothing
        Using ws = Connect(strKey)
            ' The return value is the count of rows transferred, as a Long.
            Assert.Equal(2L, ws.TransactionsTransfer(ds, strKey))
        End Using

        Dim dt = m_fx.Query("SELECT TransactionID, AssetID, TransactionDate, TransactionPO FROM eaTransaction ORDER BY TransactionID")
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal({40, 41}, {CInt(dt.Rows(1)("AssetID")), CInt(dt.Rows(2)("AssetID"))})
        ' The site's TransactionID 1 is not kept, because the database assigns a new one.
        Assert.NotEqual(1, CInt(dt.Rows(1)("TransactionID")))
        Assert.Equal(New Date(2024, 5, 1, 9, 30, 0), CDate(dt.Rows(1)("TransactionDate")))
        Assert.Equal("Jo Bloggs", dt.Rows(2)("TransactionPO"))
    End Sub

    <Fact>
    Public Sub Errors_AFaultRaisesSoapExceptionAndARefusedWriteReportsFalse()
        Dim strKey As String = Nothing
        Using ws = Connect(strKey)
            ' a key not built on the service's date
            Dim ex = Assert.Throws(Of SoapException)(Function() ws.GetDataSet("SELECT * FROM eaRegion", mdlEncryption.DESEncryptString("1999-01-01")))
            Assert.Contains("Invalid password", ex.Message)
            ' SQL the head office refuses
            Assert.Throws(Of SoapException)(Function() ws.GetDataSet("SELECT * FROM NoSuchTable", strKey))
            Assert.False(ws.ExecuteNonquery("UPDATE NoSuchTable SET x = 1", strKey))
            ' an upload the database refuses comes back as False with the reason in err
            Dim ds = OneTable("eaZone", "ZoneID:System.Int32", "NoSuchColumn:System.String")
            ds.Tables(0).Rows.Add(77, "x")
            Dim strErr As String = Nothing
            Assert.False(ws.HQUploadZone(strKey, ds, strErr))
            Assert.Contains("eaZone", strErr)
        End Using
    End Sub
End Class

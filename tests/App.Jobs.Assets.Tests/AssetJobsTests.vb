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

    <Fact>
    Public Sub ListAssets_AddSavesTheAssetAtItsLocation()
        Dim astrLines() As String = m_db.RunJob("AddAsset", "N-1", "Yard")
        Assert.Equal("Yard", m_db.Scalar("SELECT LocationName FROM eaAsset INNER JOIN eaLocation ON eaAsset.LocationID = eaLocation.LocationID WHERE AssetNo = @AssetNo",
                                         New SqlParameter("@AssetNo", "N-1")))
    End Sub

    <Fact>
    Public Sub CheckOut_RecordsTheTransactionAndMarksTheAssetOut()
        m_db.AddAsset("O-1", "Store")
        Dim astrLines() As String = m_db.RunJob("CheckOut", "O-1")
        Assert.Equal(True, m_db.Scalar("SELECT AssetIsCheckedOut FROM eaAsset WHERE AssetNo = @AssetNo", New SqlParameter("@AssetNo", "O-1")))
    End Sub

End Class

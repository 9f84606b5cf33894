' Runs a single-row SELECT by AssetID against SQL Server through the Deklarit data layer and
' copies the 29 columns into a new eaAssetRow, reading each one by ordinal position. Each call
' builds a DataStore from the configured connection string and disposes it on every exit path. The
' connection joins whatever transaction the current thread holds in DeklaritTransaction's named
' slot. A missing row ends in eaAssetNotFoundException before the dataset is touched.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Globalization
Imports System.Threading
Imports Deklarit.Data

''' <summary>
''' Reads one eaAsset row, found by its key, into a eaAssetDataSet: the asset as the check-out screen
''' reads it. Runs in the thread's DeklaritTransaction when one is open.
''' </summary>
Public Class eaAssetDataAdapter

    ''' <summary>
    ''' The column order here sets the reader ordinals used in Fill (AssetID is 0, AssetPicture is
    ''' 28), so inserting or moving a column means renumbering every GetXxx call below it.
    ''' </summary>
    Private ReadOnly m_SelectString As String = _
        "TM1.[AssetID], TM1.[LocationID], TM1.[DepartmentID], TM1.[AssetSerialNo], TM1.[ConditionID], TM1.[AssetAdditionalInfo], TM1.[MaintenanceID], TM1.[AssetUserDefined1], TM1.[AssetUserDefined2], TM1.[AssetUserDefined3], TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetUserDefined4], TM1.[AssetUserDefined5], TM1.[AssetUserDefined6], TM1.[AssetUserDefined7], TM1.[AssetUserDefined8], TM1.[AssetUserDefined9], TM1.[AssetUserDefined10], TM1.[AssetUserDefined11], TM1.[AssetUserDefined12], TM1.[AssetUserDefined13], TM1.[AssetUserDefined14], TM1.[AssetUserDefined15], TM1.[AssetTypeID], TM1.[AssetIsMaintained], TM1.[AssetDueBackDate], TM1.[AssetIsCheckedOut], TM1.[AssetPicture]"

    ''' <summary>
    ''' Adds the row with this AssetID to the dataset's eaAsset table; throws eaAssetNotFoundException when
    ''' there is none. Always returns 0, like the other adapters' Fill.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaAssetDataSet, ByVal assetID As Long) As Integer
        ' The DataStore is given the same slot name DeklaritTransaction uses, and it is created
        ' per call, so no connection state carries over between calls.
        Dim dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Try
            ' The slot holds Nothing when no DeklaritTransaction is open on this thread, and the
            ' connection then runs outside any transaction.
            Dim connDefault As ReadWriteConnection = dsDefault.GetReadWriteConnection( _
                CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction))
            Dim cmSelect As ReadWriteCommand = connDefault.GetCommand( _
                "SELECT " & m_SelectString & " FROM [eaAsset] TM1 WITH (NOLOCK) WHERE TM1.[AssetID] = @AssetID", False)
            ' The parameter is added only when the command has none yet, so a command that already
            ' carries @AssetID does not get a second one; SetParameter then fills it by position
            ' 0.
            If cmSelect.IDbCommand.Parameters.Count = 0 Then
                cmSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetID", DbType.Int64))
            End If
            cmSelect.SetParameter(0, assetID)
            Dim reader As IDataReader = cmSelect.FetchData()
            ' No row for this ID is reported here. The reader is closed before the throw, and the
            ' Finally still disposes the DataStore, so neither is left open.
            If Not cmSelect.HasMoreRows Then
                reader.Close()
                Throw New eaAssetNotFoundException(String.Format(CultureInfo.InvariantCulture, _
                    Deklarit.Utils.ResourceManager.Instance.GetString("inex"), _
                    New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly()).GetString("eaAsset")))
            End If
            ' Only the first row is read. eaAssetDataTable defines no primary key, so calling Fill
            ' twice with the same ID adds two rows to the table.
            Dim roweaAsset As eaAssetDataSet.eaAssetRow = dataSet.eaAsset.NeweaAssetRow()
            roweaAsset("AssetID") = dsDefault.Db.GetInt64(reader, 0)
            roweaAsset("LocationID") = dsDefault.Db.GetInt64(reader, 1)
            roweaAsset("DepartmentID") = dsDefault.Db.GetInt64(reader, 2)
            roweaAsset("AssetSerialNo") = dsDefault.Db.GetString(reader, 3)
            roweaAsset("ConditionID") = dsDefault.Db.GetInt64(reader, 4)
            roweaAsset("AssetAdditionalInfo") = dsDefault.Db.GetString(reader, 5)
            roweaAsset("MaintenanceID") = dsDefault.Db.GetInt64(reader, 6)
            roweaAsset("AssetUserDefined1") = dsDefault.Db.GetString(reader, 7)
            roweaAsset("AssetUserDefined2") = dsDefault.Db.GetString(reader, 8)
            roweaAsset("AssetUserDefined3") = dsDefault.Db.GetString(reader, 9)
            roweaAsset("AssetNo") = dsDefault.Db.GetString(reader, 10)
            roweaAsset("AssetIsDisposed") = dsDefault.Db.GetBoolean(reader, 11)
            roweaAsset("AssetUserDefined4") = dsDefault.Db.GetString(reader, 12)
            roweaAsset("AssetUserDefined5") = dsDefault.Db.GetString(reader, 13)
            roweaAsset("AssetUserDefined6") = dsDefault.Db.GetString(reader, 14)
            roweaAsset("AssetUserDefined7") = dsDefault.Db.GetInt32(reader, 15)
            roweaAsset("AssetUserDefined8") = dsDefault.Db.GetInt32(reader, 16)
            roweaAsset("AssetUserDefined9") = dsDefault.Db.GetInt32(reader, 17)
            roweaAsset("AssetUserDefined10") = dsDefault.Db.GetInt32(reader, 18)
            roweaAsset("AssetUserDefined11") = dsDefault.Db.GetDateTime(reader, 19)
            roweaAsset("AssetUserDefined12") = dsDefault.Db.GetDateTime(reader, 20)
            roweaAsset("AssetUserDefined13") = dsDefault.Db.GetDateTime(reader, 21)
            roweaAsset("AssetUserDefined14") = dsDefault.Db.GetDateTime(reader, 22)
            roweaAsset("AssetUserDefined15") = dsDefault.Db.GetDateTime(reader, 23)
            roweaAsset("AssetTypeID") = dsDefault.Db.GetInt64(reader, 24)
            roweaAsset("AssetIsMaintained") = dsDefault.Db.GetBoolean(reader, 25)
            roweaAsset("AssetDueBackDate") = dsDefault.Db.GetDateTime(reader, 26)
            roweaAsset("AssetIsCheckedOut") = dsDefault.Db.GetBoolean(reader, 27)
            ' AssetPicture is read as binary into the Byte() column; the Int32 columns 15 to 18
            ' and the DateTime columns 19 to 23 must keep the types eaAssetDataTable gives them.
            roweaAsset("AssetPicture") = dsDefault.Db.GetBinary(reader, 28)
            reader.Close()
            dataSet.eaAsset.AddeaAssetRow(roweaAsset)
            ' AcceptChanges moves the new row from Added to Unchanged, so the dataset shows no
            ' pending insert for a row that came from the database.
            roweaAsset.AcceptChanges()
        Finally
            dsDefault.Dispose()
        End Try
        ' The returned count is fixed at 0 whatever was read, so callers learn of success from the
        ' absence of an exception.
        Return 0
    End Function

    ''' <summary>
    ''' Serializable lets the exception cross serialization boundaries with its message intact.
    ''' </summary>
    <Serializable()> _
    Public Class eaAssetNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Class

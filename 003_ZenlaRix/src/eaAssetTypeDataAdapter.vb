' Loads one asset type record, chosen by its ID, into a typed eaAssetTypeDataSet. Fill builds a
' fresh DataStore, opens a connection on whatever transaction sits in the thread's named data
' slot, and runs a parameterized SELECT over the columns in m_SelectString. It then copies the
' single reader row by ordinal into a new eaAssetTypeRow and adds it to the table as Unchanged. If
' no row matches, it throws eaAssetTypeNotFoundException instead, and the DataStore is disposed on
' both paths.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Globalization
Imports System.Threading
Imports Deklarit.Data

''' <summary>
''' Reads one eaAssetType row, found by its key, into a eaAssetTypeDataSet: the asset type as the check-out screen
''' reads it. Runs in the thread's DeklaritTransaction when one is open.
''' </summary>
Public Class eaAssetTypeDataAdapter

    ''' <summary>
    ''' The order of these twelve columns fixes the reader ordinals 0 to 11 that Fill reads, so any
    ''' added, removed or reordered column must be matched in the GetInt64/GetString/GetInt32 calls
    ''' below.
    ''' </summary>
    Private ReadOnly m_SelectString As String = _
        "TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID], TM1.[CompanyID]"

    ''' <summary>
    ''' Adds the row with this AssetTypeID to the dataset's eaAssetType table; throws eaAssetTypeNotFoundException when
    ''' there is none. Always returns 0, like the other adapters' Fill.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As eaAssetTypeDataSet, ByVal assetTypeID As Long) As Integer
        ' A new DataStore is made on each call and disposed in Finally, so no connection state
        ' carries from one Fill to the next.
        Dim dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Try
            ' When the slot holds no transaction, Thread.GetData returns Nothing and the
            ' connection is opened without one.
            Dim connDefault As ReadWriteConnection = dsDefault.GetReadWriteConnection( _
                CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction))
            Dim cmSelect As ReadWriteCommand = connDefault.GetCommand( _
                "SELECT " & m_SelectString & " FROM [eaAssetType] TM1 WITH (NOLOCK) WHERE TM1.[AssetTypeID] = @AssetTypeID", False)
            ' The check keeps the command at exactly one parameter even if GetCommand hands back a
            ' command that already carries @AssetTypeID.
            If cmSelect.IDbCommand.Parameters.Count = 0 Then
                cmSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AssetTypeID", DbType.Int64))
            End If
            cmSelect.SetParameter(0, assetTypeID)
            Dim reader As IDataReader = cmSelect.FetchData()
            ' An ID that matches no row leaves HasMoreRows false; the reader is closed, nothing is
            ' added to the dataset, and Finally still disposes the DataStore.
            If Not cmSelect.HasMoreRows Then
                reader.Close()
                Throw New eaAssetTypeNotFoundException(String.Format(CultureInfo.InvariantCulture, _
                    Deklarit.Utils.ResourceManager.Instance.GetString("inex"), _
                    New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly()).GetString("eaAssetType")))
            End If
            ' The new row is detached until AddeaAssetTypeRow, and each value is read by ordinal;
            ' for example, ordinal 8 is AssetTypeCheckoutLength, read as Int32.
            Dim roweaAssetType As eaAssetTypeDataSet.eaAssetTypeRow = dataSet.eaAssetType.NeweaAssetTypeRow()
            roweaAssetType("AssetTypeID") = dsDefault.Db.GetInt64(reader, 0)
            roweaAssetType("AssetTypeName") = dsDefault.Db.GetString(reader, 1)
            roweaAssetType("AssetTypeDescription") = dsDefault.Db.GetString(reader, 2)
            roweaAssetType("AssetTypeModel") = dsDefault.Db.GetString(reader, 3)
            roweaAssetType("AssetTypeLength") = dsDefault.Db.GetInt32(reader, 4)
            roweaAssetType("AssetTypeWidth") = dsDefault.Db.GetInt32(reader, 5)
            roweaAssetType("AssetTypeHeight") = dsDefault.Db.GetInt32(reader, 6)
            roweaAssetType("AssetTypeWeight") = dsDefault.Db.GetInt32(reader, 7)
            roweaAssetType("AssetTypeCheckoutLength") = dsDefault.Db.GetInt32(reader, 8)
            roweaAssetType("AssetCategoryID") = dsDefault.Db.GetInt64(reader, 9)
            roweaAssetType("AssetManufacturerID") = dsDefault.Db.GetInt32(reader, 10)
            roweaAssetType("CompanyID") = dsDefault.Db.GetInt64(reader, 11)
            reader.Close()
            dataSet.eaAssetType.AddeaAssetTypeRow(roweaAssetType)
            ' AcceptChanges turns the Added row into Unchanged, so the loaded row does not show up
            ' as a pending insert in the dataset's changes.
            roweaAssetType.AcceptChanges()
        Finally
            dsDefault.Dispose()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Gives callers a distinct type to catch for an unknown key, and it is serializable like its
    ''' base.
    ''' </summary>
    <Serializable()> _
    Public Class eaAssetTypeNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Class

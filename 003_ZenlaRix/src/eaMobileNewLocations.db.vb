' Reads and deletes rows of the eaMobileNewLocations table through a Deklarit data store on SQL
' Server. Every Open method and DeleteBySiteID first calls init_reader, which builds a fresh
' DataStore and picks up the thread's transaction when none was set. Each then takes a connection
' bound to that transaction. The Open methods hand back a live reader over ID, code and SiteID,
' ordered by ID. The caller reads it and then calls Close or Dispose, which closes the reader,
' then the connection, then the data store.
Option Strict Off
Option Explicit On

Imports System
Imports Deklarit.Data

Public Class eaMobileNewLocationsDataReader : Implements IDisposable
  Private daCurrentTransaction As System.Data.IDbTransaction
  Private scmdbuf As String
  Private m_Disposed As Boolean
  Private m_Closed As Boolean
  Private dsDefault As Deklarit.Data.DataStore
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmeaMobileNewLocationsSelect6 As Deklarit.Data.ReadWriteCommand
  Private eaMobileNewLocationsSelect6 As System.Data.IDataReader
  Private cmeaMobileNewLocationsDelete2 As Deklarit.Data.ReadWriteCommand


  ''' <summary>
  ''' Initialize sets m_Closed to False, but this sets it back to True, so only an Open method that
  ''' follows marks a reader as needing to be closed.
  ''' </summary>
  Private Sub init_reader()
    Initialize()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
    m_Closed = True
  End Sub

  Public Property Transaction() As System.Data.IDbTransaction
    Get
      Transaction = daCurrentTransaction
    End Get
    Set
      daCurrentTransaction = Value
    End Set
  End Property

  Public Function Open() As System.Data.IDataReader
    init_reader()
    m_Closed = False
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    cmeaMobileNewLocationsSelect6 = connDefault.GetCommand("SELECT TM1.[MobileNewLocationID], TM1.[MobileNewLocationCode], TM1.[SiteID] FROM " & _
  "[eaMobileNewLocations] TM1 WITH (NOLOCK) ORDER BY TM1.[MobileNewLocationID] ", False)
    ' Without a transaction the configured ReaderCommandBehavior is used; inside a transaction the
    ' reader is opened with Default behavior instead.
    eaMobileNewLocationsSelect6 = cmeaMobileNewLocationsSelect6.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))
    Open = eaMobileNewLocationsSelect6
  End Function
  Public Function OpenByMobileNewLocationID(ByVal mobileNewLocationID As Long) As System.Data.IDataReader
    init_reader()
    m_Closed = False
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    cmeaMobileNewLocationsSelect6 = connDefault.GetCommand("SELECT TM1.[MobileNewLocationID], TM1.[MobileNewLocationCode], TM1.[SiteID] FROM " & _
  "[eaMobileNewLocations] TM1 WITH (NOLOCK) WHERE TM1.[MobileNewLocationID] = @Mobi" & _
  "leNewLocationID ORDER BY TM1.[MobileNewLocationID] ", False)
    ' The parameter is added only when the command has none, so a command that already carries it
    ' just gets its value replaced at index 0.
    If cmeaMobileNewLocationsSelect6.IDbCommand.Parameters.Count = 0 Then cmeaMobileNewLocationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileNewLocationID", System.Data.DbType.Int64))
    cmeaMobileNewLocationsSelect6.SetParameter(0, mobileNewLocationID)
    eaMobileNewLocationsSelect6 = cmeaMobileNewLocationsSelect6.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))
    OpenByMobileNewLocationID = eaMobileNewLocationsSelect6
  End Function
  Public Function OpenBySiteID(ByVal siteID As Long) As System.Data.IDataReader
    init_reader()
    m_Closed = False
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    cmeaMobileNewLocationsSelect6 = connDefault.GetCommand("SELECT TM1.[MobileNewLocationID], TM1.[MobileNewLocationCode], TM1.[SiteID] FROM " & _
  "[eaMobileNewLocations] TM1 WITH (NOLOCK) WHERE TM1.[SiteID] = @SiteID ORDER BY TM" & _
  "1.[MobileNewLocationID] ", False)
    If cmeaMobileNewLocationsSelect6.IDbCommand.Parameters.Count = 0 Then cmeaMobileNewLocationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SiteID", System.Data.DbType.Int64))
    cmeaMobileNewLocationsSelect6.SetParameter(0, siteID)
    eaMobileNewLocationsSelect6 = cmeaMobileNewLocationsSelect6.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, System.Data.CommandBehavior.Default))
    OpenBySiteID = eaMobileNewLocationsSelect6
  End Function

  Public Function DeleteBySiteID(ByVal siteID As Long) As Integer
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    ' No reader is opened here, so m_Closed stays True from init_reader and a later Dispose only
    ' closes the connection and the data store.
    cmeaMobileNewLocationsDelete2 = connDefault.GetCommand("DELETE FROM [eaMobileNewLocations]  WHERE [SiteID] = @SiteID", False)
    If cmeaMobileNewLocationsDelete2.IDbCommand.Parameters.Count = 0 Then cmeaMobileNewLocationsDelete2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SiteID", System.Data.DbType.Int64))
    cmeaMobileNewLocationsDelete2.SetParameter(0, siteID)
    DeleteBySiteID = cmeaMobileNewLocationsDelete2.ExecuteStmt
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    If Not m_Disposed Then
      m_Disposed = True
      Try
        ' The reader is closed only when an Open method has run and it has not already been
        ' closed.
        If Not m_Closed AndAlso eaMobileNewLocationsSelect6 IsNot Nothing Then
          m_Closed = True
          eaMobileNewLocationsSelect6.Close()
        End If
      Finally
        ' The nested Finally blocks make sure the connection and the data store are still released
        ' if closing the reader throws.
        Try
          If connDefault IsNot Nothing Then connDefault.Close()
        Finally
          If dsDefault IsNot Nothing Then Cleanup()
        End Try
      End Try
    End If
  End Sub

  Public Sub Close()
    ' After the first call Dispose does nothing, until another Open or Delete call resets
    ' m_Disposed through init_reader.
    Dispose()
  End Sub

  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub

  Private Sub Initialize()
    m_Disposed = False
    m_Closed = False
    scmdbuf = ""
    ' With no explicit transaction, the one stored in the thread's named slot is used; if that
    ' slot is empty too, commands run without a transaction. Option Strict Off allows the Object
    ' returned by GetData to be assigned here.
    If Transaction Is Nothing Then Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))

  End Sub


End Class

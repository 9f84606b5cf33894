' Reads rows of the eaMobileMove table (ID, asset number, location code, site code) through the
' Deklarit data layer and hands the caller a live IDataReader. Open returns every row and
' OpenByeaMobileMoveID returns the row whose ID matches, both ordered by ID and read WITH
' (NOLOCK). Both paths run init_reader first, which picks up an ambient transaction and builds a
' fresh DataStore. The caller must call Close or Dispose afterwards so that the reader, the
' connection and the DataStore are released in that order.
#If Not NoDataComponents Then
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit
Imports System.Collections

Public Class eaMobileMoveDataReader
   Implements IDisposable
   ''' <summary>
   ''' Left as Nothing, this is filled by Initialize from the thread's named transaction slot, so
   ''' commands join any transaction already stored for the thread.
   ''' </summary>
   Private daCurrentTransaction As System.Data.IDbTransaction
   Private scmdbuf As String
   Private m_Disposed As Boolean
   Private m_Closed As Boolean
   '*** Declaration of generic Deklarit storage
   Dim dsDefault As DataStore
   Dim connDefault As ReadWriteConnection

   Dim cmeaMobileMoveSelect5 As ReadWriteCommand
    Dim eaMobileMoveSelect5 As IDataReader
   '*************************************************************
   Sub New()
   End Sub
   '~ tbcGenerate::Write_Reader_New()
   Private Sub init_reader()
      Initialize()
      ' A new DataStore is built on every open. Cleanup disposes it.
      dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False
      ' This stays True until Open marks it False, so Dispose closes no reader that was never
      ' opened.
      m_Closed = True
   End Sub

   '~ tbcGenerate::Write_Transaction_Prop()
   Public Property Transaction() As System.Data.IDbTransaction
      Get
         Return daCurrentTransaction
      End Get
      Set(ByVal Value As System.Data.IDbTransaction)
         daCurrentTransaction = Value
      End Set
   End Property

   '~ tbcGenerate::Write_Reader_Open()
   Public Function Open() As IDataReader
      init_reader()
      m_Closed = False
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
  cmeaMobileMoveSelect5 = connDefault.GetCommand("SELECT TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveLocationCode], TM1.[eaMobileMoveSiteCode] FROM [eaMobileMove] TM1 WITH (NOLOCK) ORDER BY TM1.[eaMobileMoveID] ", False)
    ' Without a transaction the configured reader behavior is used. Inside a transaction, Default
    ' is used instead.
    eaMobileMoveSelect5 = cmeaMobileMoveSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
    Return eaMobileMoveSelect5

   End Function

   '~ tbcGenerate::Write_Reader_OpenByPrimaryKey()
  Public Function OpenByeaMobileMoveID(ByVal eaMobileMoveID As Int64) As IDataReader
      init_reader()
      m_Closed = False
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
 cmeaMobileMoveSelect5 = connDefault.GetCommand("SELECT TM1.[eaMobileMoveID], TM1.[eaMobileMoveAssetNo], TM1.[eaMobileMoveLocationCode], TM1.[eaMobileMoveSiteCode] FROM [eaMobileMove] TM1 WITH (NOLOCK) WHERE TM1.[eaMobileMoveID] = @eaMobileMoveID ORDER BY TM1.[eaMobileMoveID] ", False)
  ' The parameter is added only when the command has none, so it is never duplicated. SetParameter
  ' then fills slot 0.
  If cmeaMobileMoveSelect5.IDbCommand.Parameters.Count = 0 Then
     cmeaMobileMoveSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@eaMobileMoveID", DbType.Int64))
  End If
  cmeaMobileMoveSelect5.SetParameter(0, eaMobileMoveID)

  eaMobileMoveSelect5 = cmeaMobileMoveSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
     Return eaMobileMoveSelect5
  End Function
  '*************************************************************
   '~ tbcGenerate::Write_ReaderDispose()
   Public Sub Dispose() Implements IDisposable.Dispose
      ' This guard makes a second Dispose or Close do nothing.
      If Not m_Disposed Then
         m_Disposed = True
         Try
            'Also check the status
            If Not m_Closed Then
               If Not eaMobileMoveSelect5 Is Nothing Then
                  m_Closed = True
                  eaMobileMoveSelect5.Close()
               End If
            End If
         Finally
            ' The nested Finally blocks close the connection and dispose the DataStore even when
            ' closing the reader throws.
            Try
               If Not connDefault Is Nothing Then connDefault.Close()
            Finally
               Cleanup()
            End Try
         End Try
      End If
   End Sub


   Public Sub Close()
      Dispose()
   End Sub

   '~ tbcGenerate::Write_Cleanup()
   Protected Sub Cleanup()
      If Not dsDefault Is Nothing Then dsDefault.Dispose()
   End Sub
   '~ tbcGenerate::Write_Initialize()
   Private Sub Initialize()
      m_Disposed = False
      m_Closed = False
      scmdbuf = ""
      If Transaction Is Nothing Then
         ' The slot name is the same one passed to the DataStore, so both see the same thread
         ' transaction.
         Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
   End Sub
  End Class
#End If

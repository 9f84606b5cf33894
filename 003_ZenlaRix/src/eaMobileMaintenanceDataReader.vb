' Reads and deletes rows of the eaMobileMaintenance table through a Deklarit DataStore on SQL
' Server. Every Open and Delete method first calls init_reader, which releases the previous
' DataStore, resets the flags, picks up a thread-stored transaction if none is set, and builds a
' fresh DataStore. The method then takes a connection bound to the current transaction and runs
' one parameterized statement. Open methods hand back a live reader that the caller must release
' through Close or Dispose, which close the reader, then the connection, then the DataStore.
Imports System.Data
Imports System.Data.SqlClient

Public Class eaMobileMaintenanceDataReader
	Implements IDisposable

#Region "Local Variables"
	''' <summary>
	''' Passed to GetReadWriteConnection so statements join this transaction; Initialize fills it
	''' from the thread data slot only while it is still Nothing.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	Private scmdbuf As String

	''' <summary>
	''' Makes Dispose run its body once per init_reader cycle; init_reader resets it to False.
	''' </summary>
	Private m_Disposed As Boolean
	''' <summary>
	''' Tells Dispose whether a reader is open; only the Open methods set it to False, so after a
	''' Delete, Dispose skips the reader and just closes the connection and DataStore.
	''' </summary>
	Private m_Closed As Boolean

	Private dsDefault As Deklarit.Data.DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmeaMobileMaintenanceSelect7 As Deklarit.Data.ReadWriteCommand
    Private eaMobileMaintenanceSelect7 As IDataReader

    Private cmeaMobileMaintenanceDelete2 As Deklarit.Data.ReadWriteCommand
    Private cmeaMobileMaintenanceDelete3 As Deklarit.Data.ReadWriteCommand

#End Region

	Public Sub New()
		MyBase.New()
	End Sub

	' Initialization of Components of Data Access Reader
	Private Sub init_reader()
		' A second call on the same instance tears down the previous cycle first; clearing
		' connDefault keeps the new cycle from closing the old connection again.
		If Not dsDefault Is Nothing Then
			Dispose()
			connDefault = Nothing
		End If
		Initialize()
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
		' Set after Initialize cleared it, so a cycle that opens no reader is treated as closed.
		m_Closed = True
	End Sub


	Public Property Transaction() As IDbTransaction
		Get
			Transaction = daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	Public Function Open() As IDataReader
        Dim scmd As String
        ' Each call first releases any earlier DataStore, reader and connection of this instance,
        ' then builds a new DataStore and takes the connection for the current transaction.
        ' Dispose releases only the reader and connection from the latest call.
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmd = "SELECT TM1.[MobileMaintenanceID], TM1.[MobileMaintenanceAssetNo], TM1.[MobileMaintenanceNotes], TM1.[MobileMaintenanceCompletionDate], TM1.[ConditionID], TM1.[ContactID] FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) ORDER BY TM1.[MobileMaintenanceID] "
        cmeaMobileMaintenanceSelect7 = connDefault.GetCommand(scmd, False)
        ' Without a transaction the configured reader behavior applies; inside a transaction
        ' CommandBehavior.Default is used instead.
        eaMobileMaintenanceSelect7 = cmeaMobileMaintenanceSelect7.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Open = eaMobileMaintenanceSelect7
    End Function

    Public Function OpenByMobileMaintenanceID(ByVal mobileMaintenanceID As Int64) As IDataReader
        Dim scmd As String
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmd = "SELECT TM1.[MobileMaintenanceID], TM1.[MobileMaintenanceAssetNo], TM1.[MobileMaintenanceNotes], TM1.[MobileMaintenanceCompletionDate], TM1.[ConditionID], TM1.[ContactID] FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) WHERE TM1.[MobileMaintenanceID] = @MobileMaintenanceID ORDER BY TM1.[MobileMaintenanceID] "
        cmeaMobileMaintenanceSelect7 = connDefault.GetCommand(scmd, False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' one is not given a second; SetParameter(0, ...) then fills the first.
        If cmeaMobileMaintenanceSelect7.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMaintenanceSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileMaintenanceID", DbType.Int64))
        End If
        ' An ID with no matching row yields an empty reader, not an error.
        cmeaMobileMaintenanceSelect7.SetParameter(0, mobileMaintenanceID)
        eaMobileMaintenanceSelect7 = cmeaMobileMaintenanceSelect7.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return eaMobileMaintenanceSelect7
    End Function

    ''' <summary>
    ''' Same flow as OpenByMobileMaintenanceID, but it filters on ContactID and can return many
    ''' rows, still ordered by MobileMaintenanceID.
    ''' </summary>
    Public Function OpenByContactID(ByVal contactID As Int64) As IDataReader
        Dim scmd As String
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmd = "SELECT TM1.[MobileMaintenanceID], TM1.[MobileMaintenanceAssetNo], TM1.[MobileMaintenanceNotes], TM1.[MobileMaintenanceCompletionDate], TM1.[ConditionID], TM1.[ContactID] FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) WHERE TM1.[ContactID] = @ContactID ORDER BY TM1.[MobileMaintenanceID] "
        cmeaMobileMaintenanceSelect7 = connDefault.GetCommand(scmd, False)
        If cmeaMobileMaintenanceSelect7.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMaintenanceSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
        End If
        cmeaMobileMaintenanceSelect7.SetParameter(0, contactID)
        eaMobileMaintenanceSelect7 = cmeaMobileMaintenanceSelect7.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return eaMobileMaintenanceSelect7
    End Function

    ''' <summary>
    ''' Same flow, filtering on ConditionID.
    ''' </summary>
    Public Function OpenByConditionID(ByVal conditionID As Int64) As IDataReader
        Dim scmd As String
        init_reader()
        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmd = "SELECT TM1.[MobileMaintenanceID], TM1.[MobileMaintenanceAssetNo], TM1.[MobileMaintenanceNotes], TM1.[MobileMaintenanceCompletionDate], TM1.[ConditionID], TM1.[ContactID] FROM [eaMobileMaintenance] TM1 WITH (NOLOCK) WHERE TM1.[ConditionID] = @ConditionID ORDER BY TM1.[MobileMaintenanceID] "
        cmeaMobileMaintenanceSelect7 = connDefault.GetCommand(scmd, False)
        If cmeaMobileMaintenanceSelect7.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMaintenanceSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConditionID", DbType.Int64))
        End If
        cmeaMobileMaintenanceSelect7.SetParameter(0, conditionID)
        eaMobileMaintenanceSelect7 = cmeaMobileMaintenanceSelect7.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        Return eaMobileMaintenanceSelect7
    End Function

    ''' <summary>
    ''' Returns the value from ExecuteStmt. The caller must still call Close or Dispose to release
    ''' the connection and DataStore this call created.
    ''' </summary>
    Public Function DeleteByConditionID(ByVal conditionID As Int64) As Integer
        Dim scmd As String
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' For example, DeleteByConditionID(5) removes every row whose ConditionID is 5; if there
        ' are none, nothing is removed.
        scmd = "DELETE FROM [eaMobileMaintenance]  WHERE [ConditionID] = @ConditionID"
        cmeaMobileMaintenanceDelete2 = connDefault.GetCommand(scmd, False)
        If cmeaMobileMaintenanceDelete2.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMaintenanceDelete2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConditionID", DbType.Int64))
        End If
        cmeaMobileMaintenanceDelete2.SetParameter(0, conditionID)
        DeleteByConditionID = cmeaMobileMaintenanceDelete2.ExecuteStmt()
    End Function

    ''' <summary>
    ''' Mirrors DeleteByConditionID with the ContactID filter and its own command field.
    ''' </summary>
    Public Function DeleteByContactID(ByVal contactID As Int64) As Integer
        Dim scmd As String
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmd = "DELETE FROM [eaMobileMaintenance]  WHERE [ContactID] = @ContactID"
        cmeaMobileMaintenanceDelete3 = connDefault.GetCommand(scmd, False)
        If cmeaMobileMaintenanceDelete3.IDbCommand.Parameters.Count = 0 Then
            cmeaMobileMaintenanceDelete3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
        End If
        cmeaMobileMaintenanceDelete3.SetParameter(0, contactID)
        DeleteByContactID = cmeaMobileMaintenanceDelete3.ExecuteStmt()
    End Function

	''' <summary>
	''' The nested Finally blocks make the connection close and Cleanup run even when closing the
	''' reader throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			' The flag is set before any work, so a repeat call, including the one init_reader
			' makes, returns at once.
			m_Disposed = True
			Try
                If Not m_Closed AndAlso Not (eaMobileMaintenanceSelect7 Is Nothing) Then
                    m_Closed = True
                    eaMobileMaintenanceSelect7.Close()
                End If
			Finally
				Try
					If Not connDefault Is Nothing Then
						connDefault.Close()
					End If
				Finally
					Cleanup()
				End Try
			End Try
		End If
	End Sub

	''' <summary>
	''' Close is only an alias, so a caller may use either Close or Dispose, and calling both is
	''' harmless.
	''' </summary>
	Public Sub Close()
		Dispose()
	End Sub

	' Clean up code that cleans up components on the Data Access Classes
	Protected Sub Cleanup()
		' The DataStore is disposed but the field is not cleared, so init_reader still sees it and
		' calls Dispose, which does nothing once m_Disposed is True.
		If Not dsDefault Is Nothing Then
			dsDefault.Dispose()
		End If
	End Sub

	' Initialization of Components on the Data Access Class
	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		' An explicitly assigned Transaction takes priority and persists across calls. Otherwise
		' the transaction is read from the thread's named slot, the same slot name given to the
		' DataStore constructor.
		If Transaction Is Nothing Then
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

End Class

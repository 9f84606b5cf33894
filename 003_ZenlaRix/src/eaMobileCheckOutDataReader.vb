' Reads rows of the eaMobileCheckOut table through a Deklarit DataStore on SQL Server and can
' delete a contact's rows. The Open methods return a live IDataReader over all rows, the rows with
' one MobileCheckOutID, or the rows for one ContactID, always ordered by MobileCheckOutID. Every
' Open or Delete call first runs init_reader, which builds a new DataStore and takes a transaction
' from the thread's named data slot when none was set. The caller reads the returned reader, then
' calls Dispose or Close, which closes the reader, then the connection, then disposes the
' DataStore.
Imports System.Data
Imports System

Imports Deklarit.Data

Public Class eaMobileCheckOutDataReader
	Implements IDisposable
	Private daCurrentTransaction As IDbTransaction
	Private scmdbuf As String
	''' <summary>
	''' m_Closed is False only while a reader returned by an Open method may still be live, and
	''' Dispose closes the reader only in that state.
	''' </summary>
	Private m_Disposed, m_Closed As Boolean
	
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmeaMobileCheckOutSelect6 As ReadWriteCommand
	Private eaMobileCheckOutSelect6 As IDataReader
	Private cmeaMobileCheckOutDelete2 As ReadWriteCommand
	
	Private Sub init_reader()
		
		Initialize()
		
		dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		
		m_Disposed = False
		' Initialize set m_Closed to False, but it is set back to True here. The Open methods
		' clear it again, while DeleteByContactID leaves it True, so Dispose never tries to close
		' a reader after a delete.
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
		
		init_reader()
		m_Closed = false
		
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmeaMobileCheckOutSelect6 = connDefault.GetCommand("SELECT TM1.[MobileCheckOutID], TM1.[MobileCheckOutAssetNo], TM1.[MobileCheckOutDueDate], TM1.[MobileCheckOutScannedDate], TM1.[ContactID] FROM [eaMobileCheckOut] TM1 WITH (NOLOCK) ORDER BY TM1.[MobileCheckOutID] ", False)
		
		' With no transaction the configured reader behavior is used; inside a transaction plain
		' CommandBehavior.Default is passed.
		eaMobileCheckOutSelect6 = cmeaMobileCheckOutSelect6.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		Open = eaMobileCheckOutSelect6
	End Function
	
	Public Function OpenByMobileCheckOutID(ByVal mobileCheckOutID as Int64) As IDataReader
		
		init_reader()
		m_Closed = false
		
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmeaMobileCheckOutSelect6 = connDefault.GetCommand("SELECT TM1.[MobileCheckOutID], TM1.[MobileCheckOutAssetNo], TM1.[MobileCheckOutDueDate], TM1.[MobileCheckOutScannedDate], TM1.[ContactID] FROM [eaMobileCheckOut] TM1 WITH (NOLOCK) WHERE TM1.[MobileCheckOutID] = @MobileCheckOutID ORDER BY TM1.[MobileCheckOutID] ", False)
		' The parameter is added only when the command has none, so it is not attached twice.
		' SetParameter(0) relies on it being the only parameter, at index 0.
		If cmeaMobileCheckOutSelect6.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileCheckOutSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileCheckOutID", DbType.Int64))
		End If
		cmeaMobileCheckOutSelect6.SetParameter(0, mobileCheckOutID)
		
		eaMobileCheckOutSelect6 = cmeaMobileCheckOutSelect6.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		OpenByMobileCheckOutID = eaMobileCheckOutSelect6
	End Function
	
	Public Function OpenByContactID(ByVal contactID as Int64) As IDataReader
		
		init_reader()
		m_Closed = false
		
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmeaMobileCheckOutSelect6 = connDefault.GetCommand("SELECT TM1.[MobileCheckOutID], TM1.[MobileCheckOutAssetNo], TM1.[MobileCheckOutDueDate], TM1.[MobileCheckOutScannedDate], TM1.[ContactID] FROM [eaMobileCheckOut] TM1 WITH (NOLOCK) WHERE TM1.[ContactID] = @ContactID ORDER BY TM1.[MobileCheckOutID] ", False)
		If cmeaMobileCheckOutSelect6.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileCheckOutSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
		End If
		cmeaMobileCheckOutSelect6.SetParameter(0, contactID)
		
		eaMobileCheckOutSelect6 = cmeaMobileCheckOutSelect6.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
		OpenByContactID = eaMobileCheckOutSelect6
	End Function
	
	Public Function DeleteByContactID(ByVal contactID as Int64) As Integer
		
		init_reader()
		
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


		cmeaMobileCheckOutDelete2 = connDefault.GetCommand("DELETE FROM [eaMobileCheckOut]  WHERE [ContactID] = @ContactID", False)
		If cmeaMobileCheckOutDelete2.IDbCommand.Parameters.Count = 0 Then
			cmeaMobileCheckOutDelete2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactID", DbType.Int64))
		End If
		cmeaMobileCheckOutDelete2.SetParameter(0, contactID)
		
		DeleteByContactID = cmeaMobileCheckOutDelete2.ExecuteStmt
	End Function
	
	
	
	Public Sub Dispose() Implements IDisposable.Dispose
		' m_Disposed is set first, so a second Dispose or Close does nothing. The nested Finally
		' blocks still close the connection and run Cleanup if closing the reader throws.
		If Not m_Disposed Then
			m_Disposed = True
			Try
				If Not m_Closed Then
					If Not eaMobileCheckOutSelect6 Is Nothing Then
						m_Closed = True
						eaMobileCheckOutSelect6.Close()
					End If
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
	
	Public Sub Close()
		' Close is only Dispose. A later Open still works because init_reader resets m_Disposed.
		Dispose
	End Sub
	
	Protected Sub Cleanup()
		If Not dsDefault Is Nothing Then
			dsDefault.Dispose
		End If
	End Sub
	
	
	Private Sub Initialize()
		
		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		
		' A transaction assigned through the property wins; the thread slot is used only when none
		' was set, and the transaction stays Nothing if the slot is empty.
		If Transaction Is Nothing Then
			transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If		
	End Sub
	
	
End Class

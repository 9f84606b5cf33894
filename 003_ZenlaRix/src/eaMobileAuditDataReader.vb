' Reads rows of the eaMobileAudit table through a Deklarit data store, either all rows or the one
' matching an ID, always ordered by MobileAuditID. Each Open call runs init_reader, which runs
' Initialize to pick up a transaction and then builds a new data store. A connection and command
' are then taken from that store, and the caller receives the live reader. Close or Dispose must
' be called afterwards to close that reader and connection and to release the store.
Imports System.Data

Public Class eaMobileAuditDataReader
	Implements IDisposable

	Private daCurrentTransaction As IDbTransaction

	Private scmdbuf As String

	Private m_Disposed As Boolean

	Private m_Closed As Boolean

	Private dsDefault As Deklarit.Data.DataStore

	Private connDefault As Deklarit.Data.ReadWriteConnection

	Private cmeaMobileAuditSelect5 As Deklarit.Data.ReadWriteCommand

	Private eaMobileAuditSelect5 As IDataReader

	'****************************** Constructors ***********************************************

	Public Sub New()
		MyBase.New()
	End Sub

	'****************************** Public Methods **********************************************
	Private Sub init_reader()

		Initialize()

		'Initialize the components
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		m_Disposed = False
		' Open sets this back to False straight away, so Dispose only closes a reader once a query
		' has run.
		m_Closed = True

	End Sub

	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	Public Function Open() As IDataReader

		init_reader()
		m_Closed = False

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmeaMobileAuditSelect5 = connDefault.GetCommand("SELECT TM1.[MobileAuditID], TM1.[MobileAuditAssetNo], TM1.[MobileAuditTypeID], TM1.[MobileAuditSiteCode], TM1.[MobileAuditLocationCode] FROM [eaMobileAudit] TM1 WITH (NOLOCK) ORDER BY TM1.[MobileAuditID] ", False)

		' A reader enlisted in a transaction uses CommandBehavior.Default; otherwise it uses the
		' configured behavior.
		eaMobileAuditSelect5 = cmeaMobileAuditSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

		Return eaMobileAuditSelect5

	End Function

	Public Function OpenByMobileAuditID(ByVal mobileAuditID As Long) As IDataReader

		init_reader()
		m_Closed = False

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmeaMobileAuditSelect5 = connDefault.GetCommand("SELECT TM1.[MobileAuditID], TM1.[MobileAuditAssetNo], TM1.[MobileAuditTypeID], TM1.[MobileAuditSiteCode], TM1.[MobileAuditLocationCode] FROM [eaMobileAudit] TM1 WITH (NOLOCK) WHERE TM1.[MobileAuditID] = @MobileAuditID ORDER BY TM1.[MobileAuditID] ", False)
		' The parameter is added only when the command has none, so slot 0 holds exactly one
		' @MobileAuditID for SetParameter.
		If cmeaMobileAuditSelect5.IDbCommand.Parameters.Count = 0 Then cmeaMobileAuditSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MobileAuditID", DbType.Int64))
		cmeaMobileAuditSelect5.SetParameter(0, mobileAuditID)
		eaMobileAuditSelect5 = cmeaMobileAuditSelect5.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

		Return eaMobileAuditSelect5

	End Function
	Public Overloads Sub Dispose() _
		Implements IDisposable.Dispose

		' A later Open runs init_reader, which resets this flag, so the object can be opened again
		' after disposal.
		If Not m_Disposed Then 'Guards against Dispose() being called more than once
			m_Disposed = True
			Try
				If Not m_Closed AndAlso Not eaMobileAuditSelect5 Is Nothing Then
					m_Closed = True
					eaMobileAuditSelect5.Close()
				End If
			Finally
				' The nested Finally blocks still close the connection and dispose the store when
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

	'****************************** Protected Methods ******************************************
	Protected Sub Cleanup()
		If Not dsDefault Is Nothing Then dsDefault.Dispose()
	End Sub

	'****************************** Private Methods **********************************************
	Private Sub Initialize()
		m_Disposed = False
		m_Closed = False
		scmdbuf = ""
		' A transaction set through the property wins; otherwise the thread's named slot is used,
		' which may also be Nothing.
		If Me.Transaction Is Nothing Then Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
	End Sub

End Class

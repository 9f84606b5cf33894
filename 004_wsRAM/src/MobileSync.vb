Imports InTheHand.Net.Sockets
Imports Valtatia.SerialSync.Desktop
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports System.IO
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports Valtatia.BinarySerialization


''' <summary>
''' Manages serial and Bluetooth synchronization connectivity.
''' </summary>
''' <remarks>
''' This class acts as the central hub for sync communications, providing
''' status updates and error handling.
''' </remarks>
Public Class MobileSync
    ''' <summary>
    ''' Abstract base class for synchronization handlers.
    ''' </summary>
    ''' <remarks>
    ''' This helper class serves as a base for specific sync implementations,
    ''' encapsulating common status reporting and lifecycle operations.
    ''' </remarks>
    Private MustInherit Class SyncBase
        ''' <summary>
        ''' Occurs when the object's status changes.
        ''' </summary>
        Public Event StatusUpdated As EventHandler(Of String)
        Private m_strStatus As String = "Idle"

        ''' <summary>
        ''' Gets or updates the object's status.
        ''' </summary>
        Public Property Status As String
            Get
                SyncLock Me
                    Return m_strStatus
                End SyncLock
            End Get
            Protected Set(ByVal value As String)
                Dim blnUpdated As Boolean

                SyncLock Me
                    If Not Equals(m_strStatus, value) Then
                        m_strStatus = value
                        blnUpdated = True
                    End If
                End SyncLock

                If blnUpdated Then RaiseEvent StatusUpdated(Me, value)
            End Set
        End Property

        ''' <summary>
        ''' Make ready to accepting connections.
        ''' </summary>
        ''' <remarks>
        ''' This method is implemented in derived classes to handle specific
        ''' opening logic, whether via serial port or Bluetooth.
        ''' </remarks>
        Public MustOverride Sub Open()

        ''' <summary>
        ''' Closes the sync.
        ''' </summary>
        ''' <remarks>
        ''' This method is implemented in derived classes to handle specific
        ''' closing logic, whether via serial port or Bluetooth.
        ''' </remarks>
        Public MustOverride Sub Close()
    End Class

    ''' <summary>
    ''' Handles synchronization over a serial connection.
    ''' </summary>
    ''' <remarks>
    ''' This class manages the physical COM port connection and processes
    ''' sync events using a SyncServer instance.
    ''' </remarks>
    Private Class SerialSync
        Inherits SyncBase
        Private m_strComPort As String = "COM1"
        Private m_intBaudRate As Integer = 150000
        Private m_strConnectionString As String
        Private m_spPort As SerialPort
        Private m_sStream As Stream


        Private WithEvents m_ssServer As SyncServer
        Private m_shHandler As SyncHandler

        ''' <summary>
        ''' Initializes the COM port for serial synchronization.
        ''' </summary>
        ''' <param name="strComPort">The COM port name (e.g., "COM1").</param>
        ''' <param name="strConnectionString">The database connection string.</param>
        ''' <param name="intBaudRate">The baud rate for the serial connection.</param>
        ''' <remarks>
        ''' This method sets up the connection parameters before opening the port.
        ''' </remarks>
        Public Sub InitComPort(ByVal strComPort As String, ByVal strConnectionString As String, Optional ByVal intBaudRate As Integer = 150000)
            m_strComPort = strComPort
            m_strConnectionString = strConnectionString
            m_intBaudRate = intBaudRate
        End Sub

        ''' <summary>
        ''' Opens the serial port and initializes the sync server.
        ''' </summary>
        ''' <remarks>
        ''' This method configures the SerialPort, opens it, and creates a SyncServer
        ''' instance to handle sync events over the serial connection.
        ''' </remarks>
        Public Overrides Sub Open()
            If m_shHandler Is Nothing Then m_shHandler = New SyncHandler(m_strConnectionString)
            If m_spPort Is Nothing Then
                m_spPort = New SerialPort(m_strComPort, m_intBaudRate, Parity.None, 8, StopBits.One)
                m_spPort.DtrEnable = False
                m_spPort.RtsEnable = False
                m_spPort.Handshake = Handshake.None
                Try
                    m_spPort.Open()
                Catch
                    m_spPort.Dispose()
                    m_spPort = Nothing
                    Throw
                End Try
                m_sStream = m_spPort.BaseStream

                m_ssServer = New SyncServer(m_sStream)


            End If
        End Sub

        ''' <summary>
        ''' Closes the serial port and releases the sync server and handler.
        ''' </summary>
        ''' <remarks>
        ''' This method disposes of the sync server, closes the stream and port, and
        ''' nullifies the handler to free resources.
        ''' </remarks>
        Public Overrides Sub Close()

            If m_ssServer IsNot Nothing Then
                m_ssServer.Dispose()
                m_ssServer = Nothing
            End If
            If m_sStream IsNot Nothing Then
                m_sStream.Close()
                m_sStream.Dispose()
                m_sStream = Nothing
            End If
            If m_spPort IsNot Nothing Then
                m_spPort.Close()
                m_spPort.Dispose()
                m_spPort = Nothing
            End If
            m_shHandler = Nothing
        End Sub

        ''' <summary>
        ''' Delegates data requested events to the sync handler for serial
        ''' communications.
        ''' </summary>
        ''' <param name="sender">The event source.</param>
        ''' <param name="e">The data event arguments containing request details.</param>
        ''' <remarks>
        ''' This method routes requests to the HandleDataRequested function in the
        ''' SyncHandler class.
        ''' </remarks>
        Private Sub m_ssServer_DataRequested(ByVal sender As Object, ByVal e As DataEventArgs) Handles m_ssServer.DataRequested
            m_shHandler.HandleDataRequested(e)
        End Sub

        ''' <summary>
        ''' Delegates data submitted events to the sync handler for serial
        ''' communications.
        ''' </summary>
        ''' <param name="sender">The event source.</param>
        ''' <param name="e">The data event arguments containing uploaded data.</param>
        ''' <remarks>
        ''' This method routes submissions to the HandleDataSubmitted function in the
        ''' SyncHandler class.
        ''' </remarks>
        Private Sub m_ssServer_DataSubmitted(ByVal sender As Object, ByVal e As DataEventArgs) Handles m_ssServer.DataSubmitted
            m_shHandler.HandleDataSubmitted(e)
        End Sub

        ''' <summary>
        ''' Updates the serial sync status based on server state changes.
        ''' </summary>
        ''' <param name="sender">The event source.</param>
        ''' <param name="e">The state update event arguments.</param>
        ''' <remarks>
        ''' This method sets the status to 'Idle', 'Sending data' or 'Receiving data'
        ''' based on the server state, including serial port details.
        ''' </remarks>
        Private Sub m_ssServer_ServerStateUpdated(ByVal sender As Object, ByVal e As ServerStateUpdatedEventArgs) Handles m_ssServer.ServerStateUpdated
            Select Case e.ServerState
                Case ServerState.Idle
                    Status = "Idle (" & Me.m_strComPort & ")"
                Case ServerState.DownloadRequestStarting
                    Status = "Sending data (" & Me.m_strComPort & ")"
                Case ServerState.DownloadRequestReceiving
                    Status = "Sending data (" & Me.m_strComPort & ")"
                Case ServerState.DownloadRequestProcessing
                    Status = "Sending data (" & Me.m_strComPort & ")"
                Case ServerState.DownloadRequestSending
                    Status = "Sending data (" & Me.m_strComPort & ")"
                Case ServerState.UploadRequestStarting
                    Status = "Receiving data (" & Me.m_strComPort & ")"
                Case ServerState.UploadRequestReceiving
                    Status = "Receiving data (" & Me.m_strComPort & ")"
                Case ServerState.UploadRequestProcessing
                    Status = "Receiving data (" & Me.m_strComPort & ")"
                Case ServerState.UploadRequestSending
                    Status = "Receiving data (" & Me.m_strComPort & ")"
            End Select
        End Sub
    End Class

    ''' <summary>
    ''' Manages Bluetooth connectivity for synchronization.
    ''' </summary>
    ''' <remarks>
    ''' This class handles Bluetooth client connections and integrates with
    ''' SyncServer for data exchange.
    ''' </remarks>
    Private Class BluetoothSync
        Inherits SyncBase
        Implements IDisposable

        Private Shared ReadOnly ServiceUuid As Guid = Guid.Parse("340bae29-4b63-455a-b18c-6119d7278e35")

        Private m_blListener As BluetoothListener
        Private m_tListenerThread As Thread

        Private m_shHandler As SyncHandler

        Private m_lstConnections As New List(Of Connection)

        Private m_blnDisposed As Boolean

        ''' <summary>
        ''' Initializes Bluetooth sync manager.
        ''' </summary>
        ''' <param name="strConnectionString">The database connection string.</param>
        ''' <remarks>
        ''' This method prepares the sync handler with the connection string.
        ''' </remarks>
        Public Sub InitBluetooth(ByVal strConnectionString As String)
            m_shHandler = New SyncHandler(strConnectionString)
        End Sub

        ''' <summary>
        ''' Open bluetooth 
        ''' </summary>
        ''' <remarks>
        ''' This method sets up the manager to accept Bluetooth connections
        ''' </remarks>
        Public Overrides Sub Open()
            Try


                m_blListener = New BluetoothListener(ServiceUuid)
                m_blListener.Start()

                m_tListenerThread = New Thread(AddressOf ListenerThread)
                m_tListenerThread.IsBackground = True
                m_tListenerThread.Name = "Bluetooth Listener"
                m_tListenerThread.Start()

                Status = "Bluetooth Listening..."
            Catch ex As Exception
                Status = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Closes the Bluetooth listener and all client connections.
        ''' </summary>
        ''' <remarks>
        ''' This method stops listening, disposes of all connections and updates the
        ''' status.
        ''' </remarks>
        Public Overrides Sub Close()
            Try


                If m_blListener IsNot Nothing Then
                    m_blListener.Stop()
                    m_blListener.Dispose()
                    m_blListener = Nothing
                End If

                Dim cConnections() As Connection
                SyncLock m_lstConnections
                    If True Then
                        cConnections = m_lstConnections.ToArray
                    End If
                End SyncLock

                For Each cConnection In cConnections
                    cConnection.Dispose()
                Next

                Status = "Bluetooth Closed."
            Catch ex As Exception
                Status = ex.Message
            End Try
        End Sub

        ''' <summary>
        ''' Runs the background thread for accepting Bluetooth client connections.
        ''' </summary>
        ''' <remarks>
        ''' This method continuously accepts clients while the manager is active,
        ''' creating new connections and adding them to the list.
        ''' </remarks>
        Private Sub ListenerThread()
            Try
                Do Until m_blnDisposed OrElse Not Equals(m_blListener?.Active, True)
                    Try
                        Dim bcClient = m_blListener.AcceptBluetoothClient()
                        Dim cConnection As New Connection(Me, bcClient, m_shHandler)
                        AddConnection(cConnection)
                    Catch
                    End Try
                Loop
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Adds a new client connection to the list.
        ''' </summary>
        ''' <param name="cConnection">The new connection.</param>
        ''' <remarks>
        ''' This method synchronizes access to the connections list.
        ''' </remarks>
        Private Sub AddConnection(ByVal cConnection As Connection)
            SyncLock m_lstConnections
                m_lstConnections.Add(cConnection)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Removes a client connection from the list.
        ''' </summary>
        ''' <param name="cConnection">The connection to remove.</param>
        ''' <remarks>
        ''' This method synchronizes access to the connections list to safely remove
        ''' a closed connection.
        ''' </remarks>
        Private Sub RemoveConnection(ByVal cConnection As Connection)
            SyncLock m_lstConnections
                m_lstConnections.Remove(cConnection)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Disposes of the Bluetooth manager and its resources.
        ''' </summary>
        ''' <param name="disposing">True if disposing managed resources.</param>
        ''' <remarks>
        ''' This method closes the manager and releases the sync handler, preventing
        ''' multiple disposals.
        ''' </remarks>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not m_blnDisposed Then
                m_blnDisposed = True
                If disposing Then
                    Close()
                    m_shHandler = Nothing
                End If
            End If
        End Sub

        ''' <summary>
        ''' Disposes of the Bluetooth manager and its resources.
        ''' </summary>
        ''' <remarks>
        ''' This method calls the overridable Dispose method and suppresses finalization
        ''' to free resources.
        ''' </remarks>
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' Represents a single Bluetooth client connection.
        ''' </summary>
        ''' <remarks>
        ''' This helper class manages a SyncServer for a specific Bluetooth client,
        ''' handling its lifecycle.
        ''' </remarks>
        Private Class Connection
            Implements IDisposable
            Private m_eEncoding As New UTF8Encoding(False)


            Private m_bsManager As BluetoothSync
            Private m_bcClient As BluetoothClient
            Private m_nsStream As NetworkStream

            Private WithEvents m_ssSyncServer As SyncServer

            Private m_shHandler As SyncHandler

            Private m_blnDisposed As Boolean

            ''' <summary>
            ''' Gets the synchronization server for this connection.
            ''' </summary>
            ''' <remarks>
            ''' This property provides access to the SyncServer instance handling data
            ''' exchange for this client.
            ''' </remarks>
            Public ReadOnly Property SyncServer As SyncServer
                Get
                    Return m_ssSyncServer
                End Get
            End Property

            ''' <summary>
            ''' Prepares the connection for synchronization.
            ''' </summary>
            ''' <param name="bsManager">The Bluetooth manager.</param>
            ''' <param name="bcClient">The Bluetooth client.</param>
            ''' <param name="shHandler">The sync handler.</param>
            ''' <remarks> 
            ''' This method reports the remote device in the status, opens a network
            ''' stream, and creates a SyncServer instance for data exchange.
            ''' </remarks>
            Public Sub New(ByVal bsManager As BluetoothSync, ByVal bcClient As BluetoothClient, ByVal shHandler As SyncHandler)
                m_bsManager = bsManager
                m_bcClient = bcClient
                m_shHandler = shHandler

                Me.m_bsManager.Status = String.Format("Connection from {0}", bcClient.RemoteMachineName)
                m_nsStream = bcClient.GetStream()
                m_ssSyncServer = New SyncServer(m_nsStream)
            End Sub

            ''' <summary>
            ''' Handles the event when the remote device disconnects during
            ''' synchronization.
            ''' </summary>
            ''' <param name="sender">The event source.</param>
            ''' <param name="e">Event arguments.</param>
            ''' <remarks>
            ''' This method sets the status to indicate sync completion and disposes
            ''' of the connection.
            ''' </remarks>
            Private Sub m_ssSyncServer_RemoteDisconnected(ByVal sender As Object, ByVal e As EventArgs) Handles m_ssSyncServer.RemoteDisconnected
                m_bsManager.Status = "Remote device disconnected (Sync Completed)"
                Dispose(True)
                m_bsManager.RemoveConnection(Me)
            End Sub

            ''' <summary>
            ''' Delegates data requested events to the sync handler for Bluetooth
            ''' communications.
            ''' </summary>
            ''' <param name="sender">The event source.</param>
            ''' <param name="e">The data event arguments containing request details.</param>
            ''' <remarks>
            ''' This method routes requests to the HandleDataRequested function in the
            ''' SyncHandler class.
            ''' </remarks>
            Private Sub m_ssServer_DataRequested(ByVal sender As Object, ByVal e As DataEventArgs) Handles m_ssSyncServer.DataRequested
                m_shHandler.HandleDataRequested(e)
            End Sub

            ''' <summary>
            ''' Delegates data submitted events to the sync handler for Bluetooth
            ''' communications.
            ''' </summary>
            ''' <param name="sender">The event source.</param>
            ''' <param name="e">The data event arguments containing uploaded data.</param>
            ''' <remarks>
            ''' This method routes submissions to the HandleDataSubmitted function in
            ''' the SyncHandler class.
            ''' </remarks>
            Private Sub m_ssServer_DataSubmitted(ByVal sender As Object, ByVal e As DataEventArgs) Handles m_ssSyncServer.DataSubmitted
                m_shHandler.HandleDataSubmitted(e)
            End Sub

            ''' <summary>
            ''' Disposes of the connection and its resources.
            ''' </summary>
            ''' <param name="disposing">True if disposing managed resources.</param>
            ''' <remarks>
            ''' This method closes the sync server, stream, and client connection,
            ''' preventing multiple disposals.
            ''' </remarks>
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not m_blnDisposed Then
                    If disposing Then
                        If m_ssSyncServer IsNot Nothing Then
                            m_ssSyncServer.Dispose()
                            m_ssSyncServer = Nothing
                        End If
                        If m_nsStream IsNot Nothing Then
                            m_nsStream.Close()
                            m_nsStream.Dispose()
                            m_nsStream = Nothing
                        End If
                        If m_bcClient IsNot Nothing Then
                            m_bcClient.Close()
                            m_bcClient.Dispose()
                            m_bcClient = Nothing
                        End If
                    End If
                    m_blnDisposed = True
                End If
            End Sub

            ''' <summary>
            ''' Disposes of the connection and its resources.
            ''' </summary>
            ''' <remarks>
            ''' This method calls the overridable Dispose method and suppresses
            ''' finalization to free resources.
            ''' </remarks>
            Public Sub Dispose() Implements IDisposable.Dispose
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' Handles synchronization events and data transfers.
    ''' </summary>
    ''' <remarks>
    ''' This class processes data requests and submissions, managing sync tables
    ''' and database interactions.
    ''' </remarks>
    Private Class SyncHandler

        Private m_strConnectionString As String


        ''' <summary>
        ''' Initializes the sync handler with a database connection string.
        ''' </summary>
        ''' <param name="strConnectionString">The database connection string.</param>
        ''' <remarks>
        ''' This constructor sets up the handler for managing sync operations.
        ''' </remarks>
        Public Sub New(ByVal strConnectionString As String)

            m_strConnectionString = strConnectionString
        End Sub

        ''' <summary>
        ''' Processes data request events to supply requested data.
        ''' </summary>
        ''' <param name="e">The data event arguments containing the request.</param>
        ''' <remarks>
        ''' This method retrieves data based on the requested table name and returns
        ''' it to the remote device.
        ''' </remarks>
        Public Sub HandleDataRequested(ByVal e As DataEventArgs)


            Select Case e.ResourceName
                Case "AssetCategory"
                    Dim lstData As List(Of DbAssetCategory)
                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbAssetCategory.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using
                    lstData.RemoveAll(Function(c) Not c.AssetCategoryIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "AssetType"
                    Dim lstData As List(Of DbAssetType)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbAssetType.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using


                    lstData.RemoveAll(Function(c) Not c.AssetTypeIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Condition"
                    Dim lstData As List(Of DbCondition)
                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbCondition.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using
                    lstData.RemoveAll(Function(c) Not c.ConditionIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Contact"
                    Dim lstData As List(Of DbContact)
                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbContact.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using
                    lstData.ForEach(Sub(c) c.ContactPicture = Nothing)
                    lstData.RemoveAll(Function(c) Not c.ContactIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Department"
                    Dim lstData As List(Of DbDepartment)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbDepartment.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using


                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Location"
                    Dim lstData As List(Of DbLocation)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbLocation.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using

                    lstData.RemoveAll(Function(c) Not c.LocationIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Reason"
                    Dim lstData As List(Of DbReason)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbReason.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using


                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Region"
                    Dim lstData As List(Of DbRegion)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbRegion.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using

                    lstData.RemoveAll(Function(c) Not c.RegionIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Site"
                    Dim lstData As List(Of DbSite)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbSite.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using


                    lstData.RemoveAll(Function(c) Not c.SiteIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Users"
                    Dim lstData As List(Of DbUsers)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbUsers.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using


                    lstData.RemoveAll(Function(c) Not c.UserIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "Zone"
                    Dim lstData As List(Of DbZone)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbZone.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using


                    lstData.RemoveAll(Function(c) Not c.ZoneIsActive)
                    e.Response = Compress(BinarySerializer.Serialize(lstData))
                Case "TransactionType"
                    Dim lstData As List(Of DbTransactionType)

                    Using cConnection As New SqlConnection(m_strConnectionString)
                        cConnection.Open()
                        lstData = DbTransactionType.LoadAll(cConnection, Nothing)
                        cConnection.Close()
                    End Using

                    e.Response = Compress(BinarySerializer.Serialize(lstData))
            End Select

            If e.Response IsNot Nothing Then
                RecordLog("Device downloading """ & e.ResourceName & """ (" & e.Response.Length & " bytes)")
            Else
                RecordLog("Device downloading """ & e.ResourceName & """ (Invalid object name)")
            End If
        End Sub

        ''' <summary>
        ''' Processes data submission events to upload device data.
        ''' </summary>
        ''' <param name="e">The data event arguments containing submitted data.</param>
        ''' <remarks>
        ''' This method deserializes submitted data based on the table name and loads
        ''' it into the database.
        ''' </remarks>
        Public Sub HandleDataSubmitted(ByVal e As DataEventArgs)
            Select Case e.ResourceName
                Case "Job"
                    Try

                        Dim lstResponseData As New List(Of DbJJob)

                        Dim lstData As List(Of DbJJob)
                        Dim objNewJob As DbJJob
                        Dim lstSavedData As New List(Of DbJJob)

                        Dim dicJobsByGuid As New Dictionary(Of Guid, DbJJob)
                        Dim dicJobsByID As New Dictionary(Of Long, DbJJob)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)
                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))
                            lstData = BinarySerializer.Deserialize(Of DbJJob)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)

                                For Each objCurrentJob In DbJJob.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicJobsByGuid(objCurrentJob.JobGuid) = objCurrentJob
                                    dicJobsByID(objCurrentJob.JobID) = objCurrentJob
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewJobData In lstData

                                        If dicJobsByID.ContainsKey(objNewJobData.JobID) Then
                                            objNewJob = dicJobsByID(objNewJobData.JobID)
                                        ElseIf dicJobsByGuid.ContainsKey(objNewJobData.JobGuid) Then
                                            objNewJob = dicJobsByGuid(objNewJobData.JobGuid)
                                        Else
                                            objNewJob = New DbJJob
                                        End If

                                        objNewJob.JobNumber = objNewJobData.JobNumber
                                        objNewJob.JobDate = objNewJobData.JobDate
                                        objNewJob.JobIsActive = objNewJobData.JobIsActive
                                        objNewJob.JobDescription = objNewJobData.JobDescription
                                        objNewJob.CompanyID = objNewJobData.CompanyID
                                        objNewJob.ContactID = objNewJobData.ContactID
                                        objNewJob.JobGuid = objNewJobData.JobGuid


                                        lstResponseData.Add(objNewJob)
                                        lstSavedData.Add(objNewJob)
                                    Next

                                    DbJJob.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)
                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedJobs(lstSavedData, lstClinetRowVersions, dicJobsByGuid)

                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try

                Case "Asset"
                    Try


                        Dim lstResponseData As New List(Of DbAsset)

                        Dim lstData As New List(Of DbAsset)
                        Dim objNewAsset As DbAsset
                        Dim lstSavedData As New List(Of DbAsset)

                        Dim dicAssetsByGuid As New Dictionary(Of Guid, DbAsset)
                        Dim dicAssetsByID As New Dictionary(Of Long, DbAsset)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)


                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))
                            lstData = BinarySerializer.Deserialize(Of DbAsset)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)

                                For Each objCurrentAsset In DbAsset.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicAssetsByGuid(objCurrentAsset.AssetGuid) = objCurrentAsset
                                    dicAssetsByID(objCurrentAsset.AssetID) = objCurrentAsset
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewAssetData In lstData

                                        If dicAssetsByID.ContainsKey(objNewAssetData.AssetID) Then
                                            objNewAsset = dicAssetsByID(objNewAssetData.AssetID)
                                        ElseIf dicAssetsByGuid.ContainsKey(objNewAssetData.AssetGuid) Then
                                            objNewAsset = dicAssetsByGuid(objNewAssetData.AssetGuid)
                                        Else
                                            objNewAsset = New DbAsset
                                        End If

                                        objNewAsset.LocationID = objNewAssetData.LocationID
                                        objNewAsset.DepartmentID = objNewAssetData.DepartmentID
                                        objNewAsset.AssetSerialNo = objNewAssetData.AssetSerialNo
                                        objNewAsset.ConditionID = objNewAssetData.ConditionID
                                        objNewAsset.AssetAdditionalInfo = objNewAssetData.AssetAdditionalInfo
                                        objNewAsset.MaintenanceID = objNewAssetData.MaintenanceID
                                        objNewAsset.AssetUserDefined1 = objNewAssetData.AssetUserDefined1
                                        objNewAsset.AssetUserDefined2 = objNewAssetData.AssetUserDefined2
                                        objNewAsset.AssetUserDefined3 = objNewAssetData.AssetUserDefined3
                                        objNewAsset.AssetUserDefined4 = objNewAssetData.AssetUserDefined4
                                        objNewAsset.AssetUserDefined5 = objNewAssetData.AssetUserDefined5
                                        objNewAsset.AssetUserDefined6 = objNewAssetData.AssetUserDefined6
                                        objNewAsset.AssetUserDefined7 = objNewAssetData.AssetUserDefined7
                                        objNewAsset.AssetUserDefined8 = objNewAssetData.AssetUserDefined8
                                        objNewAsset.AssetUserDefined9 = objNewAssetData.AssetUserDefined9
                                        objNewAsset.AssetUserDefined10 = objNewAssetData.AssetUserDefined10
                                        objNewAsset.AssetUserDefined11 = objNewAssetData.AssetUserDefined11
                                        objNewAsset.AssetUserDefined12 = objNewAssetData.AssetUserDefined12
                                        objNewAsset.AssetUserDefined13 = objNewAssetData.AssetUserDefined13
                                        objNewAsset.AssetUserDefined14 = objNewAssetData.AssetUserDefined14
                                        objNewAsset.AssetUserDefined15 = objNewAssetData.AssetUserDefined15
                                        objNewAsset.AssetTypeID = objNewAssetData.AssetTypeID
                                        objNewAsset.AssetNo = objNewAssetData.AssetNo
                                        objNewAsset.AssetIsDisposed = objNewAssetData.AssetIsDisposed
                                        objNewAsset.AssetPicture = objNewAssetData.AssetPicture
                                        objNewAsset.AssetIsMaintained = objNewAssetData.AssetIsMaintained
                                        objNewAsset.AssetDueBackDate = objNewAssetData.AssetDueBackDate
                                        objNewAsset.AssetIsCheckedOut = objNewAssetData.AssetIsCheckedOut
                                        objNewAsset.AssetNextMaintenance = objNewAssetData.AssetNextMaintenance
                                        objNewAsset.AssetIsConsumable = objNewAssetData.AssetIsConsumable
                                        objNewAsset.AssetCategoryCode = objNewAssetData.AssetCategoryCode
                                        objNewAsset.AssetItemCode = objNewAssetData.AssetItemCode
                                        objNewAsset.AssetItemBarCode = objNewAssetData.AssetItemBarCode
                                        objNewAsset.AssetGuid = objNewAssetData.AssetGuid

                                        lstResponseData.Add(objNewAsset)
                                        lstSavedData.Add(objNewAsset)
                                    Next

                                    DbAsset.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)

                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedAssets(lstSavedData, lstClinetRowVersions, dicAssetsByGuid)

                            lstSavedData.ForEach(Sub(a) a.AssetPicture = Nothing)
                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
                Case "Inventory"
                    Try


                        Dim lstResponseData As New List(Of DbInventory)

                        Dim lstData As New List(Of DbInventory)
                        Dim objNewInventory As DbInventory
                        Dim lstSavedData As New List(Of DbInventory)

                        Dim dicInventorisByGuid As New Dictionary(Of Guid, DbInventory)
                        Dim dicInventorisByID As New Dictionary(Of Long, DbInventory)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)

                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))

                            lstData = BinarySerializer.Deserialize(Of DbInventory)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicServerIDsByGuid = DbAsset.GetDeviceToServerTranslationByGuid(cConnection.Connection, cConnection.Transaction)

                                For Each objCurrentInventory In DbInventory.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicInventorisByGuid(objCurrentInventory.InventoryGuid) = objCurrentInventory
                                    dicInventorisByID(objCurrentInventory.InventoryID) = objCurrentInventory
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewInventoryData In lstData

                                        If dicInventorisByID.ContainsKey(objNewInventoryData.InventoryID) Then
                                            objNewInventory = dicInventorisByID(objNewInventoryData.InventoryID)
                                        ElseIf dicInventorisByGuid.ContainsKey(objNewInventoryData.InventoryGuid) Then
                                            objNewInventory = dicInventorisByGuid(objNewInventoryData.InventoryGuid)
                                        Else
                                            objNewInventory = New DbInventory
                                            Console.WriteLine(String.Format("Inventory Doesnt exist {0}", objNewInventoryData.InventoryID))
                                        End If

                                        If dicServerIDsByGuid.ContainsKey(objNewInventoryData.AssetGuidRef) Then


                                            objNewInventory.InventoryMinStockQty = objNewInventoryData.InventoryMinStockQty
                                            objNewInventory.InventoryMaxStockQty = objNewInventoryData.InventoryMaxStockQty
                                            objNewInventory.InventoryReorderStockQty = objNewInventoryData.InventoryReorderStockQty
                                            objNewInventory.InventoryPackedQty = objNewInventoryData.InventoryPackedQty
                                            objNewInventory.InventoryInStockQty = objNewInventoryData.InventoryInStockQty
                                            objNewInventory.AssetID = dicServerIDsByGuid(objNewInventoryData.AssetGuidRef)
                                            objNewInventory.InventoryUnit = objNewInventoryData.InventoryUnit
                                            objNewInventory.InventoryCost = objNewInventoryData.InventoryCost
                                            objNewInventory.LocationID = objNewInventoryData.LocationID

                                            objNewInventory.DepartmentID = objNewInventoryData.DepartmentID
                                            objNewInventory.InventorySync = objNewInventoryData.InventorySync
                                            objNewInventory.InventoryGuid = objNewInventoryData.InventoryGuid

                                            lstResponseData.Add(objNewInventory)
                                            lstSavedData.Add(objNewInventory)
                                        Else
                                            Console.WriteLine(String.Format("Inventory Doesnt exist {0}", objNewInventoryData.InventoryID))

                                        End If
                                    Next

                                    DbInventory.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)

                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedInventories(lstSavedData, lstClinetRowVersions, dicInventorisByGuid)
                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try

                Case "CheckIn"
                    Try


                        Dim lstResponseData As New List(Of DbCheckIn)

                        Dim lstData As New List(Of DbCheckIn)
                        Dim objNewCheckIn As DbCheckIn
                        Dim lstSavedData As New List(Of DbCheckIn)

                        Dim dicCheckInsByGuid As New Dictionary(Of Guid, DbCheckIn)
                        Dim dicCheckInsByID As New Dictionary(Of Long, DbCheckIn)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)

                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))
                            lstData = BinarySerializer.Deserialize(Of DbCheckIn)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicServerIDsByAssetNo = DbAsset.GetDeviceToServerTranslationByID(cConnection.Connection, cConnection.Transaction)
                                For Each objCurrentCheckIn In DbCheckIn.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicCheckInsByGuid(objCurrentCheckIn.MobileCheckInGuid) = objCurrentCheckIn
                                    dicCheckInsByID(objCurrentCheckIn.MobileCheckInID) = objCurrentCheckIn
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewCheckInData In lstData

                                        If dicCheckInsByID.ContainsKey(objNewCheckInData.MobileCheckInID) Then
                                            objNewCheckIn = dicCheckInsByID(objNewCheckInData.MobileCheckInID)
                                        ElseIf dicCheckInsByGuid.ContainsKey(objNewCheckInData.MobileCheckInGuid) Then
                                            objNewCheckIn = dicCheckInsByGuid(objNewCheckInData.MobileCheckInGuid)
                                        Else
                                            objNewCheckIn = New DbCheckIn
                                        End If
                                        If dicServerIDsByAssetNo.ContainsKey(objNewCheckInData.MobileCheckInAssetNo) Then


                                            objNewCheckIn.MobileCheckInAssetNo = objNewCheckInData.MobileCheckInAssetNo
                                            objNewCheckIn.MobileCheckInScannedDate = objNewCheckInData.MobileCheckInScannedDate

                                            objNewCheckIn.MobileCheckInGuid = objNewCheckInData.MobileCheckInGuid

                                            lstResponseData.Add(objNewCheckIn)
                                            lstSavedData.Add(objNewCheckIn)
                                        End If
                                    Next

                                    DbCheckIn.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)

                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedCheckIns(lstSavedData, lstClinetRowVersions, dicCheckInsByGuid)

                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
                Case "InvCheckIn"
                    Try


                        Dim lstResponseData As New List(Of DbInvCheckIn)

                        Dim lstData As New List(Of DbInvCheckIn)
                        Dim objNewInvCheckIn As DbInvCheckIn
                        Dim lstSavedData As New List(Of DbInvCheckIn)

                        Dim dicInvCheckInsByGuid As New Dictionary(Of Guid, DbInvCheckIn)
                        Dim dicInvCheckInsByID As New Dictionary(Of Long, DbInvCheckIn)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)

                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))

                            lstData = BinarySerializer.Deserialize(Of DbInvCheckIn)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicServerIDsByAssetNo = DbAsset.GetDeviceToServerTranslationByID(cConnection.Connection, cConnection.Transaction)
                                For Each objCurrentInvCheckIn In DbInvCheckIn.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicInvCheckInsByGuid(objCurrentInvCheckIn.MobileInvCheckInGuid) = objCurrentInvCheckIn
                                    dicInvCheckInsByID(objCurrentInvCheckIn.MobileInvCheckInID) = objCurrentInvCheckIn
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewInvCheckInData In lstData

                                        If dicInvCheckInsByID.ContainsKey(objNewInvCheckInData.MobileInvCheckInID) Then
                                            objNewInvCheckIn = dicInvCheckInsByID(objNewInvCheckInData.MobileInvCheckInID)
                                        ElseIf dicInvCheckInsByGuid.ContainsKey(objNewInvCheckInData.MobileInvCheckInGuid) Then
                                            objNewInvCheckIn = dicInvCheckInsByGuid(objNewInvCheckInData.MobileInvCheckInGuid)
                                        Else
                                            objNewInvCheckIn = New DbInvCheckIn
                                        End If
                                        If dicServerIDsByAssetNo.ContainsKey(objNewInvCheckInData.MobileInvCheckInAssetNo) Then


                                            objNewInvCheckIn.MobileInvCheckInAssetNo = objNewInvCheckInData.MobileInvCheckInAssetNo
                                            objNewInvCheckIn.MobileInvCheckInScannedDate = objNewInvCheckInData.MobileInvCheckInScannedDate
                                            objNewInvCheckIn.MobileInvCheckInQty = objNewInvCheckInData.MobileInvCheckInQty
                                            objNewInvCheckIn.MobileInvCheckInSite = objNewInvCheckInData.MobileInvCheckInSite
                                            objNewInvCheckIn.MobileInvCheckInLocation = objNewInvCheckInData.MobileInvCheckInLocation
                                            objNewInvCheckIn.MobileInvCheckInGuid = objNewInvCheckInData.MobileInvCheckInGuid


                                            lstResponseData.Add(objNewInvCheckIn)
                                            lstSavedData.Add(objNewInvCheckIn)
                                        End If
                                    Next

                                    DbInvCheckIn.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)

                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedInvCheckIns(lstSavedData, lstClinetRowVersions, dicInvCheckInsByGuid)

                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
                Case "CheckOut"
                    Try


                        Dim lstResponseData As New List(Of DbCheckOut)

                        Dim lstData As New List(Of DbCheckOut)
                        Dim objNewCheckOut As DbCheckOut
                        Dim lstSavedData As New List(Of DbCheckOut)

                        Dim dicCheckOutsByGuid As New Dictionary(Of Guid, DbCheckOut)
                        Dim dicCheckOutsByID As New Dictionary(Of Long, DbCheckOut)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)

                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))
                            lstData = BinarySerializer.Deserialize(Of DbCheckOut)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicServerIDsByAssetNo = DbAsset.GetDeviceToServerTranslationByID(cConnection.Connection, cConnection.Transaction)
                                For Each objCurrentCheckOut In DbCheckOut.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicCheckOutsByGuid(objCurrentCheckOut.MobileCheckOutGuid) = objCurrentCheckOut
                                    dicCheckOutsByID(objCurrentCheckOut.MobileCheckOutID) = objCurrentCheckOut
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewCheckOutData In lstData

                                        If dicCheckOutsByID.ContainsKey(objNewCheckOutData.MobileCheckOutID) Then
                                            objNewCheckOut = dicCheckOutsByID(objNewCheckOutData.MobileCheckOutID)
                                        ElseIf dicCheckOutsByGuid.ContainsKey(objNewCheckOutData.MobileCheckOutGuid) Then
                                            objNewCheckOut = dicCheckOutsByGuid(objNewCheckOutData.MobileCheckOutGuid)
                                        Else
                                            objNewCheckOut = New DbCheckOut
                                        End If
                                        If dicServerIDsByAssetNo.ContainsKey(objNewCheckOutData.MobileCheckOutAssetNo) Then

                                            objNewCheckOut.ContactID = objNewCheckOutData.ContactID
                                            objNewCheckOut.MobileCheckOutAssetNo = objNewCheckOutData.MobileCheckOutAssetNo
                                            objNewCheckOut.MobileCheckOutDueDate = objNewCheckOutData.MobileCheckOutDueDate
                                            objNewCheckOut.MobileCheckOutScannedDate = objNewCheckOutData.MobileCheckOutScannedDate
                                            objNewCheckOut.MobileCheckOutGuid = objNewCheckOutData.MobileCheckOutGuid


                                            lstResponseData.Add(objNewCheckOut)
                                            lstSavedData.Add(objNewCheckOut)
                                        End If
                                    Next

                                    DbCheckOut.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)

                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedCheckOuts(lstSavedData, lstClinetRowVersions, dicCheckOutsByGuid)

                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
                Case "InvCheckOut"
                    Try
                        Dim lstResponseData As New List(Of DbInvCheckOut)

                        Dim lstData As New List(Of DbInvCheckOut)
                        Dim objNewInvCheckOut As DbInvCheckOut
                        Dim lstSavedData As New List(Of DbInvCheckOut)

                        Dim dicInvCheckOutsByGuid As New Dictionary(Of Guid, DbInvCheckOut)
                        Dim dicInvCheckOutsByID As New Dictionary(Of Long, DbInvCheckOut)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)

                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))

                            lstData = BinarySerializer.Deserialize(Of DbInvCheckOut)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicServerIDsByAssetNo = DbAsset.GetDeviceToServerTranslationByID(cConnection.Connection, cConnection.Transaction)
                                For Each objCurrentInvCheckOut In DbInvCheckOut.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicInvCheckOutsByGuid(objCurrentInvCheckOut.MobileInvCheckOutGuid) = objCurrentInvCheckOut
                                    dicInvCheckOutsByID(objCurrentInvCheckOut.MobileInvCheckOutID) = objCurrentInvCheckOut
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewInvCheckOutData In lstData

                                        If dicInvCheckOutsByID.ContainsKey(objNewInvCheckOutData.MobileInvCheckOutID) Then
                                            objNewInvCheckOut = dicInvCheckOutsByID(objNewInvCheckOutData.MobileInvCheckOutID)
                                        ElseIf dicInvCheckOutsByGuid.ContainsKey(objNewInvCheckOutData.MobileInvCheckOutGuid) Then
                                            objNewInvCheckOut = dicInvCheckOutsByGuid(objNewInvCheckOutData.MobileInvCheckOutGuid)
                                        Else
                                            objNewInvCheckOut = New DbInvCheckOut
                                        End If
                                        If dicServerIDsByAssetNo.ContainsKey(objNewInvCheckOutData.MobileInvCheckOutAssetNo) Then


                                            objNewInvCheckOut.ContactID = objNewInvCheckOutData.ContactID
                                            objNewInvCheckOut.MobileInvCheckOutAssetNo = objNewInvCheckOutData.MobileInvCheckOutAssetNo
                                            objNewInvCheckOut.MobileInvCheckOutDueDate = objNewInvCheckOutData.MobileInvCheckOutDueDate
                                            objNewInvCheckOut.MobileInvCheckOutScannedDate = objNewInvCheckOutData.MobileInvCheckOutScannedDate
                                            objNewInvCheckOut.MobileInvCheckOutQty = objNewInvCheckOutData.MobileInvCheckOutQty
                                            objNewInvCheckOut.MobileInvCheckOutSite = objNewInvCheckOutData.MobileInvCheckOutSite
                                            objNewInvCheckOut.MobileInvCheckOutLocation = objNewInvCheckOutData.MobileInvCheckOutLocation
                                            objNewInvCheckOut.MobileInvCheckOutGuid = objNewInvCheckOutData.MobileInvCheckOutGuid


                                            lstResponseData.Add(objNewInvCheckOut)
                                            lstSavedData.Add(objNewInvCheckOut)
                                        End If
                                    Next

                                    DbInvCheckOut.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)

                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedInvCheckOuts(lstSavedData, lstClinetRowVersions, dicInvCheckOutsByGuid)
                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
                Case "Move"
                    Try


                        Dim lstResponseData As New List(Of DbMove)

                        Dim lstData As New List(Of DbMove)
                        Dim objNewMove As DbMove
                        Dim lstSavedData As New List(Of DbMove)

                        Dim dicMovesByGuid As New Dictionary(Of Guid, DbMove)
                        Dim dicMovesByID As New Dictionary(Of Long, DbMove)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)

                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))

                            lstData = BinarySerializer.Deserialize(Of DbMove)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicServerIDsByAssetNo = DbAsset.GetDeviceToServerTranslationByID(cConnection.Connection, cConnection.Transaction)
                                For Each objCurrentMove In DbMove.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicMovesByGuid(objCurrentMove.eaMobileMoveGuid) = objCurrentMove
                                    dicMovesByID(objCurrentMove.eaMobileMoveID) = objCurrentMove
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewMoveData In lstData

                                        If dicMovesByID.ContainsKey(objNewMoveData.eaMobileMoveID) Then
                                            objNewMove = dicMovesByID(objNewMoveData.eaMobileMoveID)
                                        ElseIf dicMovesByGuid.ContainsKey(objNewMoveData.eaMobileMoveGuid) Then
                                            objNewMove = dicMovesByGuid(objNewMoveData.eaMobileMoveGuid)
                                        Else
                                            objNewMove = New DbMove
                                        End If
                                        If dicServerIDsByAssetNo.ContainsKey(objNewMoveData.eaMobileMoveAssetNo) Then

                                            objNewMove.eaMobileMoveAssetNo = objNewMoveData.eaMobileMoveAssetNo
                                            objNewMove.eaMobileMoveSiteCode = objNewMoveData.eaMobileMoveSiteCode
                                            objNewMove.eaMobileMoveLocationCode = objNewMoveData.eaMobileMoveLocationCode
                                            objNewMove.eaMobileMoveIsConsumable = objNewMoveData.eaMobileMoveIsConsumable
                                            objNewMove.eaMobileMoveQuantity = objNewMoveData.eaMobileMoveQuantity
                                            objNewMove.eaMobileMoveFromSite = objNewMoveData.eaMobileMoveFromSite
                                            objNewMove.eaMobileMoveFromLocation = objNewMoveData.eaMobileMoveFromLocation


                                            objNewMove.eaMobileMoveGuid = objNewMoveData.eaMobileMoveGuid


                                            lstResponseData.Add(objNewMove)
                                            lstSavedData.Add(objNewMove)
                                        End If
                                    Next

                                    DbMove.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)

                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedMoves(lstSavedData, lstClinetRowVersions, dicMovesByGuid)

                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
                Case "Transaction"
                    Try
                        Dim lstResponseData As New List(Of DbTransaction)

                        Dim lstSavedData As New List(Of DbTransaction)
                        Dim lstData As New List(Of DbTransaction)
                        Dim objNewTransaction As DbTransaction
                        Dim objPrevTrans As New List(Of DbTransaction)
                        Dim lstAssetIDs As List(Of String)
                        Dim dicAssetsByGuid As New Dictionary(Of Guid, DbTransaction)
                        Dim dicAssetsByID As New Dictionary(Of Long, DbTransaction)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)
                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))

                            lstData = BinarySerializer.Deserialize(Of DbTransaction)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)
                            lstAssetIDs = New List(Of String)
                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicServerIDsByAssetNo = DbAsset.GetDeviceToServerTranslationByGuid(cConnection.Connection, cConnection.Transaction)
                                For Each objCurrentTransaction In DbTransaction.LoadAll(cConnection.Connection, cConnection.Transaction)
                                    dicAssetsByGuid(objCurrentTransaction.TransactionGuid) = objCurrentTransaction
                                    dicAssetsByID(objCurrentTransaction.TransactionID) = objCurrentTransaction
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewTransactionData In lstData

                                        If dicAssetsByID.ContainsKey(objNewTransactionData.TransactionID) Then
                                            objNewTransaction = dicAssetsByID(objNewTransactionData.TransactionID)
                                        ElseIf dicAssetsByGuid.ContainsKey(objNewTransactionData.TransactionGuid) Then
                                            objNewTransaction = dicAssetsByGuid(objNewTransactionData.TransactionGuid)
                                        Else
                                            objNewTransaction = New DbTransaction
                                        End If
                                        If dicServerIDsByAssetNo.ContainsKey(objNewTransactionData.AssetGuidRef) Then

                                            objNewTransaction.TransactionDate = objNewTransactionData.TransactionDate
                                            objNewTransaction.TransactionLocationToID = objNewTransactionData.TransactionLocationToID
                                            objNewTransaction.TransactionLocationFromID = objNewTransactionData.TransactionLocationFromID
                                            objNewTransaction.AssetID = dicServerIDsByAssetNo(objNewTransactionData.AssetGuidRef)
                                            objNewTransaction.UserID = objNewTransactionData.UserID
                                            objNewTransaction.ReasonID = objNewTransactionData.ReasonID
                                            objNewTransaction.TransactionComments = objNewTransactionData.TransactionComments
                                            objNewTransaction.TransactionTypeID = objNewTransactionData.TransactionTypeID
                                            objNewTransaction.TransactionPO = objNewTransactionData.TransactionPO
                                            objNewTransaction.TransactionInvoice = objNewTransactionData.TransactionInvoice
                                            objNewTransaction.TransactionAssignedTo = objNewTransactionData.TransactionAssignedTo
                                            objNewTransaction.TransactionCost = objNewTransactionData.TransactionCost
                                            objNewTransaction.TransactionAssignedType = objNewTransactionData.TransactionAssignedType
                                            objNewTransaction.ContactID = objNewTransactionData.ContactID
                                            objNewTransaction.TransactionIsCurrent = objNewTransactionData.TransactionIsCurrent
                                            objNewTransaction.TransactionIsCost = objNewTransactionData.TransactionIsCost
                                            objNewTransaction.TransactionIsUpdated = objNewTransactionData.TransactionIsUpdated
                                            objNewTransaction.TransactionDue = objNewTransactionData.TransactionDue
                                            objNewTransaction.TransactionGuid = objNewTransactionData.TransactionGuid

                                            lstSavedData.Add(objNewTransaction)

                                            If objNewTransaction.TransactionTypeID = 3 And objNewTransaction.TransactionIsCurrent Then
                                                lstAssetIDs.Add(objNewTransaction.AssetID.ToString)
                                            End If
                                        Else
                                            LogError(String.Format("Cant find {0} for transaction {1}", objNewTransactionData.AssetGuidRef, objNewTransactionData.TransactionID))
                                        End If
                                    Next

                                    If lstAssetIDs.Count > 0 Then
                                        Using cConnection2 As New SqlConnection(m_strConnectionString)
                                            cConnection2.Open()
                                            objPrevTrans = DbTransaction.LoadPreviousCheckOutsByAssets(cConnection2, lstAssetIDs)
                                            cConnection2.Close()
                                        End Using

                                        For Each objPrevTran In objPrevTrans
                                            objPrevTran.TransactionIsCurrent = False
                                        Next

                                        DbTransaction.Save(objPrevTrans, cConnection.Connection, cConnection.Transaction)

                                    End If

                                    DbTransaction.Save(lstSavedData, cConnection.Connection, cConnection.Transaction)
                                End If
                                cConnection.Commit()

                            End Using

                            Using cConnection3 As New SqlConnection(m_strConnectionString)
                                cConnection3.Open()
                                lstResponseData = DbTransaction.LoadAllLatestForAssetID(cConnection3, Nothing)
                                cConnection3.Close()
                            End Using

                            e.Response = Compress(BinarySerializer.Serialize(lstResponseData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
                Case "Consume"


                    Try


                        Dim lstResponseData As New List(Of DbConsume)
                        Dim lstData As New List(Of DbConsume)
                        Dim objNewConsume As DbConsume
                        Dim lstSavedData As New List(Of DbConsume)
                        Dim lstConsumesScanedWhileCheckedOut As New List(Of DbConsume)
                        Dim listAssetsCheckedOut As New List(Of String)
                        Dim dicConsumesByGuid As New Dictionary(Of Guid, DbConsume)
                        Dim dicConsumesByID As New Dictionary(Of Long, DbConsume)

                        Dim lstClinetRowVersions As List(Of TableDownloadRowVersion)

                        If e.Request IsNot Nothing Then

                            Dim mbData As New MultiBlock(Decompress(e.Request))
                            lstData = BinarySerializer.Deserialize(Of DbConsume)(mbData.DequeueBlock)
                            lstClinetRowVersions = BinarySerializer.Deserialize(Of TableDownloadRowVersion)(mbData.DequeueBlock)

                            Using cConnection As New DbConnection(m_strConnectionString)
                                Dim dicJobIdsbyGuid = DbJJob.GetDeviceToServerTranslationByGuid(cConnection.Connection, cConnection.Transaction)
                                Dim dicJobIdsbyAssetGuid = DbAsset.GetDeviceToServerTranslationByGuid(cConnection.Connection, cConnection.Transaction)
                                For Each objCurrentConsume In DbConsume.LoadAll(cConnection.Connection, cConnection.Transaction)

                                    dicConsumesByGuid(objCurrentConsume.ConsumeGuid) = objCurrentConsume
                                    dicConsumesByID(objCurrentConsume.ConsumeID) = objCurrentConsume
                                Next

                                If lstData.Count > 0 Then
                                    For Each objNewConsumeData In lstData

                                        If dicConsumesByID.ContainsKey(objNewConsumeData.ConsumeID) Then
                                            objNewConsume = dicConsumesByID(objNewConsumeData.ConsumeID)
                                        ElseIf dicConsumesByGuid.ContainsKey(objNewConsumeData.ConsumeGuid) Then
                                            objNewConsume = dicConsumesByGuid(objNewConsumeData.ConsumeGuid)
                                        Else
                                            objNewConsume = New DbConsume
                                        End If
                                        If dicJobIdsbyGuid.ContainsKey(objNewConsumeData.JobGuidRef) AndAlso dicJobIdsbyAssetGuid.ContainsKey(objNewConsumeData.AssetGuidRef) Then

                                            objNewConsume.ConsumedDate = objNewConsumeData.ConsumedDate
                                            objNewConsume.JobID = dicJobIdsbyGuid(objNewConsumeData.JobGuidRef)
                                            objNewConsume.AssetID = dicJobIdsbyAssetGuid(objNewConsumeData.AssetGuidRef)
                                            objNewConsume.AssetIsConsumable = objNewConsumeData.AssetIsConsumable
                                            objNewConsume.Quantity = objNewConsumeData.Quantity
                                            objNewConsume.ConsumeGuid = objNewConsumeData.ConsumeGuid
                                            objNewConsume.LocationName = objNewConsumeData.LocationName
                                            objNewConsume.LocationID = objNewConsumeData.LocationID
                                            objNewConsume.ContactID = objNewConsumeData.ContactID


                                            lstResponseData.Add(objNewConsume)
                                            lstSavedData.Add(objNewConsume)
                                        End If
                                    Next

                                    DbConsume.Save(lstResponseData, cConnection.Connection, cConnection.Transaction)
                                End If
                                cConnection.Commit()
                            End Using


                            LoadChangedConsumedParts(lstSavedData, lstClinetRowVersions, dicConsumesByGuid)

                            e.Response = Compress(BinarySerializer.Serialize(lstSavedData))

                        End If
                    Catch ex As Exception
                        RecordLog(String.Format("Syncing {0} Failed", e.ResourceName))
                        LogError(ex.Message)
                    End Try
            End Select
            RecordLog("Device uploaded """ & e.ResourceName & """ (" & If(e.Request Is Nothing, 0, e.Request.Length) & " bytes)")
        End Sub

        ''' <summary>
        ''' Loads changed assets into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicAssetsByGuid">The asset data by GUID.</param>
        ''' <remarks>
        ''' This method adds assets to the response list if their versions differ from
        ''' the client's, avoiding duplicates.
        ''' </remarks>
        Private Sub LoadChangedAssets(ByVal lstResponseData As List(Of DbAsset), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicAssetsByGuid As Dictionary(Of Guid, DbAsset))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any asset data that has changed since the
            '' last client pull.
            For Each objData In dicAssetsByGuid.Values
                If dicRequest.ContainsKey(objData.AssetGuid) Then
                    If dicRequest(objData.AssetGuid) <> objData.AssetRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed inventories into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicInventorisByGuid">The inventory data by GUID.</param>
        ''' <remarks>
        ''' This method adds inventories to the response list if their versions differ.
        ''' </remarks>
        Private Sub LoadChangedInventories(ByVal lstResponseData As List(Of DbInventory), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicInventorisByGuid As Dictionary(Of Guid, DbInventory))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any inventory data that has changed since the
            '' last client pull.
            For Each objData In dicInventorisByGuid.Values
                If dicRequest.ContainsKey(objData.InventoryGuid) Then
                    If dicRequest(objData.InventoryGuid) <> objData.InventoryRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed check-ins into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicCheckInsByGuid">The check-in data by GUID.</param>
        ''' <remarks>
        ''' This method adds check-ins to the response list if their versions differ.
        ''' </remarks>
        Private Sub LoadChangedCheckIns(ByVal lstResponseData As List(Of DbCheckIn), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicCheckInsByGuid As Dictionary(Of Guid, DbCheckIn))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any check-in data that has changed since the
            '' last client pull.
            For Each objData In dicCheckInsByGuid.Values
                If dicRequest.ContainsKey(objData.MobileCheckInGuid) Then
                    If dicRequest(objData.MobileCheckInGuid) <> objData.MobileCheckInRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed inventory check-ins into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicInvCheckInsByGuid">The inventory check-in data by GUID.</param>
        ''' <remarks>
        ''' This method adds inventory check-ins to the response list if their versions
        ''' differ.
        ''' </remarks>
        Private Sub LoadChangedInvCheckIns(ByVal lstResponseData As List(Of DbInvCheckIn), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicInvCheckInsByGuid As Dictionary(Of Guid, DbInvCheckIn))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any inventory check-in data that has changed since the
            '' last client pull.
            For Each objData In dicInvCheckInsByGuid.Values
                If dicRequest.ContainsKey(objData.MobileInvCheckInGuid) Then
                    If dicRequest(objData.MobileInvCheckInGuid) <> objData.MobileInvCheckInRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed check-outs into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicCheckOutsByGuid">The check-out data by GUID.</param>
        ''' <remarks>
        ''' This method adds check-outs to the response list if their versions differ.
        ''' </remarks>
        Private Sub LoadChangedCheckOuts(ByVal lstResponseData As List(Of DbCheckOut), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicCheckOutsByGuid As Dictionary(Of Guid, DbCheckOut))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any check-out data that has changed since the
            '' last client pull.
            For Each objData In dicCheckOutsByGuid.Values
                If dicRequest.ContainsKey(objData.MobileCheckOutGuid) Then
                    If dicRequest(objData.MobileCheckOutGuid) <> objData.MobileCheckOutRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed inventory check-outs into the response data based on row
        ''' versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicInvCheckOutsByGuid">The inventory check-out data by
        ''' GUID.</param>
        ''' <remarks>
        ''' This method adds inventory check-outs to the response list if their versions
        ''' differ.
        ''' </remarks>
        Private Sub LoadChangedInvCheckOuts(ByVal lstResponseData As List(Of DbInvCheckOut), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicInvCheckOutsByGuid As Dictionary(Of Guid, DbInvCheckOut))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any inventory check-out data that has changed since the
            '' last client pull.
            For Each objData In dicInvCheckOutsByGuid.Values
                If dicRequest.ContainsKey(objData.MobileInvCheckOutGuid) Then
                    If dicRequest(objData.MobileInvCheckOutGuid) <> objData.MobileInvCheckOutRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed moves into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicMovesByGuid">The move data by GUID.</param>
        ''' <remarks>
        ''' This method adds moves to the response list if their versions differ.
        ''' </remarks>
        Private Sub LoadChangedMoves(ByVal lstResponseData As List(Of DbMove), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicMovesByGuid As Dictionary(Of Guid, DbMove))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any move data that has changed since the
            '' last client pull.
            For Each objData In dicMovesByGuid.Values
                If dicRequest.ContainsKey(objData.eaMobileMoveGuid) Then
                    If dicRequest(objData.eaMobileMoveGuid) <> objData.eaMobileMoveRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed consumed parts into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicConsumesByGuid">The consumed part data by GUID.</param>
        ''' <remarks>
        ''' This method adds consumed parts to the response list if their versions
        ''' differ.
        ''' </remarks>
        Private Sub LoadChangedConsumedParts(ByVal lstResponseData As List(Of DbConsume), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicConsumesByGuid As Dictionary(Of Guid, DbConsume))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any consume part data that has changed since the last client pull.
            For Each objData In dicConsumesByGuid.Values
                If dicRequest.ContainsKey(objData.ConsumeGuid) Then
                    If dicRequest(objData.ConsumeGuid) <> objData.ConsumeRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Loads changed jobs into the response data based on row versions.
        ''' </summary>
        ''' <param name="lstResponseData">The list to populate with changed data.</param>
        ''' <param name="lstRequest">The client's row versions.</param>
        ''' <param name="dicJobsByGuid">The job data by GUID.</param>
        ''' <remarks>
        ''' This method adds jobs to the response list if their versions differ from
        ''' the client's, avoiding duplicates.
        ''' </remarks>
        Private Sub LoadChangedJobs(ByVal lstResponseData As List(Of DbJJob), ByVal lstRequest As List(Of TableDownloadRowVersion), ByVal dicJobsByGuid As Dictionary(Of Guid, DbJJob))

            '' Load the client table version numbers.
            Dim dicRequest As New Dictionary(Of Guid, ULong)
            For Each objRowVersion In lstRequest
                dicRequest(objRowVersion.ID) = objRowVersion.Version
            Next

            '' Find any job data that has changed since the
            '' last client pull.
            For Each objData In dicJobsByGuid.Values
                If dicRequest.ContainsKey(objData.JobGuid) Then
                    If dicRequest(objData.JobGuid) <> objData.JobRowVersion Then
                        If Not lstResponseData.Contains(objData) Then
                            lstResponseData.Add(objData)
                        End If
                    End If
                Else
                    If Not lstResponseData.Contains(objData) Then
                        lstResponseData.Add(objData)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Compresses data using Deflate.
        ''' </summary>
        ''' <param name="abytData">The byte array to compress.</param>
        ''' <returns>The compressed byte array.</returns>
        ''' <remarks>
        ''' This method uses DeflateStream to create a smaller byte array for
        ''' efficient transfer.
        ''' </remarks>
        Private Shared Function Compress(ByVal abytData() As Byte) As Byte()
            Using msOutput As New MemoryStream
                Using dsCompress As New DeflateStream(msOutput, CompressionMode.Compress)
                    Using msInput As New MemoryStream(abytData)
                        msInput.CopyTo(dsCompress)
                    End Using
                End Using
                Return msOutput.ToArray
            End Using
        End Function

        ''' <summary>
        ''' Decompresses data using Deflate.
        ''' </summary>
        ''' <param name="abytData">The byte array to decompress.</param>
        ''' <returns>The original byte array.</returns>
        ''' <remarks>
        ''' This method returns the original data from a compressed byte array.
        ''' </remarks>
        Private Shared Function Decompress(ByVal abytData() As Byte) As Byte()
            Using msInput As New MemoryStream(abytData)
                Using dsCompress As New DeflateStream(msInput, CompressionMode.Decompress)
                    Using msOutput As New MemoryStream
                        dsCompress.CopyTo(msOutput)
                        Return msOutput.ToArray
                    End Using
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Writes a log line to the console.
        ''' </summary>
        ''' <param name="strLine">The line to write.</param>
        Private Sub RecordLog(ByVal strLine As String)
            Console.WriteLine(strLine)
        End Sub

        ''' <summary>
        ''' Holds the row version a client has for a single row.
        ''' </summary>
        Private Class TableDownloadRowVersion
            ''' <summary>
            ''' Gets or sets the unique identifier for the row.
            ''' </summary>
            Public Property ID As Guid
            ''' <summary>
            ''' Gets or sets the row's version for conflict resolution.
            ''' </summary>
            Public Property Version As ULong
            ''' <summary>
            ''' Initializes a new instance with default values.
            ''' </summary>
            Public Sub New()
            End Sub

            ''' <summary>
            ''' Initializes a new instance with specified ID and version.
            ''' </summary>
            ''' <param name="gID">The row's unique identifier.</param>
            ''' <param name="lngVersion">The row's version.</param>
            Public Sub New(ByVal gID As Guid, ByVal lngVersion As ULong)
                ID = gID
                Version = lngVersion
            End Sub
        End Class
    End Class

    Public Event SerialStatusUpdated As EventHandler(Of String)
    Public Event BluetoothStatusUpdated As EventHandler(Of String)

    Private WithEvents m_ssSerial As SerialSync
    Private WithEvents m_bsBluetooth As BluetoothSync

    Private m_strSerialStatus As String = "Idle"
    Private m_strBluetoothStatus As String = "Idle"


    ''' <summary>
    ''' Gets the serial sync status, making it thread-safe.
    ''' </summary>
    ''' <remarks>
    ''' This property uses a SyncLock to ensure safe access to the underlying status
    ''' field and raises SerialStatusUpdated when it changes.
    ''' </remarks>
    Public Property SerialStatus As String
        Get
            SyncLock Me
                Return m_strSerialStatus
            End SyncLock
        End Get
        Private Set(ByVal value As String)
            Dim blnUpdated As Boolean

            SyncLock Me
                If Not Equals(m_strSerialStatus, value) Then
                    m_strSerialStatus = value
                    blnUpdated = True
                End If
            End SyncLock

            If blnUpdated Then RaiseEvent SerialStatusUpdated(Me, value)
        End Set
    End Property

    ''' <summary>
    ''' Gets the Bluetooth sync status, making it thread-safe.
    ''' </summary>
    ''' <remarks>
    ''' This property uses a SyncLock to ensure safe access to the underlying status
    ''' field and raises BluetoothStatusUpdated when it changes.
    ''' </remarks>
    Public Property BluetoothStatus As String
        Get
            SyncLock Me
                Return m_strBluetoothStatus
            End SyncLock
        End Get
        Private Set(ByVal value As String)
            Dim blnUpdated As Boolean

            SyncLock Me
                If Not Equals(m_strBluetoothStatus, value) Then
                    m_strBluetoothStatus = value
                    blnUpdated = True
                End If
            End SyncLock

            If blnUpdated Then RaiseEvent BluetoothStatusUpdated(Me, value)
        End Set
    End Property

    ''' <summary>
    ''' Starts the serial sync with the specified parameters.
    ''' </summary>
    ''' <param name="strComPort">The COM port name (e.g., "COM1").</param>
    ''' <param name="strConnectionString">The database connection string.</param>
    ''' <param name="intBaudRate">The baud rate for the serial connection (default:
    ''' 150000).</param>
    ''' <remarks>
    ''' This method closes any existing serial sync and initializes a new one with
    ''' the provided COM port settings.
    ''' </remarks>
    Public Sub InitComPort(ByVal strComPort As String, ByVal strConnectionString As String, Optional ByVal intBaudRate As Integer = 150000)
        Try

            If m_ssSerial IsNot Nothing Then
                m_ssSerial.Close()
                m_ssSerial = Nothing
            End If
            m_ssSerial = New SerialSync
            m_ssSerial.InitComPort(strComPort, strConnectionString, intBaudRate)
        Catch ex As Exception
            SerialStatus = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Starts the Bluetooth sync with the specified connection string.
    ''' </summary>
    ''' <param name="strConnectionString">The database connection string.</param>
    ''' <remarks>
    ''' This method closes any existing Bluetooth management and initializes a new
    ''' one with the provided connection string.
    ''' </remarks>
    Public Sub InitBluetooth(ByVal strConnectionString As String)
        Try

            If m_bsBluetooth IsNot Nothing Then
                m_bsBluetooth.Close()
                m_bsBluetooth.Dispose()
                m_bsBluetooth = Nothing
            End If

            m_bsBluetooth = New BluetoothSync()
            m_bsBluetooth.InitBluetooth(strConnectionString)
        Catch ex As Exception
            BluetoothStatus = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the serial and Bluetooth connections for synchronization.
    ''' </summary>
    ''' <remarks>
    ''' Errors are reported through the matching status property.
    ''' </remarks>
    Public Sub Open()
        Try

            If m_ssSerial IsNot Nothing Then
                m_ssSerial.Open()
            End If
        Catch ex As Exception
            SerialStatus = ex.Message
        End Try

        Try
            If m_bsBluetooth IsNot Nothing Then
                m_bsBluetooth.Open()
            End If
        Catch ex As Exception
            BluetoothStatus = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Closes the serial and Bluetooth connections and cleans up resources.
    ''' </summary>
    ''' <remarks>
    ''' Errors are reported through the matching status property.
    ''' </remarks>
    Public Sub Close()
        Try

            If m_ssSerial IsNot Nothing Then
                m_ssSerial.Close()
                m_ssSerial = Nothing
            End If

        Catch ex As Exception
            SerialStatus = ex.Message
        End Try

        Try


            If m_bsBluetooth IsNot Nothing Then
                m_bsBluetooth.Close()
                m_bsBluetooth.Dispose()
                m_bsBluetooth = Nothing
            End If
        Catch ex As Exception
            BluetoothStatus = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Updates the serial sync status on status change events.
    ''' </summary>
    ''' <param name="sender">The event source.</param>
    ''' <param name="e">The new status.</param>
    ''' <remarks>
    ''' This method forwards the serial sync's status.
    ''' </remarks>
    Private Sub m_ssSerial_StatusUpdated(ByVal sender As Object, ByVal e As String) Handles m_ssSerial.StatusUpdated
        SerialStatus = e
    End Sub

    ''' <summary>
    ''' Updates the Bluetooth sync status on status change events.
    ''' </summary>
    ''' <param name="sender">The event source.</param>
    ''' <param name="e">The new status.</param>
    ''' <remarks>
    ''' This method forwards the Bluetooth manager's status.
    ''' </remarks>
    Private Sub m_bsBluetooth_StatusUpdated(ByVal sender As Object, ByVal e As String) Handles m_bsBluetooth.StatusUpdated
        BluetoothStatus = e
    End Sub

End Class

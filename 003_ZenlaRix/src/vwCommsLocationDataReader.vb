Imports DeKlarit.Data
Imports System

''' <summary>
''' Implementation of the collection's DataReader. This DataReader
''' is a read-only, forward-only DataReader so the Dispose method
''' must be called when done reading to free resources.
''' </summary>
Public Class vwCommsLocationDataReader
    Implements IDisposable

    ''' <summary>
    ''' Enumerates the available attributes.
    ''' </summary>
    Enum Attribute
        ''' <summary>
        ''' The enum values index attributeNames, so this order must match that array's entries.
        ''' </summary>
        LocationName
        SiteID
        SiteName
    End Enum

    ''' <summary>
    ''' Helper class that holds the order of each attribute in the list and the order direction
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As vwCommsLocationDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As vwCommsLocationDataReader.Attribute, ByVal ascending As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascending

            ' The shared private array of the outer class is reachable from this nested class.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As vwCommsLocationDataReader.Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True

            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    ' Private variable used to store the active transaction.
    Private daCurrentTransaction As System.Data.IDbTransaction

    ' Private variable used to store the filter being used
    Private filterCondition As String
    
    ' Private variable used to store the filter's string representation
    Private filterString As String
    
    ' Private variable used to store the filter's string representation 
    ' concatenated to other filter strings (for derived inheritance)
    Private filterStringCond As String

    ' Private variable storing this collection's order in string form,
    ' ready to be concatenated to a SQL command
    Private orderString As String

    ' Private variable storing this collection's order in reverse form,
    ' in string form and ready to be concatenated to a SQL command
    Private reverseOrderString As String

    ' Private variable used to store the collection's order
    Private orderArray As ArrayList

    ''' <summary>
    ''' No data store or connection is created here. Open creates them through init_reader.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Init_order_Ealocation()

        Me.orderString = GetOrderString(Order, True)
        Me.reverseOrderString = GetOrderString(Order, False)
    End Sub

    Private Sub init_reader()
        Me.Initialize()
            
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' Each Open builds a new data store, and Dispose releases it through Cleanup.
        dsDefault = New DeKlarit.Data.DataStore(New DeKlarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
        ' The reader counts as closed until Open marks it open.
        m_Closed = True
    End Sub


    ''' <summary>
	    ''' Gets or sets the active transaction to be used with opening the reader.
	    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
	    ''' Opens the reader and builds a DataReader 
	    ''' which gets the records from the database.
	    ''' </summary>
    Public Function Open() As System.Data.IDataReader
        ' Opening again overwrites the fields holding the previous reader, connection and data
        ' store, so Dispose the earlier one first. init_reader also resets m_Disposed, so Dispose
        ' works after each Open.
        Me.init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        m_WhereString = filterString & "  "

        Me.scmdbuf = "SELECT " & _
            "TM1.[LocationID], " & _
            "TM1.[LocationName], " & _
            "TM1.[SiteID], " & _
            "T2.[SiteName] " & _
            "FROM ([eaLocation] TM1 " & _
                            "INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID]" & _
                            ")" & _
            m_WhereString & " " & orderString & "  "

        cmeaLocationSelect3 = connDefault.GetCommand(Me.scmdbuf, False)
        cmeaLocationSelect3.ErrorMask = cmeaLocationSelect3.ErrorMask Or ErrorMask.NotFound
        ' Default is used whenever a transaction is set, and the configured behavior otherwise.
        ' IIf returns Object, hence CInt and then CType back to CommandBehavior.
        eaLocationSelect3 = cmeaLocationSelect3.ExecuteReader(CType(CInt(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default)), CommandBehavior))


        ' Return the DataReader
        Return eaLocationSelect3
    End Function


    ''' <summary>
	    ''' Closes the reader and releases the DataReader and its Connection
	    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Make sure we don't do the work twice
        If m_Disposed Then
            ' Without this guard, Close followed by Dispose would close the reader and connection
            ' twice.
            Return
        End If

        ' The flag is set before closing, so a throw partway through still prevents a second
        ' attempt.
        m_Disposed = True

        ' Fields that are still Nothing, as before Open, are skipped. The nested Finally
        ' blocks close the connection even if closing the reader throws, and run Cleanup even if
        ' closing the connection throws.
        Try
            If eaLocationSelect3 IsNot Nothing Then eaLocationSelect3.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                If dsDefault IsNot Nothing Then Cleanup()
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Closes the reader. When closing the DataReader, it automatically
    ''' frees the resources (as if its Dispose method had been 
    ''' called).
    ''' </summary>
    Public Sub Close()
        ' Close and Dispose are the same operation.
        Dispose()
    End Sub

    ''' <summary>
    ''' Gets or sets the order to be used while filling the collection.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get 
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a string containing the order to be used in a SQL command from a
    ''' <see cref="ZenlaRix.vwCommsLocationDataReader.OrderAttribute"/> 
    ''' ListOrder - an ArrayList of OrderAttribute objects
    ''' AscendingOrder - Boolean, set to true if ascending order is wanted
    ''' Returns the String to be concatenated to a SQL command.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        ' For each attribute in the list, add it to the string and separate
        ' each entry with a comma. Add DESC if the order of the attribute is descending.
        Dim result As String = ""
        Dim attr As OrderAttribute
        Dim sep As String = ""

        ' ListOrder must not be Nothing. An empty list yields "" with no ORDER BY. Passing False
        ' flips each attribute's direction.
        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If

        For Each attr In ListOrder
            If attr.OrderAttributeAscending = AscendingOrder Then
                result = result & sep & " " & attr.OrderAttributeString
            Else
                result = result & sep & " " & attr.OrderAttributeString & " DESC"
            End If
            ' The separator is set after the first attribute is processed
            sep = ", "
        Next

        Return result
    End Function

	''' <summary>
	''' Sets the filter to be used by the Open() method.
	''' </summary>
	Public Property Filter() As String
		Get
			Return Me.filterCondition
		End Get
		Set(ByVal Value As String)
			Me.filterCondition = Value
			' The derived filterString is appended as-is after the FROM clause in Open, so it must
			' be valid SQL for the aliases TM1 and T2.
			Me.filterString = Deklarit.Data.QueryHelper.GetFilterString(Me.filterCondition)
			Me.filterStringCond = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
		End Set
	End Property

    ' Initialization of default order
    Private Sub Init_order_Ealocation()
        ' No order by default
        Order = New ArrayList
    End Sub

#Region " Implementation of the IDisposable and utility methods "

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#End Region

#Region " Class Members "
    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    Private dsDefault As DeKlarit.Data.DataStore
    Private connDefault As DeKlarit.Data.ReadWriteConnection
    Private cmeaLocationSelect3 As DeKlarit.Data.ReadWriteCommand
    Private eaLocationSelect3 As System.Data.IDataReader
    Private scmdbuf As String
    Private m_WhereString As String

    ''' <summary>
    ''' Contains the names of location attributes in database, to be used when
    ''' generating SQL commands.
    ''' </summary>
    Private Shared attributeNames As String() = { _
        "TM1.[LocationName]", _
        "TM1.[SiteID]", _
        "T2.[SiteName]" _
    }


    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        Me.scmdbuf = ""
        m_WhereString = ""

        ' If there is no transaction setup, we try to get one
        If (Transaction Is Nothing) Then
            ' A transaction set through the Transaction property takes precedence. Otherwise the
            ' thread-slot transaction is picked up once and kept for later Opens.
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

#End Region
End Class

' Runs a filtered, sorted SELECT over the eaAssetType table and returns a live data reader for the
' caller to consume. Each call to Open rebuilds its state through init_reader, takes a connection
' tied to the current transaction, builds the SQL from the Filter text, two LIKE patterns and the
' ORDER BY derived from Order, and then executes it. The DataStore, connection and reader are kept
' in fields so that Dispose or Close can release them in turn: reader, then connection, then
' DataStore.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwAssetTypeDataReader

	Implements System.IDisposable

    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String

    Private filterStringCond As String

    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean
	Private m_Closed As Boolean
    Private lV8strAsse As String
    Private lV9strAsse As String

    'Supporting Read Committed sqlclient Parameters
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Indexed by the Attribute enum value, so its entries must stay in the same order as the enum
    ''' members.
    ''' </summary>
    Private Shared attributeNames() As String = _
        {"TM1.[AssetTypeID]", "TM1.[AssetTypeName]", "TM1.[AssetTypeDescription]", "TM1.[AssetTypeModel]", "TM1.[AssetTypeLength]", "TM1.[CompanyID]", "TM1.[AssetTypeWidth]", "TM1.[AssetTypeHeight]", "TM1.[AssetTypeWeight]", "TM1.[AssetTypeCheckoutLength]", "TM1.[AssetCategoryID]", "TM1.[AssetManufacturerID]"}


    Public Enum Attribute
        AssetTypeID
        AssetTypeName
        AssetTypeDescription
        AssetTypeModel
        AssetTypeLength
        CompanyID
        AssetTypeWidth
        AssetTypeHeight
        AssetTypeWeight
        AssetTypeCheckoutLength
        AssetCategoryID
        AssetManufacturerID
    End Enum

    ''' <summary>
    ''' One sort key, with its column text resolved from attributeNames when it is constructed.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        'Order[Attribute Ascending]
        Public Sub New(ByVal nameValue As Attribute, ByVal ascendingValue As Boolean)
            Me.OrderAttributeName = nameValue
            Me.OrderAttributeAscending = ascendingValue
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        'Order[Attribute]
        Public Sub New(ByVal nameValue As Attribute)
            Me.OrderAttributeName = nameValue
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    Public Sub New()

        ' The order list starts empty, so both order strings are empty until Order is filled and
        ' Open recomputes them.
        Init_order_Eaassettype()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    Private Sub init_reader()
        ' Reopening an instance that is still live releases the previous reader, connection and
        ' DataStore first. Initialize then clears m_Disposed again.
        If dsDefault IsNot Nothing AndAlso Not m_Disposed Then
            Dispose()
        End If
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        ' A fresh DataStore is created on every Open and is bound to the thread transaction slot
        ' name.
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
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


    Public Function Open(ByVal strAssetTypeName As String, ByVal strAssetTypeDescription As String) As System.Data.IDataReader
        init_reader()
        m_Closed = False

        'Supporting Read Committed SQLCLient
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The caller's filter text is inserted verbatim ahead of the two LIKE conditions. If
        ' Filter was never set, filterString is Nothing, which concatenates as empty.
        m_WhereString = " WHERE " + filterString + "  (TM1.[AssetTypeName] like '%' + @strAssetTypeName + '%') AND (TM1.[AssetTypeDescription] like '%' + @strAssetTypeDescription + '%')"
        scmdbuf = "SELECT TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeModel], TM1.[AssetTypeLength], TM1.[CompanyID], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[AssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[AssetManufacturerID] FROM [eaAssetType] TM1" + m_WhereString + " " + orderString + "  "

        'Supporting Read Commited SQLClient
        cmeaAssetTypeSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' Parameters are added only when the command comes back without any, so a command that
        ' already has them does not get duplicates.
        If cmeaAssetTypeSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeName", DbType.String, 50))
            cmeaAssetTypeSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetTypeDescription", DbType.String, 250))
        End If
        ' Worked example: "ab  " is trimmed to "ab" and padded with '%' to 50 characters. Wrapped
        ' in the SQL's own '%' signs, it matches any name containing "ab". An empty argument
        ' becomes fifty '%' signs and matches every non-null name.
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeName), 50, "%")
        lV9strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetTypeDescription), 250, "%")
        cmeaAssetTypeSelect3.SetParameter(0, lV8strAsse)
        cmeaAssetTypeSelect3.SetParameter(1, lV9strAsse)
        cmeaAssetTypeSelect3.ErrorMask = cmeaAssetTypeSelect3.ErrorMask Or ErrorMask.NotFound

        ' Without a transaction the configured reader behavior is used. Inside a transaction,
        ' CommandBehavior.Default is used instead.
        eaAssetTypeSelect3 = cmeaAssetTypeSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        Return eaAssetTypeSelect3
    End Function
    Dim eaAssetTypeSelect3 As IDataReader

    ''' <summary>
    ''' The m_Disposed guard makes repeated calls no-ops. The nested Finally blocks ensure the
    ''' connection is closed and Cleanup runs even if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
				If eaAssetTypeSelect3 IsNot Nothing Then
					eaAssetTypeSelect3.Close()
				End If
			Finally
				Try
                    If connDefault IsNot Nothing Then
                        connDefault.Close()
                    End If
                Finally
                    Cleanup()
                End Try
			End Try
		End If

	End Sub

	Public Sub Close()
		Dispose()
	End Sub

    Dim cmeaAssetTypeSelect3 As ReadWriteCommand


    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property


	''' <summary>
	''' Worked example: for [AssetTypeName ascending, CompanyID descending] with AscendingOrder
	''' True, the result is " ORDER BY  TM1.[AssetTypeName],  TM1.[CompanyID] DESC". With False,
	''' each direction is flipped, which gives the reverse ordering. An empty list yields "". Every
	''' element must be an OrderAttribute.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderText As String = ""
        Dim seperator As String = ""

        If ListOrder.Count > 0 Then
            seperator = " ORDER BY "
        End If

        Dim sortby As OrderAttribute
        For Each sortby In ListOrder
            If sortby.OrderAttributeAscending = AscendingOrder Then
                'Order[Attribute] , Order[Attribute] 
                orderText = orderText + seperator + " " + sortby.OrderAttributeString
            Else
                'Order[Attribute descending] , Order[Attribute descending] 
                orderText = orderText + seperator + " " + sortby.OrderAttributeString + " DESC"
            End If
            seperator = ", "
        Next


        Return orderText

    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            ' The derived filterString takes effect at the next Open, where it is placed into the
            ' WHERE clause.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Eaassettype()
        Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' The dsDefault field is not cleared here, so init_reader relies on m_Disposed to avoid
    ''' disposing it twice.
    ''' </summary>
    Protected Sub Cleanup()
        'Supporting Read Committed SQLCLient
        If dsDefault IsNot Nothing Then
            dsDefault.Dispose()
        End If
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""
        lV8strAsse = ""
        lV9strAsse = ""

        ' The transaction is taken from the thread's named data slot only when none has been set.
        ' It then stays in the field for later calls to Open.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub
End Class

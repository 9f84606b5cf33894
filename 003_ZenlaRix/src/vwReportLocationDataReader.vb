' Forward-only reader over active locations of active sites whose site description matches a
' search string, joining eaLocation to eaSite the same way the data adapter does. Open tears down
' any earlier state, creates a fresh DataStore, gets a connection within Transaction or the
' thread's stored one, and returns the live IDataReader. The caller must later call Close or
' Dispose, which closes that reader, the connection and the DataStore. Order and Filter are read
' when Open builds the query, so set them first.
Option Strict Off
Option Explicit On

Imports Deklarit.Data 
Imports System.Resources
Imports System.Data
Imports Deklarit.Utils
Imports System.Data.SqlClient
Imports System.Threading

Public Class vwReportLocationDataReader
    Implements IDisposable

#Region "Structures declarations"

    ''' <summary>
    ''' Sort key for Order; its column text is looked up in attributeNames by the enum ordinal.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As vwReportLocationDataReader.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = vwReportLocationDataReader.attributeNames(CType(Me.OrderAttributeName, Int32))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = vwReportLocationDataReader.attributeNames(CType(Me.OrderAttributeName, Int32))
        End Sub
    End Class

#End Region
#Region "Instance variables"
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayLIst
    
    Dim scmdbuf As String
    Dim m_WhereString As String

    ''' <summary>
    ''' m_Disposed makes Dispose run its teardown once per Open.
    ''' </summary>
    Private m_Disposed As Boolean
    Private m_Closed As Boolean
    Dim lV8strSite As String

    ''' <summary>
    ''' Created anew by each Open through init_reader and disposed by Cleanup.
    ''' </summary>
    Dim dsDefault As DataStore
    
    Dim connDefault As ReadWriteConnection
    Dim cmeaLocationSelect3 As ReadWriteCommand
    Dim eaLocationSelect3 As IDataReader

#End Region

#Region "Constructors"
    Public Sub New()
        Init_order_Ealocation()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    ''' <summary>
    ''' Resets state, rebuilds the ORDER BY text from the current Order and creates a new DataStore;
    ''' clearing m_Disposed lets the next Dispose tear this one down.
    ''' </summary>
    Private Sub init_reader()
        Initialize()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)


        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    
        m_Disposed = False
        m_Closed = True
        
    End Sub
#End Region

#Region "Properties"
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

#End Region
    Public Function Open(ByVal strSiteDescription As String) As IDataReader

        ' Closes whatever an earlier Open left open; on the first call none of it exists yet, so
        ' only the flag changes.
        Dispose()
        eaLocationSelect3 = Nothing
        connDefault = Nothing
        init_reader()
    
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        m_WhereString = " WHERE " & filterString & "  (TM1.[LocationIsActive] = 1) AND (T2.[SiteIsActive] = 1) AND (T2.[SiteDescription] like '%' + @strSiteDescription + '%')"
        scmdbuf = "SELECT TM1.[LocationID], T2.[SiteDescription], TM1.[LocationDescription], TM1.[LocationIsActive], T2.[SiteIsActive], TM1.[SiteID] FROM ([eaLocation] TM1 INNER JOIN [eaSite] T2 ON T2.[SiteID] = TM1.[SiteID])" & m_WhereString & " " & orderString & "  "
        cmeaLocationSelect3 = connDefault.GetCommand(scmdbuf, False)
        
        If cmeaLocationSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaLocationSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strSiteDescription",DbType.String,50))
        End If
        ' Padded with '%' to 50 characters as in the data adapter, so with the surrounding '%' the
        ' LIKE acts as a contains search.
        lV8strSite = StringUtil.PadRight(StringUtil.RTrim(strSiteDescription),50,"%")

        cmeaLocationSelect3.SetParameter(0,lV8strSite)
        cmeaLocationSelect3.ErrorMask = cmeaLocationSelect3.ErrorMask Or ErrorMask.NotFound
        
        ' Outside a transaction the configured reader behavior is used; inside one, the default
        ' behavior.
        eaLocationSelect3 = cmeaLocationSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))
        
        
        Return eaLocationSelect3
        
    End Function
    
    ''' <summary>
    ''' The nested Finally blocks make the connection close and Cleanup run even if closing the
    ''' reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If eaLocationSelect3 IsNot Nothing Then eaLocationSelect3.Close()

            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
               
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    #Region "GetOrderString Function"
    
    ''' <summary>
    ''' Builds the ORDER BY text; an entry gets DESC when its direction differs from AscendingOrder,
    ''' and an empty Order yields an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim TempOrderString As String = ""
        Dim TempOrderAttributeSeparator As String = ""
        Dim TempOrderStructure As OrderAttribute
        Dim enumListOrder As IEnumerator
        
        If ListOrder.Count > 0 Then
            TempOrderAttributeSeparator = " ORDER BY "
        End If
          
        enumListOrder = ListOrder.GetEnumerator
        While enumListOrder.MoveNext
            TempOrderStructure = CType(enumListOrder.Current, OrderAttribute)
            If TempOrderStructure.OrderAttributeAscending = AscendingOrder Then
                TempOrderString = TempOrderString & TempOrderAttributeSeparator & " " & TempOrderStructure.OrderAttributeString
            Else
                TempOrderString = TempOrderString & TempOrderAttributeSeparator & " " & TempOrderStructure.OrderAttributeString & " DESC"
            End If
            TempOrderAttributeSeparator = ", "
        End While
        
        Return TempOrderString
    End Function
    
    #End Region
    
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    
    Private Sub Init_order_Ealocation()
        Order = New ArrayList()
    End Sub

    #Region "Public - list allowing runtime inspection of DataAdapter attributes, for the purpose of implementing an Order dialog"
    ''' <summary>
    ''' Must stay in the same order as the Attribute enum, whose ordinal indexes it.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"T2.[SiteDescription]", "TM1.[LocationDescription]", "TM1.[LocationIsActive]", "T2.[SiteIsActive]"}
    Public Enum Attribute
        SiteDescription
        LocationDescription
        LocationIsActive
        SiteIsActive
    End Enum
    #End Region

    Shared Public Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, Int32))
    End Function

    
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    
    ''' <summary>
    ''' Takes the thread's stored transaction when none was set.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""        
        lV8strSite= ""      
        
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData((Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))), IDbTransaction)
        End If
    End Sub

End Class

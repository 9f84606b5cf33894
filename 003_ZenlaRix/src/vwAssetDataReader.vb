' Runs one parameterised search over the eaAsset table joined to eaLocation and hands the caller
' an open IDataReader. Open ties the steps together: it releases any earlier reader, connection
' and data store, rebuilds state through init_reader, composes the SQL from the Filter and Order
' set beforehand, then executes. Dispose closes the reader, then the connection, then the data
' store. Order and Filter must be set before Open, because both are read only while the SQL text
' is being built.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Model

Public Class vwAssetDataReader
    Implements IDisposable

#Region " Public Constructors "

    Public Sub New()
        MyBase.New()

        ' The Order list starts empty, so both order strings built here are empty until Order is
        ' filled and Open recomputes them.
        Init_order_Eaasset()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

#End Region

#Region " State Management "

    ''' <summary>
    ''' Called on every Open. It recomputes the order strings so that changes made to Order after
    ''' construction take effect.
    ''' </summary>
    Private Sub init_reader()
        Me.Initialize()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        ' A new DataStore is made on each call because the previous one is disposed by Cleanup
        ' when Open calls Dispose.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


        m_Disposed = False
        m_Closed = True
    End Sub

#End Region

#Region " Properties "

    Private daCurrentTransaction As IDbTransaction

    Public Property Transaction() As IDbTransaction

        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

#End Region

#Region " Methods "

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

    Private scmdbuf As String
    Private m_WhereString As String

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    'input variables
    Private lV8strAsse As String
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    'select command
    Private cmeaAssetSelect3 As ReadWriteCommand

    'data reader
    Private eaAssetSelect3 As IDataReader

    Public Function Open( _
         ByVal strAssetNo As String _
        , ByVal boolIsDisposed As Boolean _
                ) As IDataReader

        ' Frees whatever an earlier Open left behind. On the first call the fields are all Nothing
        ' and m_Disposed is False, so only Cleanup runs, and it does nothing.
        Dispose()
        eaAssetSelect3 = Nothing
        connDefault = Nothing
        init_reader()
        m_Closed = False

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' filterString follows WHERE with no separator added here, so the text from the Filter
        ' setter must read correctly in front of the conditions. When Filter was never set it is
        ' Nothing, which concatenates as an empty string.
        m_WhereString = " WHERE " & filterString & "  (TM1.[AssetNo] like '%' + @strAssetNo + '%') AND (TM1.[AssetIsDisposed] = @boolIsDisposed)"

        scmdbuf = "SELECT TM1.[AssetID], T2.[SiteID], TM1.[LocationID], TM1.[DepartmentID], TM1.[AssetSerialNo], TM1.[ConditionID], " & _
        "TM1.[AssetAdditionalInfo], TM1.[MaintenanceID], TM1.[AssetUserDefined1], TM1.[AssetUserDefined2], TM1.[AssetUserDefined3], " & _
            "TM1.[AssetNo], TM1.[AssetIsDisposed], TM1.[AssetUserDefined4], TM1.[AssetUserDefined5], TM1.[AssetUserDefined6], " & _
            "TM1.[AssetUserDefined7], TM1.[AssetUserDefined8], TM1.[AssetUserDefined9], TM1.[AssetUserDefined10], TM1.[AssetUserDefined11], " & _
            "TM1.[AssetUserDefined12], TM1.[AssetUserDefined13], TM1.[AssetUserDefined14], TM1.[AssetUserDefined15], TM1.[AssetTypeID], TM1.[AssetIsMaintained], TM1.[AssetDueBackDate], TM1.[AssetIsCheckedOut], TM1.[AssetPicture] FROM ([eaAsset] TM1 INNER JOIN [eaLocation] T2 ON T2.[LocationID] = TM1.[LocationID])" & m_WhereString & " " & orderString & "  "

        cmeaAssetSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' Parameters are added only when the command arrives with none. SetParameter below works
        ' by position, so index 0 is @strAssetNo and index 1 is @boolIsDisposed, matching the
        ' order in which they are added.
        If cmeaAssetSelect3.IDbCommand.Parameters.Count = 0 Then
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@strAssetNo", DbType.String, 50))
            cmeaAssetSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@boolIsDisposed", DbType.Boolean))
        End If

        ' Trailing spaces are trimmed and the value is padded with '%' to 50 characters. For
        ' example, "AB  " becomes "AB" followed by 48 '%' signs. Inside the surrounding '%'
        ' wildcards, this matches any AssetNo that contains "AB".
        lV8strAsse = StringUtil.PadRight(StringUtil.RTrim(strAssetNo), 50, "%")
        cmeaAssetSelect3.SetParameter(0, lV8strAsse)
        cmeaAssetSelect3.SetParameter(1, boolIsDisposed)
        ' The OR keeps every flag already in the mask and adds NotFound to it.
        cmeaAssetSelect3.ErrorMask = cmeaAssetSelect3.ErrorMask Or ErrorMask.NotFound
        ' The configured reader behaviour is used only when no transaction is attached. Inside a
        ' transaction, CommandBehavior.Default is passed instead.
        eaAssetSelect3 = cmeaAssetSelect3.ExecuteReader(IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, CommandBehavior.Default))

        Return eaAssetSelect3
    End Function

    ''' <summary>
    ''' Each close is wrapped in Try/Finally, so a failure closing the reader still closes the
    ''' connection, and the data store is disposed either way. The m_Disposed flag makes repeated
    ''' calls do nothing until init_reader clears it.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose

        If Not (m_Disposed) Then
            m_Disposed = True
            Try
                If eaAssetSelect3 IsNot Nothing Then eaAssetSelect3.Close()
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

    Public Property Order() As System.Collections.ArrayList

        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY text with one entry per list item, and returns an empty string for an
    ''' empty list. An item whose ascending flag differs from AscendingOrder gets DESC. For example,
    ''' with AssetNo ascending, SiteID descending and AscendingOrder True, the result is " ORDER BY
    ''' TM1.[AssetNo],  T2.[SiteID] DESC". Passing False flips which of the two entries carries
    ''' DESC.
    ''' </summary>
    Public Shared Function GetOrderString( _
                                    ByVal ListOrder As System.Collections.ArrayList _
                                  , ByVal AscendingOrder As Boolean) As String
        Dim strOrder As String
        Dim crtOrder As String


        Dim orderItem As OrderAttribute

        strOrder = ""
        crtOrder = ""

        If ListOrder.Count > 0 Then
            crtOrder = " ORDER BY "
        End If
        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                strOrder = strOrder & crtOrder & " " & orderItem.OrderAttributeString
            Else
                strOrder = strOrder & crtOrder & " " & orderItem.OrderAttributeString & " DESC"
            End If
            crtOrder = ", "
        Next
        Return strOrder
    End Function

    Private Sub Init_order_Eaasset()

        Order = New System.Collections.ArrayList
    End Sub

#End Region

#Region " Filter / Order by "
    Public Property Filter() As String

        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Only the converted form kept in filterString is placed into the SQL. The getter
            ' returns the raw condition exactly as it was assigned.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Indexed by the Attribute enum, so the two must keep the same order. From AssetPicture onward
    ''' this order differs from the column order of the SELECT in Open, so an enum value is not a
    ''' reader ordinal there.
    ''' </summary>
    Private Shared attributeNames() As String = { _
                    "TM1.[AssetID]" _
                , "T2.[SiteID]" _
                , "TM1.[LocationID]" _
                , "TM1.[DepartmentID]" _
                , "TM1.[AssetSerialNo]" _
                , "TM1.[ConditionID]" _
                , "TM1.[AssetAdditionalInfo]" _
                , "TM1.[MaintenanceID]" _
                , "TM1.[AssetUserDefined1]" _
                , "TM1.[AssetUserDefined2]" _
                , "TM1.[AssetUserDefined3]" _
                , "TM1.[AssetNo]" _
                , "TM1.[AssetIsDisposed]" _
                , "TM1.[AssetUserDefined4]" _
                , "TM1.[AssetUserDefined5]" _
                , "TM1.[AssetUserDefined6]" _
                , "TM1.[AssetUserDefined7]" _
                , "TM1.[AssetUserDefined8]" _
                , "TM1.[AssetUserDefined9]" _
                , "TM1.[AssetUserDefined10]" _
                , "TM1.[AssetUserDefined11]" _
                , "TM1.[AssetUserDefined12]" _
                , "TM1.[AssetUserDefined13]" _
                , "TM1.[AssetUserDefined14]" _
                , "TM1.[AssetUserDefined15]" _
                , "TM1.[AssetTypeID]" _
                , "TM1.[AssetPicture]" _
                , "TM1.[AssetIsMaintained]" _
                , "TM1.[AssetDueBackDate]" _
                , "TM1.[AssetIsCheckedOut]" _
    }

    Public Enum Attribute
        AssetID
        SiteID
        LocationID
        DepartmentID
        AssetSerialNo
        ConditionID
        AssetAdditionalInfo
        MaintenanceID
        AssetUserDefined1
        AssetUserDefined2
        AssetUserDefined3
        AssetNo
        AssetIsDisposed
        AssetUserDefined4
        AssetUserDefined5
        AssetUserDefined6
        AssetUserDefined7
        AssetUserDefined8
        AssetUserDefined9
        AssetUserDefined10
        AssetUserDefined11
        AssetUserDefined12
        AssetUserDefined13
        AssetUserDefined14
        AssetUserDefined15
        AssetTypeID
        AssetPicture
        AssetIsMaintained
        AssetDueBackDate
        AssetIsCheckedOut
    End Enum

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal isAscending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = isAscending
            ' The column text is resolved once, at construction, by indexing attributeNames with
            ' the enum value.
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
        Return attributeNames(attr)
    End Function

    ''' <summary>
    ''' Disposes only the data store. The reader and the connection are closed by Dispose before
    ''' this runs.
    ''' </summary>
    Protected Sub Cleanup()

        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()

        m_Disposed = False
        m_Closed = False
        scmdbuf = ""
        m_WhereString = ""

        lV8strAsse = ""
        ' When no transaction was assigned, the reader takes the one stored in the current
        ' thread's named data slot. An explicitly assigned transaction is never replaced.
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

End Class

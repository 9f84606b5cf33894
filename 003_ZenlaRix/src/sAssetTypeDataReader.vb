' Runs a filtered, ordered search over asset types joined to their company and asset category, and
' returns an open IDataReader on the result. Each Open disposes any earlier run, builds a fresh
' DataStore through init_Reader and picks up a transaction from the thread's named data slot when
' none was set explicitly. It then composes the WHERE clause from Filter plus three LIKE
' conditions and the ORDER BY clause from Order, binds the padded parameters and executes.
' Dispose, or Close, releases the reader, the connection and the store in that order.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class sAssetTypeDataReader


    Implements IDisposable

    ''' <summary>
    ''' Passed to GetReadWriteConnection and also decides the reader's CommandBehavior:
    ''' Configuration.ReaderCommandBehavior when Nothing, CommandBehavior.Default otherwise.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction

    ''' <summary>
    ''' True when the transaction came from the thread slot, so Initialize re-reads the slot on
    ''' every Open; setting Transaction from outside clears it, so that value is kept instead.
    ''' </summary>
    Private m_TransactionFromSlot As Boolean

#Region "Regular method for Open method"

    'Regular method for Open method 
    Private eaAssetTypeSelect3 As IDataReader

#End Region

#Region "Regular method for Dispose method"

    'Regular method for Dispose method
    Private m_Disposed As Boolean

#End Region

#Region "Regular method for Close method"

    'Regular method for Close method
    Private m_Closed As Boolean

#End Region


#Region "Regular method for Open method"

    'Regular method for Open method
    Private lV8strSupp As String

    Private lV9strCate As String

    Private lV10strTyp As String


#End Region

#Region "Regular method for Open method"

    'Regular method for Open method
    Private dsDefault As DataStore

    Private connDefault As ReadWriteConnection

    Private cmeaAssetTypeSelect3 As ReadWriteCommand

#End Region

    ''' <summary>
    ''' The order strings built here are rebuilt in init_Reader, so changes made to Order after
    ''' construction still reach the next Open.
    ''' </summary>
    Public Sub New()

        Init_order_Eaassettype()

        orderString = GetOrderString(Order, True)
        ' With False, every entry's direction flips: an ascending entry gets DESC and a descending
        ' one loses it.
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    ''' <summary>
    ''' m_Disposed is reset here, which lets the Dispose at the start of a later Open release this
    ''' run's resources again.
    ''' </summary>
    Private Sub init_Reader()

        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", _
                                  Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
        m_Closed = True

    End Sub

    Public Property Transaction() As System.Data.IDbTransaction

        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal transactionValue As System.Data.IDbTransaction)
            daCurrentTransaction = transactionValue
            m_TransactionFromSlot = False
        End Set

    End Property

    Public Overloads Function Open(ByVal strSupplierName As String, ByVal strCategoryDescription As String, ByVal strTypeName As String) As IDataReader


        ' A store left by an earlier Open means its reader and connection may still be open, so
        ' they are closed before the store is replaced.
        If Not dsDefault Is Nothing Then Dispose()
        init_Reader()

        m_Closed = False
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' filterString comes from the Filter setter and is Nothing if Filter was never set, which
        ' VB concatenates as an empty string.
        m_WhereString = " WHERE " & filterString & _
            "  (T2.[CompanyName] like '%' + @strSupplierName + '%') AND (T3.[AssetCategoryDescription] like '%' + @" & _
            "strCategoryDescription + '%') AND (TM1.[AssetTypeName] like '%' + @strTypeName + '%')"
        ' Both joins are inner joins, so asset types without a matching company or category never
        ' appear in the result.
        scmdbuf = "SELECT TM1.[AssetTypeID], TM1.[AssetTypeName], TM1.[AssetTypeDescription], TM1.[AssetTypeM" & _
            "odel], TM1.[AssetTypeLength], TM1.[AssetTypeWidth], TM1.[AssetTypeHeight], TM1.[A" & _
            "ssetTypeWeight], TM1.[AssetTypeCheckoutLength], TM1.[AssetCategoryID], TM1.[Asse" & _
            "tManufacturerID], TM1.[CompanyID], T3.[AssetCategoryDescription], T2.[CompanyNam" & _
            "e] FROM (([eaAssetType] TM1 INNER JOIN [xCompanies] T2 ON T2.[CompanyID] = TM1.[" & _
            "CompanyID]) INNER JOIN [eaAssetCategory] T3 ON T3.[AssetCategoryID] = TM1.[Asset" & _
            "CategoryID])" & m_WhereString & " " & orderString & "  "
        cmeaAssetTypeSelect3 = connDefault.GetCommand(scmdbuf, False)

        'Map your parameters and execute your reader here
        If cmeaAssetTypeSelect3.IDbCommand.Parameters.Count = 0 Then
            ' Parameters are added only when the command has none yet, so they are not duplicated;
            ' each is a 50-character string.
            cmeaAssetTypeSelect3.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@strSupplierName", System.Data.DbType.String, 50))
            cmeaAssetTypeSelect3.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@strCategoryDescription", System.Data.DbType.String, 50))
            cmeaAssetTypeSelect3.IDbCommand.Parameters.Add( _
                dsDefault.GetDbParameter("@strTypeName", System.Data.DbType.String, 50))

        End If

        ' Trailing spaces are trimmed and the value is padded with % to 50 characters: "Dell  "
        ' becomes "Dell" followed by 46 %, and an empty string becomes 50 %, which with the
        ' surrounding wildcards matches any non-null column value.
        lV8strSupp = StringUtil.PadRight(StringUtil.RTrim(strSupplierName), 50, "%")
        lV9strCate = StringUtil.PadRight(StringUtil.RTrim(strCategoryDescription), 50, "%")
        lV10strTyp = StringUtil.PadRight(StringUtil.RTrim(strTypeName), 50, "%")
        ' Indexes 0 to 2 follow the order in which the parameters were added above.
        cmeaAssetTypeSelect3.SetParameter(0, lV8strSupp)
        cmeaAssetTypeSelect3.SetParameter(1, lV9strCate)
        cmeaAssetTypeSelect3.SetParameter(2, lV10strTyp)
        ' The Or keeps the mask's existing bits and adds CursorOpen.
        cmeaAssetTypeSelect3.ErrorMask = cmeaAssetTypeSelect3.ErrorMask Or _
            ErrorMask.CursorOpen

        ' IIf evaluates both branches; only the one matching the transaction state is passed to
        ' ExecuteReader.
        eaAssetTypeSelect3 = _
        cmeaAssetTypeSelect3.ExecuteReader( _
        IIf(daCurrentTransaction Is Nothing, Configuration.ReaderCommandBehavior, _
        CommandBehavior.Default))


        ' The reader stays owned by this object, so disposing this object closes it; callers
        ' finish reading first.
        Open = eaAssetTypeSelect3

    End Function


    ''' <summary>
    ''' m_Disposed is set before any cleanup, so a second call does nothing until init_Reader resets
    ''' it; the nested Finally blocks still close the connection and dispose the store if closing
    ''' the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        If Not m_Disposed Then

            m_Disposed = True

            Try
                'Close your reader
                If Not eaAssetTypeSelect3 Is Nothing Then eaAssetTypeSelect3.Close()
            Finally
                'Make sure you close your conn
                Try
                    'Don't forget to close your conn
                    If Not connDefault Is Nothing Then connDefault.Close()
                Finally
                    'Cleanup your datastore
                    If Not dsDefault Is Nothing Then Cleanup()
                End Try
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same effect as Dispose.
    ''' </summary>
    Public Sub Close()
        Dispose()

    End Sub

#Region "Regular code for order"

    Private orderArray As System.Collections.ArrayList
    ''' <summary>
    ''' One sort key: a column, its direction and the SQL column text looked up from attributeNames
    ''' by the enum's value.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = sAssetTypeDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' With no direction given the key sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)

            Me.OrderAttributeName = orderAttributeName
            OrderAttributeAscending = True
            OrderAttributeString = sAssetTypeDataReader.attributeNames(Me.OrderAttributeName)

        End Sub

    End Class

    Public Property Order() As System.Collections.ArrayList

        Get
            Return orderArray
        End Get

        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set

    End Property

    ''' <summary>
    ''' For [AssetTypeName ascending, AssetTypeWeight descending] and True the result is " ORDER BY
    ''' TM1.[AssetTypeName],  TM1.[AssetTypeWeight] DESC"; an empty list gives "", and every item
    ''' must be an OrderAttribute.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, _
                                          ByVal AscendingOrder As Boolean) As String

        Dim ListOrderEnumerated As OrderAttribute
        Dim strOrderList As String = ""
        Dim strOrder As String = ""

        If ListOrder.Count > 0 Then
            strOrder = " ORDER BY "
        End If

        For Each ListOrderEnumerated In ListOrder

            If ListOrderEnumerated.OrderAttributeAscending = AscendingOrder Then
                strOrderList = strOrderList & strOrder & " " & ListOrderEnumerated.OrderAttributeString
            Else
                strOrderList = strOrderList & strOrder & " " & ListOrderEnumerated.OrderAttributeString & " DESC"
            End If
            strOrder = ", "
        Next

        Return strOrderList
    End Function

    ''' <summary>
    ''' Values 0 to 11 index attributeNames, so both lists must stay in the same order.
    ''' </summary>
    Public Enum Attribute
        AssetTypeID
        AssetTypeName
        AssetTypeDescription
        AssetTypeModel
        AssetTypeLength
        AssetTypeWidth
        AssetTypeHeight
        AssetTypeWeight
        AssetTypeCheckoutLength
        AssetCategoryID
        AssetManufacturerID
        CompanyID
    End Enum

    Dim scmdbuf As String

    Dim m_WhereString As String

    ''' <summary>
    ''' The setter stores the raw condition and the derived filterString; it only affects the next
    ''' Open, where the WHERE clause is built.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal filterValue As String)
            filterCondition = filterValue
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    'Regular code for order
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' Indexed by Attribute; each entry uses the TM1 alias from the query in Open.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[AssetTypeID]", _
                                                 "TM1.[AssetTypeName]", _
                                                 "TM1.[AssetTypeDescription]", _
                                                 "TM1.[AssetTypeModel]", _
                                                 "TM1.[AssetTypeLength]", _
                                                 "TM1.[AssetTypeWidth]", _
                                                 "TM1.[AssetTypeHeight]", _
                                                 "TM1.[AssetTypeWeight]", _
                                                 "TM1.[AssetTypeCheckoutLength]", _
                                                 "TM1.[AssetCategoryID]", _
                                                 "TM1.[AssetManufacturerID]", _
                                                 "TM1.[CompanyID]"}

#End Region


#Region "Regular code for order"

#End Region

#Region "Regular code for order"

    ''' <summary>
    ''' An empty list gives an empty ORDER BY string, leaving the row order to the database.
    ''' </summary>
    Private Sub Init_order_Eaassettype()
        Order = New System.Collections.ArrayList
    End Sub

#End Region

#Region "Regular code for order"
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region

#Region "Implementation of Deklarit Data code"
#Region "Generated code, do not modify"


    ''' <summary>
    ''' Called only from Dispose, after the reader and connection have been closed.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the query text and parameter values left by a previous Open.
    ''' </summary>
    Private Sub Initialize()

        m_Disposed = False
        m_Closed = False

        scmdbuf = ""
        m_WhereString = ""
        lV8strSupp = ""
        lV9strCate = ""
        lV10strTyp = ""

        ' Assigning through the property sets m_TransactionFromSlot to False, which is why it is
        ' set back to True on the next line; if the slot holds Nothing, Transaction stays Nothing.
        If Me.Transaction Is Nothing OrElse m_TransactionFromSlot Then
            Me.Transaction = CType(Threading.Thread.GetData( _
            Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            m_TransactionFromSlot = True
        End If

    End Sub


#End Region
#End Region

End Class

' Holds the column list, sort order and filter state that the contact report reader uses to build
' its query. The Attribute enum indexes attributeNames by position, so each OrderAttribute and
' GetAttributeName resolve a column's SQL text from its enum value. GetOrderString turns an order
' list into an ORDER BY clause, and the same list gives the reverse clause when called with the
' direction flag inverted. The constructor seeds the order with CompanyID ascending and caches
' both clauses; the Filter setter keeps the raw condition plus the derived filterString that Open
' places in its WHERE clause.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports Deklarit.Data
Imports Deklarit.Utils

Public Class vwReportsEmployeeDataReader
    Implements IDisposable

    '#Start_Reader_Class_Vars
    'The transaction currently associated with this business object
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Entries must stay in the same order as the Attribute enum because lookups index this array
    ''' by the enum value, e.g. Attribute.CompanyID is 12 and resolves to "TM1.[CompanyID]".
    ''' </summary>
    Private Shared attributeNames() As String = { _
            "TM1.[ContactCode]", _
            "TM1.[ContactPosition]", _
            "TM1.[ContactFirstName]", _
            "TM1.[ContactLastName]", _
            "TM1.[ContactInitials]", _
            "TM1.[ContactPhone1]", _
            "TM1.[ContactPhone2]", _
            "TM1.[ContactMobile]", _
            "TM1.[ContactFax]", _
            "TM1.[ContactEmail]", _
            "TM1.[ContactNote]", _
            "TM1.[ContactIsActive]", _
            "TM1.[CompanyID]"}

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Private scmdbuf As String
    Dim m_WhereString As String

    Private m_Disposed As Boolean
    Private m_Closed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmxContactsSelect3 As ReadWriteCommand

    Private xContactsSelect3 As IDataReader
    '#End_Reader_Class_Vars

    Public Sub New()
        Init_order_Xcontacts()
        ' With the default order these come out as " ORDER BY  TM1.[CompanyID]" and " ORDER BY
        ' TM1.[CompanyID] DESC".
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    '#Start_Reader_Definitions

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    '#End_Reader_Definitions

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal orderArraylist As ArrayList)
            orderArray = orderArraylist
        End Set
    End Property

    ''' <summary>
    ''' An element gets DESC whenever its own ascending flag differs from AscendingOrder, so passing
    ''' False flips every direction and yields the reverse sort; an empty list returns an empty
    ''' string with no ORDER BY.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ordstr As String
        Dim separator As String
        Dim OrderElement As OrderAttribute

        ordstr = ""
        separator = ""

        If ListOrder.Count > 0 Then
            separator = " ORDER BY "
        End If

        For Each OrderElement In ListOrder

            ' Example: CompanyID ascending then ContactLastName descending, with AscendingOrder
            ' True, gives " ORDER BY  TM1.[CompanyID],  TM1.[ContactLastName] DESC".
            If OrderElement.OrderAttributeAscending = AscendingOrder Then
                ordstr = ordstr & separator & " " & OrderElement.OrderAttributeString
            Else
                ordstr = ordstr & separator & " " & OrderElement.OrderAttributeString & " DESC"

            End If
            ' Only the first element is preceded by " ORDER BY "; every later one is joined with a
            ' comma.
            separator = ", "

        Next
        Return ordstr
    End Function

    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Open inserts filterString right after WHERE, so a filter must be set before Open to
            ' take part in the query.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    '#Start_Reader_Order_Init
    Private Sub Init_order_Xcontacts()
        ' Replaces any order list already assigned, so the default is always exactly one CompanyID
        ' ascending entry.
        Order = New ArrayList()
        '#Start_Order_Init_Code
        Order.Add(New OrderAttribute(vwReportsEmployeeDataReader.Attribute.CompanyID, True))
        '#End_Order_Init_Code
    End Sub
    '#End_Reader_Order_Init

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' The enum value is used directly as an array index, so a value outside the enum's range
        ' raises an index error.
        Return attributeNames(attribute)

    End Function

    ''' <summary>
    ''' Pairs a column with a direction and caches its SQL text when constructed, which is the text
    ''' GetOrderString writes out.
    ''' </summary>
    Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = vwReportsEmployeeDataReader.attributeNames(OrderAttributeName)
        End Sub

        ''' <summary>
        ''' The one-argument form defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = vwReportsEmployeeDataReader.attributeNames(OrderAttributeName)
        End Sub

    End Class

    Public Enum Attribute
        ContactCode
        ContactPosition
        ContactFirstName
        ContactLastName
        ContactInitials
        ContactPhone1
        ContactPhone2
        ContactMobile
        ContactFax
        ContactEmail
        ContactNote
        ContactIsActive
        CompanyID

    End Enum

    '#Start_Reader_Other_Definitions
    '#End_Reader_Other_Definitions

    '#Start_Reader_Cleanup
    Protected Sub Cleanup()
        ' Reached from Dispose only after it has checked that dsDefault is set.
        dsDefault.Dispose()
    End Sub
    '#End_Reader_Cleanup


End Class

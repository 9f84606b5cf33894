' Defines a typed DataSet that holds one table, eaTransaction, with nine columns: TransactionID,
' TransactionTypeID, the To and From location IDs, AssetID and ReasonID as 64-bit integers, a
' DateTime and two strings. The outer class builds the table in InitClass, caches it, and re-binds
' the cache by name through InitVars after Clone or a removal. The table caches its columns the
' same way, and its NewRowFromBuilder override makes every row an eaTransactionRow, so the typed
' indexer and factory can cast. Its nested eaTransactionDataTable shares the table name with the
' one in vwTransactionAllTypesDataSet, but it is a distinct nested type with IDs in place of
' descriptions. No column is keyed, so even TransactionID may repeat or be DBNull.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwTransactionByTypeDataAdapter: the table eaTransaction with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwTransactionByTypeDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached table reference; it becomes Nothing through InitVars once the table has been removed
    ''' from the set.
    ''' </summary>
    Private tableeaTransaction As eaTransactionDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaTransaction() As eaTransactionDataTable
        Get
            Return Me.tableeaTransaction
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' The handlers are attached after InitClass inside the BeginInit/EndInit pair, so adding
        ' the table during setup never calls SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As vwTransactionByTypeDataSet = CType(MyBase.Clone, vwTransactionByTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Finds the table by name; a missing table leaves the field Nothing and skips the column
        ' re-bind, and a table of another type under that name makes the cast throw.
        Me.tableeaTransaction = CType(MyBase.Tables("eaTransaction"), eaTransactionDataTable)
        If (Not (Me.tableeaTransaction) Is Nothing) Then
            Me.tableeaTransaction.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Shared by table and relation events; only removals trigger a re-bind.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwTransactionByTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/vwTransactionByType"
        ' Keys are added with Add, which throws on an existing key, so InitClass runs once, from
        ' the constructor.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwTransactionByTypeDataAdapter")
        extProps.Add("DataSetName", "vwTransactionByTypeDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwTransactionByTypeDataAdapter")
        extProps.Add("ObjectName", "vwTransactionByType")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaTransaction = New eaTransactionDataTable()
        MyBase.Tables.Add(Me.tableeaTransaction)
    End Sub

#Region "eaTransactionDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaTransactionDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields set by InitClass on construction and re-bound by InitVars after clone or
        ''' deserialization.
        ''' </summary>
        Private columnTransactionID As DataColumn

        Private columnTransactionTypeID As DataColumn

        Private columnTransactionDate As DataColumn

        Private columnTransactionLocationToID As DataColumn

        Private columnTransactionLocationFromID As DataColumn

        Private columnAssetID As DataColumn

        Private columnUserName As DataColumn

        Private columnReasonID As DataColumn

        Private columnTransactionComments As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaTransaction"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Used by deserialization: columns and rows come from the serialized data, and InitVars
        ''' then finds the nine columns by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the index; an out-of-range index throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaTransactionRow
            Get
                Return CType(Me.Rows(index), eaTransactionRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone copies structure only, so the copy has no rows; InitVars points its
            ' column fields at its own columns.
            Dim cln As eaTransactionDataTable = CType(MyBase.Clone, eaTransactionDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Appends a row made by NeweaTransactionRow; Rows.Add rejects a row that already belongs
        ''' to a table, and because there are no constraints, duplicate TransactionID values are
        ''' accepted.
        ''' </summary>
        Public Sub AddeaTransactionRow(ByVal row As eaTransactionRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The detached row holds DBNull in every column until values are set, since no column has
        ''' a default or auto-increment.
        ''' </summary>
        Public Function NeweaTransactionRow() As eaTransactionRow
            Return CType(Me.NewRow(), eaTransactionRow)
        End Function

        ''' <summary>
        ''' Every row creation, from NewRow or from loading, goes through this, so the casts in Item
        ''' and NeweaTransactionRow hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaTransactionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaTransactionRow)
        End Function

        ''' <summary>
        ''' Binds each field by column name; a name missing from a restored schema leaves that field
        ''' Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnTransactionID = MyBase.Columns("TransactionID")
            Me.columnTransactionTypeID = MyBase.Columns("TransactionTypeID")
            Me.columnTransactionDate = MyBase.Columns("TransactionDate")
            Me.columnTransactionLocationToID = MyBase.Columns("TransactionLocationToID")
            Me.columnTransactionLocationFromID = MyBase.Columns("TransactionLocationFromID")
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnUserName = MyBase.Columns("UserName")
            Me.columnReasonID = MyBase.Columns("ReasonID")
            Me.columnTransactionComments = MyBase.Columns("TransactionComments")
        End Sub

        Private Sub InitClass()
            ' Columns are added in this order, giving ordinals 0 to 8: TransactionID 0,
            ' TransactionTypeID 1, TransactionDate 2, LocationTo 3, LocationFrom 4, AssetID 5,
            ' UserName 6, ReasonID 7, TransactionComments 8.
            Me.columnTransactionID = New DataColumn("TransactionID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnTransactionID.Caption = "Transaction ID"
            MyBase.Columns.Add(Me.columnTransactionID)

            Me.columnTransactionTypeID = New DataColumn("TransactionTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnTransactionTypeID.Caption = "Transaction Type ID"
            MyBase.Columns.Add(Me.columnTransactionTypeID)

            Me.columnTransactionDate = New DataColumn("TransactionDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnTransactionDate.Caption = "Transaction Date"
            MyBase.Columns.Add(Me.columnTransactionDate)

            Me.columnTransactionLocationToID = New DataColumn("TransactionLocationToID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnTransactionLocationToID.Caption = "Transaction Location To ID"
            MyBase.Columns.Add(Me.columnTransactionLocationToID)

            Me.columnTransactionLocationFromID = New DataColumn("TransactionLocationFromID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnTransactionLocationFromID.Caption = "Transaction Location From ID"
            MyBase.Columns.Add(Me.columnTransactionLocationFromID)

            Me.columnAssetID = New DataColumn("AssetID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetID.Caption = "Asset ID"
            MyBase.Columns.Add(Me.columnAssetID)

            Me.columnUserName = New DataColumn("UserName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnUserName.Caption = "User Name"
            MyBase.Columns.Add(Me.columnUserName)

            ' ReasonID is stored as a number, not as a description text.
            Me.columnReasonID = New DataColumn("ReasonID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnReasonID.Caption = "Reason ID"
            MyBase.Columns.Add(Me.columnReasonID)

            Me.columnTransactionComments = New DataColumn("TransactionComments", GetType(String), "", System.Data.MappingType.Element)
            Me.columnTransactionComments.Caption = "Transaction Comments"
            MyBase.Columns.Add(Me.columnTransactionComments)

            Dim extProps As PropertyCollection = ExtendedProperties()
            ' LevelName records the table's name in its extended properties, matching TableName.
            extProps.Add("LevelName", "eaTransaction")
        End Sub

    End Class

#End Region

#Region "eaTransactionRow"

    Public Class eaTransactionRow
        Inherits DataRow

        Private tableeaTransaction As eaTransactionDataTable

        ''' <summary>
        ''' The row keeps a typed reference to the table that created it.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaTransaction = CType(Me.Table, eaTransactionDataTable)
        End Sub

    End Class

#End Region

End Class

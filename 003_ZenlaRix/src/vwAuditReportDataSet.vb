' Declares a typed DataSet for one table, eaTransaction, whose five columns combine asset text
' fields with a transaction date and a 64-bit type ID. InitClass creates the table and records the
' adapter and object names as extended properties. After that, InitVars is the only way the cached
' table and column fields are refreshed: it runs when a table or relation is removed, when the
' DataSet or table is cloned, and when the table is deserialized.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwAuditReportDataAdapter: the table eaTransaction with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwAuditReportDataSet
    Inherits DataSet

    ''' <summary>
    ''' Holds the table that InitClass creates; after a removal from Tables, SchemaChanged re-reads
    ''' it, and it is Nothing if no table named eaTransaction remains.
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
        Me.BeginInit()
        Me.InitClass()
        ' Registered after InitClass, so the Add raised while building the table is not handled;
        ' relation changes share the same handler.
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
        Dim cln As vwAuditReportDataSet = CType(MyBase.Clone, vwAuditReportDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' CType throws InvalidCastException if a table named eaTransaction exists but is not an
        ' eaTransactionDataTable.
        Me.tableeaTransaction = CType(MyBase.Tables("eaTransaction"), eaTransactionDataTable)
        If (Not (Me.tableeaTransaction) Is Nothing) Then
            Me.tableeaTransaction.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only Remove can invalidate the cached references, so other collection actions do nothing
        ' here.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwAuditReportDataSet"
        Me.Namespace = "http://www.tempuri.org/vwAuditReport"
        ' These entries are added once per instance; a second Add with the same key would throw
        ' ArgumentException.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwAuditReportDataAdapter")
        extProps.Add("DataSetName", "vwAuditReportDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwAuditReportDataAdapter")
        extProps.Add("ObjectName", "vwAuditReport")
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
        ''' Cached column references, filled by InitClass when the table is built and by InitVars
        ''' after a clone or deserialization.
        ''' </summary>
        Private columnAssetNo As DataColumn

        Private columnAssetTypeDescription As DataColumn

        Private columnAssetSerialNo As DataColumn

        Private columnTransactionDate As DataColumn

        Private columnTransactionTypeID As DataColumn

        Public Sub New()
            MyBase.New()
            ' The name must be set before the DataSet looks it up, because InitVars finds the
            ' table by the string eaTransaction.
            Me.TableName = "eaTransaction"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Columns already come from the serialized data through the base constructor, so InitVars
        ''' only binds the fields to them.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Hidden from property browsers; the count includes rows marked Deleted, as Rows.Count
        ''' does.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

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
            Dim cln As eaTransactionDataTable = CType(MyBase.Clone, eaTransactionDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row has to be detached and built by this table's NeweaTransactionRow; Rows.Add
        ''' rejects a row that already belongs to a table.
        ''' </summary>
        Public Sub AddeaTransactionRow(ByVal row As eaTransactionRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow returns a row that is not yet in Rows, so it is not counted or enumerated until
        ''' AddeaTransactionRow adds it.
        ''' </summary>
        Public Function NeweaTransactionRow() As eaTransactionRow
            Return CType(Me.NewRow(), eaTransactionRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaTransactionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaTransactionRow)
        End Function

        ''' <summary>
        ''' A column name that is not found leaves its field Nothing instead of raising an error.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnAssetTypeDescription = MyBase.Columns("AssetTypeDescription")
            Me.columnAssetSerialNo = MyBase.Columns("AssetSerialNo")
            Me.columnTransactionDate = MyBase.Columns("TransactionDate")
            Me.columnTransactionTypeID = MyBase.Columns("TransactionTypeID")
        End Sub

        Private Sub InitClass()
            ' AllowDBNull keeps its default of True, so every column here can hold DBNull.Value;
            ' AssetNo takes ordinal 0 and TransactionTypeID ordinal 4.
            Me.columnAssetNo = New DataColumn("AssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            MyBase.Columns.Add(Me.columnAssetNo)

            Me.columnAssetTypeDescription = New DataColumn("AssetTypeDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeDescription.Caption = "Asset Type Description"
            MyBase.Columns.Add(Me.columnAssetTypeDescription)

            Me.columnAssetSerialNo = New DataColumn("AssetSerialNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetSerialNo.Caption = "Asset Serial No"
            MyBase.Columns.Add(Me.columnAssetSerialNo)

            ' TransactionDate holds DateTime values; assigning a value that cannot be converted to
            ' DateTime throws ArgumentException.
            Me.columnTransactionDate = New DataColumn("TransactionDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnTransactionDate.Caption = "Transaction Date"
            MyBase.Columns.Add(Me.columnTransactionDate)

            Me.columnTransactionTypeID = New DataColumn("TransactionTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnTransactionTypeID.Caption = "Transaction Type ID"
            MyBase.Columns.Add(Me.columnTransactionTypeID)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaTransaction")
        End Sub

    End Class

#End Region

#Region "eaTransactionRow"

    Public Class eaTransactionRow
        Inherits DataRow

        Private tableeaTransaction As eaTransactionDataTable

        ''' <summary>
        ''' Reached only through NewRowFromBuilder in the table, which supplies the DataRowBuilder;
        ''' the cast in the next line succeeds because of that.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaTransaction = CType(Me.Table, eaTransactionDataTable)
        End Sub

    End Class

#End Region

End Class

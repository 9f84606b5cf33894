' Builds a typed DataSet with one table, eaDepreciation, whose eight columns mix String, DateTime,
' Decimal, Int64 and Int32 types, plus the row class the table creates. The constructor builds the
' schema with InitClass inside BeginInit and EndInit, then sends table and relation collection
' changes to SchemaChanged. On a Remove, after Clone, and for the table after deserialization,
' InitVars re-reads the table and column fields by name so they stay on the live objects. Values
' go in through the base DataRow, which converts them to each column's type.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwDepreciationByAssetNoDataAdapter: the table eaDepreciation with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwDepreciationByAssetNoDataSet
    Inherits DataSet

    ''' <summary>
    ''' Holds the one table; a Remove of eaDepreciation leaves it Nothing, and the eaDepreciation
    ''' property then returns Nothing.
    ''' </summary>
    Private tableeaDepreciation As eaDepreciationDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaDepreciation() As eaDepreciationDataTable
        Get
            Return Me.tableeaDepreciation
        End Get
    End Property

    ''' <summary>
    ''' InitClass comes before AddHandler, so the initial Tables.Add fires no SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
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
        Dim cln As vwDepreciationByAssetNoDataSet = CType(MyBase.Clone, vwDepreciationByAssetNoDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' A missing table name gives Nothing from Tables, and the If skips the column re-bind for that
    ''' case.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableeaDepreciation = CType(MyBase.Tables("eaDepreciation"), eaDepreciationDataTable)
        If (Not (Me.tableeaDepreciation) Is Nothing) Then
            Me.tableeaDepreciation.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Relations share the handler, so removing a relation re-binds too; adds never do.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' One call per instance; repeating it would throw on the existing extended property keys and
    ''' on the table name already in Tables.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "vwDepreciationByAssetNoDataSet"
        Me.Namespace = "http://www.tempuri.org/vwDepreciationByAssetNo"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwDepreciationByAssetNoDataAdapter")
        extProps.Add("DataSetName", "vwDepreciationByAssetNoDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwDepreciationByAssetNoDataAdapter")
        extProps.Add("ObjectName", "vwDepreciationByAssetNo")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaDepreciation = New eaDepreciationDataTable()
        MyBase.Tables.Add(Me.tableeaDepreciation)
    End Sub

#Region "eaDepreciationDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaDepreciationDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These eight fields are set by InitClass and re-read by name in InitVars.
        ''' </summary>
        Private columnDepreciationPurchaseOrder As DataColumn

        Private columnDepreciationPurchaseDate As DataColumn

        Private columnDepreciationPurchaseCost As DataColumn

        Private columnDepreciationSalvageValue As DataColumn

        Private columnDepreciationID As DataColumn

        Private columnDepreciationPeriod As DataColumn

        Private columnDepreciationCurrentValue As DataColumn

        Private columnDepreciationLastDepreciationDate As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaDepreciation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from the stream instead of InitClass, so
        ''' InitVars must bind the fields afterwards.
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
        ''' Casts Rows(index); valid indexes run from 0 to Count - 1, and any other index throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaDepreciationRow
            Get
                Return CType(Me.Rows(index), eaDepreciationRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaDepreciationDataTable = CType(MyBase.Clone, eaDepreciationDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws on Nothing and on a row that already sits in a table.
        ''' </summary>
        Public Sub AddeaDepreciationRow(ByVal row As eaDepreciationRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow calls NewRowFromBuilder below, so the cast succeeds; the new row is detached
        ''' until added.
        ''' </summary>
        Public Function NeweaDepreciationRow() As eaDepreciationRow
            Return CType(Me.NewRow(), eaDepreciationRow)
        End Function

        ''' <summary>
        ''' Rows made by NewRow or while loading data come from here, which keeps the
        ''' eaDepreciationRow casts valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaDepreciationRow(builder)
        End Function

        ''' <summary>
        ''' Names the same row class that NewRowFromBuilder builds, so the base table's row type and
        ''' the rows it holds agree.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaDepreciationRow)
        End Function

        Friend Sub InitVars()
            Me.columnDepreciationPurchaseOrder = MyBase.Columns("DepreciationPurchaseOrder")
            Me.columnDepreciationPurchaseDate = MyBase.Columns("DepreciationPurchaseDate")
            Me.columnDepreciationPurchaseCost = MyBase.Columns("DepreciationPurchaseCost")
            Me.columnDepreciationSalvageValue = MyBase.Columns("DepreciationSalvageValue")
            Me.columnDepreciationID = MyBase.Columns("DepreciationID")
            Me.columnDepreciationPeriod = MyBase.Columns("DepreciationPeriod")
            Me.columnDepreciationCurrentValue = MyBase.Columns("DepreciationCurrentValue")
            Me.columnDepreciationLastDepreciationDate = MyBase.Columns("DepreciationLastDepreciationDate")
        End Sub

        ''' <summary>
        ''' Ordinals follow the Add order, from DepreciationPurchaseOrder at 0 to
        ''' DepreciationLastDepreciationDate at 7, with DepreciationID at 4. Each column is stored,
        ''' not computed, since its expression is empty, and MappingType.Element writes it as an XML
        ''' child element. No key, unique constraint or AllowDBNull setting is made, so any column
        ''' may hold DBNull and IDs may repeat.
        ''' </summary>
        Private Sub InitClass()
            Me.columnDepreciationPurchaseOrder = New DataColumn("DepreciationPurchaseOrder", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDepreciationPurchaseOrder.Caption = "Depreciation Purchase Order"
            MyBase.Columns.Add(Me.columnDepreciationPurchaseOrder)

            Me.columnDepreciationPurchaseDate = New DataColumn("DepreciationPurchaseDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnDepreciationPurchaseDate.Caption = "Depreciation Purchase Date"
            MyBase.Columns.Add(Me.columnDepreciationPurchaseDate)

            ' Decimal column: a value of another numeric type is converted on assignment, so an
            ' Integer 1500 is stored as Decimal 1500, while a value that cannot convert raises an
            ' exception.
            Me.columnDepreciationPurchaseCost = New DataColumn("DepreciationPurchaseCost", GetType(Decimal), "", System.Data.MappingType.Element)
            Me.columnDepreciationPurchaseCost.Caption = "Depreciation Purchase Cost"
            MyBase.Columns.Add(Me.columnDepreciationPurchaseCost)

            Me.columnDepreciationSalvageValue = New DataColumn("DepreciationSalvageValue", GetType(Decimal), "", System.Data.MappingType.Element)
            Me.columnDepreciationSalvageValue.Caption = "Depreciation Salvage Value"
            MyBase.Columns.Add(Me.columnDepreciationSalvageValue)

            Me.columnDepreciationID = New DataColumn("DepreciationID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnDepreciationID.Caption = "Depreciation ID"
            MyBase.Columns.Add(Me.columnDepreciationID)

            ' The period is Int32 while the ID is Int64, so it tops out at 2,147,483,647; a larger
            ' value fails to convert and is rejected with an exception.
            Me.columnDepreciationPeriod = New DataColumn("DepreciationPeriod", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnDepreciationPeriod.Caption = "Depreciation Period"
            MyBase.Columns.Add(Me.columnDepreciationPeriod)

            Me.columnDepreciationCurrentValue = New DataColumn("DepreciationCurrentValue", GetType(Decimal), "", System.Data.MappingType.Element)
            Me.columnDepreciationCurrentValue.Caption = "Depreciation Current Value"
            MyBase.Columns.Add(Me.columnDepreciationCurrentValue)

            Me.columnDepreciationLastDepreciationDate = New DataColumn("DepreciationLastDepreciationDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnDepreciationLastDepreciationDate.Caption = "Depreciation Last Depreciation Date"
            MyBase.Columns.Add(Me.columnDepreciationLastDepreciationDate)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaDepreciation")
        End Sub

    End Class

#End Region

#Region "eaDepreciationRow"

    Public Class eaDepreciationRow
        Inherits DataRow

        Private tableeaDepreciation As eaDepreciationDataTable

        ''' <summary>
        ''' The base constructor has attached the row to its table through the builder, so Me.Table
        ''' casts to the typed table.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaDepreciation = CType(Me.Table, eaDepreciationDataTable)
        End Sub

    End Class

#End Region

End Class

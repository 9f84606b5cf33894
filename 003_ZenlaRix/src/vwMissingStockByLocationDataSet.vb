' Defines a typed DataSet that holds one table, eaMissingStock, with twelve columns: asset and
' location IDs, descriptive strings and two Boolean flags. The DataSet constructor builds the
' table through InitClass and caches it in a field, and the table's own InitClass creates the
' columns and caches each one. When the base class makes a copy (Clone, deserialization) or a
' table is removed, the InitVars methods re-bind those cached fields by looking the table and
' columns up by name. For that to work, the names used in InitClass and InitVars must stay
' identical. The table's NewRow path yields eaMissingStockRow instances, which is what the typed
' accessors cast to.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwMissingStockByLocationDataAdapter: the table eaMissingStock with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwMissingStockByLocationDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the single table. InitClass sets it, InitVars re-reads it, and it
    ''' becomes Nothing once no table named eaMissingStock remains in Tables.
    ''' </summary>
    Private tableeaMissingStock As eaMissingStockDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMissingStock() As eaMissingStockDataTable
        Get
            Return Me.tableeaMissingStock
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema build, so the DataSet is in its initializing
        ' state while InitClass adds the table.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass, so the table Add inside InitClass never
        ' reaches SchemaChanged. The same delegate watches both the Tables and the Relations
        ' collections.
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
        Dim cln As vwMissingStockByLocationDataSet = CType(MyBase.Clone, vwMissingStockByLocationDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by name, so it depends on the table keeping the TableName eaMissingStock.
        ' If no table has that name, the indexer returns Nothing, and the eaMissingStock property
        ' then returns Nothing as well.
        Me.tableeaMissingStock = CType(MyBase.Tables("eaMissingStock"), eaMissingStockDataTable)
        ' Skips the column re-binding when the table is absent, for example after it was removed.
        If (Not (Me.tableeaMissingStock) Is Nothing) Then
            Me.tableeaMissingStock.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals re-bind. Without this, the property would keep returning a table that is
        ' no longer in the DataSet.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwMissingStockByLocationDataSet"
        Me.Namespace = "http://www.tempuri.org/vwMissingStockByLocation"
        ' ExtendedProperties rejects a second Add with the same key, so InitClass must run exactly
        ' once per instance. These entries are name metadata and change nothing in the schema.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwMissingStockByLocationDataAdapter")
        extProps.Add("DataSetName", "vwMissingStockByLocationDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwMissingStockByLocationDataAdapter")
        extProps.Add("ObjectName", "vwMissingStockByLocation")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table constructor already names the table eaMissingStock, which is the name InitVars
        ' later looks up.
        Me.tableeaMissingStock = New eaMissingStockDataTable()
        MyBase.Tables.Add(Me.tableeaMissingStock)
    End Sub

#Region "eaMissingStockDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMissingStockDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Each column field caches the DataColumn that InitClass created or InitVars found. A name
        ''' missing from Columns leaves its field Nothing.
        ''' </summary>
        Private columnMissingStockID As DataColumn

        Private columnAssetID As DataColumn

        Private columnAssetNo As DataColumn

        Private columnMissingStockLocationID As DataColumn

        Private columnAssetTypeDescription As DataColumn

        Private columnSiteDescription As DataColumn

        Private columnLocationDescription As DataColumn

        Private columnConditionDescription As DataColumn

        Private columnDepartmentName As DataColumn

        Private columnAssetCategoryDescription As DataColumn

        Private columnAssetIsDisposed As DataColumn

        Private columnAssetIsCheckedOut As DataColumn

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass, so the name is already in place when the DataSet
            ' later finds this table by name.
            Me.TableName = "eaMissingStock"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization path: the base constructor restores the columns from the stream, so only
        ''' InitVars runs here. Calling InitClass would try to add columns whose names already
        ''' exist, which Columns.Add rejects.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including Deleted ones until AcceptChanges.
                ' Browsable(False) keeps this property out of designer property grids.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMissingStockRow
            Get
                ' Valid indexes run from 0 to Count minus 1. The cast holds for rows this table
                ' creates, because NewRowFromBuilder builds each of them as an eaMissingStockRow.
                Return CType(Me.Rows(index), eaMissingStockRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMissingStockDataTable = CType(MyBase.Clone, eaMissingStockDataTable)
            ' Re-binds the copy's column fields to the copy's own columns, in the same way the
            ' DataSet's Clone re-binds its table field.
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMissingStockRow(ByVal row As eaMissingStockRow)
            ' Expects a detached row from NeweaMissingStockRow; Rows.Add throws if the row already
            ' belongs to a table.
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaMissingStockRow() As eaMissingStockRow
            ' Returns a detached row with this table's columns and their defaults. It joins Rows
            ' only when passed to AddeaMissingStockRow.
            Return CType(Me.NewRow(), eaMissingStockRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable.NewRow goes through this factory, which makes the typed casts in Item and
            ' NeweaMissingStockRow valid.
            Return New eaMissingStockRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' The base class uses this type when it builds row arrays, so arrays such as those
            ' from Select hold eaMissingStockRow elements.
            Return GetType(eaMissingStockRow)
        End Function

        Friend Sub InitVars()
            ' Re-binds by the names given in InitClass. After cloning or deserialization, the
            ' column objects are new, so the old references would be stale.
            Me.columnMissingStockID = MyBase.Columns("MissingStockID")
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnMissingStockLocationID = MyBase.Columns("MissingStockLocationID")
            Me.columnAssetTypeDescription = MyBase.Columns("AssetTypeDescription")
            Me.columnSiteDescription = MyBase.Columns("SiteDescription")
            Me.columnLocationDescription = MyBase.Columns("LocationDescription")
            Me.columnConditionDescription = MyBase.Columns("ConditionDescription")
            Me.columnDepartmentName = MyBase.Columns("DepartmentName")
            Me.columnAssetCategoryDescription = MyBase.Columns("AssetCategoryDescription")
            Me.columnAssetIsDisposed = MyBase.Columns("AssetIsDisposed")
            Me.columnAssetIsCheckedOut = MyBase.Columns("AssetIsCheckedOut")
        End Sub

        Private Sub InitClass()
            ' An empty expression makes a stored rather than computed column, and
            ' MappingType.Element writes it as a child element in XML. The order of the Adds fixes
            ' the ordinals: MissingStockID is 0 and AssetIsCheckedOut is 11.
            Me.columnMissingStockID = New DataColumn("MissingStockID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMissingStockID.Caption = "Missing Stock ID"
            MyBase.Columns.Add(Me.columnMissingStockID)

            Me.columnAssetID = New DataColumn("AssetID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetID.Caption = "Asset ID"
            MyBase.Columns.Add(Me.columnAssetID)

            Me.columnAssetNo = New DataColumn("AssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            MyBase.Columns.Add(Me.columnAssetNo)

            ' This key is Int32, unlike the Int64 MissingStockID and AssetID. A value such as
            ' 3000000000 fails conversion here even though it fits the other two.
            Me.columnMissingStockLocationID = New DataColumn("MissingStockLocationID", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMissingStockLocationID.Caption = "Missing Stock Location ID"
            MyBase.Columns.Add(Me.columnMissingStockLocationID)

            Me.columnAssetTypeDescription = New DataColumn("AssetTypeDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeDescription.Caption = "Asset Type Description"
            MyBase.Columns.Add(Me.columnAssetTypeDescription)

            Me.columnSiteDescription = New DataColumn("SiteDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnSiteDescription.Caption = "Site Description"
            MyBase.Columns.Add(Me.columnSiteDescription)

            Me.columnLocationDescription = New DataColumn("LocationDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnLocationDescription.Caption = "Location Description"
            MyBase.Columns.Add(Me.columnLocationDescription)

            Me.columnConditionDescription = New DataColumn("ConditionDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnConditionDescription.Caption = "Condition Description"
            MyBase.Columns.Add(Me.columnConditionDescription)

            Me.columnDepartmentName = New DataColumn("DepartmentName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDepartmentName.Caption = "Department Name"
            MyBase.Columns.Add(Me.columnDepartmentName)

            Me.columnAssetCategoryDescription = New DataColumn("AssetCategoryDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryDescription.Caption = "Asset Category Description"
            MyBase.Columns.Add(Me.columnAssetCategoryDescription)

            ' Boolean flag. Like every column in this table it keeps the default AllowDBNull, so a
            ' row can hold DBNull instead of True or False.
            Me.columnAssetIsDisposed = New DataColumn("AssetIsDisposed", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsDisposed.Caption = "Asset Is Disposed"
            MyBase.Columns.Add(Me.columnAssetIsDisposed)

            Me.columnAssetIsCheckedOut = New DataColumn("AssetIsCheckedOut", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsCheckedOut.Caption = "Asset Is Checked Out"
            MyBase.Columns.Add(Me.columnAssetIsCheckedOut)

            Dim extProps As PropertyCollection = ExtendedProperties()
            ' LevelName is stored as metadata only. As in the DataSet's InitClass, a second Add
            ' with this key would throw.
            extProps.Add("LevelName", "eaMissingStock")
        End Sub

    End Class

#End Region

#Region "eaMissingStockRow"

    ''' <summary>
    ''' Typed row built by NewRowFromBuilder. It declares no typed column accessors, so values are
    ''' read through the base indexer by name or ordinal.
    ''' </summary>
    Public Class eaMissingStockRow
        Inherits DataRow

        Private tableeaMissingStock As eaMissingStockDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because the builder comes from an eaMissingStockDataTable, whose
            ' NewRowFromBuilder calls this constructor.
            Me.tableeaMissingStock = CType(Me.Table, eaMissingStockDataTable)
        End Sub

    End Class

#End Region

End Class

' Typed DataSet with one table, eaAssetCategory, of three columns: the Int64 AssetCategoryID, the
' String AssetCategoryDescription and the Boolean AssetCategoryIsActive. The set's constructor
' builds the table through InitClass and then listens for table and relation removals. InitVars
' re-reads the cached table and column fields by name whenever the objects they point to may have
' changed. Rows are created as eaAssetCategoryRow through the table's NewRowFromBuilder.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwAssetCategoryDataAdapter: the table eaAssetCategory with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwAssetCategoryDataSet
    Inherits DataSet

    ''' <summary>
    ''' Nothing after the eaAssetCategory table is removed; otherwise the table this set holds under
    ''' that name.
    ''' </summary>
    Private tableeaAssetCategory As eaAssetCategoryDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAssetCategory() As eaAssetCategoryDataTable
        Get
            Return Me.tableeaAssetCategory
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        ' Both collections report to one handler, and only Remove actions lead to InitVars.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As vwAssetCategoryDataSet = CType(MyBase.Clone, vwAssetCategoryDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Name lookup: an absent table gives Nothing, and the If below then skips the column
        ' rebind.
        Me.tableeaAssetCategory = CType(MyBase.Tables("eaAssetCategory"), eaAssetCategoryDataTable)
        If (Not (Me.tableeaAssetCategory) Is Nothing) Then
            Me.tableeaAssetCategory.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwAssetCategoryDataSet"
        ' XML namespace applied when the set is serialized to or read from XML.
        Me.Namespace = "http://www.tempuri.org/vwAssetCategory"
        Dim extProps As PropertyCollection = ExtendedProperties()
        ' PropertyCollection.Add throws on a key already present, so InitClass may run only once
        ' per instance, as the constructor does.
        extProps.Add("DataAdapterName", "vwAssetCategoryDataAdapter")
        extProps.Add("DataSetName", "vwAssetCategoryDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwAssetCategoryDataAdapter")
        extProps.Add("ObjectName", "vwAssetCategory")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaAssetCategory = New eaAssetCategoryDataTable()
        MyBase.Tables.Add(Me.tableeaAssetCategory)
    End Sub

#Region "eaAssetCategoryDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaAssetCategoryDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnAssetCategoryID As DataColumn

        Private columnAssetCategoryDescription As DataColumn

        Private columnAssetCategoryIsActive As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaAssetCategory"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor rebuilds the columns from serialized data without InitClass, so
        ''' InitVars binds the three column fields here.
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
        ''' Zero-based: with two rows, Item(0) and Item(1) are valid and Item(2) throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetCategoryRow
            Get
                Return CType(Me.Rows(index), eaAssetCategoryRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base clone has the same three columns but no rows; InitVars binds the clone's
            ' own columns.
            Dim cln As eaAssetCategoryDataTable = CType(MyBase.Clone, eaAssetCategoryDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from this table's NeweaAssetCategoryRow and not yet be added anywhere,
        ''' or Rows.Add throws.
        ''' </summary>
        Public Sub AddeaAssetCategoryRow(ByVal row As eaAssetCategoryRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row with DBNull in every column until values are set; it is not in
        ''' Rows until added.
        ''' </summary>
        Public Function NeweaAssetCategoryRow() As eaAssetCategoryRow
            Return CType(Me.NewRow(), eaAssetCategoryRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaAssetCategoryRow(builder)
        End Function

        ''' <summary>
        ''' Names eaAssetCategoryRow as the row class DataTable uses for typed row arrays.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetCategoryRow)
        End Function

        Friend Sub InitVars()
            Me.columnAssetCategoryID = MyBase.Columns("AssetCategoryID")
            Me.columnAssetCategoryDescription = MyBase.Columns("AssetCategoryDescription")
            Me.columnAssetCategoryIsActive = MyBase.Columns("AssetCategoryIsActive")
        End Sub

        Private Sub InitClass()
            ' Columns take ordinals 0, 1 and 2 in the order added; an empty expression means
            ' stored rather than computed values.
            Me.columnAssetCategoryID = New DataColumn("AssetCategoryID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryID.Caption = "Asset Category ID"
            MyBase.Columns.Add(Me.columnAssetCategoryID)

            Me.columnAssetCategoryDescription = New DataColumn("AssetCategoryDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryDescription.Caption = "Asset Category Description"
            MyBase.Columns.Add(Me.columnAssetCategoryDescription)

            ' AssetCategoryIsActive is Boolean, so an unset cell holds DBNull, a third state
            ' besides True and False.
            Me.columnAssetCategoryIsActive = New DataColumn("AssetCategoryIsActive", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryIsActive.Caption = "Asset Category Is Active"
            MyBase.Columns.Add(Me.columnAssetCategoryIsActive)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaAssetCategory")
        End Sub

    End Class

#End Region

#Region "eaAssetCategoryRow"

    Public Class eaAssetCategoryRow
        Inherits DataRow

        Private tableeaAssetCategory As eaAssetCategoryDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is set by the base constructor from the builder, so the cast yields the
            ' creating table.
            Me.tableeaAssetCategory = CType(Me.Table, eaAssetCategoryDataTable)
        End Sub

    End Class

#End Region

End Class

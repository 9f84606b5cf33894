' Defines a typed DataSet with one table, eaAsset, whose eleven columns share names with the first
' eleven columns selected by vwMaintenanceOverdueDataReader. The extra ID columns that query also
' returns, LocationID through AssetCategoryID, have no column here. The outer constructor builds
' the table, and the table's constructor builds its columns. Private fields on both levels cache
' those objects. InitVars refreshes them by name after Clone, deserialization or the removal of a
' table or relation, so the fields keep pointing at what the DataSet actually holds.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwMaintenanceOverdueDataAdapter: the table eaAsset with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwMaintenanceOverdueDataSet
    Inherits DataSet

    ''' <summary>
    ''' Single cached table reference behind the eaAsset property; it turns Nothing if the table is
    ''' later removed from Tables.
    ''' </summary>
    Private tableeaAsset As eaAssetDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAsset() As eaAssetDataTable
        Get
            Return Me.tableeaAsset
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached after InitClass, so adding the table during construction is not
        ' seen; later removals from Tables or Relations rebind the caches.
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
        Dim cln As vwMaintenanceOverdueDataSet = CType(MyBase.Clone, vwMaintenanceOverdueDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Found by the fixed name eaAsset. A missing table leaves the field Nothing and skips the
        ' column rebind; a same-named table of another type makes the CType throw
        ' InvalidCastException.
        Me.tableeaAsset = CType(MyBase.Tables("eaAsset"), eaAssetDataTable)
        If (Not (Me.tableeaAsset) Is Nothing) Then
            Me.tableeaAsset.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions and refreshes are ignored; only a removal can leave the cached reference
        ' stale.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwMaintenanceOverdueDataSet"
        Me.Namespace = "http://www.tempuri.org/vwMaintenanceOverdue"
        ' These entries are name metadata only. ExtendedProperties is a Hashtable, so adding the
        ' same key twice throws, which limits InitClass to one run, from the constructor.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwMaintenanceOverdueDataAdapter")
        extProps.Add("DataSetName", "vwMaintenanceOverdueDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwMaintenanceOverdueDataAdapter")
        extProps.Add("ObjectName", "vwMaintenanceOverdue")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The field and the Tables collection now hold the same table object, which InitVars
        ' relies on when it looks the table up again by name.
        Me.tableeaAsset = New eaAssetDataTable()
        MyBase.Tables.Add(Me.tableeaAsset)
    End Sub

#Region "eaAssetDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaAssetDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Each field holds the column object of the same name; InitClass fills them at
        ''' construction and InitVars refills them after Clone or deserialization.
        ''' </summary>
        Private columnAssetID As DataColumn

        Private columnAssetNo As DataColumn

        Private columnAssetTypeDescription As DataColumn

        Private columnSiteDescription As DataColumn

        Private columnLocationDescription As DataColumn

        Private columnConditionDescription As DataColumn

        Private columnDepartmentName As DataColumn

        Private columnAssetCategoryDescription As DataColumn

        Private columnAssetIsCheckedOut As DataColumn

        Private columnAssetDueBackDate As DataColumn

        Private columnAssetIsDisposed As DataColumn

        Public Sub New()
            MyBase.New()
            ' The name must be eaAsset before InitClass runs, because the outer InitVars finds the
            ' table by that name.
            Me.TableName = "eaAsset"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from the serialized data, so only InitVars
        ''' runs here; calling InitClass would add all eleven columns a second time.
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
        ''' Indexes into Rows and casts; an out-of-range index throws from the Rows collection, and
        ''' rows built by NewRowFromBuilder are eaAssetRow, so the cast holds for them.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetRow
            Get
                Return CType(Me.Rows(index), eaAssetRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The cast relies on the base Clone creating an instance of this same type; InitVars then
        ''' points the copy's column fields at its own columns, not at this table's.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaAssetDataTable = CType(MyBase.Clone, eaAssetDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws for a row that already belongs to a table, so pass a detached row from
        ''' NeweaAssetRow.
        ''' </summary>
        Public Sub AddeaAssetRow(ByVal row As eaAssetRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row is typed through NewRowFromBuilder but stays Detached, outside Rows and
        ''' Count, until AddeaAssetRow adds it.
        ''' </summary>
        Public Function NeweaAssetRow() As eaAssetRow
            Return CType(Me.NewRow(), eaAssetRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaAssetRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetRow)
        End Function

        Friend Sub InitVars()
            ' A column name not found in Columns yields Nothing for its field rather than an
            ' error.
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnAssetTypeDescription = MyBase.Columns("AssetTypeDescription")
            Me.columnSiteDescription = MyBase.Columns("SiteDescription")
            Me.columnLocationDescription = MyBase.Columns("LocationDescription")
            Me.columnConditionDescription = MyBase.Columns("ConditionDescription")
            Me.columnDepartmentName = MyBase.Columns("DepartmentName")
            Me.columnAssetCategoryDescription = MyBase.Columns("AssetCategoryDescription")
            Me.columnAssetIsCheckedOut = MyBase.Columns("AssetIsCheckedOut")
            Me.columnAssetDueBackDate = MyBase.Columns("AssetDueBackDate")
            Me.columnAssetIsDisposed = MyBase.Columns("AssetIsDisposed")
        End Sub

        Private Sub InitClass()
            ' AssetID is Int64, and no column has a primary key, unique or non-null setting, so
            ' duplicate IDs and nulls are accepted.
            Me.columnAssetID = New DataColumn("AssetID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetID.Caption = "Asset ID"
            MyBase.Columns.Add(Me.columnAssetID)

            Me.columnAssetNo = New DataColumn("AssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            MyBase.Columns.Add(Me.columnAssetNo)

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

            ' AssetIsCheckedOut and AssetIsDisposed are Boolean here, while the reader's query
            ' compares them with 1 and 0.
            Me.columnAssetIsCheckedOut = New DataColumn("AssetIsCheckedOut", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsCheckedOut.Caption = "Asset Is Checked Out"
            MyBase.Columns.Add(Me.columnAssetIsCheckedOut)

            ' AssetDueBackDate is the only DateTime column; nulls are allowed, since AllowDBNull
            ' is left at its default.
            Me.columnAssetDueBackDate = New DataColumn("AssetDueBackDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetDueBackDate.Caption = "Asset Due Back Date"
            MyBase.Columns.Add(Me.columnAssetDueBackDate)

            Me.columnAssetIsDisposed = New DataColumn("AssetIsDisposed", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsDisposed.Caption = "Asset Is Disposed"
            MyBase.Columns.Add(Me.columnAssetIsDisposed)

            ' LevelName is stored on the table's ExtendedProperties, apart from the DataSet-level
            ' names set in the outer InitClass.
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaAsset")
        End Sub

    End Class

#End Region

#Region "eaAssetRow"

    Public Class eaAssetRow
        Inherits DataRow

        Private tableeaAsset As eaAssetDataTable

        ''' <summary>
        ''' Rows come from the table's NewRowFromBuilder, which passes a builder from this table, so
        ''' there Me.Table is an eaAssetDataTable and the cast holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaAsset = CType(Me.Table, eaAssetDataTable)
        End Sub

    End Class

#End Region

End Class

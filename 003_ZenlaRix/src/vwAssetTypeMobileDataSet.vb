' Defines a typed DataSet that holds one typed table, eaMobileNewAssetType, with five columns and
' a typed row class. The constructor builds the table through InitClass and then watches its own
' Tables and Relations collections. Any removal re-runs InitVars, which looks the table up again
' by name and has it re-read its cached column fields. Clone and the table's serialization
' constructor use the same InitVars path, because there the columns already exist and only the
' cached references need binding.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwAssetTypeMobileDataAdapter: the table eaMobileNewAssetType with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwAssetTypeMobileDataSet
    Inherits DataSet

    ''' <summary>
    ''' Returned by the property as it stands; InitVars refreshes it after a removal, and it becomes
    ''' Nothing once no table named eaMobileNewAssetType remains.
    ''' </summary>
    Private tableeaMobileNewAssetType As eaMobileNewAssetTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileNewAssetType() As eaMobileNewAssetTypeDataTable
        Get
            Return Me.tableeaMobileNewAssetType
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema build, so the DataSet counts as initializing
        ' while InitClass adds the table.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass, so adding the table during construction
        ' never reaches SchemaChanged; one delegate serves both collections.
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
        Dim cln As vwAssetTypeMobileDataSet = CType(MyBase.Clone, vwAssetTypeMobileDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by table name: a missing table gives Nothing, while a plain DataTable
        ' under that name makes the CType throw InvalidCastException.
        Me.tableeaMobileNewAssetType = CType(MyBase.Tables("eaMobileNewAssetType"), eaMobileNewAssetTypeDataTable)
        ' Skipping the column refresh when the table is gone lets InitVars run after a removal
        ' without a NullReferenceException.
        If (Not (Me.tableeaMobileNewAssetType) Is Nothing) Then
            Me.tableeaMobileNewAssetType.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Add and Refresh actions are ignored, since only a removal can leave a cached field
        ' pointing at an object that is no longer in the DataSet.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwAssetTypeMobileDataSet"
        Me.Namespace = "http://www.tempuri.org/vwAssetTypeMobile"
        ' PropertyCollection.Add throws on a key that is already present, so InitClass belongs to
        ' construction only; the other paths rebind through InitVars.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwAssetTypeMobileDataAdapter")
        extProps.Add("DataSetName", "vwAssetTypeMobileDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwAssetTypeMobileDataAdapter")
        extProps.Add("ObjectName", "vwAssetTypeMobile")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The field is set before Tables.Add, so the property returns this table from construction
        ' onward.
        Me.tableeaMobileNewAssetType = New eaMobileNewAssetTypeDataTable()
        MyBase.Tables.Add(Me.tableeaMobileNewAssetType)
    End Sub

#Region "eaMobileNewAssetTypeDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMobileNewAssetTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Each column field is set by InitClass when the table is built and re-read by name in
        ''' InitVars after cloning or deserialization.
        ''' </summary>
        Private columnNewAssetTypeBarcode As DataColumn

        Private columnNewAssetTypeDescription As DataColumn

        Private columnNewCODuration As DataColumn

        Private columnAssetCategoryDescription As DataColumn

        Private columnMobileNewAssetTypeID As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileNewAssetType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor restores the columns from SerializationInfo, so only InitVars runs
        ''' here; InitClass would add columns with names that already exist and throw
        ''' DuplicateNameException.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Rows.Count includes Deleted rows: with three rows, one of them marked Deleted, Count is
        ''' 3.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes each row an eaMobileNewAssetTypeRow; an
        ''' index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileNewAssetTypeRow
            Get
                Return CType(Me.Rows(index), eaMobileNewAssetTypeRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileNewAssetTypeDataTable = CType(MyBase.Clone, eaMobileNewAssetTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws for a row that already belongs to a table, so pass a detached row from
        ''' NeweaMobileNewAssetTypeRow.
        ''' </summary>
        Public Sub AddeaMobileNewAssetTypeRow(ByVal row As eaMobileNewAssetTypeRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaMobileNewAssetTypeRow() As eaMobileNewAssetTypeRow
            Return CType(Me.NewRow(), eaMobileNewAssetTypeRow)
        End Function

        ''' <summary>
        ''' DataTable creates its rows through this override, which is what lets the casts in Item
        ''' and NeweaMobileNewAssetTypeRow succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileNewAssetTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileNewAssetTypeRow)
        End Function

        Friend Sub InitVars()
            Me.columnNewAssetTypeBarcode = MyBase.Columns("NewAssetTypeBarcode")
            Me.columnNewAssetTypeDescription = MyBase.Columns("NewAssetTypeDescription")
            Me.columnNewCODuration = MyBase.Columns("NewCODuration")
            Me.columnAssetCategoryDescription = MyBase.Columns("AssetCategoryDescription")
            Me.columnMobileNewAssetTypeID = MyBase.Columns("MobileNewAssetTypeID")
        End Sub

        Private Sub InitClass()
            ' Columns are added in this order, so NewAssetTypeBarcode gets ordinal 0 and
            ' MobileNewAssetTypeID ordinal 4; MappingType.Element writes each value as a child
            ' element in XML.
            Me.columnNewAssetTypeBarcode = New DataColumn("NewAssetTypeBarcode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnNewAssetTypeBarcode.Caption = "New Asset Type Barcode"
            MyBase.Columns.Add(Me.columnNewAssetTypeBarcode)

            Me.columnNewAssetTypeDescription = New DataColumn("NewAssetTypeDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnNewAssetTypeDescription.Caption = "New Asset Type Description"
            MyBase.Columns.Add(Me.columnNewAssetTypeDescription)

            Me.columnNewCODuration = New DataColumn("NewCODuration", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnNewCODuration.Caption = "New CO Duration"
            MyBase.Columns.Add(Me.columnNewCODuration)

            Me.columnAssetCategoryDescription = New DataColumn("AssetCategoryDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryDescription.Caption = "Asset Category Description"
            MyBase.Columns.Add(Me.columnAssetCategoryDescription)

            Me.columnMobileNewAssetTypeID = New DataColumn("MobileNewAssetTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMobileNewAssetTypeID.Caption = "Mobile New Asset Type ID"
            MyBase.Columns.Add(Me.columnMobileNewAssetTypeID)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaMobileNewAssetType")
        End Sub

    End Class

#End Region

#Region "eaMobileNewAssetTypeRow"

    Public Class eaMobileNewAssetTypeRow
        Inherits DataRow

        Private tableeaMobileNewAssetType As eaMobileNewAssetTypeDataTable

        ''' <summary>
        ''' The constructor is Friend and needs a DataRowBuilder, which is why rows come from the
        ''' table's NewRowFromBuilder and not from outside code.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileNewAssetType = CType(Me.Table, eaMobileNewAssetTypeDataTable)
        End Sub

    End Class

#End Region

End Class

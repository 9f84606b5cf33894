' Defines the typed DataSet that carries asset type rows: one table, eaAssetTypeDataTable, with
' twelve typed columns, and a row class, eaAssetTypeRow. The constructor builds the schema through
' InitClass and keeps the table in a field, while the table keeps each DataColumn in fields that
' the row's typed property reads through. Clone, the table's serialization constructor and the
' handler for removals from Tables and Relations all call InitVars. InitVars looks the table and
' its columns up again by name, so those cached fields point at the instance's own schema objects.
' The column names must match the names eaAssetTypeDataAdapter writes.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaAssetTypeDataAdapter: the table eaAssetType with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaAssetTypeDataSet
    Inherits DataSet

    ''' <summary>
    ''' Set by InitClass and refreshed by InitVars; the eaAssetType property returns this field
    ''' without a lookup, so it is only as current as the last of those calls.
    ''' </summary>
    Private tableeaAssetType As eaAssetTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAssetType() As eaAssetTypeDataTable
        Get
            Return Me.tableeaAssetType
        End Get
    End Property

    ''' <summary>
    ''' The handler is attached only after InitClass, so adding the table during construction does
    ''' not raise it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        ' One handler watches both the Tables and the Relations collections, but it acts only on
        ' removals.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As eaAssetTypeDataSet = CType(MyBase.Clone, eaAssetTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by the table's name, not the DataSetName; if no table has that name, the
        ' indexer yields Nothing, the field becomes Nothing, and the column refresh is skipped.
        Me.tableeaAssetType = CType(MyBase.Tables("eaAssetType"), eaAssetTypeDataTable)
        If (Not (Me.tableeaAssetType) Is Nothing) Then
            Me.tableeaAssetType.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Added tables or relations leave the cached fields unchanged; only a removal triggers a
        ' re-lookup.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The extended properties record the adapter, dataset, interface, object and namespace names
    ''' as plain strings alongside the schema.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "eaAssetTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/eaAssetType"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "eaAssetTypeDataAdapter")
        extProps.Add("DataSetName", "eaAssetTypeDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaAssetTypeDataAdapter")
        extProps.Add("ObjectName", "eaAssetType")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table's own constructor builds all twelve columns, so the table is complete before
        ' it joins Tables.
        Me.tableeaAssetType = New eaAssetTypeDataTable()
        MyBase.Tables.Add(Me.tableeaAssetType)
    End Sub

#Region "eaAssetTypeDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaAssetTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnAssetTypeID As DataColumn

        Private columnAssetTypeName As DataColumn

        Private columnAssetTypeDescription As DataColumn

        Private columnAssetTypeModel As DataColumn

        Private columnAssetTypeLength As DataColumn

        Private columnAssetTypeWidth As DataColumn

        Private columnAssetTypeHeight As DataColumn

        Private columnAssetTypeWeight As DataColumn

        Private columnAssetTypeCheckoutLength As DataColumn

        Private columnAssetCategoryID As DataColumn

        Private columnAssetManufacturerID As DataColumn

        Private columnCompanyID As DataColumn

        ''' <summary>
        ''' TableName is set first, so it is the "eaAssetType" name that the dataset's InitVars
        ''' looks up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaAssetType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' On deserialization the base restores the columns from the stream and InitClass does not
        ''' run, so InitVars must re-bind the cached column fields by name.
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
        ''' The index is a position in Rows, not an AssetTypeID; an index out of range throws from
        ''' the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetTypeRow
            Get
                Return CType(Me.Rows(index), eaAssetTypeRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' Same re-binding as the dataset's Clone: the copied table's column fields are
            ' refreshed to its own columns.
            Dim cln As eaAssetTypeDataTable = CType(MyBase.Clone, eaAssetTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row should come from NeweaAssetTypeRow on this table; Rows.Add throws for a row that
        ''' belongs to another table or is already added.
        ''' </summary>
        Public Sub AddeaAssetTypeRow(ByVal row As eaAssetTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast succeeds; the row is detached and
        ''' every column is DBNull until it is set.
        ''' </summary>
        Public Function NeweaAssetTypeRow() As eaAssetTypeRow
            Return CType(Me.NewRow(), eaAssetTypeRow)
        End Function

        ''' <summary>
        ''' This override makes every row this table creates an eaAssetTypeRow, which the casts in
        ''' Item and NeweaAssetTypeRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaAssetTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetTypeRow)
        End Function

        Public ReadOnly Property AssetTypeCheckoutLengthColumn() As DataColumn
            Get
                Return Me.columnAssetTypeCheckoutLength
            End Get
        End Property

        ''' <summary>
        ''' Each column is found by name; a name that is not in Columns leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAssetTypeID = MyBase.Columns("AssetTypeID")
            Me.columnAssetTypeName = MyBase.Columns("AssetTypeName")
            Me.columnAssetTypeDescription = MyBase.Columns("AssetTypeDescription")
            Me.columnAssetTypeModel = MyBase.Columns("AssetTypeModel")
            Me.columnAssetTypeLength = MyBase.Columns("AssetTypeLength")
            Me.columnAssetTypeWidth = MyBase.Columns("AssetTypeWidth")
            Me.columnAssetTypeHeight = MyBase.Columns("AssetTypeHeight")
            Me.columnAssetTypeWeight = MyBase.Columns("AssetTypeWeight")
            Me.columnAssetTypeCheckoutLength = MyBase.Columns("AssetTypeCheckoutLength")
            Me.columnAssetCategoryID = MyBase.Columns("AssetCategoryID")
            Me.columnAssetManufacturerID = MyBase.Columns("AssetManufacturerID")
            Me.columnCompanyID = MyBase.Columns("CompanyID")
        End Sub

        ''' <summary>
        ''' The types follow the adapter's reader calls: the IDs for asset type, category and
        ''' company are Int64, AssetManufacturerID and the five size, weight and checkout values are
        ''' Int32, and the rest are String. No primary key, uniqueness or not-null rule is set, so
        ''' duplicate IDs and DBNull values are accepted.
        ''' </summary>
        Private Sub InitClass()
            ' An empty expression makes this a stored column rather than a computed one; the same
            ' holds for every column below.
            Me.columnAssetTypeID = New DataColumn("AssetTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetTypeID.Caption = "Asset Type ID"
            MyBase.Columns.Add(Me.columnAssetTypeID)

            Me.columnAssetTypeName = New DataColumn("AssetTypeName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeName.Caption = "Asset Type Name"
            MyBase.Columns.Add(Me.columnAssetTypeName)

            Me.columnAssetTypeDescription = New DataColumn("AssetTypeDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeDescription.Caption = "Asset Type Description"
            MyBase.Columns.Add(Me.columnAssetTypeDescription)

            Me.columnAssetTypeModel = New DataColumn("AssetTypeModel", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeModel.Caption = "Asset Type Model"
            MyBase.Columns.Add(Me.columnAssetTypeModel)

            Me.columnAssetTypeLength = New DataColumn("AssetTypeLength", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeLength.Caption = "Asset Type Length"
            MyBase.Columns.Add(Me.columnAssetTypeLength)

            Me.columnAssetTypeWidth = New DataColumn("AssetTypeWidth", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeWidth.Caption = "Asset Type Width"
            MyBase.Columns.Add(Me.columnAssetTypeWidth)

            Me.columnAssetTypeHeight = New DataColumn("AssetTypeHeight", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeHeight.Caption = "Asset Type Height"
            MyBase.Columns.Add(Me.columnAssetTypeHeight)

            Me.columnAssetTypeWeight = New DataColumn("AssetTypeWeight", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeWeight.Caption = "Asset Type Weight"
            MyBase.Columns.Add(Me.columnAssetTypeWeight)

            Me.columnAssetTypeCheckoutLength = New DataColumn("AssetTypeCheckoutLength", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeCheckoutLength.Caption = "Asset Type Checkout Length"
            MyBase.Columns.Add(Me.columnAssetTypeCheckoutLength)

            Me.columnAssetCategoryID = New DataColumn("AssetCategoryID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryID.Caption = "Asset Category ID"
            MyBase.Columns.Add(Me.columnAssetCategoryID)

            Me.columnAssetManufacturerID = New DataColumn("AssetManufacturerID", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetManufacturerID.Caption = "Asset Manufacturer ID"
            MyBase.Columns.Add(Me.columnAssetManufacturerID)

            Me.columnCompanyID = New DataColumn("CompanyID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnCompanyID.Caption = "Company ID"
            MyBase.Columns.Add(Me.columnCompanyID)

            ' LevelName records the table's name among its extended properties.
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaAssetType")
        End Sub

    End Class

#End Region

#Region "eaAssetTypeRow"

    ''' <summary>
    ''' Only AssetTypeCheckoutLength has a typed property; the other columns are reached through the
    ''' row indexer by name, as the adapter does.
    ''' </summary>
    Public Class eaAssetTypeRow
        Inherits DataRow

        Private tableeaAssetType As eaAssetTypeDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached here so that the property can reach its column object
            ' directly.
            Me.tableeaAssetType = CType(Me.Table, eaAssetTypeDataTable)
        End Sub

        Public Property AssetTypeCheckoutLength() As Int32
            Get
                Try
                    ' A DBNull value fails the cast with InvalidCastException, which is rethrown
                    ' as StrongTypingException; for example, a row fresh from NeweaAssetTypeRow
                    ' with nothing assigned fails here.
                    Return CType(Me(Me.tableeaAssetType.AssetTypeCheckoutLengthColumn), Int32)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetTypeCheckoutLength because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int32)
                ' The value is written through the cached column object, not by name.
                Me(Me.tableeaAssetType.AssetTypeCheckoutLengthColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

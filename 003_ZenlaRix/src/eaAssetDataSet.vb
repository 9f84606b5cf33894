' Defines a typed DataSet that holds one eaAsset table of 29 columns; the table's
' NewRowFromBuilder override makes each row an eaAssetRow. The dataset and the table each cache
' references to their child objects in fields. InitClass creates and caches them for a new
' instance, and InitVars re-reads them by name after Clone, deserialization or a table removal, so
' the fields point at objects this instance owns. Only AssetTypeID gets a column property and a
' typed row property; every other column is reached by name, as eaAssetDataAdapter does.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaAssetDataAdapter: the table eaAsset with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaAssetDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the table in Tables; it becomes Nothing after InitVars runs once the
    ''' table has been removed.
    ''' </summary>
    Private tableeaAsset As eaAssetDataTable

    ''' <summary>
    ''' Content visibility makes designers serialize the table's contents rather than assigning the
    ''' property, which is read-only.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAsset() As eaAssetDataTable
        Get
            Return Me.tableeaAsset
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup so the table and handlers are in place
        ' before the dataset counts as initialized.
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        ' The same handler watches both Tables and Relations, but it acts only on removals.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As eaAssetDataSet = CType(MyBase.Clone, eaAssetDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by the name eaAsset and re-binds its column fields. When no table of that
    ''' name exists, the cast yields Nothing and the column step is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableeaAsset = CType(MyBase.Tables("eaAsset"), eaAssetDataTable)
        If (Not (Me.tableeaAsset) Is Nothing) Then
            Me.tableeaAsset.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only a Remove action triggers a re-read; an added table is not taken into tableeaAsset.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The extended properties record the adapter, dataset, interface, object and namespace names
    ''' as plain strings that travel with the schema.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "eaAssetDataSet"
        Me.Namespace = "http://www.tempuri.org/eaAsset"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "eaAssetDataAdapter")
        extProps.Add("DataSetName", "eaAssetDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaAssetDataAdapter")
        extProps.Add("ObjectName", "eaAsset")
        extProps.Add("NameSpace", "ZenlaRix")
        ' Setting the field before adding the table to Tables is what the eaAsset property returns
        ' from then on.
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
        ''' Each column field is filled by InitClass on a new table, or by InitVars on a clone or
        ''' deserialized table. Only columnAssetTypeID is read back, through AssetTypeIDColumn.
        ''' </summary>
        Private columnAssetID As DataColumn

        Private columnLocationID As DataColumn

        Private columnDepartmentID As DataColumn

        Private columnAssetSerialNo As DataColumn

        Private columnConditionID As DataColumn

        Private columnAssetAdditionalInfo As DataColumn

        Private columnMaintenanceID As DataColumn

        Private columnAssetUserDefined1 As DataColumn

        Private columnAssetUserDefined2 As DataColumn

        Private columnAssetUserDefined3 As DataColumn

        Private columnAssetNo As DataColumn

        Private columnAssetIsDisposed As DataColumn

        Private columnAssetUserDefined4 As DataColumn

        Private columnAssetUserDefined5 As DataColumn

        Private columnAssetUserDefined6 As DataColumn

        Private columnAssetUserDefined7 As DataColumn

        Private columnAssetUserDefined8 As DataColumn

        Private columnAssetUserDefined9 As DataColumn

        Private columnAssetUserDefined10 As DataColumn

        Private columnAssetUserDefined11 As DataColumn

        Private columnAssetUserDefined12 As DataColumn

        Private columnAssetUserDefined13 As DataColumn

        Private columnAssetUserDefined14 As DataColumn

        Private columnAssetUserDefined15 As DataColumn

        Private columnAssetTypeID As DataColumn

        Private columnAssetIsMaintained As DataColumn

        Private columnAssetDueBackDate As DataColumn

        Private columnAssetIsCheckedOut As DataColumn

        Private columnAssetPicture As DataColumn

        ''' <summary>
        ''' TableName is set before InitClass so the dataset's InitVars can find the table by the
        ''' name eaAsset.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaAsset"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base class restores the columns from the serialized data, so only InitVars runs
        ''' here, to point the fields at them; InitClass would add duplicate columns.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Rows.Count includes rows marked Deleted until AcceptChanges, so Count can exceed the
        ''' number of live rows.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast cannot fail for rows this table creates, because NewRowFromBuilder always
        ''' builds an eaAssetRow; an index outside 0 to Count minus 1 throws from Rows.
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

        Public Overrides Function Clone() As DataTable
            ' Rebinding through InitVars makes the clone's column fields refer to its own columns,
            ' so AssetTypeIDColumn on the clone indexes the clone's rows correctly.
            Dim cln As eaAssetDataTable = CType(MyBase.Clone, eaAssetDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from this table's NeweaAssetRow; adding one created by another table
        ''' fails in Rows.Add.
        ''' </summary>
        Public Sub AddeaAssetRow(ByVal row As eaAssetRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The row is created detached, with every column DBNull, and joins Rows only once
        ''' AddeaAssetRow is called.
        ''' </summary>
        Public Function NeweaAssetRow() As eaAssetRow
            Return CType(Me.NewRow(), eaAssetRow)
        End Function

        ''' <summary>
        ''' NewRow calls this override, so every row of the table is an eaAssetRow with its table
        ''' reference already set.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaAssetRow(builder)
        End Function

        ''' <summary>
        ''' GetRowType lets the base DataTable create rows of eaAssetRow when it builds arrays of
        ''' rows itself.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetRow)
        End Function

        Public ReadOnly Property AssetTypeIDColumn() As DataColumn
            Get
                Return Me.columnAssetTypeID
            End Get
        End Property

        ''' <summary>
        ''' Columns are found by name; a name with no matching column leaves its field Nothing
        ''' rather than throwing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnLocationID = MyBase.Columns("LocationID")
            Me.columnDepartmentID = MyBase.Columns("DepartmentID")
            Me.columnAssetSerialNo = MyBase.Columns("AssetSerialNo")
            Me.columnConditionID = MyBase.Columns("ConditionID")
            Me.columnAssetAdditionalInfo = MyBase.Columns("AssetAdditionalInfo")
            Me.columnMaintenanceID = MyBase.Columns("MaintenanceID")
            Me.columnAssetUserDefined1 = MyBase.Columns("AssetUserDefined1")
            Me.columnAssetUserDefined2 = MyBase.Columns("AssetUserDefined2")
            Me.columnAssetUserDefined3 = MyBase.Columns("AssetUserDefined3")
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnAssetIsDisposed = MyBase.Columns("AssetIsDisposed")
            Me.columnAssetUserDefined4 = MyBase.Columns("AssetUserDefined4")
            Me.columnAssetUserDefined5 = MyBase.Columns("AssetUserDefined5")
            Me.columnAssetUserDefined6 = MyBase.Columns("AssetUserDefined6")
            Me.columnAssetUserDefined7 = MyBase.Columns("AssetUserDefined7")
            Me.columnAssetUserDefined8 = MyBase.Columns("AssetUserDefined8")
            Me.columnAssetUserDefined9 = MyBase.Columns("AssetUserDefined9")
            Me.columnAssetUserDefined10 = MyBase.Columns("AssetUserDefined10")
            Me.columnAssetUserDefined11 = MyBase.Columns("AssetUserDefined11")
            Me.columnAssetUserDefined12 = MyBase.Columns("AssetUserDefined12")
            Me.columnAssetUserDefined13 = MyBase.Columns("AssetUserDefined13")
            Me.columnAssetUserDefined14 = MyBase.Columns("AssetUserDefined14")
            Me.columnAssetUserDefined15 = MyBase.Columns("AssetUserDefined15")
            Me.columnAssetTypeID = MyBase.Columns("AssetTypeID")
            Me.columnAssetIsMaintained = MyBase.Columns("AssetIsMaintained")
            Me.columnAssetDueBackDate = MyBase.Columns("AssetDueBackDate")
            Me.columnAssetIsCheckedOut = MyBase.Columns("AssetIsCheckedOut")
            Me.columnAssetPicture = MyBase.Columns("AssetPicture")
        End Sub

        ''' <summary>
        ''' Each column gets an empty expression, so it stores values instead of computing them, and
        ''' Element mapping writes it as an XML element. The order matches the adapter's SELECT
        ''' list, although Fill sets values by name.
        ''' </summary>
        Private Sub InitClass()
            ' IDs are Int64 to match GetInt64 in Fill; AssetUserDefined7 to 10 are Int32 and 11 to
            ' 15 are DateTime.
            Me.columnAssetID = New DataColumn("AssetID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetID.Caption = "Asset ID"
            MyBase.Columns.Add(Me.columnAssetID)

            Me.columnLocationID = New DataColumn("LocationID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnLocationID.Caption = "Location ID"
            MyBase.Columns.Add(Me.columnLocationID)

            Me.columnDepartmentID = New DataColumn("DepartmentID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnDepartmentID.Caption = "Department ID"
            MyBase.Columns.Add(Me.columnDepartmentID)

            Me.columnAssetSerialNo = New DataColumn("AssetSerialNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetSerialNo.Caption = "Asset Serial No"
            MyBase.Columns.Add(Me.columnAssetSerialNo)

            Me.columnConditionID = New DataColumn("ConditionID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnConditionID.Caption = "Condition ID"
            MyBase.Columns.Add(Me.columnConditionID)

            Me.columnAssetAdditionalInfo = New DataColumn("AssetAdditionalInfo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetAdditionalInfo.Caption = "Asset Additional Info"
            MyBase.Columns.Add(Me.columnAssetAdditionalInfo)

            Me.columnMaintenanceID = New DataColumn("MaintenanceID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMaintenanceID.Caption = "Maintenance ID"
            MyBase.Columns.Add(Me.columnMaintenanceID)

            Me.columnAssetUserDefined1 = New DataColumn("AssetUserDefined1", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined1.Caption = "Asset User Defined1"
            MyBase.Columns.Add(Me.columnAssetUserDefined1)

            Me.columnAssetUserDefined2 = New DataColumn("AssetUserDefined2", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined2.Caption = "Asset User Defined2"
            MyBase.Columns.Add(Me.columnAssetUserDefined2)

            Me.columnAssetUserDefined3 = New DataColumn("AssetUserDefined3", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined3.Caption = "Asset User Defined3"
            MyBase.Columns.Add(Me.columnAssetUserDefined3)

            Me.columnAssetNo = New DataColumn("AssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            MyBase.Columns.Add(Me.columnAssetNo)

            Me.columnAssetIsDisposed = New DataColumn("AssetIsDisposed", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsDisposed.Caption = "Asset Is Disposed"
            MyBase.Columns.Add(Me.columnAssetIsDisposed)

            Me.columnAssetUserDefined4 = New DataColumn("AssetUserDefined4", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined4.Caption = "Asset User Defined4"
            MyBase.Columns.Add(Me.columnAssetUserDefined4)

            Me.columnAssetUserDefined5 = New DataColumn("AssetUserDefined5", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined5.Caption = "Asset User Defined5"
            MyBase.Columns.Add(Me.columnAssetUserDefined5)

            Me.columnAssetUserDefined6 = New DataColumn("AssetUserDefined6", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined6.Caption = "Asset User Defined6"
            MyBase.Columns.Add(Me.columnAssetUserDefined6)

            Me.columnAssetUserDefined7 = New DataColumn("AssetUserDefined7", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined7.Caption = "Asset User Defined7"
            MyBase.Columns.Add(Me.columnAssetUserDefined7)

            Me.columnAssetUserDefined8 = New DataColumn("AssetUserDefined8", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined8.Caption = "Asset User Defined8"
            MyBase.Columns.Add(Me.columnAssetUserDefined8)

            Me.columnAssetUserDefined9 = New DataColumn("AssetUserDefined9", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined9.Caption = "Asset User Defined9"
            MyBase.Columns.Add(Me.columnAssetUserDefined9)

            Me.columnAssetUserDefined10 = New DataColumn("AssetUserDefined10", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined10.Caption = "Asset User Defined10"
            MyBase.Columns.Add(Me.columnAssetUserDefined10)

            Me.columnAssetUserDefined11 = New DataColumn("AssetUserDefined11", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined11.Caption = "Asset User Defined11"
            MyBase.Columns.Add(Me.columnAssetUserDefined11)

            Me.columnAssetUserDefined12 = New DataColumn("AssetUserDefined12", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined12.Caption = "Asset User Defined12"
            MyBase.Columns.Add(Me.columnAssetUserDefined12)

            Me.columnAssetUserDefined13 = New DataColumn("AssetUserDefined13", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined13.Caption = "Asset User Defined13"
            MyBase.Columns.Add(Me.columnAssetUserDefined13)

            Me.columnAssetUserDefined14 = New DataColumn("AssetUserDefined14", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined14.Caption = "Asset User Defined14"
            MyBase.Columns.Add(Me.columnAssetUserDefined14)

            Me.columnAssetUserDefined15 = New DataColumn("AssetUserDefined15", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined15.Caption = "Asset User Defined15"
            MyBase.Columns.Add(Me.columnAssetUserDefined15)

            Me.columnAssetTypeID = New DataColumn("AssetTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetTypeID.Caption = "Asset Type ID"
            MyBase.Columns.Add(Me.columnAssetTypeID)

            Me.columnAssetIsMaintained = New DataColumn("AssetIsMaintained", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsMaintained.Caption = "Asset Is Maintained"
            MyBase.Columns.Add(Me.columnAssetIsMaintained)

            Me.columnAssetDueBackDate = New DataColumn("AssetDueBackDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetDueBackDate.Caption = "Asset Due Back Date"
            MyBase.Columns.Add(Me.columnAssetDueBackDate)

            Me.columnAssetIsCheckedOut = New DataColumn("AssetIsCheckedOut", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsCheckedOut.Caption = "Asset Is Checked Out"
            MyBase.Columns.Add(Me.columnAssetIsCheckedOut)

            ' The picture is held as a whole Byte() value in one field, not streamed.
            Me.columnAssetPicture = New DataColumn("AssetPicture", GetType(Byte()), "", System.Data.MappingType.Element)
            Me.columnAssetPicture.Caption = "Asset Picture"
            MyBase.Columns.Add(Me.columnAssetPicture)

            Dim extProps As PropertyCollection = ExtendedProperties()
            ' LevelName is stored on the table's own extended properties, apart from the
            ' dataset-level ones set in the dataset's InitClass.
            extProps.Add("LevelName", "eaAsset")
        End Sub

    End Class

#End Region

#Region "eaAssetRow"

    ''' <summary>
    ''' Row type whose only typed member is AssetTypeID; the other columns are reached through the
    ''' base indexer by name.
    ''' </summary>
    Public Class eaAssetRow
        Inherits DataRow

        Private tableeaAsset As eaAssetDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The table reference is taken once from the builder's table, so a row keeps reading
            ' its columns from the table that created it.
            Me.tableeaAsset = CType(Me.Table, eaAssetDataTable)
        End Sub

        ''' <summary>
        ''' An unset or null AssetTypeID is DBNull, and the cast to Int64 then throws
        ''' InvalidCastException, which is rethrown as StrongTypingException. For example, reading
        ''' the property on a fresh row from NeweaAssetRow fails this way.
        ''' </summary>
        Public Property AssetTypeID() As Int64
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetTypeIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                ' Assigning through the column object sets the value without a name lookup and
                ' marks an Unchanged row as Modified.
                Me(Me.tableeaAsset.AssetTypeIDColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

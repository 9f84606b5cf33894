' Defines a typed DataSet that holds one table, xStatus, whose rows carry a 64-bit StatusID and a
' string StatusName. The outer constructor builds the table through InitClass and caches it in a
' field. InitVars later re-reads that field, and the table's own column fields, by name; it runs
' after Clone and whenever a table is removed from the set. The nested table class overrides row
' creation so that each row it makes is an xStatusRow, which the typed indexer and the factory
' method then cast to.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwStatusDataAdapter: the table xStatus with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwStatusDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the xStatus table; only InitClass and InitVars assign it, so it becomes
    ''' Nothing once the table has been removed from the set.
    ''' </summary>
    Private tablexStatus As xStatusDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xStatus() As xStatusDataTable
        Get
            Return Me.tablexStatus
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the setup, and the handlers are attached only after
        ' InitClass has added the table, so building the schema never reaches SchemaChanged.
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
        Dim cln As vwStatusDataSet = CType(MyBase.Clone, vwStatusDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Finds the table by name; if none is left the field becomes Nothing and the column re-bind is
    ''' skipped, while a table of that name but another type makes the cast throw.
    ''' </summary>
    Friend Sub InitVars()
        Me.tablexStatus = CType(MyBase.Tables("xStatus"), xStatusDataTable)
        If (Not (Me.tablexStatus) Is Nothing) Then
            Me.tablexStatus.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Receives both table and relation collection events; only removals re-bind, and added or
    ''' refreshed items leave the cache as it is.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwStatusDataSet"
        Me.Namespace = "http://www.tempuri.org/vwStatus"
        ' Each key is added with Add, which throws on a key that already exists, so InitClass must
        ' run once per instance, from the constructor.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwStatusDataAdapter")
        extProps.Add("DataSetName", "vwStatusDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwStatusDataAdapter")
        extProps.Add("ObjectName", "vwStatus")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tablexStatus = New xStatusDataTable()
        MyBase.Tables.Add(Me.tablexStatus)
    End Sub

#Region "xStatusDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xStatusDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnStatusID As DataColumn

        Private columnStatusName As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xStatus"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Used by deserialization: the base constructor restores the columns, so InitVars finds
        ''' them by name instead of InitClass building new ones.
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
        ''' Casts the row at the position; an index outside 0 to Count - 1 throws from the Rows
        ''' collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As xStatusRow
            Get
                Return CType(Me.Rows(index), xStatusRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As xStatusDataTable = CType(MyBase.Clone, xStatusDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row should come from NewxStatusRow on this table; Rows.Add rejects a row that
        ''' already belongs to a table.
        ''' </summary>
        Public Sub AddxStatusRow(ByVal row As xStatusRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewxStatusRow() As xStatusRow
            Return CType(Me.NewRow(), xStatusRow)
        End Function

        ''' <summary>
        ''' Every row the table creates, whether by NewRow or while loading data, goes through here,
        ''' which is why the casts in Item and NewxStatusRow hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xStatusRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xStatusRow)
        End Function

        ''' <summary>
        ''' A column missing from a restored schema leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnStatusID = MyBase.Columns("StatusID")
            Me.columnStatusName = MyBase.Columns("StatusName")
        End Sub

        Private Sub InitClass()
            ' Columns are added in order, so StatusID is ordinal 0 and StatusName ordinal 1; the
            ' empty expression makes each a stored column, and with no key or null rule,
            ' duplicates and DBNull are accepted.
            Me.columnStatusID = New DataColumn("StatusID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnStatusID.Caption = "Status ID"
            MyBase.Columns.Add(Me.columnStatusID)

            Me.columnStatusName = New DataColumn("StatusName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnStatusName.Caption = "Status Name"
            MyBase.Columns.Add(Me.columnStatusName)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xStatus")
        End Sub

    End Class

#End Region

#Region "xStatusRow"

    Public Class xStatusRow
        Inherits DataRow

        Private tablexStatus As xStatusDataTable

        ''' <summary>
        ''' Keeps a typed reference to the table the row was built for.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablexStatus = CType(Me.Table, xStatusDataTable)
        End Sub

    End Class

#End Region

End Class

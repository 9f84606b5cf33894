' Builds a typed DataSet with one table, xDefaults, of two string columns, DefaultKey and
' DefaultValue, and a row class the table uses for its rows. Construction runs InitClass between
' BeginInit and EndInit, then wires SchemaChanged so that removing a table or relation re-runs
' InitVars. InitVars is also called on clones and on a deserialized table, and it rebinds the
' cached table and column fields by name.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwDefaultsDataAdapter: the table xDefaults with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwDefaultsDataSet
    Inherits DataSet

    ''' <summary>
    ''' Nothing after the xDefaults table is removed, because the re-bind finds no table by that
    ''' name.
    ''' </summary>
    Private tablexDefaults As xDefaultsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xDefaults() As xDefaultsDataTable
        Get
            Return Me.tablexDefaults
        End Get
    End Property

    ''' <summary>
    ''' SchemaChanged is attached only after InitClass, so the table's own Add during construction
    ''' is not seen by it.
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
        Dim cln As vwDefaultsDataSet = CType(MyBase.Clone, vwDefaultsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' The by-name lookup lets a clone or a changed set bind its own table; when the name is
    ''' missing the field becomes Nothing and the table step is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tablexDefaults = CType(MyBase.Tables("xDefaults"), xDefaultsDataTable)
        If (Not (Me.tablexDefaults) Is Nothing) Then
            Me.tablexDefaults.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Add and Refresh actions are ignored; only Remove rebinds.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs once per instance; calling it again would throw on duplicate extended property keys and
    ''' the duplicate table name.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "vwDefaultsDataSet"
        Me.Namespace = "http://www.tempuri.org/vwDefaults"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwDefaultsDataAdapter")
        extProps.Add("DataSetName", "vwDefaultsDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwDefaultsDataAdapter")
        extProps.Add("ObjectName", "vwDefaults")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tablexDefaults = New xDefaultsDataTable()
        MyBase.Tables.Add(Me.tablexDefaults)
    End Sub

#Region "xDefaultsDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xDefaultsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Bound by InitClass, rebound by name in InitVars.
        ''' </summary>
        Private columnDefaultKey As DataColumn

        Private columnDefaultValue As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xDefaults"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' On this path InitClass is skipped; the columns come back from the serialized data and
        ''' InitVars binds the fields to them.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Reads Rows.Count directly, so three rows with one marked Deleted still give 3.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As xDefaultsRow
            Get
                Return CType(Me.Rows(index), xDefaultsRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As xDefaultsDataTable = CType(MyBase.Clone, xDefaultsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws for Nothing or for a row that already belongs to a table.
        ''' </summary>
        Public Sub AddxDefaultsRow(ByVal row As xDefaultsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The row comes from NewRowFromBuilder and is detached, so its values can be set before it
        ''' is added.
        ''' </summary>
        Public Function NewxDefaultsRow() As xDefaultsRow
            Return CType(Me.NewRow(), xDefaultsRow)
        End Function

        ''' <summary>
        ''' Rows from NewRow and from loading data are made here, so the xDefaultsRow casts in Item
        ''' and NewxDefaultsRow hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xDefaultsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xDefaultsRow)
        End Function

        Friend Sub InitVars()
            Me.columnDefaultKey = MyBase.Columns("DefaultKey")
            Me.columnDefaultValue = MyBase.Columns("DefaultValue")
        End Sub

        ''' <summary>
        ''' DefaultKey gets ordinal 0 and DefaultValue gets 1. No key or unique constraint is set,
        ''' so two rows may share a DefaultKey, and both columns accept DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnDefaultKey = New DataColumn("DefaultKey", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDefaultKey.Caption = "Default Key"
            MyBase.Columns.Add(Me.columnDefaultKey)

            Me.columnDefaultValue = New DataColumn("DefaultValue", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDefaultValue.Caption = "Default Value"
            MyBase.Columns.Add(Me.columnDefaultValue)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xDefaults")
        End Sub

    End Class

#End Region

#Region "xDefaultsRow"

    Public Class xDefaultsRow
        Inherits DataRow

        Private tablexDefaults As xDefaultsDataTable

        ''' <summary>
        ''' The builder already tied the row to its table in the base constructor, so the cast reads
        ''' the typed xDefaults table.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablexDefaults = CType(Me.Table, xDefaultsDataTable)
        End Sub

    End Class

#End Region

End Class

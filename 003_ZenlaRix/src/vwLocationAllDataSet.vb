' Keeps rows of one string column, LocationName, in a single typed table, eaLocation, within a
' DataSet whose extended properties record adapter, interface and object names. Construction
' builds the table and caches it. The table caches its column, and each row caches its table.
' InitVars refreshes those caches by name after a removal from Tables or Relations and after
' Clone, so the names in InitClass and InitVars must match.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwLocationAllDataAdapter: the table eaLocation with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwLocationAllDataSet
    Inherits DataSet

    ''' <summary>
    ''' Nothing whenever no table named eaLocation remains in Tables, and the eaLocation property
    ''' then returns Nothing.
    ''' </summary>
    Private tableeaLocation As eaLocationDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaLocation() As eaLocationDataTable
        Get
            Return Me.tableeaLocation
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema setup so the DataSet treats it as one
        ' initialization.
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
        Dim cln As vwLocationAllDataSet = CType(MyBase.Clone, vwLocationAllDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The lookup is by name, so a clone's table must keep the name eaLocation for this field
        ' to be found.
        Me.tableeaLocation = CType(MyBase.Tables("eaLocation"), eaLocationDataTable)
        If (Not (Me.tableeaLocation) Is Nothing) Then
            Me.tableeaLocation.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwLocationAllDataSet"
        Me.Namespace = "http://www.tempuri.org/vwLocationAll"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwLocationAllDataAdapter")
        extProps.Add("DataSetName", "vwLocationAllDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwLocationAllDataAdapter")
        extProps.Add("ObjectName", "vwLocationAll")
        ' PropertyCollection is a Hashtable, so a repeated key would throw; InitClass runs once
        ' per instance, so each key is added once.
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaLocation = New eaLocationDataTable()
        MyBase.Tables.Add(Me.tableeaLocation)
    End Sub

#Region "eaLocationDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaLocationDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnLocationName As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaLocation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, whatever its RowState.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaLocationRow
            Get
                Return CType(Me.Rows(index), eaLocationRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaLocationDataTable = CType(MyBase.Clone, eaLocationDataTable)
            ' Rebinds columnLocationName to the clone's own column rather than to this table's
            ' column.
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaLocationRow(ByVal row As eaLocationRow)
            ' Throws if the row already belongs to a table. No unique constraint is set, so
            ' duplicate LocationName values are accepted.
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaLocationRow() As eaLocationRow
            Return CType(Me.NewRow(), eaLocationRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable calls this for every row it creates, including rows from NewRow and Load,
            ' and that is what makes the typed casts safe.
            Return New eaLocationRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells DataTable which row type to use, for instance when it builds typed row arrays.
            Return GetType(eaLocationRow)
        End Function

        Friend Sub InitVars()
            Me.columnLocationName = MyBase.Columns("LocationName")
        End Sub

        Private Sub InitClass()
            Me.columnLocationName = New DataColumn("LocationName", GetType(String), "", System.Data.MappingType.Element)
            ' Caption is only a display label; Columns lookups use the name LocationName.
            Me.columnLocationName.Caption = "Location Name"
            MyBase.Columns.Add(Me.columnLocationName)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaLocation")
        End Sub

    End Class

#End Region

#Region "eaLocationRow"

    Public Class eaLocationRow
        Inherits DataRow

        Private tableeaLocation As eaLocationDataTable

        ''' <summary>
        ''' Friend: rows come from the table's NewRowFromBuilder, not from outside the assembly.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaLocation = CType(Me.Table, eaLocationDataTable)
        End Sub

    End Class

#End Region

End Class

' Holds maintenance links, each a pair of 64-bit values, MaintenanceOccursID and MaintenanceID, in
' a DataSet with a single typed table. The constructor builds the table and columns, then hooks a
' handler so that removing a table or relation re-runs InitVars. InitVars re-reads the cached
' table and column fields by name, and Clone and table deserialization call it too. The row class
' reads and writes MaintenanceID through the table's MaintenanceIDColumn field. It turns a DBNull
' read into a StrongTypingException.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of sMaintenanceDataAdapter: the table eaMaintenance with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class sMaintenanceDataSet
    Inherits DataSet

    ''' <summary>
    ''' Set when InitClass adds the table; InitVars resets it from Tables by name, leaving Nothing
    ''' if the table was removed.
    ''' </summary>
    Private tableeaMaintenance As eaMaintenanceDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMaintenance() As eaMaintenanceDataTable
        Get
            Return Me.tableeaMaintenance
        End Get
    End Property

    ''' <summary>
    ''' BeginInit/EndInit wrap the schema setup; the handlers are attached only after InitClass has
    ''' added the table.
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
        ' The clone has the schema but no rows; InitVars binds its fields so MaintenanceID on the
        ' clone's rows reads the clone's column.
        Dim cln As sMaintenanceDataSet = CType(MyBase.Clone, sMaintenanceDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' CType throws if a table named "eaMaintenance" exists but is not an
        ' eaMaintenanceDataTable.
        Me.tableeaMaintenance = CType(MyBase.Tables("eaMaintenance"), eaMaintenanceDataTable)
        If (Not (Me.tableeaMaintenance) Is Nothing) Then
            Me.tableeaMaintenance.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Ignores Add and Refresh; removing any table or relation re-binds the cached table field.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "sMaintenanceDataSet"
        Me.Namespace = "http://www.tempuri.org/sMaintenance"
        ' Metadata entries only; each key is added once, since a repeated key would make Add
        ' throw.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "sMaintenanceDataAdapter")
        extProps.Add("DataSetName", "sMaintenanceDataSet")
        extProps.Add("DataAdapterInterfaceName", "IsMaintenanceDataAdapter")
        extProps.Add("ObjectName", "sMaintenance")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaMaintenance = New eaMaintenanceDataTable()
        MyBase.Tables.Add(Me.tableeaMaintenance)
    End Sub

#Region "eaMaintenanceDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMaintenanceDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached columns; the row's MaintenanceID property depends on columnMaintenanceID being
        ''' bound, which InitClass and InitVars ensure.
        ''' </summary>
        Private columnMaintenanceOccursID As DataColumn

        Private columnMaintenanceID As DataColumn

        Public Sub New()
            MyBase.New()
            ' The name must match the one the DataSet's InitVars looks up.
            Me.TableName = "eaMaintenance"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base restores the schema and rows; InitVars is needed because InitClass does not run
        ''' here.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Includes Deleted rows not yet accepted and leaves out detached rows.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Each row in this table is an eaMaintenanceRow, so the cast holds for any index from 0 to
        ''' Count - 1.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMaintenanceRow
            Get
                Return CType(Me.Rows(index), eaMaintenanceRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Structure-only copy; InitVars rebinds both column fields, so MaintenanceIDColumn on the
        ''' clone returns the clone's column.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaMaintenanceDataTable = CType(MyBase.Clone, eaMaintenanceDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws if the row already belongs to a table.
        ''' </summary>
        Public Sub AddeaMaintenanceRow(ByVal row As eaMaintenanceRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' New rows are detached and hold DBNull in both columns, so reading MaintenanceID before
        ''' setting it throws.
        ''' </summary>
        Public Function NeweaMaintenanceRow() As eaMaintenanceRow
            Return CType(Me.NewRow(), eaMaintenanceRow)
        End Function

        ''' <summary>
        ''' The base calls this for every new row, including rows created during a fill.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMaintenanceRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMaintenanceRow)
        End Function

        ''' <summary>
        ''' Exposes the cached column for the row class; it returns Nothing if InitVars found no
        ''' column of that name.
        ''' </summary>
        Public ReadOnly Property MaintenanceIDColumn() As DataColumn
            Get
                Return Me.columnMaintenanceID
            End Get
        End Property

        ''' <summary>
        ''' Lookups by name; a name not in Columns leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMaintenanceOccursID = MyBase.Columns("MaintenanceOccursID")
            Me.columnMaintenanceID = MyBase.Columns("MaintenanceID")
        End Sub

        ''' <summary>
        ''' MaintenanceOccursID gets ordinal 0 and MaintenanceID ordinal 1. Neither column is a key
        ''' or disallows nulls, so duplicates and DBNull are accepted.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMaintenanceOccursID = New DataColumn("MaintenanceOccursID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursID.Caption = "Maintenance Occurs ID"
            MyBase.Columns.Add(Me.columnMaintenanceOccursID)

            Me.columnMaintenanceID = New DataColumn("MaintenanceID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMaintenanceID.Caption = "Maintenance ID"
            MyBase.Columns.Add(Me.columnMaintenanceID)

            ' Adds the LevelName metadata entry to this table.
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaMaintenance")
        End Sub

    End Class

#End Region

#Region "eaMaintenanceRow"

    Public Class eaMaintenanceRow
        Inherits DataRow

        ''' <summary>
        ''' Typed owner table, used by MaintenanceID to reach the column object rather than looking
        ''' it up by name.
        ''' </summary>
        Private tableeaMaintenance As eaMaintenanceDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMaintenance = CType(Me.Table, eaMaintenanceDataTable)
        End Sub

        ''' <summary>
        ''' Example: a fresh row from NeweaMaintenanceRow holds DBNull, so the getter's CType fails
        ''' and a StrongTypingException is thrown with the cast error as its inner exception. After
        ''' setting the value to 42, the getter returns 42.
        ''' </summary>
        Public Property MaintenanceID() As Int64
            Get
                Try
                    ' CType on DBNull.Value throws InvalidCastException, and the Catch relies on
                    ' that to detect a null column.
                    Return CType(Me(Me.tableeaMaintenance.MaintenanceIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                ' Writing a value on a row already in the table marks it Modified; on a Deleted
                ' row the indexer throws.
                Me(Me.tableeaMaintenance.MaintenanceIDColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

' Defines a typed DataSet holding one table, eaMaintenanceOccurs, with an Int64 ID, a String
' description and four Int32 columns, plus a typed row class for that table. The outer constructor
' builds the table through InitClass, and the table's own constructor builds its columns. Both
' classes then keep private fields that cache the table and column objects. The InitVars methods
' refresh those caches by looking the objects up again by name. They must run after Clone,
' deserialization or a table removal, or the fields would point at objects the DataSet no longer
' holds.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwMaintenanceOccursDataAdapter: the table eaMaintenanceOccurs with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwMaintenanceOccursDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the single table, read by the eaMaintenanceOccurs property; InitVars
    ''' resets it, so after the table is removed from Tables it becomes Nothing.
    ''' </summary>
    Private tableeaMaintenanceOccurs As eaMaintenanceOccursDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMaintenanceOccurs() As eaMaintenanceOccursDataTable
        Get
            Return Me.tableeaMaintenanceOccurs
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass has added the table, and SchemaChanged
        ' reacts only to removals, so building the schema triggers no rebind; a later removal of a
        ' table or a relation does.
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
        Dim cln As vwMaintenanceOccursDataSet = CType(MyBase.Clone, vwMaintenanceOccursDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Looks the table up by its fixed name. If it is missing, the field becomes Nothing and
        ' the column fields are left as they were; if a table of that name exists but is not an
        ' eaMaintenanceOccursDataTable, the CType throws InvalidCastException.
        Me.tableeaMaintenanceOccurs = CType(MyBase.Tables("eaMaintenanceOccurs"), eaMaintenanceOccursDataTable)
        If (Not (Me.tableeaMaintenanceOccurs) Is Nothing) Then
            Me.tableeaMaintenanceOccurs.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' After a removal, InitVars either rebinds the field to the table still present or clears
        ' it to Nothing; additions and refreshes are ignored.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwMaintenanceOccursDataSet"
        Me.Namespace = "http://www.tempuri.org/vwMaintenanceOccurs"
        ' The extended properties carry only names as metadata. PropertyCollection is a Hashtable,
        ' so Add throws on a repeated key, which is why InitClass may run only once per instance,
        ' from the constructor.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwMaintenanceOccursDataAdapter")
        extProps.Add("DataSetName", "vwMaintenanceOccursDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwMaintenanceOccursDataAdapter")
        extProps.Add("ObjectName", "vwMaintenanceOccurs")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaMaintenanceOccurs = New eaMaintenanceOccursDataTable()
        MyBase.Tables.Add(Me.tableeaMaintenanceOccurs)
    End Sub

#Region "eaMaintenanceOccursDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMaintenanceOccursDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnMaintenanceOccursID As DataColumn

        Private columnMaintenanceOccursDescription As DataColumn

        Private columnMaintenanceOccursNoOfDays As DataColumn

        Private columnMaintenanceOccursNoOfMonths As DataColumn

        Private columnMaintenanceOccursDayOfTheWeek As DataColumn

        Private columnMaintenanceOccursNoOfWeeks As DataColumn

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass so the table already has the name that the outer
            ' InitVars looks up.
            Me.TableName = "eaMaintenanceOccurs"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization path: the base constructor restores the columns from the stream.
        ''' InitClass is therefore not run, since it would add the columns a second time, and
        ''' InitVars only binds the cached fields to the restored columns by name.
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
        ''' Casts the row at the given position to the typed row; an index outside 0 to Count - 1
        ''' throws from the Rows collection. The cast holds because this table makes its rows
        ''' through NewRowFromBuilder.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMaintenanceOccursRow
            Get
                Return CType(Me.Rows(index), eaMaintenanceOccursRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMaintenanceOccursDataTable = CType(MyBase.Clone, eaMaintenanceOccursDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row should come from NeweaMaintenanceOccursRow on this same table and still be
        ''' detached; Rows.Add throws for a row that already belongs to a table.
        ''' </summary>
        Public Sub AddeaMaintenanceOccursRow(ByVal row As eaMaintenanceOccursRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the result is a typed row in the Detached
        ''' state; it is not counted in Rows until AddeaMaintenanceOccursRow adds it.
        ''' </summary>
        Public Function NeweaMaintenanceOccursRow() As eaMaintenanceOccursRow
            Return CType(Me.NewRow(), eaMaintenanceOccursRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMaintenanceOccursRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMaintenanceOccursRow)
        End Function

        ''' <summary>
        ''' Rebinds every column field by name after Clone or deserialization; a name not found in
        ''' Columns leaves that field Nothing rather than raising an error.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMaintenanceOccursID = MyBase.Columns("MaintenanceOccursID")
            Me.columnMaintenanceOccursDescription = MyBase.Columns("MaintenanceOccursDescription")
            Me.columnMaintenanceOccursNoOfDays = MyBase.Columns("MaintenanceOccursNoOfDays")
            Me.columnMaintenanceOccursNoOfMonths = MyBase.Columns("MaintenanceOccursNoOfMonths")
            Me.columnMaintenanceOccursDayOfTheWeek = MyBase.Columns("MaintenanceOccursDayOfTheWeek")
            Me.columnMaintenanceOccursNoOfWeeks = MyBase.Columns("MaintenanceOccursNoOfWeeks")
        End Sub

        Private Sub InitClass()
            ' No column is marked non-null, unique or primary key, so the table accepts duplicate
            ' IDs and nulls in every column.
            Me.columnMaintenanceOccursID = New DataColumn("MaintenanceOccursID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursID.Caption = "Maintenance Occurs ID"
            MyBase.Columns.Add(Me.columnMaintenanceOccursID)

            Me.columnMaintenanceOccursDescription = New DataColumn("MaintenanceOccursDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursDescription.Caption = "Maintenance Occurs Description"
            MyBase.Columns.Add(Me.columnMaintenanceOccursDescription)

            ' The three count columns and the day-of-week column are Int32 while the ID above is
            ' Int64; values loaded into them must fit those types.
            Me.columnMaintenanceOccursNoOfDays = New DataColumn("MaintenanceOccursNoOfDays", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfDays.Caption = "Maintenance Occurs No Of Days"
            MyBase.Columns.Add(Me.columnMaintenanceOccursNoOfDays)

            Me.columnMaintenanceOccursNoOfMonths = New DataColumn("MaintenanceOccursNoOfMonths", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfMonths.Caption = "Maintenance Occurs No Of Months"
            MyBase.Columns.Add(Me.columnMaintenanceOccursNoOfMonths)

            Me.columnMaintenanceOccursDayOfTheWeek = New DataColumn("MaintenanceOccursDayOfTheWeek", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursDayOfTheWeek.Caption = "Maintenance Occurs Day Of The Week"
            MyBase.Columns.Add(Me.columnMaintenanceOccursDayOfTheWeek)

            Me.columnMaintenanceOccursNoOfWeeks = New DataColumn("MaintenanceOccursNoOfWeeks", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfWeeks.Caption = "Maintenance Occurs No Of Weeks"
            MyBase.Columns.Add(Me.columnMaintenanceOccursNoOfWeeks)

            ' LevelName goes on the table's own ExtendedProperties, apart from the DataSet-level
            ' names set in the outer InitClass.
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaMaintenanceOccurs")
        End Sub

    End Class

#End Region

#Region "eaMaintenanceOccursRow"

    Public Class eaMaintenanceOccursRow
        Inherits DataRow

        Private tableeaMaintenanceOccurs As eaMaintenanceOccursDataTable

        ''' <summary>
        ''' The table's NewRowFromBuilder passes a builder from this table, so on that path Me.Table
        ''' is an eaMaintenanceOccursDataTable and the cast holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMaintenanceOccurs = CType(Me.Table, eaMaintenanceOccursDataTable)
        End Sub

    End Class

#End Region

End Class

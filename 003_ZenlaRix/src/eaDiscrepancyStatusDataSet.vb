' Defines the typed DataSet for discrepancy statuses: one table, DiscrepancyStatusDataTable, with
' an ID and a description, and a DiscrepancyStatusRow with typed get and set for both.
' Construction, Clone, deserialization and the removal handler follow the same pattern: InitClass
' builds the schema once, and InitVars re-binds the cached table and column fields by name. The ID
' column is the primary key, is not nullable and is unique, and it numbers new rows itself. That
' lets a caller add a status from its description alone.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaDiscrepancyStatusDataAdapter: the table DiscrepancyStatus with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaDiscrepancyStatusDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached table reference, set by InitClass and re-bound by InitVars after Clone or a removal
    ''' from Tables or Relations.
    ''' </summary>
    Private tableDiscrepancyStatus As DiscrepancyStatusDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property DiscrepancyStatus() As DiscrepancyStatusDataTable
        Get
            Return Me.tableDiscrepancyStatus
        End Get
    End Property

    ''' <summary>
    ''' The schema is built before the change handler is attached, so adding the table in InitClass
    ''' does not fire it.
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
        Dim cln As eaDiscrepancyStatusDataSet = CType(MyBase.Clone, eaDiscrepancyStatusDataSet)
        ' Without this, the clone's cached fields would still point at the original's table and
        ' columns.
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The name looked up is the table's TableName, "DiscrepancyStatus", not the dataset's
        ' name; a missing table leaves the field Nothing.
        Me.tableDiscrepancyStatus = CType(MyBase.Tables("DiscrepancyStatus"), DiscrepancyStatusDataTable)
        If (Not (Me.tableDiscrepancyStatus) Is Nothing) Then
            Me.tableDiscrepancyStatus.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a refresh; additions leave the cached fields as they are.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' The extended properties record the adapter, dataset, interface, object and namespace names
    ''' as strings.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "eaDiscrepancyStatusDataSet"
        Me.Namespace = "http://www.tempuri.org/eaDiscrepancyStatus"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "eaDiscrepancyStatusDataAdapter")
        extProps.Add("DataSetName", "eaDiscrepancyStatusDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaDiscrepancyStatusDataAdapter")
        extProps.Add("ObjectName", "eaDiscrepancyStatus")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableDiscrepancyStatus = New DiscrepancyStatusDataTable()
        MyBase.Tables.Add(Me.tableDiscrepancyStatus)
    End Sub

#Region "DiscrepancyStatusDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class DiscrepancyStatusDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnDiscrepancyStatusID As DataColumn

        Private columnDiscrepancyStatusDescription As DataColumn

        Public Sub New()
            MyBase.New()
            ' TableName is set before InitClass, and it must equal the name the dataset's InitVars
            ' looks up.
            Me.TableName = "DiscrepancyStatus"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base rebuilds the columns from the stream and InitClass does not run, so the column
        ''' fields are re-bound by name.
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
        ''' The index is a position in Rows, not a DiscrepancyStatusID; use the primary key to find
        ''' a row by its ID.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As DiscrepancyStatusRow
            Get
                Return CType(Me.Rows(index), DiscrepancyStatusRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As DiscrepancyStatusDataTable = CType(MyBase.Clone, DiscrepancyStatusDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add enforces the key, so a row whose DiscrepancyStatusID equals that of a row
        ''' already in the table throws ConstraintException.
        ''' </summary>
        Public Sub AddDiscrepancyStatusRow(ByVal row As DiscrepancyStatusRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow fills DiscrepancyStatusID from the auto-increment, so only the description is
        ''' needed; on a new, empty table the first call yields ID -1 and the second -2.
        ''' </summary>
        Public Function AddDiscrepancyStatusRow(ByVal discrepancyStatusDescription As String) As DiscrepancyStatusRow
            Dim rowNewDiscrepancyStatusRow As DiscrepancyStatusRow = CType(Me.NewRow(), DiscrepancyStatusRow)
            rowNewDiscrepancyStatusRow("DiscrepancyStatusDescription") = discrepancyStatusDescription
            Me.Rows.Add(rowNewDiscrepancyStatusRow)
            Return rowNewDiscrepancyStatusRow
        End Function

        ''' <summary>
        ''' The returned row is detached and already carries its auto-incremented ID; it joins the
        ''' table only through AddDiscrepancyStatusRow.
        ''' </summary>
        Public Function NewDiscrepancyStatusRow() As DiscrepancyStatusRow
            Return CType(Me.NewRow(), DiscrepancyStatusRow)
        End Function

        ''' <summary>
        ''' Makes every row this table creates a DiscrepancyStatusRow, so the casts in Item and the
        ''' Add and New methods succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DiscrepancyStatusRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DiscrepancyStatusRow)
        End Function

        Public ReadOnly Property DiscrepancyStatusIDColumn() As DataColumn
            Get
                Return Me.columnDiscrepancyStatusID
            End Get
        End Property

        Public ReadOnly Property DiscrepancyStatusDescriptionColumn() As DataColumn
            Get
                Return Me.columnDiscrepancyStatusDescription
            End Get
        End Property

        ''' <summary>
        ''' Column fields are found again by name; a name that is absent leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnDiscrepancyStatusID = MyBase.Columns("DiscrepancyStatusID")
            Me.columnDiscrepancyStatusDescription = MyBase.Columns("DiscrepancyStatusDescription")
        End Sub

        Private Sub InitClass()
            Me.columnDiscrepancyStatusID = New DataColumn("DiscrepancyStatusID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnDiscrepancyStatusID.Caption = "Discrepancy Status ID"
            ' Not-null, unique and the primary key set below together mean that every row in the
            ' table has a distinct, non-null ID.
            Me.columnDiscrepancyStatusID.AllowDBNull = False
            Me.columnDiscrepancyStatusID.Unique = True
            Me.columnDiscrepancyStatusID.AutoIncrement = True
            ' New rows get IDs counting down from -1, apart from the positive IDs the database gives.
            Me.columnDiscrepancyStatusID.AutoIncrementSeed = -1
            Me.columnDiscrepancyStatusID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnDiscrepancyStatusID)

            Me.columnDiscrepancyStatusDescription = New DataColumn("DiscrepancyStatusDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDiscrepancyStatusDescription.Caption = "Discrepancy Status Description"
            ' The description has no not-null or uniqueness rule, so two statuses may share a
            ' description, and it may be DBNull.
            MyBase.Columns.Add(Me.columnDiscrepancyStatusDescription)

            ' The key is set only after both columns are added; it makes Rows.Find by ID possible
            ' and backs the uniqueness check in Rows.Add.
            Me.PrimaryKey = New DataColumn() {Me.columnDiscrepancyStatusID}
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "DiscrepancyStatus")
        End Sub

    End Class

#End Region

#Region "DiscrepancyStatusRow"

    ''' <summary>
    ''' The typed properties read and write through the table's cached column objects, and they turn
    ''' a DBNull read into a StrongTypingException.
    ''' </summary>
    Public Class DiscrepancyStatusRow
        Inherits DataRow

        Private tableDiscrepancyStatus As DiscrepancyStatusDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableDiscrepancyStatus = CType(Me.Table, DiscrepancyStatusDataTable)
        End Sub

        Public Property DiscrepancyStatusID() As Int64
            Get
                Try
                    Return CType(Me(Me.tableDiscrepancyStatus.DiscrepancyStatusIDColumn), Int64)
                Catch e As InvalidCastException
                    ' Within the table the not-null rule keeps DBNull out of this column, so this
                    ' branch is reached only if that rule is bypassed.
                    Throw New StrongTypingException("Cannot get value DiscrepancyStatusID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                ' Setting an ID that another row in the table already has throws
                ' ConstraintException from the unique constraint.
                Me(Me.tableDiscrepancyStatus.DiscrepancyStatusIDColumn) = value
            End Set
        End Property

        Public Property DiscrepancyStatusDescription() As String
            Get
                Try
                    ' A row whose description was never set holds DBNull, the cast fails, and
                    ' StrongTypingException is raised; for example, a row from
                    ' NewDiscrepancyStatusRow read before assignment.
                    Return CType(Me(Me.tableDiscrepancyStatus.DiscrepancyStatusDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DiscrepancyStatusDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDiscrepancyStatus.DiscrepancyStatusDescriptionColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

' Defines a typed DataSet holding one table, eaMobileMove, whose four columns are an auto-numbered
' Int64 key and three string codes. The DataSet creates the table in InitClass and keeps a field
' pointing at it. The table keeps fields pointing at its columns, and each row keeps a field
' pointing at its table. After Clone, deserialization or removal of the table, the InitVars
' methods re-read these references by name, so both InitVars must use the same names that
' InitClass creates. The table's NewRowFromBuilder makes every row an eaMobileMoveRow, which the
' typed indexer and add methods rely on when they cast.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaMobileMoveDataAdapter: the table eaMobileMove with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaMobileMoveDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the single table. It becomes Nothing after InitVars if the table has
    ''' been removed from Tables, and the eaMobileMove property then returns Nothing.
    ''' </summary>
    Private tableeaMobileMove As eaMobileMoveDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileMove() As eaMobileMoveDataTable
        Get
            Return Me.tableeaMobileMove
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' InitClass runs inside BeginInit/EndInit, and the table is added before the handlers
        ' below are attached, so that first Add never reaches SchemaChanged.
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both Tables and Relations, since a change to either collection may
        ' require the cached field to be rebound.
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
        Dim cln As eaMobileMoveDataSet = CType(MyBase.Clone, eaMobileMoveDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' The table is looked up by name. If no table called "eaMobileMove" remains, casting
        ' Nothing gives Nothing and the column rebinding is skipped.
        Me.tableeaMobileMove = CType(MyBase.Tables("eaMobileMove"), eaMobileMoveDataTable)
        If (Not (Me.tableeaMobileMove) Is Nothing) Then
            Me.tableeaMobileMove.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger rebinding; adds and refreshes leave the cached field as it is.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "eaMobileMoveDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileMove"
        Dim extProps As PropertyCollection = ExtendedProperties()
        ' These extended properties are metadata only; nothing in this class reads them back.
        extProps.Add("DataAdapterName", "eaMobileMoveDataAdapter")
        extProps.Add("DataSetName", "eaMobileMoveDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaMobileMoveDataAdapter")
        extProps.Add("ObjectName", "eaMobileMove")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaMobileMove = New eaMobileMoveDataTable()
        MyBase.Tables.Add(Me.tableeaMobileMove)
    End Sub

#Region "eaMobileMoveDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMobileMoveDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columneaMobileMoveID As DataColumn

        Private columneaMobileMoveAssetNo As DataColumn

        Private columneaMobileMoveLocationCode As DataColumn

        Private columneaMobileMoveSiteCode As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileMove"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization constructor: the base restores the columns from the stream, so the
        ''' fields are rebound by name instead of InitClass creating a second set.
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
        ''' The cast holds because NewRowFromBuilder makes every row of this table an
        ''' eaMobileMoveRow. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileMoveRow
            Get
                Return CType(Me.Rows(index), eaMobileMoveRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileMoveDataTable = CType(MyBase.Clone, eaMobileMoveDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMobileMoveRow(ByVal row As eaMobileMoveRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The ID is not a parameter because NewRow fills it from the auto-increment: on an empty
        ''' table the first call gives -1 and the next gives -2. Rows.Add attaches the row at once
        ''' and fires the table's row events.
        ''' </summary>
        Public Function AddeaMobileMoveRow(ByVal eaMobileMoveAssetNo As String, ByVal eaMobileMoveLocationCode As String, ByVal eaMobileMoveSiteCode As String) As eaMobileMoveRow
            Dim rowNeweaMobileMoveRow As eaMobileMoveRow = CType(Me.NewRow(), eaMobileMoveRow)
            rowNeweaMobileMoveRow("eaMobileMoveAssetNo") = eaMobileMoveAssetNo
            rowNeweaMobileMoveRow("eaMobileMoveLocationCode") = eaMobileMoveLocationCode
            rowNeweaMobileMoveRow("eaMobileMoveSiteCode") = eaMobileMoveSiteCode
            Me.Rows.Add(rowNeweaMobileMoveRow)
            Return rowNeweaMobileMoveRow
        End Function

        ''' <summary>
        ''' The returned row is detached but already holds its negative ID. It reaches the table
        ''' only through AddeaMobileMoveRow(row) or Rows.Add.
        ''' </summary>
        Public Function NeweaMobileMoveRow() As eaMobileMoveRow
            Return CType(Me.NewRow(), eaMobileMoveRow)
        End Function

        ''' <summary>
        ''' The DataTable calls this for each NewRow, which is what makes the casts in Item and the
        ''' add methods succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileMoveRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileMoveRow)
        End Function

        ''' <summary>
        ''' Only the key column has a public accessor; the other three are reached through Columns
        ''' by name.
        ''' </summary>
        Public ReadOnly Property eaMobileMoveIDColumn() As DataColumn
            Get
                Return Me.columneaMobileMoveID
            End Get
        End Property

        Friend Sub InitVars()
            ' Each name must match the one used in InitClass, or that field is left Nothing and
            ' typed access to the column fails.
            Me.columneaMobileMoveID = MyBase.Columns("eaMobileMoveID")
            Me.columneaMobileMoveAssetNo = MyBase.Columns("eaMobileMoveAssetNo")
            Me.columneaMobileMoveLocationCode = MyBase.Columns("eaMobileMoveLocationCode")
            Me.columneaMobileMoveSiteCode = MyBase.Columns("eaMobileMoveSiteCode")
        End Sub

        Private Sub InitClass()
            Me.columneaMobileMoveID = New DataColumn("eaMobileMoveID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columneaMobileMoveID.Caption = "ea Mobile Move ID"
            ' The ID is non-null, unique and also the primary key set below, so adding a row with
            ' a duplicate ID throws ConstraintException.
            Me.columneaMobileMoveID.AllowDBNull = False
            Me.columneaMobileMoveID.Unique = True
            Me.columneaMobileMoveID.AutoIncrement = True
            ' New rows get IDs counting down from -1, apart from the positive IDs the database gives.
            Me.columneaMobileMoveID.AutoIncrementSeed = -1
            Me.columneaMobileMoveID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columneaMobileMoveID)

            Me.columneaMobileMoveAssetNo = New DataColumn("eaMobileMoveAssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columneaMobileMoveAssetNo.Caption = "ea Mobile Move Asset No"
            MyBase.Columns.Add(Me.columneaMobileMoveAssetNo)

            Me.columneaMobileMoveLocationCode = New DataColumn("eaMobileMoveLocationCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columneaMobileMoveLocationCode.Caption = "ea Mobile Move Location Code"
            MyBase.Columns.Add(Me.columneaMobileMoveLocationCode)

            Me.columneaMobileMoveSiteCode = New DataColumn("eaMobileMoveSiteCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columneaMobileMoveSiteCode.Caption = "ea Mobile Move Site Code"
            MyBase.Columns.Add(Me.columneaMobileMoveSiteCode)

            ' The single-column key lets Rows.Find locate a row by its ID.
            Me.PrimaryKey = New DataColumn() {Me.columneaMobileMoveID}
            Dim extProps As PropertyCollection = ExtendedProperties()
            ' Table-level metadata, not read anywhere in this class.
            extProps.Add("LevelName", "eaMobileMove")
        End Sub

    End Class

#End Region

#Region "eaMobileMoveRow"

    ''' <summary>
    ''' Typed row. Its constructor is Friend and takes a builder, so instances are created through
    ''' the table's NewRowFromBuilder.
    ''' </summary>
    Public Class eaMobileMoveRow
        Inherits DataRow

        Private tableeaMobileMove As eaMobileMoveDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached so the property below can reach the column object without
            ' a name lookup.
            Me.tableeaMobileMove = CType(Me.Table, eaMobileMoveDataTable)
        End Sub

        Public Property eaMobileMoveID() As Int64
            Get
                Try
                    ' A DBNull value fails the Int64 cast with InvalidCastException, which is
                    ' rethrown as StrongTypingException with the original as its inner exception.
                    Return CType(Me(Me.tableeaMobileMove.eaMobileMoveIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value eaMobileMoveID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                ' Writing goes through the column's constraints, so once the row is in the table,
                ' a value another row already has throws ConstraintException.
                Me(Me.tableeaMobileMove.eaMobileMoveIDColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

' Holds mobile check-in scans in memory as one strongly typed table of three columns: a scanned
' date, an auto-numbered MobileCheckInID key, and an asset number. The DataSet creates and caches
' the table, and re-reads that reference through InitVars after a table or relation is removed or
' after Clone. The table caches its columns for its typed row. That row exposes only
' MobileCheckInID, so the date and asset number are read through the row's string indexer with the
' column names.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaMobileCheckInDataAdapter: the table eaMobileCheckIn with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaMobileCheckInDataSet
    Inherits DataSet

    ''' <summary>
    ''' Filled by InitClass and refreshed by InitVars; it becomes Nothing when no table named
    ''' eaMobileCheckIn remains in Tables.
    ''' </summary>
    Private tableeaMobileCheckIn As eaMobileCheckInDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileCheckIn() As eaMobileCheckInDataTable
        Get
            Return Me.tableeaMobileCheckIn
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket InitClass, so the table is added as part of one
        ' initialisation step.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is registered after the table is added, so it sees only later collection
        ' changes, and SchemaChanged acts only on removals.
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
        Dim cln As eaMobileCheckInDataSet = CType(MyBase.Clone, eaMobileCheckInDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Resolves the table by name. If it is missing, the field becomes Nothing and the column
    ''' refresh is skipped.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableeaMobileCheckIn = CType(MyBase.Tables("eaMobileCheckIn"), eaMobileCheckInDataTable)
        If (Not (Me.tableeaMobileCheckIn) Is Nothing) Then
            Me.tableeaMobileCheckIn.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove actions can leave the cached table field stale, so only they trigger a refresh.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Must run only once per instance, because PropertyCollection.Add rejects a key that is
    ''' already present.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "eaMobileCheckInDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileCheckIn"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "eaMobileCheckInDataAdapter")
        extProps.Add("DataSetName", "eaMobileCheckInDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaMobileCheckInDataAdapter")
        extProps.Add("ObjectName", "eaMobileCheckIn")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaMobileCheckIn = New eaMobileCheckInDataTable()
        MyBase.Tables.Add(Me.tableeaMobileCheckIn)
    End Sub

#Region "eaMobileCheckInDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMobileCheckInDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These column fields are set by InitClass, or by InitVars after cloning or
        ''' deserialization, and MobileCheckInIDColumn exposes one of them to the row class.
        ''' </summary>
        Private columnMobileCheckInScannedDate As DataColumn

        Private columnMobileCheckInID As DataColumn

        Private columnMobileCheckInAssetNo As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileCheckIn"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The columns come back from the serialized stream, so InitVars must rebind the fields
        ''' instead of building new columns.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Includes rows in the Deleted state, since it returns Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes Rows directly, so an index outside 0 to Count - 1 raises
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileCheckInRow
            Get
                Return CType(Me.Rows(index), eaMobileCheckInRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileCheckInDataTable = CType(MyBase.Clone, eaMobileCheckInDataTable)
            ' Rebinds the clone's column fields to its own columns, not to this table's.
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMobileCheckInRow(ByVal row As eaMobileCheckInRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The DateTime argument is a value type, so rows made here always hold a scanned date.
        ''' MobileCheckInID is taken from the auto-increment: the first row added to a fresh table
        ''' gets -1, and the next gets -2.
        ''' </summary>
        Public Function AddeaMobileCheckInRow(ByVal mobileCheckInAssetNo As String, ByVal mobileCheckInScannedDate As DateTime) As eaMobileCheckInRow
            Dim rowNeweaMobileCheckInRow As eaMobileCheckInRow = CType(Me.NewRow(), eaMobileCheckInRow)
            rowNeweaMobileCheckInRow("MobileCheckInAssetNo") = mobileCheckInAssetNo
            rowNeweaMobileCheckInRow("MobileCheckInScannedDate") = mobileCheckInScannedDate
            Me.Rows.Add(rowNeweaMobileCheckInRow)
            Return rowNeweaMobileCheckInRow
        End Function

        ''' <summary>
        ''' The row is detached until it is added to Rows, but NewRow has already assigned its
        ''' MobileCheckInID.
        ''' </summary>
        Public Function NeweaMobileCheckInRow() As eaMobileCheckInRow
            Return CType(Me.NewRow(), eaMobileCheckInRow)
        End Function

        ''' <summary>
        ''' Makes NewRow produce eaMobileCheckInRow, which the casts in Item and
        ''' NeweaMobileCheckInRow rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileCheckInRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to use when it creates arrays of rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileCheckInRow)
        End Function

        Public ReadOnly Property MobileCheckInIDColumn() As DataColumn
            Get
                Return Me.columnMobileCheckInID
            End Get
        End Property

        ''' <summary>
        ''' A column name that is absent leaves its field Nothing, because Columns(name) returns
        ''' Nothing for an unknown name.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMobileCheckInScannedDate = MyBase.Columns("MobileCheckInScannedDate")
            Me.columnMobileCheckInID = MyBase.Columns("MobileCheckInID")
            Me.columnMobileCheckInAssetNo = MyBase.Columns("MobileCheckInAssetNo")
        End Sub

        ''' <summary>
        ''' The add order fixes the ordinals: MobileCheckInScannedDate 0, MobileCheckInID 1,
        ''' MobileCheckInAssetNo 2.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMobileCheckInScannedDate = New DataColumn("MobileCheckInScannedDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnMobileCheckInScannedDate.Caption = "Mobile Check In Scanned Date"
            MyBase.Columns.Add(Me.columnMobileCheckInScannedDate)

            Me.columnMobileCheckInID = New DataColumn("MobileCheckInID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMobileCheckInID.Caption = "Mobile Check In ID"
            ' With Unique set as well, duplicate or null IDs are rejected, and the setter raises
            ' ConstraintException for an ID already in use.
            Me.columnMobileCheckInID.AllowDBNull = False
            Me.columnMobileCheckInID.Unique = True
            Me.columnMobileCheckInID.AutoIncrement = True
            ' New rows get IDs counting down from -1, apart from the positive IDs the database gives.
            Me.columnMobileCheckInID.AutoIncrementSeed = -1
            Me.columnMobileCheckInID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnMobileCheckInID)

            Me.columnMobileCheckInAssetNo = New DataColumn("MobileCheckInAssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileCheckInAssetNo.Caption = "Mobile Check In Asset No"
            MyBase.Columns.Add(Me.columnMobileCheckInAssetNo)

            ' Set after the column has been added, because a primary key must use columns of this
            ' table.
            Me.PrimaryKey = New DataColumn() {Me.columnMobileCheckInID}
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaMobileCheckIn")
        End Sub

    End Class

#End Region

#Region "eaMobileCheckInRow"

    ''' <summary>
    ''' Caches its table so that MobileCheckInID can reach the table's column object; the other
    ''' columns have no typed property here.
    ''' </summary>
    Public Class eaMobileCheckInRow
        Inherits DataRow

        Private tableeaMobileCheckIn As eaMobileCheckInDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileCheckIn = CType(Me.Table, eaMobileCheckInDataTable)
        End Sub

        Public Property MobileCheckInID() As Int64
            Get
                ' A DBNull value fails the Int64 cast, and the InvalidCastException is wrapped in
                ' a StrongTypingException.
                Try
                    Return CType(Me(Me.tableeaMobileCheckIn.MobileCheckInIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileCheckInID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                Me(Me.tableeaMobileCheckIn.MobileCheckInIDColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

' Holds missing-stock records in memory as one strongly typed table of four columns, with
' MissingStockID as an auto-numbered primary key. The outer DataSet builds the table in its
' constructor and caches a reference to it. It re-reads that reference when a table or relation is
' removed and when the DataSet is cloned. The table caches its DataColumn objects the same way,
' and every typed row property reads and writes through those cached columns. So both InitVars
' methods must run after anything that replaces the table or its column objects, or the cached
' fields point at stale objects.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaMissingStockDataAdapter: the table eaMissingStock with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaMissingStockDataSet
    Inherits DataSet

    ''' <summary>
    ''' The eaMissingStock property returns this cached reference. InitClass fills it and InitVars
    ''' refreshes it, and it becomes Nothing once the table has been removed from Tables.
    ''' </summary>
    Private tableeaMissingStock As eaMissingStockDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMissingStock() As eaMissingStockDataTable
        Get
            Return Me.tableeaMissingStock
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema build, so the table setup is applied as one
        ' initialisation step.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass has added the table, so that first Add
        ' never reaches SchemaChanged; only later changes to Tables or Relations do.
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
        Dim cln As eaMissingStockDataSet = CType(MyBase.Clone, eaMissingStockDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name instead of trusting the field. After a removal the field becomes
    ''' Nothing, and the table's column cache is refreshed only while the table is still present.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableeaMissingStock = CType(MyBase.Tables("eaMissingStock"), eaMissingStockDataTable)
        If (Not (Me.tableeaMissingStock) Is Nothing) Then
            Me.tableeaMissingStock.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Add actions are ignored, because only a Remove can leave the cached field pointing at a
    ''' table that no longer belongs to this DataSet.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Must run once per instance, because each extended property key is added with Add, which
    ''' raises an ArgumentException for a key already present.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "eaMissingStockDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMissingStock"
        ' These name and value pairs are metadata only; nothing in this class reads them back.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "eaMissingStockDataAdapter")
        extProps.Add("DataSetName", "eaMissingStockDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaMissingStockDataAdapter")
        extProps.Add("ObjectName", "eaMissingStock")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaMissingStock = New eaMissingStockDataTable()
        MyBase.Tables.Add(Me.tableeaMissingStock)
    End Sub

#Region "eaMissingStockDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMissingStockDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' InitClass sets these column fields on construction, and InitVars sets them after
        ''' deserialization or cloning; the typed row properties read values through them.
        ''' </summary>
        Private columnAssetNo As DataColumn

        Private columnMissingStockID As DataColumn

        Private columnMissingStockLocationID As DataColumn

        Private columnAssetID As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMissingStock"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization restores the columns from the stream instead of running InitClass, so
        ''' InitVars must bind the cached fields to those restored columns.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that have not yet been
        ''' accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Has no bounds check of its own: an index outside 0 to Count - 1 makes Rows raise
        ''' IndexOutOfRangeException. The cast holds because NewRowFromBuilder makes every row of
        ''' this table an eaMissingStockRow.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMissingStockRow
            Get
                Return CType(Me.Rows(index), eaMissingStockRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMissingStockDataTable = CType(MyBase.Clone, eaMissingStockDataTable)
            ' Without this step, the clone's column fields would still point at this table's
            ' columns, and typed access on the clone would use the wrong objects.
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMissingStockRow(ByVal row As eaMissingStockRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Only AssetID and MissingStockLocationID are set. MissingStockID comes from the
        ''' auto-increment, and AssetNo stays DBNull, so the row's AssetNo getter throws until
        ''' AssetNo is assigned. Example: on a fresh table, calls with (42, 7) and then (43, 7) give
        ''' rows with MissingStockID -1 and -2.
        ''' </summary>
        Public Function AddeaMissingStockRow(ByVal assetID As Int64, ByVal missingStockLocationID As Int32) As eaMissingStockRow
            Dim rowNeweaMissingStockRow As eaMissingStockRow = CType(Me.NewRow(), eaMissingStockRow)
            rowNeweaMissingStockRow("AssetID") = assetID
            rowNeweaMissingStockRow("MissingStockLocationID") = missingStockLocationID
            Me.Rows.Add(rowNeweaMissingStockRow)
            Return rowNeweaMissingStockRow
        End Function

        ''' <summary>
        ''' The returned row is detached and is not in Rows until it is passed to
        ''' AddeaMissingStockRow, but NewRow has already given it its auto-incremented
        ''' MissingStockID.
        ''' </summary>
        Public Function NeweaMissingStockRow() As eaMissingStockRow
            Return CType(Me.NewRow(), eaMissingStockRow)
        End Function

        ''' <summary>
        ''' NewRow calls this override, which is why the casts to eaMissingStockRow elsewhere
        ''' succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMissingStockRow(builder)
        End Function

        ''' <summary>
        ''' The base table uses this type when it creates arrays of rows, so the arrays hold the
        ''' typed row class.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMissingStockRow)
        End Function

        Public ReadOnly Property AssetNoColumn() As DataColumn
            Get
                Return Me.columnAssetNo
            End Get
        End Property

        Public ReadOnly Property MissingStockIDColumn() As DataColumn
            Get
                Return Me.columnMissingStockID
            End Get
        End Property

        Public ReadOnly Property MissingStockLocationIDColumn() As DataColumn
            Get
                Return Me.columnMissingStockLocationID
            End Get
        End Property

        Public ReadOnly Property AssetIDColumn() As DataColumn
            Get
                Return Me.columnAssetID
            End Get
        End Property

        ''' <summary>
        ''' Columns(name) yields Nothing for a name that is not present, so a schema lacking a
        ''' column leaves that field Nothing instead of failing here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnMissingStockID = MyBase.Columns("MissingStockID")
            Me.columnMissingStockLocationID = MyBase.Columns("MissingStockLocationID")
            Me.columnAssetID = MyBase.Columns("AssetID")
        End Sub

        ''' <summary>
        ''' The order of the adds sets the ordinals: AssetNo 0, MissingStockID 1,
        ''' MissingStockLocationID 2, AssetID 3.
        ''' </summary>
        Private Sub InitClass()
            ' The empty expression makes this a stored column, not a computed one, and
            ' MappingType.Element writes it as an XML child element.
            Me.columnAssetNo = New DataColumn("AssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            MyBase.Columns.Add(Me.columnAssetNo)

            Me.columnMissingStockID = New DataColumn("MissingStockID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMissingStockID.Caption = "Missing Stock ID"
            ' Together with Unique, this makes MissingStockID a key. Assigning an ID that another
            ' row already holds raises ConstraintException.
            Me.columnMissingStockID.AllowDBNull = False
            Me.columnMissingStockID.Unique = True
            Me.columnMissingStockID.AutoIncrement = True
            ' New rows get IDs counting down from -1, apart from the positive IDs the database gives.
            Me.columnMissingStockID.AutoIncrementSeed = -1
            Me.columnMissingStockID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnMissingStockID)

            Me.columnMissingStockLocationID = New DataColumn("MissingStockLocationID", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMissingStockLocationID.Caption = "Missing Stock Location ID"
            MyBase.Columns.Add(Me.columnMissingStockLocationID)

            Me.columnAssetID = New DataColumn("AssetID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAssetID.Caption = "Asset ID"
            MyBase.Columns.Add(Me.columnAssetID)

            ' Set only after the column is in Columns, because a primary key may use only columns
            ' of this table.
            Me.PrimaryKey = New DataColumn() {Me.columnMissingStockID}
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaMissingStock")
        End Sub

    End Class

#End Region

#Region "eaMissingStockRow"

    ''' <summary>
    ''' Keeps a reference to its table so that each property can reach the table's cached column
    ''' objects.
    ''' </summary>
    Public Class eaMissingStockRow
        Inherits DataRow

        Private tableeaMissingStock As eaMissingStockDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMissingStock = CType(Me.Table, eaMissingStockDataTable)
        End Sub

        ''' <summary>
        ''' Casting DBNull throws InvalidCastException, which is rethrown as StrongTypingException
        ''' with the original as its inner exception. The other getters follow the same pattern.
        ''' </summary>
        Public Property AssetNo() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMissingStock.AssetNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMissingStock.AssetNoColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Setting this changes the primary key value, and a value already used by another row
        ''' raises ConstraintException.
        ''' </summary>
        Public Property MissingStockID() As Int64
            Get
                Try
                    Return CType(Me(Me.tableeaMissingStock.MissingStockIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MissingStockID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                Me(Me.tableeaMissingStock.MissingStockIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' This reads as DBNull, and so throws, for rows whose location was never set, for example
        ''' rows made by NeweaMissingStockRow and added without it.
        ''' </summary>
        Public Property MissingStockLocationID() As Int32
            Get
                Try
                    Return CType(Me(Me.tableeaMissingStock.MissingStockLocationIDColumn), Int32)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MissingStockLocationID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int32)
                Me(Me.tableeaMissingStock.MissingStockLocationIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as Int64; AddeaMissingStockRow sets this value, while a bare NeweaMissingStockRow
        ''' leaves it DBNull.
        ''' </summary>
        Public Property AssetID() As Int64
            Get
                Try
                    Return CType(Me(Me.tableeaMissingStock.AssetIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                Me(Me.tableeaMissingStock.AssetIDColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

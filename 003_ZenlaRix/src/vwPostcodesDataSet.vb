' Defines a serializable DataSet with one table, xPostcodes, whose columns are an Int64 PostcodeID
' and a String PostcodeNumber, and whose rows are created as xPostcodesRow. The constructor builds
' that table inside a BeginInit/EndInit pair, adds it to Tables and keeps it in a field, while the
' table keeps its own column objects in fields. InitVars re-reads both layers by name after a
' clone, after a Remove in Tables or Relations, and after the table is deserialized, so the cached
' fields follow the objects the set actually contains.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwPostcodesDataAdapter: the table xPostcodes with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwPostcodesDataSet
    Inherits DataSet

    Private tablexPostcodes As xPostcodesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xPostcodes() As xPostcodesDataTable
        Get
            Return Me.tablexPostcodes
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Attached only after InitClass has added the table, and SchemaChanged acts solely on
        ' Remove actions, so building the set does not re-enter InitVars.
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
        Dim cln As vwPostcodesDataSet = CType(MyBase.Clone, vwPostcodesDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' A name not found in Tables gives Nothing and the cast passes it through, so after a
        ' removal the field is cleared instead of keeping the detached table; the guard below then
        ' skips the column refresh.
        Me.tablexPostcodes = CType(MyBase.Tables("xPostcodes"), xPostcodesDataTable)
        If (Not (Me.tablexPostcodes) Is Nothing) Then
            Me.tablexPostcodes.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions are ignored; only removals from Tables or Relations can leave the cached
        ' fields stale.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwPostcodesDataSet"
        Me.Namespace = "http://www.tempuri.org/vwPostcodes"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwPostcodesDataAdapter")
        extProps.Add("DataSetName", "vwPostcodesDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwPostcodesDataAdapter")
        extProps.Add("ObjectName", "vwPostcodes")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tablexPostcodes = New xPostcodesDataTable()
        MyBase.Tables.Add(Me.tablexPostcodes)
    End Sub

#Region "xPostcodesDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xPostcodesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnPostcodeID As DataColumn

        Private columnPostcodeNumber As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xPostcodes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Runs when the table is deserialized: the base constructor restores its columns, so only
        ''' InitVars is needed; calling InitClass here would add columns whose names already exist
        ''' and throw.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As xPostcodesRow
            Get
                ' The cast holds because NewRowFromBuilder makes each row an xPostcodesRow; an
                ' index outside 0 to Count - 1 throws from Rows.
                Return CType(Me.Rows(index), xPostcodesRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As xPostcodesDataTable = CType(MyBase.Clone, xPostcodesDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddxPostcodesRow(ByVal row As xPostcodesRow)
            ' Rows.Add throws for a row that already belongs to a table, so each row from
            ' NewxPostcodesRow can be added once.
            Me.Rows.Add(row)
        End Sub

        Public Function NewxPostcodesRow() As xPostcodesRow
            ' NewRow builds the row through NewRowFromBuilder; it stays detached, its columns
            ' DBNull, until handed to AddxPostcodesRow.
            Return CType(Me.NewRow(), xPostcodesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xPostcodesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xPostcodesRow)
        End Function

        Friend Sub InitVars()
            Me.columnPostcodeID = MyBase.Columns("PostcodeID")
            Me.columnPostcodeNumber = MyBase.Columns("PostcodeNumber")
        End Sub

        Private Sub InitClass()
            Me.columnPostcodeID = New DataColumn("PostcodeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnPostcodeID.Caption = "Postcode ID"
            MyBase.Columns.Add(Me.columnPostcodeID)

            ' Kept as String, so a postcode such as "0800" keeps its leading zero, where an Int64
            ' column would store 800.
            Me.columnPostcodeNumber = New DataColumn("PostcodeNumber", GetType(String), "", System.Data.MappingType.Element)
            Me.columnPostcodeNumber.Caption = "Postcode Number"
            MyBase.Columns.Add(Me.columnPostcodeNumber)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xPostcodes")
        End Sub

    End Class

#End Region

#Region "xPostcodesRow"

    Public Class xPostcodesRow
        Inherits DataRow

        Private tablexPostcodes As xPostcodesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Stores the owning table in its typed form; the base constructor has already taken
            ' Table from the builder.
            Me.tablexPostcodes = CType(Me.Table, xPostcodesDataTable)
        End Sub

    End Class

#End Region

End Class

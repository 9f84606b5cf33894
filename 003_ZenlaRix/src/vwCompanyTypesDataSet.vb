' Defines a typed DataSet holding one table, xCompanyTypes, with an Int64 CompanyTypeID column and
' a String CompanyTypeName column, plus a typed row class for it. The DataSet constructor calls
' InitClass, which creates the table and adds it to Tables; the table's own constructor builds its
' columns. The DataSet and the table each cache their table or columns in private fields. InitVars
' rebinds those fields by name after Clone, after the table is deserialized, and whenever a table
' or relation is removed.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwCompanyTypesDataAdapter: the table xCompanyTypes with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwCompanyTypesDataSet
    Inherits DataSet

    ''' <summary>
    ''' Set by InitClass and reset by InitVars; it holds Nothing once the table has been removed
    ''' from Tables.
    ''' </summary>
    Private tablexCompanyTypes As xCompanyTypesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xCompanyTypes() As xCompanyTypesDataTable
        Get
            Return Me.tablexCompanyTypes
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass has added the table, and Tables and
        ' Relations changes both go to the same method.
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
        ' The base Clone copies the schema and extended properties but no rows, so the clone
        ' starts empty.
        Dim cln As vwCompanyTypesDataSet = CType(MyBase.Clone, vwCompanyTypesDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' This is a lookup by name: if no table has that name, the field becomes Nothing; if a
        ' table of another class holds the name, the CType throws InvalidCastException.
        Me.tablexCompanyTypes = CType(MyBase.Tables("xCompanyTypes"), xCompanyTypesDataTable)
        If (Not (Me.tablexCompanyTypes) Is Nothing) Then
            Me.tablexCompanyTypes.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals rebind. If the table is removed and a new xCompanyTypes table is added
        ' later, the field stays Nothing, because adds are ignored.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwCompanyTypesDataSet"
        Me.Namespace = "http://www.tempuri.org/vwCompanyTypes"
        ' PropertyCollection.Add throws if the key already exists; InitClass runs once per
        ' instance from the constructor, so each key is added once.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwCompanyTypesDataAdapter")
        extProps.Add("DataSetName", "vwCompanyTypesDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwCompanyTypesDataAdapter")
        extProps.Add("ObjectName", "vwCompanyTypes")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tablexCompanyTypes = New xCompanyTypesDataTable()
        MyBase.Tables.Add(Me.tablexCompanyTypes)
    End Sub

#Region "xCompanyTypesDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xCompanyTypesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnCompanyTypeID As DataColumn

        Private columnCompanyTypeName As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xCompanyTypes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' When a serialized table is restored, the base constructor rebuilds the columns from the
        ''' stream, so InitClass is not run and InitVars only binds the fields to those columns.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Deleted rows are counted too: with 3 filled, unchanged rows, deleting one leaves
                ' Count at 3 until AcceptChanges makes it 2. Rows from NewxCompanyTypesRow that
                ' have not been added are not counted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As xCompanyTypesRow
            Get
                ' Valid indexes run from 0 to Count - 1. The cast holds because the table builds
                ' its rows through NewRowFromBuilder.
                Return CType(Me.Rows(index), xCompanyTypesRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As xCompanyTypesDataTable = CType(MyBase.Clone, xCompanyTypesDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddxCompanyTypesRow(ByVal row As xCompanyTypesRow)
            ' The row must be a detached row from this table; a row already in a table makes
            ' Rows.Add throw. Nothing here rejects a repeated CompanyTypeID.
            Me.Rows.Add(row)
        End Sub

        Public Function NewxCompanyTypesRow() As xCompanyTypesRow
            ' The new row is detached, and both fields are DBNull because no column has a default
            ' value.
            Return CType(Me.NewRow(), xCompanyTypesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable calls this for each row it creates, whether from NewRow, a fill or a
            ' merge.
            Return New xCompanyTypesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xCompanyTypesRow)
        End Function

        Friend Sub InitVars()
            ' A missing column leaves its field Nothing instead of throwing.
            Me.columnCompanyTypeID = MyBase.Columns("CompanyTypeID")
            Me.columnCompanyTypeName = MyBase.Columns("CompanyTypeName")
        End Sub

        Private Sub InitClass()
            ' An empty expression makes this a stored column rather than a computed one. InitClass
            ' sets no key, unique constraint or AllowDBNull rule.
            Me.columnCompanyTypeID = New DataColumn("CompanyTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnCompanyTypeID.Caption = "Company Type ID"
            MyBase.Columns.Add(Me.columnCompanyTypeID)

            Me.columnCompanyTypeName = New DataColumn("CompanyTypeName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnCompanyTypeName.Caption = "Company Type Name"
            MyBase.Columns.Add(Me.columnCompanyTypeName)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xCompanyTypes")
        End Sub

    End Class

#End Region

#Region "xCompanyTypesRow"

    Public Class xCompanyTypesRow
        Inherits DataRow

        Private tablexCompanyTypes As xCompanyTypesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' NewRowFromBuilder passes a builder from an xCompanyTypesDataTable, so the cast
            ' succeeds on that path.
            Me.tablexCompanyTypes = CType(Me.Table, xCompanyTypesDataTable)
        End Sub

    End Class

#End Region

End Class

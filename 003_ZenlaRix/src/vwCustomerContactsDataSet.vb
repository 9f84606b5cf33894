' Builds a typed DataSet whose single table, xContacts, holds two string name columns and two
' Int64 ID columns, with a row class so rows the table creates come back typed. The constructor
' lays out the schema through InitClass inside BeginInit and EndInit, then hooks SchemaChanged to
' the table and relation collections. InitVars re-reads the cached table and column fields by
' name. It runs after Clone, after a collection Remove, and for the table after deserialization,
' so those fields stay on the objects the set actually holds.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwCustomerContactsDataAdapter: the table xContacts with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwCustomerContactsDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached table reference; it turns Nothing once a table named xContacts is removed, since
    ''' InitVars then finds no match by name.
    ''' </summary>
    Private tablexContacts As xContactsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xContacts() As xContactsDataTable
        Get
            Return Me.tablexContacts
        End Get
    End Property

    ''' <summary>
    ''' InitClass runs before the handler is attached, so adding the table during construction never
    ''' reaches SchemaChanged.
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
        Dim cln As vwCustomerContactsDataSet = CType(MyBase.Clone, vwCustomerContactsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name instead of keeping the old reference; Tables returns Nothing for
    ''' an absent name, and the check then skips the column re-bind.
    ''' </summary>
    Friend Sub InitVars()
        Me.tablexContacts = CType(MyBase.Tables("xContacts"), xContactsDataTable)
        If (Not (Me.tablexContacts) Is Nothing) Then
            Me.tablexContacts.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only Remove re-binds, and an Add leaves the cached field untouched. Relations share this
    ''' handler, so removing a relation also re-runs InitVars.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Called once, from the constructor; a second run would throw on the duplicate extended
    ''' property keys and the duplicate table name.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "vwCustomerContactsDataSet"
        Me.Namespace = "http://www.tempuri.org/vwCustomerContacts"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwCustomerContactsDataAdapter")
        extProps.Add("DataSetName", "vwCustomerContactsDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwCustomerContactsDataAdapter")
        extProps.Add("ObjectName", "vwCustomerContacts")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tablexContacts = New xContactsDataTable()
        MyBase.Tables.Add(Me.tablexContacts)
    End Sub

#Region "xContactsDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xContactsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Set by InitClass at construction and refreshed by name in InitVars after Clone or
        ''' deserialization.
        ''' </summary>
        Private columnContactFirstName As DataColumn

        Private columnContactLastName As DataColumn

        Private columnCompanyID As DataColumn

        Private columnContactID As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xContacts"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' InitClass does not run on this path; the base constructor restores the columns from the
        ''' stream, and InitVars then points the fields at them.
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
        ''' Casts the base row; an index outside 0 to Count - 1 makes Rows throw.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As xContactsRow
            Get
                Return CType(Me.Rows(index), xContactsRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As xContactsDataTable = CType(MyBase.Clone, xContactsDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws for Nothing and for a row already belonging to a table.
        ''' </summary>
        Public Sub AddxContactsRow(ByVal row As xContactsRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow builds through NewRowFromBuilder below, so the cast holds; the row stays detached
        ''' until it is added.
        ''' </summary>
        Public Function NewxContactsRow() As xContactsRow
            Return CType(Me.NewRow(), xContactsRow)
        End Function

        ''' <summary>
        ''' Rows created by NewRow or while loading data are built here, which is what makes the
        ''' casts in Item and NewxContactsRow valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xContactsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xContactsRow)
        End Function

        Friend Sub InitVars()
            Me.columnContactFirstName = MyBase.Columns("ContactFirstName")
            Me.columnContactLastName = MyBase.Columns("ContactLastName")
            Me.columnCompanyID = MyBase.Columns("CompanyID")
            Me.columnContactID = MyBase.Columns("ContactID")
        End Sub

        ''' <summary>
        ''' Column order sets the ordinals: ContactFirstName 0, ContactLastName 1, CompanyID 2,
        ''' ContactID 3. The empty expression keeps each column stored rather than computed, and
        ''' MappingType.Element writes it as a child element in XML. Nothing sets a key, uniqueness
        ''' or AllowDBNull, so duplicate IDs and DBNull values are accepted.
        ''' </summary>
        Private Sub InitClass()
            Me.columnContactFirstName = New DataColumn("ContactFirstName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactFirstName.Caption = "Contact First Name"
            MyBase.Columns.Add(Me.columnContactFirstName)

            Me.columnContactLastName = New DataColumn("ContactLastName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactLastName.Caption = "Contact Last Name"
            MyBase.Columns.Add(Me.columnContactLastName)

            Me.columnCompanyID = New DataColumn("CompanyID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnCompanyID.Caption = "Company ID"
            MyBase.Columns.Add(Me.columnCompanyID)

            Me.columnContactID = New DataColumn("ContactID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnContactID.Caption = "Contact ID"
            MyBase.Columns.Add(Me.columnContactID)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xContacts")
        End Sub

    End Class

#End Region

#Region "xContactsRow"

    Public Class xContactsRow
        Inherits DataRow

        Private tablexContacts As xContactsDataTable

        ''' <summary>
        ''' The base constructor attaches the row to the table from the builder, so Me.Table is
        ''' already the typed table the cast expects.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablexContacts = CType(Me.Table, xContactsDataTable)
        End Sub

    End Class

#End Region

End Class

' Gives report code a typed container holding a single table, xContacts, with thirteen columns:
' eleven strings for the contact code, position, names, initials, phone numbers, mobile, fax,
' email and note, a Boolean active flag, and an Int64 company identifier. The DataSet constructor
' builds the table through InitClass. It then subscribes SchemaChanged to the Tables and Relations
' collections, so that removing a table re-runs InitVars and refreshes the cached field. InitVars
' resolves the table by name and then asks the table to resolve its thirteen column fields by
' name. The same rebinding runs after Clone and after the table is deserialized. The table creates
' its rows through NewRowFromBuilder, so they are xContactsRow instances.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwReportsEmployeeDataAdapter: the table xContacts with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwReportsEmployeeDataSet
    Inherits DataSet

    ''' <summary>
    ''' The xContacts property reads this field directly, so it is only as current as the last
    ''' InitVars or InitClass call.
    ''' </summary>
    Private tablexContacts As xContactsDataTable

    ''' <summary>
    ''' Content visibility tells a designer to serialize the table's contents instead of assigning a
    ''' reference, in line with the read-only property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xContacts() As xContactsDataTable
        Get
            Return Me.tablexContacts
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' Begin and end initialization bracket InitClass, so the name, extended properties and
        ' table are set up as a single initialization.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached after InitClass, so adding the initial table raises nothing it
        ' reacts to; the same delegate watches both collections.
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
        ' MyBase.Clone copies the schema without data and creates this runtime type, so the cast
        ' succeeds and the copied table starts empty.
        Dim cln As vwReportsEmployeeDataSet = CType(MyBase.Clone, vwReportsEmployeeDataSet)
        ' Without this call the copy's cached table and column fields would not refer to the
        ' tables and columns the copy actually holds.
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' With no table named xContacts the cast yields Nothing and the guard below skips the
        ' column rebind; a same-named table of a different type throws InvalidCastException here.
        Me.tablexContacts = CType(MyBase.Tables("xContacts"), xContactsDataTable)
        If (Not (Me.tablexContacts) Is Nothing) Then
            Me.tablexContacts.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions and refreshes are ignored; only a removal can leave the cached field pointing
        ' at a table that is no longer in the collection.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwReportsEmployeeDataSet"
        Me.Namespace = "http://www.tempuri.org/vwReportsEmployee"
        ' These keys store the DataSet's name, its related adapter and interface names, and an
        ' object name as metadata; this file only writes them.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwReportsEmployeeDataAdapter")
        extProps.Add("DataSetName", "vwReportsEmployeeDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwReportsEmployeeDataAdapter")
        extProps.Add("ObjectName", "vwReportsEmployee")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table's constructor creates all thirteen columns before the table is added to
        ' Tables.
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

        Private columnContactCode As DataColumn

        Private columnContactPosition As DataColumn

        Private columnContactFirstName As DataColumn

        Private columnContactLastName As DataColumn

        Private columnContactInitials As DataColumn

        Private columnContactPhone1 As DataColumn

        Private columnContactPhone2 As DataColumn

        Private columnContactMobile As DataColumn

        Private columnContactFax As DataColumn

        Private columnContactEmail As DataColumn

        Private columnContactNote As DataColumn

        Private columnContactIsActive As DataColumn

        Private columnCompanyID As DataColumn

        Public Sub New()
            MyBase.New()
            ' The name must stay xContacts, since the DataSet's InitVars looks the table up by
            ' this string.
            Me.TableName = "xContacts"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization bypasses InitClass; the base constructor restores the columns, and
        ''' InitVars re-binds all thirteen fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Row count in all states, so rows marked Deleted but not yet accepted are
                ' included.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As xContactsRow
            Get
                ' Indexes outside 0 to Count - 1 throw IndexOutOfRangeException; the cast holds
                ' because NewRowFromBuilder is the only place this table creates rows.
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
            ' The base clone copies the columns but no rows; InitVars points the clone's fields at
            ' its own columns instead of leaving them Nothing.
            Dim cln As xContactsDataTable = CType(MyBase.Clone, xContactsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddxContactsRow(ByVal row As xContactsRow)
            ' Rows.Add rejects, with ArgumentException, a row that already belongs to this or
            ' another table; use a row from NewxContactsRow and add it once.
            Me.Rows.Add(row)
        End Sub

        Public Function NewxContactsRow() As xContactsRow
            ' NewRow goes through NewRowFromBuilder, so the cast holds; the row is detached, with
            ' default values, until AddxContactsRow adds it.
            Return CType(Me.NewRow(), xContactsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xContactsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' DataTable uses this type when it allocates typed row arrays for the table.
            Return GetType(xContactsRow)
        End Function

        Friend Sub InitVars()
            ' Each lookup returns Nothing for a name that is not present, so a column renamed in
            ' InitClass but not here leaves its field Nothing without any error.
            Me.columnContactCode = MyBase.Columns("ContactCode")
            Me.columnContactPosition = MyBase.Columns("ContactPosition")
            Me.columnContactFirstName = MyBase.Columns("ContactFirstName")
            Me.columnContactLastName = MyBase.Columns("ContactLastName")
            Me.columnContactInitials = MyBase.Columns("ContactInitials")
            Me.columnContactPhone1 = MyBase.Columns("ContactPhone1")
            Me.columnContactPhone2 = MyBase.Columns("ContactPhone2")
            Me.columnContactMobile = MyBase.Columns("ContactMobile")
            Me.columnContactFax = MyBase.Columns("ContactFax")
            Me.columnContactEmail = MyBase.Columns("ContactEmail")
            Me.columnContactNote = MyBase.Columns("ContactNote")
            Me.columnContactIsActive = MyBase.Columns("ContactIsActive")
            Me.columnCompanyID = MyBase.Columns("CompanyID")
        End Sub

        Private Sub InitClass()
            ' The empty expression makes a stored column, not a computed one, and
            ' MappingType.Element serializes it as an XML element. Columns are added in this
            ' order, so ContactCode has ordinal 0 and CompanyID ordinal 12.
            Me.columnContactCode = New DataColumn("ContactCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactCode.Caption = "Contact Code"
            MyBase.Columns.Add(Me.columnContactCode)

            Me.columnContactPosition = New DataColumn("ContactPosition", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactPosition.Caption = "Contact Position"
            MyBase.Columns.Add(Me.columnContactPosition)

            Me.columnContactFirstName = New DataColumn("ContactFirstName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactFirstName.Caption = "Contact First Name"
            MyBase.Columns.Add(Me.columnContactFirstName)

            Me.columnContactLastName = New DataColumn("ContactLastName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactLastName.Caption = "Contact Last Name"
            MyBase.Columns.Add(Me.columnContactLastName)

            Me.columnContactInitials = New DataColumn("ContactInitials", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactInitials.Caption = "Contact Initials"
            MyBase.Columns.Add(Me.columnContactInitials)

            ' Phone, mobile and fax are plain strings, so the column applies no format or length
            ' rule; AllowDBNull is left at its default true on every column here.
            Me.columnContactPhone1 = New DataColumn("ContactPhone1", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactPhone1.Caption = "Contact Phone1"
            MyBase.Columns.Add(Me.columnContactPhone1)

            Me.columnContactPhone2 = New DataColumn("ContactPhone2", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactPhone2.Caption = "Contact Phone2"
            MyBase.Columns.Add(Me.columnContactPhone2)

            Me.columnContactMobile = New DataColumn("ContactMobile", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactMobile.Caption = "Contact Mobile"
            MyBase.Columns.Add(Me.columnContactMobile)

            Me.columnContactFax = New DataColumn("ContactFax", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactFax.Caption = "Contact Fax"
            MyBase.Columns.Add(Me.columnContactFax)

            Me.columnContactEmail = New DataColumn("ContactEmail", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactEmail.Caption = "Contact Email"
            MyBase.Columns.Add(Me.columnContactEmail)

            Me.columnContactNote = New DataColumn("ContactNote", GetType(String), "", System.Data.MappingType.Element)
            Me.columnContactNote.Caption = "Contact Note"
            MyBase.Columns.Add(Me.columnContactNote)

            ' The only Boolean column; with DBNull allowed it can hold True, False or DBNull.
            Me.columnContactIsActive = New DataColumn("ContactIsActive", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnContactIsActive.Caption = "Contact Is Active"
            MyBase.Columns.Add(Me.columnContactIsActive)

            ' CompanyID is Int64, so values from -9223372036854775808 to 9223372036854775807 fit
            ' without overflow.
            Me.columnCompanyID = New DataColumn("CompanyID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnCompanyID.Caption = "Company ID"
            MyBase.Columns.Add(Me.columnCompanyID)

            ' LevelName records the table name as metadata, alongside the DataSet-level keys set
            ' in the outer InitClass.
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xContacts")
        End Sub

    End Class

#End Region

#Region "xContactsRow"

    Public Class xContactsRow
        Inherits DataRow

        Private tablexContacts As xContactsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table as its typed class; the cast is valid because only
            ' xContactsDataTable.NewRowFromBuilder calls this Friend constructor.
            Me.tablexContacts = CType(Me.Table, xContactsDataTable)
        End Sub

    End Class

#End Region

End Class

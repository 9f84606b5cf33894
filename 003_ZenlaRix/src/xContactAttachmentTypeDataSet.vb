' Defines a typed DataSet that holds one table, xAttachmentType, keyed on an auto-numbered 64-bit
' AttachmentTypeID and carrying a string description. The outer class builds and caches the table
' and re-binds that cache by name after Clone or a table removal. The table exposes its cached
' columns through the two Column properties, and the typed row properties read and write cells
' through those columns. An overload of AddxAttachmentTypeRow creates, fills and adds a row from
' just a description, letting the auto-increment supply the ID. The primary key makes the table
' reject duplicate IDs.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of xContactAttachmentTypeDataAdapter: the table xAttachmentType with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class xContactAttachmentTypeDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached table reference; InitVars sets it to Nothing once the table has been removed.
    ''' </summary>
    Private tablexAttachmentType As xAttachmentTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xAttachmentType() As xAttachmentTypeDataTable
        Get
            Return Me.tablexAttachmentType
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' The handlers are attached after InitClass inside the BeginInit/EndInit pair, so adding
        ' the table never reaches SchemaChanged.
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
        Dim cln As xContactAttachmentTypeDataSet = CType(MyBase.Clone, xContactAttachmentTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Finds the table by name; a missing table leaves the field Nothing and skips the column
        ' re-bind, and a table of another type under that name makes the cast throw.
        Me.tablexAttachmentType = CType(MyBase.Tables("xAttachmentType"), xAttachmentTypeDataTable)
        If (Not (Me.tablexAttachmentType) Is Nothing) Then
            Me.tablexAttachmentType.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only removals of tables or relations re-bind.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "xContactAttachmentTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/xContactAttachmentType"
        ' Keys are added with Add, which throws on an existing key, so this runs once per
        ' instance.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "xContactAttachmentTypeDataAdapter")
        extProps.Add("DataSetName", "xContactAttachmentTypeDataSet")
        extProps.Add("DataAdapterInterfaceName", "IxContactAttachmentTypeDataAdapter")
        extProps.Add("ObjectName", "xContactAttachmentType")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tablexAttachmentType = New xAttachmentTypeDataTable()
        MyBase.Tables.Add(Me.tablexAttachmentType)
    End Sub

#Region "xAttachmentTypeDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xAttachmentTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The row properties read these fields through the Column properties, so they must point
        ''' at this table's own columns; a column from another table would make the row indexer
        ''' throw.
        ''' </summary>
        Private columnAttachmentTypeID As DataColumn

        Private columnAttachmentTypeDescription As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xAttachmentType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Used by deserialization: the key and columns come from the serialized data, and InitVars
        ''' re-binds the fields by name.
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
        ''' Casts the row at the index; an out-of-range index throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As xAttachmentTypeRow
            Get
                Return CType(Me.Rows(index), xAttachmentTypeRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As xAttachmentTypeDataTable = CType(MyBase.Clone, xAttachmentTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Appends a prepared row; an AttachmentTypeID already present in the table breaks the
        ''' primary key and makes Add throw a ConstraintException.
        ''' </summary>
        Public Sub AddxAttachmentTypeRow(ByVal row As xAttachmentTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow draws the next auto-increment ID, so on a fresh table the first call returns a
        ''' row with ID -1 and the next one -2; the description is set by column name before the row
        ''' is added.
        ''' </summary>
        Public Function AddxAttachmentTypeRow(ByVal attachmentTypeDescription As String) As xAttachmentTypeRow
            Dim rowNewxAttachmentTypeRow As xAttachmentTypeRow = CType(Me.NewRow(), xAttachmentTypeRow)
            rowNewxAttachmentTypeRow("AttachmentTypeDescription") = attachmentTypeDescription
            Me.Rows.Add(rowNewxAttachmentTypeRow)
            Return rowNewxAttachmentTypeRow
        End Function

        Public Function NewxAttachmentTypeRow() As xAttachmentTypeRow
            Return CType(Me.NewRow(), xAttachmentTypeRow)
        End Function

        ''' <summary>
        ''' All row creation goes through here, so each row is an xAttachmentTypeRow and its typed
        ''' properties are available.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xAttachmentTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xAttachmentTypeRow)
        End Function

        ''' <summary>
        ''' The row properties index cells through these cached columns rather than by name.
        ''' </summary>
        Public ReadOnly Property AttachmentTypeIDColumn() As DataColumn
            Get
                Return Me.columnAttachmentTypeID
            End Get
        End Property

        Public ReadOnly Property AttachmentTypeDescriptionColumn() As DataColumn
            Get
                Return Me.columnAttachmentTypeDescription
            End Get
        End Property

        ''' <summary>
        ''' A column missing from a restored schema leaves its field Nothing, and the row properties
        ''' would then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAttachmentTypeID = MyBase.Columns("AttachmentTypeID")
            Me.columnAttachmentTypeDescription = MyBase.Columns("AttachmentTypeDescription")
        End Sub

        Private Sub InitClass()
            ' AttachmentTypeID, ordinal 0, is non-null, unique and auto-numbered.
            Me.columnAttachmentTypeID = New DataColumn("AttachmentTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAttachmentTypeID.Caption = "Attachment Type ID"
            Me.columnAttachmentTypeID.AllowDBNull = False
            Me.columnAttachmentTypeID.Unique = True
            Me.columnAttachmentTypeID.AutoIncrement = True
            ' New rows get IDs counting down from -1, apart from the positive IDs the database gives.
            Me.columnAttachmentTypeID.AutoIncrementSeed = -1
            Me.columnAttachmentTypeID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnAttachmentTypeID)

            Me.columnAttachmentTypeDescription = New DataColumn("AttachmentTypeDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAttachmentTypeDescription.Caption = "Attachment Type Description"
            MyBase.Columns.Add(Me.columnAttachmentTypeDescription)

            ' Setting the key after both columns are added makes AttachmentTypeID the lookup
            ' column for Rows.Find and the column checked for duplicates on Add.
            Me.PrimaryKey = New DataColumn() {Me.columnAttachmentTypeID}
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xAttachmentType")
        End Sub

    End Class

#End Region

#Region "xAttachmentTypeRow"

    Public Class xAttachmentTypeRow
        Inherits DataRow

        Private tablexAttachmentType As xAttachmentTypeDataTable

        ''' <summary>
        ''' The typed table reference is what the properties use to reach the cached columns.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablexAttachmentType = CType(Me.Table, xAttachmentTypeDataTable)
        End Sub

        ''' <summary>
        ''' A DBNull cell makes the cast throw InvalidCastException, reported as a
        ''' StrongTypingException that keeps the original exception as its inner one.
        ''' </summary>
        Public Property AttachmentTypeID() As Int64
            Get
                Try
                    Return CType(Me(Me.tablexAttachmentType.AttachmentTypeIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AttachmentTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                ' Writing an ID that another row in the table already holds throws through the
                ' primary key.
                Me(Me.tablexAttachmentType.AttachmentTypeIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The description column allows DBNull, so a row added without a description makes this
        ''' getter throw a StrongTypingException.
        ''' </summary>
        Public Property AttachmentTypeDescription() As String
            Get
                Try
                    Return CType(Me(Me.tablexAttachmentType.AttachmentTypeDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AttachmentTypeDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAttachmentType.AttachmentTypeDescriptionColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

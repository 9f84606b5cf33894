' Defines a typed DataSet holding one table, xAttachment, with Int64 AttachmentID, Int64
' AttachmentTypeID and String AttachmentFileName columns, and a typed row class. The constructor's
' InitClass creates the table, which builds its own columns, and adds it to Tables, then the
' constructor subscribes to schema-change events. Cached references to the table and columns are
' refreshed by InitVars, by name, after Clone, after deserialization and after any table or
' relation removal. The DataSet holds no other table and declares no relation, so AttachmentTypeID
' is not linked here to any attachment-type table.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwContactAttachmentDataAdapter: the table xAttachment with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwContactAttachmentDataSet
    Inherits DataSet

    ''' <summary>
    ''' Becomes Nothing when the xAttachment table is removed, because the Remove event reruns
    ''' InitVars and the name lookup fails.
    ''' </summary>
    Private tablexAttachment As xAttachmentDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xAttachment() As xAttachmentDataTable
        Get
            ' Callers get Nothing here once the table has been removed from Tables.
            Return Me.tablexAttachment
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        ' Subscribing after InitClass means the table added during construction raises no call to
        ' SchemaChanged; Relations removals take the same path.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The base Clone builds an empty copy with the same schema; InitVars then ties the copy's
        ' field to the copy's own table.
        Dim cln As vwContactAttachmentDataSet = CType(MyBase.Clone, vwContactAttachmentDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' A missing table name yields Nothing, while a table of a different class named
        ' xAttachment makes this CType throw InvalidCastException.
        Me.tablexAttachment = CType(MyBase.Tables("xAttachment"), xAttachmentDataTable)
        If (Not (Me.tablexAttachment) Is Nothing) Then
            Me.tablexAttachment.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only a Remove reruns InitVars; an Add never updates the field, even if it adds a new
        ' xAttachment table.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwContactAttachmentDataSet"
        Me.Namespace = "http://www.tempuri.org/vwContactAttachment"
        ' Add on this collection throws on a duplicate key; each key is added once because
        ' InitClass is called only from the constructor.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwContactAttachmentDataAdapter")
        extProps.Add("DataSetName", "vwContactAttachmentDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwContactAttachmentDataAdapter")
        extProps.Add("ObjectName", "vwContactAttachment")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table's constructor builds its three columns before the table is added to Tables.
        Me.tablexAttachment = New xAttachmentDataTable()
        MyBase.Tables.Add(Me.tablexAttachment)
    End Sub

#Region "xAttachmentDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xAttachmentDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnAttachmentID As DataColumn

        Private columnAttachmentTypeID As DataColumn

        Private columnAttachmentFileName As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xAttachment"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' Columns come back from the serialized form through the base constructor; running
            ' InitClass here as well is not needed, and InitVars just binds the fields.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Includes rows marked Deleted: 5 unchanged rows with 2 deleted report 5 until
                ' AcceptChanges reports 3. Detached rows not yet added are excluded.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As xAttachmentRow
            Get
                ' Indexes 0 through Count - 1 are valid. The cast works because NewRowFromBuilder
                ' builds every row as xAttachmentRow.
                Return CType(Me.Rows(index), xAttachmentRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' DataTable.Clone copies the columns but no rows; InitVars points the copy's fields at
            ' its own columns.
            Dim cln As xAttachmentDataTable = CType(MyBase.Clone, xAttachmentDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddxAttachmentRow(ByVal row As xAttachmentRow)
            ' The row must be detached and made by this table, or Rows.Add throws; repeated
            ' AttachmentID values are not checked.
            Me.Rows.Add(row)
        End Sub

        Public Function NewxAttachmentRow() As xAttachmentRow
            ' All three fields of the new row start as DBNull, and the row stays detached until
            ' AddxAttachmentRow.
            Return CType(Me.NewRow(), xAttachmentRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable calls this for each row it creates, so NewRow, fills and merges all
            ' produce xAttachmentRow.
            Return New xAttachmentRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Has to match the class returned by NewRowFromBuilder.
            Return GetType(xAttachmentRow)
        End Function

        Friend Sub InitVars()
            ' A name absent from Columns leaves that field Nothing without an error.
            Me.columnAttachmentID = MyBase.Columns("AttachmentID")
            Me.columnAttachmentTypeID = MyBase.Columns("AttachmentTypeID")
            Me.columnAttachmentFileName = MyBase.Columns("AttachmentFileName")
        End Sub

        Private Sub InitClass()
            Me.columnAttachmentID = New DataColumn("AttachmentID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAttachmentID.Caption = "Attachment ID"
            MyBase.Columns.Add(Me.columnAttachmentID)

            ' Uses the same Int64 type as AttachmentTypeID in vwContactAttachmentTypeDataSet, but
            ' no DataRelation or constraint ties the two.
            Me.columnAttachmentTypeID = New DataColumn("AttachmentTypeID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnAttachmentTypeID.Caption = "Attachment Type ID"
            MyBase.Columns.Add(Me.columnAttachmentTypeID)

            ' With no key, constraint or AllowDBNull setting here, null file names and repeated
            ' rows are accepted by the table.
            Me.columnAttachmentFileName = New DataColumn("AttachmentFileName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAttachmentFileName.Caption = "Attachment File Name"
            MyBase.Columns.Add(Me.columnAttachmentFileName)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xAttachment")
        End Sub

    End Class

#End Region

#Region "xAttachmentRow"

    Public Class xAttachmentRow
        Inherits DataRow

        Private tablexAttachment As xAttachmentDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' NewRowFromBuilder supplies a builder from an xAttachmentDataTable, so the typed cast
            ' succeeds.
            Me.tablexAttachment = CType(Me.Table, xAttachmentDataTable)
        End Sub

    End Class

#End Region

End Class

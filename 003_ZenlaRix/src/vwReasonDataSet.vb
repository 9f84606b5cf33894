' Defines a serializable DataSet with one table, eaReason, holding an Int64 ReasonID, a String
' ReasonDescription and an Int32 ReasonNo, with rows built as eaReasonRow. Both the set and the
' table cache their children in fields at construction. InitVars looks them up again by name
' whenever the set is cloned, a table or relation is removed, or the table is deserialized, so
' those fields keep matching the objects the set holds.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwReasonDataAdapter: the table eaReason with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwReasonDataSet
    Inherits DataSet

    ''' <summary>
    ''' Field behind the eaReason property; InitVars keeps it in step with Tables and sets it to
    ''' Nothing if eaReason is removed.
    ''' </summary>
    Private tableeaReason As eaReasonDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaReason() As eaReasonDataTable
        Get
            Return Me.tableeaReason
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One delegate serves both collections, since a removed relation as well as a removed
        ' table triggers the same InitVars refresh.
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
        Dim cln As vwReasonDataSet = CType(MyBase.Clone, vwReasonDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableeaReason = CType(MyBase.Tables("eaReason"), eaReasonDataTable)
        ' When eaReason is gone the field is Nothing and the column refresh is skipped; otherwise
        ' the table re-binds its three column fields.
        If (Not (Me.tableeaReason) Is Nothing) Then
            Me.tableeaReason.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwReasonDataSet"
        Me.Namespace = "http://www.tempuri.org/vwReason"
        Dim extProps As PropertyCollection = ExtendedProperties()
        ' These entries are keyed, so adding any of them a second time to the same set would
        ' throw; InitClass runs only from the constructor.
        extProps.Add("DataAdapterName", "vwReasonDataAdapter")
        extProps.Add("DataSetName", "vwReasonDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwReasonDataAdapter")
        extProps.Add("ObjectName", "vwReason")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaReason = New eaReasonDataTable()
        MyBase.Tables.Add(Me.tableeaReason)
    End Sub

#Region "eaReasonDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaReasonDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnReasonID As DataColumn

        Private columnReasonDescription As DataColumn

        Private columnReasonNo As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaReason"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialization path: the base constructor restores the columns from the stream, so
        ''' InitVars only binds the fields to them; re-running InitClass would attempt to add
        ''' duplicate column names.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaReasonRow
            Get
                Return CType(Me.Rows(index), eaReasonRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaReasonDataTable = CType(MyBase.Clone, eaReasonDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaReasonRow(ByVal row As eaReasonRow)
            ' The row must come from this table's NeweaReasonRow and not be added yet; Rows.Add
            ' throws for a row already in a table or made by another table.
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaReasonRow() As eaReasonRow
            Return CType(Me.NewRow(), eaReasonRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow calls this override, which is why rows from NeweaReasonRow and Item cast to
            ' eaReasonRow without failing.
            Return New eaReasonRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base class the row type, which it uses when it builds typed arrays of
            ' rows.
            Return GetType(eaReasonRow)
        End Function

        Friend Sub InitVars()
            ' Lookup is by name, so the fields survive a clone or deserialization as long as the
            ' three column names are unchanged.
            Me.columnReasonID = MyBase.Columns("ReasonID")
            Me.columnReasonDescription = MyBase.Columns("ReasonDescription")
            Me.columnReasonNo = MyBase.Columns("ReasonNo")
        End Sub

        Private Sub InitClass()
            Me.columnReasonID = New DataColumn("ReasonID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnReasonID.Caption = "Reason ID"
            MyBase.Columns.Add(Me.columnReasonID)

            Me.columnReasonDescription = New DataColumn("ReasonDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnReasonDescription.Caption = "Reason Description"
            MyBase.Columns.Add(Me.columnReasonDescription)

            ' Int32, unlike ReasonID's Int64: a value such as 3000000000 fits ReasonID but exceeds
            ' ReasonNo's maximum of 2147483647, so assigning it here is rejected.
            Me.columnReasonNo = New DataColumn("ReasonNo", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnReasonNo.Caption = "Reason No"
            MyBase.Columns.Add(Me.columnReasonNo)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaReason")
        End Sub

    End Class

#End Region

#Region "eaReasonRow"

    Public Class eaReasonRow
        Inherits DataRow

        Private tableeaReason As eaReasonDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table cast to eaReasonDataTable; the base constructor has set
            ' Table from the builder before this line.
            Me.tableeaReason = CType(Me.Table, eaReasonDataTable)
        End Sub

    End Class

#End Region

End Class

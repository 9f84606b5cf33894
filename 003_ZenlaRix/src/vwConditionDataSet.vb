' Defines a typed DataSet holding one table, eaCondition, with Int64 ConditionID, String
' ConditionDescription and Boolean ConditionIsActive columns, and a typed row class for it.
' Construction runs InitClass, which creates the table (the table builds its own columns) and adds
' it to Tables, then hooks schema-change events. The table and its columns are cached in private
' fields, and InitVars looks them up again by name after Clone, after deserialization, or after a
' table or relation is removed. Every row the table builds comes from NewRowFromBuilder, which is
' why the casts to eaConditionRow hold.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwConditionDataAdapter: the table eaCondition with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwConditionDataSet
    Inherits DataSet

    ''' <summary>
    ''' Holds Nothing after the eaCondition table is removed from Tables, since SchemaChanged reruns
    ''' InitVars.
    ''' </summary>
    Private tableeaCondition As eaConditionDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaCondition() As eaConditionDataTable
        Get
            Return Me.tableeaCondition
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket the schema build done by InitClass.
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        ' Attached after InitClass, so adding the table during construction does not reach
        ' SchemaChanged.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' MyBase.Clone copies structure only, no rows, and yields a vwConditionDataSet whose
        ' cached field must then be rebound to its own table.
        Dim cln As vwConditionDataSet = CType(MyBase.Clone, vwConditionDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' If no table is named eaCondition, the field becomes Nothing; a table of another class
        ' under that name makes CType throw InvalidCastException.
        Me.tableeaCondition = CType(MyBase.Tables("eaCondition"), eaConditionDataTable)
        ' The Nothing check lets InitVars run after the table is gone without calling into a
        ' missing table.
        If (Not (Me.tableeaCondition) Is Nothing) Then
            Me.tableeaCondition.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions are ignored, so once the field is Nothing, re-adding an eaCondition table does
        ' not restore it.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwConditionDataSet"
        Me.Namespace = "http://www.tempuri.org/vwCondition"
        ' Keys go in with Add, which throws on a repeated key; this runs once from the
        ' constructor.
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwConditionDataAdapter")
        extProps.Add("DataSetName", "vwConditionDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwConditionDataAdapter")
        extProps.Add("ObjectName", "vwCondition")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaCondition = New eaConditionDataTable()
        MyBase.Tables.Add(Me.tableeaCondition)
    End Sub

#Region "eaConditionDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaConditionDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnConditionID As DataColumn

        Private columnConditionDescription As DataColumn

        Private columnConditionIsActive As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaCondition"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' The base constructor restores the columns from the serialized data, so only InitVars
            ' runs, to point the fields at them.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Deleted rows stay in this count: 4 unchanged rows with one deleted still give 4
                ' until AcceptChanges gives 3. A deleted row that was still Added leaves Rows at
                ' once.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaConditionRow
            Get
                ' Index must be from 0 to Count - 1; the DataRowCollection throws otherwise.
                Return CType(Me.Rows(index), eaConditionRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base table Clone copies columns but no rows, so the copy's column fields need
            ' rebinding.
            Dim cln As eaConditionDataTable = CType(MyBase.Clone, eaConditionDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaConditionRow(ByVal row As eaConditionRow)
            ' Accepts only a detached row built by this table; a row already belonging to a table
            ' makes Rows.Add throw.
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaConditionRow() As eaConditionRow
            ' Returns a detached row whose three fields are DBNull, including ConditionIsActive,
            ' which has no default of False.
            Return CType(Me.NewRow(), eaConditionRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' This is the hook DataTable uses for each row it builds, so fills, merges and NewRow
            ' all yield eaConditionRow.
            Return New eaConditionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Has to name the same class NewRowFromBuilder creates.
            Return GetType(eaConditionRow)
        End Function

        Friend Sub InitVars()
            ' The fields are found by column name; a name not in Columns sets its field to
            ' Nothing.
            Me.columnConditionID = MyBase.Columns("ConditionID")
            Me.columnConditionDescription = MyBase.Columns("ConditionDescription")
            Me.columnConditionIsActive = MyBase.Columns("ConditionIsActive")
        End Sub

        Private Sub InitClass()
            Me.columnConditionID = New DataColumn("ConditionID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnConditionID.Caption = "Condition ID"
            MyBase.Columns.Add(Me.columnConditionID)

            Me.columnConditionDescription = New DataColumn("ConditionDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnConditionDescription.Caption = "Condition Description"
            MyBase.Columns.Add(Me.columnConditionDescription)

            ' With no default and no AllowDBNull rule set here, ConditionIsActive can hold True,
            ' False or DBNull.
            Me.columnConditionIsActive = New DataColumn("ConditionIsActive", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnConditionIsActive.Caption = "Condition Is Active"
            MyBase.Columns.Add(Me.columnConditionIsActive)

            Dim extProps As PropertyCollection = ExtendedProperties()
            ' The key is added once, because InitClass runs only from the constructor.
            extProps.Add("LevelName", "eaCondition")
        End Sub

    End Class

#End Region

#Region "eaConditionRow"

    Public Class eaConditionRow
        Inherits DataRow

        Private tableeaCondition As eaConditionDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row comes from an eaConditionDataTable builder in NewRowFromBuilder, so the cast
            ' to the typed table succeeds.
            Me.tableeaCondition = CType(Me.Table, eaConditionDataTable)
        End Sub

    End Class

#End Region

End Class

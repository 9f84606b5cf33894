' Builds a typed DataSet with one table, eaDiscrepancy, made of four Int64 ID columns and two
' string columns, plus the row class the table creates. The constructor lays out the schema
' through InitClass between BeginInit and EndInit, then routes table and relation collection
' changes to SchemaChanged. InitVars re-reads the cached table and column fields by name after a
' Remove, after Clone, and for the table after deserialization.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwDiscrepancyDataAdapter: the table eaDiscrepancy with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwDiscrepancyDataSet
    Inherits DataSet

    ''' <summary>
    ''' Becomes Nothing when the eaDiscrepancy table is removed, since the by-name re-read no longer
    ''' finds it.
    ''' </summary>
    Private tableeaDiscrepancy As eaDiscrepancyDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaDiscrepancy() As eaDiscrepancyDataTable
        Get
            Return Me.tableeaDiscrepancy
        End Get
    End Property

    ''' <summary>
    ''' The handler is added after InitClass, so adding the table here does not call SchemaChanged.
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
        Dim cln As vwDiscrepancyDataSet = CType(MyBase.Clone, vwDiscrepancyDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Tables by name returns Nothing for a missing table; the If then leaves the column fields as
    ''' they were.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableeaDiscrepancy = CType(MyBase.Tables("eaDiscrepancy"), eaDiscrepancyDataTable)
        If (Not (Me.tableeaDiscrepancy) Is Nothing) Then
            Me.tableeaDiscrepancy.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only the Remove action matters; removing a relation re-binds as well, because both
    ''' collections use this handler.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Must run once; a second pass would throw on the duplicate extended property keys and on the
    ''' table name already present.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "vwDiscrepancyDataSet"
        Me.Namespace = "http://www.tempuri.org/vwDiscrepancy"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwDiscrepancyDataAdapter")
        extProps.Add("DataSetName", "vwDiscrepancyDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwDiscrepancyDataAdapter")
        extProps.Add("ObjectName", "vwDiscrepancy")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaDiscrepancy = New eaDiscrepancyDataTable()
        MyBase.Tables.Add(Me.tableeaDiscrepancy)
    End Sub

#Region "eaDiscrepancyDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaDiscrepancyDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Six cached column fields, set in InitClass and re-read by name in InitVars.
        ''' </summary>
        Private columnDiscrepancyID As DataColumn

        Private columnLocationID As DataColumn

        Private columnSiteID As DataColumn

        Private columnDiscrepancyStatusID As DataColumn

        Private columnDiscrepancyAssetNo As DataColumn

        Private columnDiscrepancyStatusDescription As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaDiscrepancy"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' The base constructor rebuilds the columns from serialized data without InitClass, so
        ''' InitVars binds the fields afterwards.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Returns Rows.Count as is; one live row plus one Deleted row counts 2.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts Rows(index); indexes outside 0 to Count - 1 throw.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaDiscrepancyRow
            Get
                Return CType(Me.Rows(index), eaDiscrepancyRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaDiscrepancyDataTable = CType(MyBase.Clone, eaDiscrepancyDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws for Nothing and for a row already owned by a table.
        ''' </summary>
        Public Sub AddeaDiscrepancyRow(ByVal row As eaDiscrepancyRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The row is built through NewRowFromBuilder and is detached; set its fields, then add it.
        ''' </summary>
        Public Function NeweaDiscrepancyRow() As eaDiscrepancyRow
            Return CType(Me.NewRow(), eaDiscrepancyRow)
        End Function

        ''' <summary>
        ''' NewRow and data loads build rows here, so the casts to eaDiscrepancyRow in Item and
        ''' NeweaDiscrepancyRow succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaDiscrepancyRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaDiscrepancyRow)
        End Function

        Friend Sub InitVars()
            Me.columnDiscrepancyID = MyBase.Columns("DiscrepancyID")
            Me.columnLocationID = MyBase.Columns("LocationID")
            Me.columnSiteID = MyBase.Columns("SiteID")
            Me.columnDiscrepancyStatusID = MyBase.Columns("DiscrepancyStatusID")
            Me.columnDiscrepancyAssetNo = MyBase.Columns("DiscrepancyAssetNo")
            Me.columnDiscrepancyStatusDescription = MyBase.Columns("DiscrepancyStatusDescription")
        End Sub

        ''' <summary>
        ''' Ordinals follow the Add order: DiscrepancyID 0, LocationID 1, SiteID 2,
        ''' DiscrepancyStatusID 3, DiscrepancyAssetNo 4, DiscrepancyStatusDescription 5. No primary
        ''' key, unique constraint or AllowDBNull setting is made, so DiscrepancyID may repeat
        ''' across rows and any column may hold DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnDiscrepancyID = New DataColumn("DiscrepancyID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnDiscrepancyID.Caption = "Discrepancy ID"
            MyBase.Columns.Add(Me.columnDiscrepancyID)

            Me.columnLocationID = New DataColumn("LocationID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnLocationID.Caption = "Location ID"
            MyBase.Columns.Add(Me.columnLocationID)

            Me.columnSiteID = New DataColumn("SiteID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnSiteID.Caption = "Site ID"
            MyBase.Columns.Add(Me.columnSiteID)

            Me.columnDiscrepancyStatusID = New DataColumn("DiscrepancyStatusID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnDiscrepancyStatusID.Caption = "Discrepancy Status ID"
            MyBase.Columns.Add(Me.columnDiscrepancyStatusID)

            ' DiscrepancyAssetNo is a string, unlike the ID columns, so a number such as 42
            ' assigned here is stored as the text "42".
            Me.columnDiscrepancyAssetNo = New DataColumn("DiscrepancyAssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDiscrepancyAssetNo.Caption = "Discrepancy Asset No"
            MyBase.Columns.Add(Me.columnDiscrepancyAssetNo)

            Me.columnDiscrepancyStatusDescription = New DataColumn("DiscrepancyStatusDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDiscrepancyStatusDescription.Caption = "Discrepancy Status Description"
            MyBase.Columns.Add(Me.columnDiscrepancyStatusDescription)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaDiscrepancy")
        End Sub

    End Class

#End Region

#Region "eaDiscrepancyRow"

    Public Class eaDiscrepancyRow
        Inherits DataRow

        Private tableeaDiscrepancy As eaDiscrepancyDataTable

        ''' <summary>
        ''' The base constructor already links the row to its table through the builder, so the cast
        ''' yields the typed table.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaDiscrepancy = CType(Me.Table, eaDiscrepancyDataTable)
        End Sub

    End Class

#End Region

End Class

' Gives report code a typed container holding a single table, eaLocation, with site and location
' descriptions as strings and an active flag for each as Boolean. The DataSet constructor creates
' the table in InitClass and subscribes to its Tables and Relations collections. A removal from
' either collection re-runs InitVars, which re-resolves the table by name and then has the table
' re-resolve its four column fields. Clone takes the same path, so each copy's fields point at its
' own objects. Rows are produced through the table's builder override as eaLocationRow instances.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwReportLocationDataAdapter: the table eaLocation with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwReportLocationDataSet
    Inherits DataSet

    ''' <summary>
    ''' Backing field for the eaLocation property; InitVars sets it, and it can become Nothing after
    ''' the table is removed.
    ''' </summary>
    Private tableeaLocation As eaLocationDataTable

    ''' <summary>
    ''' With Content visibility, a designer writes out the table's contents rather than replacing
    ''' the read-only reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaLocation() As eaLocationDataTable
        Get
            Return Me.tableeaLocation
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Subscribing after InitClass means the initial table addition is not seen; one handler
        ' instance serves both collections.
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
        ' The base clone carries schema but no rows, and it is built from this runtime type, so
        ' the CType succeeds.
        Dim cln As vwReportLocationDataSet = CType(MyBase.Clone, vwReportLocationDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' If the table is absent the field becomes Nothing and the If below skips the call; a
        ' same-named table of another type throws InvalidCastException at the cast.
        Me.tableeaLocation = CType(MyBase.Tables("eaLocation"), eaLocationDataTable)
        If (Not (Me.tableeaLocation) Is Nothing) Then
            Me.tableeaLocation.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions are not handled, so only removals trigger a rebind of the cached fields.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwReportLocationDataSet"
        Me.Namespace = "http://www.tempuri.org/vwReportLocation"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwReportLocationDataAdapter")
        extProps.Add("DataSetName", "vwReportLocationDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwReportLocationDataAdapter")
        extProps.Add("ObjectName", "vwReportLocation")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table's own constructor builds its four columns before the table is added to the
        ' collection.
        Me.tableeaLocation = New eaLocationDataTable()
        MyBase.Tables.Add(Me.tableeaLocation)
    End Sub

#Region "eaLocationDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaLocationDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnSiteDescription As DataColumn

        Private columnLocationDescription As DataColumn

        Private columnLocationIsActive As DataColumn

        Private columnSiteIsActive As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaLocation"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Columns come back from the serialized state; InitVars then binds the fields to them by
        ''' name, because InitClass is skipped here.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Deleted rows that have not been accepted are still counted.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaLocationRow
            Get
                ' Out-of-range indexes throw IndexOutOfRangeException; the table creates its rows
                ' through NewRowFromBuilder, so each is an eaLocationRow.
                Return CType(Me.Rows(index), eaLocationRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' Cloning copies columns but not data; InitVars rebinds the fields from the original's
            ' columns to the clone's.
            Dim cln As eaLocationDataTable = CType(MyBase.Clone, eaLocationDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaLocationRow(ByVal row As eaLocationRow)
            ' Only a detached row can be added; one that is already in any table makes Rows.Add
            ' throw ArgumentException.
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaLocationRow() As eaLocationRow
            ' NewRow calls NewRowFromBuilder, so the result is a detached eaLocationRow with
            ' defaults that is not yet in Rows.
            Return CType(Me.NewRow(), eaLocationRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaLocationRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' DataTable uses this type when it creates typed row arrays for this table.
            Return GetType(eaLocationRow)
        End Function

        Friend Sub InitVars()
            ' Each lookup returns Nothing for a name that is not present, so a mismatch surfaces
            ' only when the field is used.
            Me.columnSiteDescription = MyBase.Columns("SiteDescription")
            Me.columnLocationDescription = MyBase.Columns("LocationDescription")
            Me.columnLocationIsActive = MyBase.Columns("LocationIsActive")
            Me.columnSiteIsActive = MyBase.Columns("SiteIsActive")
        End Sub

        Private Sub InitClass()
            ' An empty expression means the value is stored rather than computed, and
            ' MappingType.Element serializes it as an XML element; the Add order gives the
            ' ordinals 0 to 3.
            Me.columnSiteDescription = New DataColumn("SiteDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnSiteDescription.Caption = "Site Description"
            MyBase.Columns.Add(Me.columnSiteDescription)

            Me.columnLocationDescription = New DataColumn("LocationDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnLocationDescription.Caption = "Location Description"
            MyBase.Columns.Add(Me.columnLocationDescription)

            ' Neither Boolean column disallows DBNull, so a flag can be True, False or DBNull.
            Me.columnLocationIsActive = New DataColumn("LocationIsActive", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnLocationIsActive.Caption = "Location Is Active"
            MyBase.Columns.Add(Me.columnLocationIsActive)

            Me.columnSiteIsActive = New DataColumn("SiteIsActive", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnSiteIsActive.Caption = "Site Is Active"
            MyBase.Columns.Add(Me.columnSiteIsActive)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaLocation")
        End Sub

    End Class

#End Region

#Region "eaLocationRow"

    Public Class eaLocationRow
        Inherits DataRow

        Private tableeaLocation As eaLocationDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Keeps the owning table typed; the cast is valid because this constructor is reached
            ' only from eaLocationDataTable.NewRowFromBuilder.
            Me.tableeaLocation = CType(Me.Table, eaLocationDataTable)
        End Sub

    End Class

#End Region

End Class

' Keeps rows of three columns in one typed table, eaMobileNewLocations: MobileNewLocationCode and
' SiteName as strings and MobileNewLocationID as Int64. The table sits inside a DataSet whose
' extended properties record adapter, interface and object names. The constructor builds the table
' and caches it. The table caches its three column objects, and each row caches its table.
' InitVars re-reads all of these by name after a removal from Tables or Relations and after Clone,
' so every name in InitClass must reappear unchanged in InitVars.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwLocationMobileDataAdapter: the table eaMobileNewLocations with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwLocationMobileDataSet
    Inherits DataSet

    ''' <summary>
    ''' Reset by InitVars; it is Nothing when no table of this name remains in Tables.
    ''' </summary>
    Private tableeaMobileNewLocations As eaMobileNewLocationsDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileNewLocations() As eaMobileNewLocationsDataTable
        Get
            ' Returns the cached field rather than doing a fresh Tables lookup, so the value is
            ' only current after InitVars has run.
            Return Me.tableeaMobileNewLocations
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' Relations are watched as well, since a removal there also triggers InitVars; only Remove
        ' actions matter.
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As vwLocationMobileDataSet = CType(MyBase.Clone, vwLocationMobileDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableeaMobileNewLocations = CType(MyBase.Tables("eaMobileNewLocations"), eaMobileNewLocationsDataTable)
        ' Skips the column rebinding when the table has been removed.
        If (Not (Me.tableeaMobileNewLocations) Is Nothing) Then
            Me.tableeaMobileNewLocations.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwLocationMobileDataSet"
        Me.Namespace = "http://www.tempuri.org/vwLocationMobile"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwLocationMobileDataAdapter")
        extProps.Add("DataSetName", "vwLocationMobileDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwLocationMobileDataAdapter")
        extProps.Add("ObjectName", "vwLocationMobile")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table has its columns before it is added to Tables.
        Me.tableeaMobileNewLocations = New eaMobileNewLocationsDataTable()
        MyBase.Tables.Add(Me.tableeaMobileNewLocations)
    End Sub

#Region "eaMobileNewLocationsDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMobileNewLocationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column caches: InitClass fills them for a new table, and InitVars fills them for a
        ''' cloned or deserialized one.
        ''' </summary>
        Private columnMobileNewLocationCode As DataColumn

        Private columnSiteName As DataColumn

        Private columnMobileNewLocationID As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileNewLocations"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Restores a serialized table: the base constructor rebuilds the columns, and InitVars
        ''' then finds all three by name.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileNewLocationsRow
            Get
                ' The cast is safe because NewRowFromBuilder builds only eaMobileNewLocationsRow;
                ' an index outside 0 to Count - 1 throws from Rows.
                Return CType(Me.Rows(index), eaMobileNewLocationsRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileNewLocationsDataTable = CType(MyBase.Clone, eaMobileNewLocationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMobileNewLocationsRow(ByVal row As eaMobileNewLocationsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaMobileNewLocationsRow() As eaMobileNewLocationsRow
            ' The row is detached, with every field DBNull, until AddeaMobileNewLocationsRow adds
            ' it.
            Return CType(Me.NewRow(), eaMobileNewLocationsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileNewLocationsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileNewLocationsRow)
        End Function

        Friend Sub InitVars()
            Me.columnMobileNewLocationCode = MyBase.Columns("MobileNewLocationCode")
            Me.columnSiteName = MyBase.Columns("SiteName")
            ' If a column of this name is missing, Columns returns Nothing and the field is left
            ' Nothing.
            Me.columnMobileNewLocationID = MyBase.Columns("MobileNewLocationID")
        End Sub

        Private Sub InitClass()
            Me.columnMobileNewLocationCode = New DataColumn("MobileNewLocationCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileNewLocationCode.Caption = "Mobile New Location Code"
            MyBase.Columns.Add(Me.columnMobileNewLocationCode)

            Me.columnSiteName = New DataColumn("SiteName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnSiteName.Caption = "Site Name"
            MyBase.Columns.Add(Me.columnSiteName)

            ' This is an Int64 column, so a value that cannot be converted to Int64 is rejected
            ' with an exception when it is assigned to a row.
            Me.columnMobileNewLocationID = New DataColumn("MobileNewLocationID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMobileNewLocationID.Caption = "Mobile New Location ID"
            MyBase.Columns.Add(Me.columnMobileNewLocationID)

            Dim extProps As PropertyCollection = ExtendedProperties()
            ' The LevelName extended property stores the table name on the table itself.
            extProps.Add("LevelName", "eaMobileNewLocations")
        End Sub

    End Class

#End Region

#Region "eaMobileNewLocationsRow"

    Public Class eaMobileNewLocationsRow
        Inherits DataRow

        Private tableeaMobileNewLocations As eaMobileNewLocationsDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table as its typed class; the cast holds because only this table's
            ' builder makes these rows.
            Me.tableeaMobileNewLocations = CType(Me.Table, eaMobileNewLocationsDataTable)
        End Sub

    End Class

#End Region

End Class

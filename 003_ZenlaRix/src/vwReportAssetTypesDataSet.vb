' Defines a serializable DataSet with one table, eaAssetType, of four columns: String
' AssetTypeName, AssetTypeDescription and CompanyName, and a Boolean AssetTypeIsActive, with rows
' created as eaAssetTypeRow. No column is marked as a key or unique, so duplicate rows are
' accepted. The set caches its table and the table caches its columns; InitVars re-reads both by
' name after cloning, after removals from Tables or Relations, and after deserializing the table.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwReportAssetTypesDataAdapter: the table eaAssetType with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwReportAssetTypesDataSet
    Inherits DataSet

    Private tableeaAssetType As eaAssetTypeDataTable

    ''' <summary>
    ''' Content visibility makes a designer serialize the table's contents instead of assigning the
    ''' property, which is read-only.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAssetType() As eaAssetTypeDataTable
        Get
            Return Me.tableeaAssetType
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' Wired after the table exists; a later Remove in either collection re-runs InitVars
        ' through SchemaChanged.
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
        Dim cln As vwReportAssetTypesDataSet = CType(MyBase.Clone, vwReportAssetTypesDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableeaAssetType = CType(MyBase.Tables("eaAssetType"), eaAssetTypeDataTable)
        If (Not (Me.tableeaAssetType) Is Nothing) Then
            Me.tableeaAssetType.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwReportAssetTypesDataSet"
        Me.Namespace = "http://www.tempuri.org/vwReportAssetTypes"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwReportAssetTypesDataAdapter")
        extProps.Add("DataSetName", "vwReportAssetTypesDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwReportAssetTypesDataAdapter")
        extProps.Add("ObjectName", "vwReportAssetTypes")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table is created and added before the constructor attaches its handlers, so this Add
        ' does not reach SchemaChanged.
        Me.tableeaAssetType = New eaAssetTypeDataTable()
        MyBase.Tables.Add(Me.tableeaAssetType)
    End Sub

#Region "eaAssetTypeDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaAssetTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnAssetTypeName As DataColumn

        Private columnAssetTypeDescription As DataColumn

        Private columnCompanyName As DataColumn

        Private columnAssetTypeIsActive As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaAssetType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Rebuilds from serialized data: columns come back from the stream, and InitVars only
        ''' reattaches the four fields to them.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts rows in every state, so Deleted rows not yet removed by AcceptChanges are
                ' included.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetTypeRow
            Get
                ' Index runs from 0 to Count - 1; outside that range Rows throws, and the cast
                ' succeeds because NewRowFromBuilder returns an eaAssetTypeRow for each new row.
                Return CType(Me.Rows(index), eaAssetTypeRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaAssetTypeDataTable = CType(MyBase.Clone, eaAssetTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaAssetTypeRow(ByVal row As eaAssetTypeRow)
            ' Fails with an exception if the row is already in a table or was made by another
            ' table.
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaAssetTypeRow() As eaAssetTypeRow
            Return CType(Me.NewRow(), eaAssetTypeRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' The base NewRow calls this, so NeweaAssetTypeRow always yields an eaAssetTypeRow.
            Return New eaAssetTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Lets the base class create typed arrays, such as those from Select, as
            ' eaAssetTypeRow().
            Return GetType(eaAssetTypeRow)
        End Function

        Friend Sub InitVars()
            Me.columnAssetTypeName = MyBase.Columns("AssetTypeName")
            Me.columnAssetTypeDescription = MyBase.Columns("AssetTypeDescription")
            Me.columnCompanyName = MyBase.Columns("CompanyName")
            Me.columnAssetTypeIsActive = MyBase.Columns("AssetTypeIsActive")
        End Sub

        Private Sub InitClass()
            ' Each column uses an empty expression, so it stores values instead of computing them,
            ' and Element mapping writes it as an XML element; the Caption is display text only.
            Me.columnAssetTypeName = New DataColumn("AssetTypeName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeName.Caption = "Asset Type Name"
            MyBase.Columns.Add(Me.columnAssetTypeName)

            Me.columnAssetTypeDescription = New DataColumn("AssetTypeDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeDescription.Caption = "Asset Type Description"
            MyBase.Columns.Add(Me.columnAssetTypeDescription)

            Me.columnCompanyName = New DataColumn("CompanyName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnCompanyName.Caption = "Company Name"
            MyBase.Columns.Add(Me.columnCompanyName)

            ' AllowDBNull stays at its default of True, so this Boolean holds three states: True,
            ' False, or DBNull when unset.
            Me.columnAssetTypeIsActive = New DataColumn("AssetTypeIsActive", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetTypeIsActive.Caption = "Asset Type Is Active"
            MyBase.Columns.Add(Me.columnAssetTypeIsActive)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaAssetType")
        End Sub

    End Class

#End Region

#Region "eaAssetTypeRow"

    Public Class eaAssetTypeRow
        Inherits DataRow

        Private tableeaAssetType As eaAssetTypeDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Keeps the owning table in its typed form, read from Table, which the base
            ' constructor has set from the builder.
            Me.tableeaAssetType = CType(Me.Table, eaAssetTypeDataTable)
        End Sub

    End Class

#End Region

End Class

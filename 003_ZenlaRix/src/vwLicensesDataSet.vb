' Keeps rows of two string columns, LicenseKey and LicenseValue, in one typed table, xLicenses,
' inside a DataSet whose extended properties record adapter, interface and object names. The
' constructor builds the table and caches it in a field. The table caches its two columns, and
' each row caches its table. After a table or relation is removed, or after a clone, InitVars
' re-reads these caches by name, so the names in InitClass and InitVars must stay in step.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwLicensesDataAdapter: the table xLicenses with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwLicensesDataSet
    Inherits DataSet

    ''' <summary>
    ''' Set by InitClass and reset by InitVars; it becomes Nothing once no table named xLicenses is
    ''' left in Tables.
    ''' </summary>
    Private tablexLicenses As xLicensesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xLicenses() As xLicensesDataTable
        Get
            Return Me.tablexLicenses
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass has added the table, and it acts only on
        ' Remove, so building the DataSet never re-runs InitVars.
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
        Dim cln As vwLicensesDataSet = CType(MyBase.Clone, vwLicensesDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Tables("xLicenses") yields Nothing when no such table exists, and the check below allows
        ' for that.
        Me.tablexLicenses = CType(MyBase.Tables("xLicenses"), xLicensesDataTable)
        If (Not (Me.tablexLicenses) Is Nothing) Then
            Me.tablexLicenses.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Add and Refresh are ignored, because only a removal can leave the cached field pointing
        ' at a table that is no longer in the DataSet.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwLicensesDataSet"
        Me.Namespace = "http://www.tempuri.org/vwLicenses"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwLicensesDataAdapter")
        extProps.Add("DataSetName", "vwLicensesDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwLicensesDataAdapter")
        extProps.Add("ObjectName", "vwLicenses")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tablexLicenses = New xLicensesDataTable()
        MyBase.Tables.Add(Me.tablexLicenses)
    End Sub

#Region "xLicensesDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class xLicensesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnLicenseKey As DataColumn

        Private columnLicenseValue As DataColumn

        Public Sub New()
            MyBase.New()
            ' The name is set before InitClass so the table carries the name that InitVars looks
            ' up once it is in the DataSet.
            Me.TableName = "xLicenses"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Restores a serialized table: the base constructor rebuilds the columns, then InitVars
        ''' points the cached fields at them by name.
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As xLicensesRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row here an xLicensesRow;
                ' an index outside 0 to Count - 1 throws from Rows.
                Return CType(Me.Rows(index), xLicensesRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As xLicensesDataTable = CType(MyBase.Clone, xLicensesDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddxLicensesRow(ByVal row As xLicensesRow)
            ' Rows.Add throws if the row already belongs to a table. No key or unique constraint
            ' is set here, so equal LicenseKey values are accepted.
            Me.Rows.Add(row)
        End Sub

        Public Function NewxLicensesRow() As xLicensesRow
            ' The new row is detached and stays out of Rows until AddxLicensesRow adds it; its
            ' fields start as DBNull.
            Return CType(Me.NewRow(), xLicensesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xLicensesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xLicensesRow)
        End Function

        Friend Sub InitVars()
            Me.columnLicenseKey = MyBase.Columns("LicenseKey")
            Me.columnLicenseValue = MyBase.Columns("LicenseValue")
        End Sub

        Private Sub InitClass()
            ' An empty expression makes a stored rather than a computed column;
            ' MappingType.Element writes it as a child element in XML.
            Me.columnLicenseKey = New DataColumn("LicenseKey", GetType(String), "", System.Data.MappingType.Element)
            Me.columnLicenseKey.Caption = "License Key"
            MyBase.Columns.Add(Me.columnLicenseKey)

            Me.columnLicenseValue = New DataColumn("LicenseValue", GetType(String), "", System.Data.MappingType.Element)
            Me.columnLicenseValue.Caption = "License Value"
            MyBase.Columns.Add(Me.columnLicenseValue)

            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "xLicenses")
        End Sub

    End Class

#End Region

#Region "xLicensesRow"

    Public Class xLicensesRow
        Inherits DataRow

        Private tablexLicenses As xLicensesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table as its typed class; only xLicensesDataTable builds these
            ' rows, so the cast holds.
            Me.tablexLicenses = CType(Me.Table, xLicensesDataTable)
        End Sub

    End Class

#End Region

End Class

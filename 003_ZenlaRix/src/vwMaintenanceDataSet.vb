' Keeps rows of sixteen columns in one typed table, eaMaintenance: two Int64, six Int32, three
' DateTime, two Boolean and three String columns. The table sits inside a DataSet whose extended
' properties record adapter, interface and object names. The constructor builds the table and
' caches it. The table caches its sixteen column objects, and each row caches its table. InitVars
' re-reads every cache by name after a removal from Tables or Relations and after Clone, so each
' name in InitClass must reappear unchanged in InitVars.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of vwMaintenanceDataAdapter: the table eaMaintenance with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class vwMaintenanceDataSet
    Inherits DataSet

    ''' <summary>
    ''' Nothing once no table named eaMaintenance remains in Tables; InitClass sets it and InitVars
    ''' resets it.
    ''' </summary>
    Private tableeaMaintenance As eaMaintenanceDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMaintenance() As eaMaintenanceDataTable
        Get
            ' Returns the cached field, so after a removal it returns Nothing rather than
            ' throwing.
            Return Me.tableeaMaintenance
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        ' Attached after InitClass, so the table's own Add never reaches SchemaChanged, which
        ' reacts only to Remove.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone is re-bound so its cached table and column fields point at its own objects
    ''' and not at this instance's.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As vwMaintenanceDataSet = CType(MyBase.Clone, vwMaintenanceDataSet)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        ' Tables("eaMaintenance") returns Nothing if there is no such table, and the check below
        ' then leaves the column fields untouched.
        Me.tableeaMaintenance = CType(MyBase.Tables("eaMaintenance"), eaMaintenanceDataTable)
        If (Not (Me.tableeaMaintenance) Is Nothing) Then
            Me.tableeaMaintenance.InitVars()
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Add and Refresh leave the cached objects valid, so only Remove triggers the refresh.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "vwMaintenanceDataSet"
        ' Sets the XML namespace the DataSet uses when it is written to or read from XML.
        Me.Namespace = "http://www.tempuri.org/vwMaintenance"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "vwMaintenanceDataAdapter")
        extProps.Add("DataSetName", "vwMaintenanceDataSet")
        extProps.Add("DataAdapterInterfaceName", "IvwMaintenanceDataAdapter")
        extProps.Add("ObjectName", "vwMaintenance")
        extProps.Add("NameSpace", "ZenlaRix")
        ' The table is fully built, columns included, before it joins Tables.
        Me.tableeaMaintenance = New eaMaintenanceDataTable()
        MyBase.Tables.Add(Me.tableeaMaintenance)
    End Sub

#Region "eaMaintenanceDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMaintenanceDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column caches: InitClass sets them for a new table, and InitVars sets them for a cloned
        ''' or deserialized one whose column objects differ.
        ''' </summary>
        Private columnMaintenanceID As DataColumn

        Private columnMaintenanceOccursID As DataColumn

        Private columnMaintenanceInstructions As DataColumn

        Private columnMaintenanceStartDate As DataColumn

        Private columnMaintenanceAssignedToID As DataColumn

        Private columnMaintenanceWarrantyEnds As DataColumn

        Private columnMaintenanceWarrantyBegins As DataColumn

        Private columnMaintenanceWarrantyProvider As DataColumn

        Private columnMaintenanceOccursDescription As DataColumn

        Private columnMaintenanceOccursNoOfDays As DataColumn

        Private columnMaintenanceOccursNoOfMonths As DataColumn

        Private columnMaintenanceOccursIsActive As DataColumn

        Private columnMaintenanceOccursDayOfTheWeek As DataColumn

        Private columnMaintenanceOccursNoOfWeeks As DataColumn

        Private columnMaintenanceOccursUseMonthMethod1 As DataColumn

        Private columnMaintenanceOccursTabSelected As DataColumn

        Public Sub New()
            MyBase.New()
            ' The name is set before InitClass so the table already carries the name that InitVars
            ' looks up.
            Me.TableName = "eaMaintenance"
            ' BeginInit and EndInit bracket the column setup as one initialization.
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' The base constructor restores the columns from the stream; InitVars then binds the
            ' sixteen fields to them by name.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, whatever its RowState.
                Return Me.Rows.Count
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMaintenanceRow
            Get
                ' The cast holds because NewRowFromBuilder builds only eaMaintenanceRow; an index
                ' outside 0 to Count - 1 throws from Rows.
                Return CType(Me.Rows(index), eaMaintenanceRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMaintenanceDataTable = CType(MyBase.Clone, eaMaintenanceDataTable)
            ' Points the clone's sixteen column fields at its own columns rather than at this
            ' table's.
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMaintenanceRow(ByVal row As eaMaintenanceRow)
            ' Throws if the row already belongs to a table. No primary key or unique constraint is
            ' set here, so two rows may share a MaintenanceID.
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaMaintenanceRow() As eaMaintenanceRow
            ' New rows are detached, with every field DBNull, until AddeaMaintenanceRow adds them.
            Return CType(Me.NewRow(), eaMaintenanceRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable calls this for every row it creates, which keeps the casts in Item and
            ' NeweaMaintenanceRow valid.
            Return New eaMaintenanceRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            ' Tells DataTable which row type to expect, for example when it builds typed row
            ' arrays.
            Return GetType(eaMaintenanceRow)
        End Function

        Friend Sub InitVars()
            ' Columns returns Nothing for a name it lacks, so a renamed column leaves its field
            ' Nothing without raising an error here.
            Me.columnMaintenanceID = MyBase.Columns("MaintenanceID")
            Me.columnMaintenanceOccursID = MyBase.Columns("MaintenanceOccursID")
            Me.columnMaintenanceInstructions = MyBase.Columns("MaintenanceInstructions")
            Me.columnMaintenanceStartDate = MyBase.Columns("MaintenanceStartDate")
            Me.columnMaintenanceAssignedToID = MyBase.Columns("MaintenanceAssignedToID")
            Me.columnMaintenanceWarrantyEnds = MyBase.Columns("MaintenanceWarrantyEnds")
            Me.columnMaintenanceWarrantyBegins = MyBase.Columns("MaintenanceWarrantyBegins")
            Me.columnMaintenanceWarrantyProvider = MyBase.Columns("MaintenanceWarrantyProvider")
            Me.columnMaintenanceOccursDescription = MyBase.Columns("MaintenanceOccursDescription")
            Me.columnMaintenanceOccursNoOfDays = MyBase.Columns("MaintenanceOccursNoOfDays")
            Me.columnMaintenanceOccursNoOfMonths = MyBase.Columns("MaintenanceOccursNoOfMonths")
            Me.columnMaintenanceOccursIsActive = MyBase.Columns("MaintenanceOccursIsActive")
            Me.columnMaintenanceOccursDayOfTheWeek = MyBase.Columns("MaintenanceOccursDayOfTheWeek")
            Me.columnMaintenanceOccursNoOfWeeks = MyBase.Columns("MaintenanceOccursNoOfWeeks")
            Me.columnMaintenanceOccursUseMonthMethod1 = MyBase.Columns("MaintenanceOccursUseMonthMethod1")
            Me.columnMaintenanceOccursTabSelected = MyBase.Columns("MaintenanceOccursTabSelected")
        End Sub

        Private Sub InitClass()
            ' An empty expression makes a stored rather than a computed column;
            ' MappingType.Element writes it as a child element in XML.
            Me.columnMaintenanceID = New DataColumn("MaintenanceID", GetType(Int64), "", System.Data.MappingType.Element)
            ' Caption is only a display label; lookups by name use MaintenanceID.
            Me.columnMaintenanceID.Caption = "Maintenance ID"
            MyBase.Columns.Add(Me.columnMaintenanceID)

            Me.columnMaintenanceOccursID = New DataColumn("MaintenanceOccursID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursID.Caption = "Maintenance Occurs ID"
            MyBase.Columns.Add(Me.columnMaintenanceOccursID)

            Me.columnMaintenanceInstructions = New DataColumn("MaintenanceInstructions", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMaintenanceInstructions.Caption = "Maintenance Instructions"
            MyBase.Columns.Add(Me.columnMaintenanceInstructions)

            ' This is a DateTime column, so a value that cannot be converted to DateTime is
            ' rejected with an exception when it is assigned to a row.
            Me.columnMaintenanceStartDate = New DataColumn("MaintenanceStartDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnMaintenanceStartDate.Caption = "Maintenance Start Date"
            MyBase.Columns.Add(Me.columnMaintenanceStartDate)

            ' Unlike the two Int64 columns above, this column is Int32, so values beyond the Int32
            ' range cannot be stored here.
            Me.columnMaintenanceAssignedToID = New DataColumn("MaintenanceAssignedToID", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceAssignedToID.Caption = "Maintenance Assigned To ID"
            MyBase.Columns.Add(Me.columnMaintenanceAssignedToID)

            Me.columnMaintenanceWarrantyEnds = New DataColumn("MaintenanceWarrantyEnds", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnMaintenanceWarrantyEnds.Caption = "Maintenance Warranty Ends"
            MyBase.Columns.Add(Me.columnMaintenanceWarrantyEnds)

            Me.columnMaintenanceWarrantyBegins = New DataColumn("MaintenanceWarrantyBegins", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnMaintenanceWarrantyBegins.Caption = "Maintenance Warranty Begins"
            MyBase.Columns.Add(Me.columnMaintenanceWarrantyBegins)

            ' This string column has no MaxLength set here, so text of any length is stored.
            Me.columnMaintenanceWarrantyProvider = New DataColumn("MaintenanceWarrantyProvider", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMaintenanceWarrantyProvider.Caption = "Maintenance Warranty Provider"
            MyBase.Columns.Add(Me.columnMaintenanceWarrantyProvider)

            Me.columnMaintenanceOccursDescription = New DataColumn("MaintenanceOccursDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursDescription.Caption = "Maintenance Occurs Description"
            MyBase.Columns.Add(Me.columnMaintenanceOccursDescription)

            Me.columnMaintenanceOccursNoOfDays = New DataColumn("MaintenanceOccursNoOfDays", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfDays.Caption = "Maintenance Occurs No Of Days"
            MyBase.Columns.Add(Me.columnMaintenanceOccursNoOfDays)

            Me.columnMaintenanceOccursNoOfMonths = New DataColumn("MaintenanceOccursNoOfMonths", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfMonths.Caption = "Maintenance Occurs No Of Months"
            MyBase.Columns.Add(Me.columnMaintenanceOccursNoOfMonths)

            ' Boolean column. Like every column here, it allows DBNull by default, so a row may
            ' hold neither True nor False.
            Me.columnMaintenanceOccursIsActive = New DataColumn("MaintenanceOccursIsActive", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursIsActive.Caption = "Maintenance Occurs Is Active"
            MyBase.Columns.Add(Me.columnMaintenanceOccursIsActive)

            Me.columnMaintenanceOccursDayOfTheWeek = New DataColumn("MaintenanceOccursDayOfTheWeek", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursDayOfTheWeek.Caption = "Maintenance Occurs Day Of The Week"
            MyBase.Columns.Add(Me.columnMaintenanceOccursDayOfTheWeek)

            Me.columnMaintenanceOccursNoOfWeeks = New DataColumn("MaintenanceOccursNoOfWeeks", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfWeeks.Caption = "Maintenance Occurs No Of Weeks"
            MyBase.Columns.Add(Me.columnMaintenanceOccursNoOfWeeks)

            ' Second Boolean column; assigning a value that cannot convert to Boolean throws.
            Me.columnMaintenanceOccursUseMonthMethod1 = New DataColumn("MaintenanceOccursUseMonthMethod1", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursUseMonthMethod1.Caption = "Maintenance Occurs Use Month Method1"
            MyBase.Columns.Add(Me.columnMaintenanceOccursUseMonthMethod1)

            ' This is the last column added, so it sits at zero-based ordinal 15, because ordinals
            ' follow the order of Columns.Add.
            Me.columnMaintenanceOccursTabSelected = New DataColumn("MaintenanceOccursTabSelected", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursTabSelected.Caption = "Maintenance Occurs Tab Selected"
            MyBase.Columns.Add(Me.columnMaintenanceOccursTabSelected)

            Dim extProps As PropertyCollection = ExtendedProperties()
            ' LevelName is stored as an extended property on the table.
            extProps.Add("LevelName", "eaMaintenance")
        End Sub

    End Class

#End Region

#Region "eaMaintenanceRow"

    Public Class eaMaintenanceRow
        Inherits DataRow

        Private tableeaMaintenance As eaMaintenanceDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table as its typed class; only eaMaintenanceDataTable builds these
            ' rows, so the cast holds.
            Me.tableeaMaintenance = CType(Me.Table, eaMaintenanceDataTable)
        End Sub

    End Class

#End Region

End Class

' Holds mobile maintenance entries in memory as one strongly typed table of six columns:
' completion date, an auto-numbered MobileMaintenanceID key, asset number, notes, ConditionID and
' ContactID. The DataSet creates the table in its constructor and caches the reference. InitVars
' re-reads that reference after Clone or after a table or relation is removed, and it also
' refreshes the table's cached columns. The typed row exposes MobileMaintenanceID, ConditionID and
' ContactID; the date, asset number and notes are reached through the row's name indexer.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaMobileMaintenanceDataAdapter: the table eaMobileMaintenance with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaMobileMaintenanceDataSet
    Inherits DataSet

    ''' <summary>
    ''' Set by InitClass and refreshed by InitVars; it is Nothing when Tables no longer holds a
    ''' table named eaMobileMaintenance.
    ''' </summary>
    Private tableeaMobileMaintenance As eaMobileMaintenanceDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileMaintenance() As eaMobileMaintenanceDataTable
        Get
            Return Me.tableeaMobileMaintenance
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit wrap the schema build, so the table is added as one initialisation
        ' step.
        Me.BeginInit()
        Me.InitClass()
        ' The handler is added after InitClass, so only later Tables or Relations changes reach
        ' SchemaChanged.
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
        Dim cln As eaMobileMaintenanceDataSet = CType(MyBase.Clone, eaMobileMaintenanceDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looks the table up by name so that a removed table leaves the field Nothing, and the column
    ''' refresh is skipped in that case.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableeaMobileMaintenance = CType(MyBase.Tables("eaMobileMaintenance"), eaMobileMaintenanceDataTable)
        If (Not (Me.tableeaMobileMaintenance) Is Nothing) Then
            Me.tableeaMobileMaintenance.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Only a Remove can make the cached field stale, so other actions do nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Must not run twice on one instance, because each extended property is added with Add and a
    ''' duplicate key is rejected.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "eaMobileMaintenanceDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileMaintenance"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "eaMobileMaintenanceDataAdapter")
        extProps.Add("DataSetName", "eaMobileMaintenanceDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaMobileMaintenanceDataAdapter")
        extProps.Add("ObjectName", "eaMobileMaintenance")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaMobileMaintenance = New eaMobileMaintenanceDataTable()
        MyBase.Tables.Add(Me.tableeaMobileMaintenance)
    End Sub

#Region "eaMobileMaintenanceDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMobileMaintenanceDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The column fields are bound in InitClass, or in InitVars after deserialization or Clone.
        ''' Three of them are exposed for the typed row.
        ''' </summary>
        Private columnMobileMaintenanceCompletionDate As DataColumn

        Private columnMobileMaintenanceID As DataColumn

        Private columnMobileMaintenanceAssetNo As DataColumn

        Private columnMobileMaintenanceNotes As DataColumn

        Private columnConditionID As DataColumn

        Private columnContactID As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileMaintenance"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Deserialized columns replace the InitClass build, so InitVars binds the fields to them.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Rows marked Deleted are counted until AcceptChanges removes them.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Rows(index) raises IndexOutOfRangeException for an index outside 0 to Count - 1.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileMaintenanceRow
            Get
                Return CType(Me.Rows(index), eaMobileMaintenanceRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileMaintenanceDataTable = CType(MyBase.Clone, eaMobileMaintenanceDataTable)
            ' Rebinds the clone's fields, so typed access on the clone uses the clone's own
            ' columns.
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMobileMaintenanceRow(ByVal row As eaMobileMaintenanceRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The completion date, ConditionID and ContactID are value types, so they are always set
        ''' on rows made here. MobileMaintenanceID comes from the auto-increment. Example: three
        ''' adds on a fresh table give IDs -1, -2 and -3.
        ''' </summary>
        Public Function AddeaMobileMaintenanceRow(ByVal mobileMaintenanceAssetNo As String, ByVal mobileMaintenanceNotes As String, ByVal mobileMaintenanceCompletionDate As DateTime, ByVal conditionID As Int64, ByVal contactID As Int64) As eaMobileMaintenanceRow
            Dim rowNeweaMobileMaintenanceRow As eaMobileMaintenanceRow = CType(Me.NewRow(), eaMobileMaintenanceRow)
            rowNeweaMobileMaintenanceRow("MobileMaintenanceAssetNo") = mobileMaintenanceAssetNo
            rowNeweaMobileMaintenanceRow("MobileMaintenanceNotes") = mobileMaintenanceNotes
            rowNeweaMobileMaintenanceRow("MobileMaintenanceCompletionDate") = mobileMaintenanceCompletionDate
            rowNeweaMobileMaintenanceRow("ConditionID") = conditionID
            rowNeweaMobileMaintenanceRow("ContactID") = contactID
            Me.Rows.Add(rowNeweaMobileMaintenanceRow)
            Return rowNeweaMobileMaintenanceRow
        End Function

        ''' <summary>
        ''' A detached row that already has its auto-incremented ID; it joins Rows only when passed
        ''' to AddeaMobileMaintenanceRow.
        ''' </summary>
        Public Function NeweaMobileMaintenanceRow() As eaMobileMaintenanceRow
            Return CType(Me.NewRow(), eaMobileMaintenanceRow)
        End Function

        ''' <summary>
        ''' NewRow builds every row through this override, which makes the casts to
        ''' eaMobileMaintenanceRow valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileMaintenanceRow(builder)
        End Function

        ''' <summary>
        ''' The base table uses this type for the row arrays it creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileMaintenanceRow)
        End Function

        Public ReadOnly Property MobileMaintenanceIDColumn() As DataColumn
            Get
                Return Me.columnMobileMaintenanceID
            End Get
        End Property

        Public ReadOnly Property ConditionIDColumn() As DataColumn
            Get
                Return Me.columnConditionID
            End Get
        End Property

        Public ReadOnly Property ContactIDColumn() As DataColumn
            Get
                Return Me.columnContactID
            End Get
        End Property

        ''' <summary>
        ''' Columns(name) returns Nothing for a missing name, so an absent column leaves its field
        ''' Nothing here.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMobileMaintenanceCompletionDate = MyBase.Columns("MobileMaintenanceCompletionDate")
            Me.columnMobileMaintenanceID = MyBase.Columns("MobileMaintenanceID")
            Me.columnMobileMaintenanceAssetNo = MyBase.Columns("MobileMaintenanceAssetNo")
            Me.columnMobileMaintenanceNotes = MyBase.Columns("MobileMaintenanceNotes")
            Me.columnConditionID = MyBase.Columns("ConditionID")
            Me.columnContactID = MyBase.Columns("ContactID")
        End Sub

        ''' <summary>
        ''' The add order fixes the ordinals: MobileMaintenanceCompletionDate 0, MobileMaintenanceID
        ''' 1, MobileMaintenanceAssetNo 2, MobileMaintenanceNotes 3, ConditionID 4, ContactID 5.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMobileMaintenanceCompletionDate = New DataColumn("MobileMaintenanceCompletionDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnMobileMaintenanceCompletionDate.Caption = "Mobile Maintenance Completion Date"
            MyBase.Columns.Add(Me.columnMobileMaintenanceCompletionDate)

            Me.columnMobileMaintenanceID = New DataColumn("MobileMaintenanceID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMobileMaintenanceID.Caption = "Mobile Maintenance ID"
            ' Non-null plus unique: setting an ID that another row uses raises
            ' ConstraintException.
            Me.columnMobileMaintenanceID.AllowDBNull = False
            Me.columnMobileMaintenanceID.Unique = True
            Me.columnMobileMaintenanceID.AutoIncrement = True
            ' New rows get IDs counting down from -1, apart from the positive IDs the database gives.
            Me.columnMobileMaintenanceID.AutoIncrementSeed = -1
            Me.columnMobileMaintenanceID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnMobileMaintenanceID)

            Me.columnMobileMaintenanceAssetNo = New DataColumn("MobileMaintenanceAssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileMaintenanceAssetNo.Caption = "Mobile Maintenance Asset No"
            MyBase.Columns.Add(Me.columnMobileMaintenanceAssetNo)

            Me.columnMobileMaintenanceNotes = New DataColumn("MobileMaintenanceNotes", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileMaintenanceNotes.Caption = "Mobile Maintenance Notes"
            MyBase.Columns.Add(Me.columnMobileMaintenanceNotes)

            ' ConditionID and ContactID accept DBNull, so a row made with
            ' NeweaMobileMaintenanceRow may leave them empty and their getters then throw.
            Me.columnConditionID = New DataColumn("ConditionID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnConditionID.Caption = "Condition ID"
            MyBase.Columns.Add(Me.columnConditionID)

            Me.columnContactID = New DataColumn("ContactID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnContactID.Caption = "Contact ID"
            MyBase.Columns.Add(Me.columnContactID)

            ' Set after the ID column is in Columns, since the key must use this table's columns.
            Me.PrimaryKey = New DataColumn() {Me.columnMobileMaintenanceID}
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaMobileMaintenance")
        End Sub

    End Class

#End Region

#Region "eaMobileMaintenanceRow"

    ''' <summary>
    ''' Keeps its table so the three typed properties can reach the table's cached column objects.
    ''' </summary>
    Public Class eaMobileMaintenanceRow
        Inherits DataRow

        Private tableeaMobileMaintenance As eaMobileMaintenanceDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileMaintenance = CType(Me.Table, eaMobileMaintenanceDataTable)
        End Sub

        Public Property MobileMaintenanceID() As Int64
            Get
                ' DBNull fails the Int64 cast, and the InvalidCastException is rethrown as
                ' StrongTypingException.
                Try
                    Return CType(Me(Me.tableeaMobileMaintenance.MobileMaintenanceIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileMaintenanceID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                ' Changing the key to a value already held by another row raises
                ' ConstraintException.
                Me(Me.tableeaMobileMaintenance.MobileMaintenanceIDColumn) = value
            End Set
        End Property

        Public Property ConditionID() As Int64
            Get
                Try
                    ' Throws for rows whose ConditionID is DBNull, which can occur only for rows
                    ' not made by the five-argument AddeaMobileMaintenanceRow.
                    Return CType(Me(Me.tableeaMobileMaintenance.ConditionIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ConditionID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                Me(Me.tableeaMobileMaintenance.ConditionIDColumn) = value
            End Set
        End Property

        Public Property ContactID() As Int64
            Get
                Try
                    ' The same DBNull rule applies here as for ConditionID.
                    Return CType(Me(Me.tableeaMobileMaintenance.ContactIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                Me(Me.tableeaMobileMaintenance.ContactIDColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

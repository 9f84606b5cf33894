' Holds mobile check-out scans in memory as one strongly typed table of five columns: due date,
' scanned date, an auto-numbered MobileCheckOutID key, asset number and ContactID. The DataSet
' builds the table in its constructor and caches it. It rebinds that reference through InitVars
' after Clone or after a table or relation is removed, and that call also refreshes the table's
' cached columns. The typed row exposes only MobileCheckOutID and ContactID; the dates and asset
' number are read through the row's name indexer.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization

''' <summary>
''' Typed DataSet of eaMobileCheckOutDataAdapter: the table eaMobileCheckOut with the columns the adapter fills.
''' </summary>
<Serializable()> _
Public Class eaMobileCheckOutDataSet
    Inherits DataSet

    ''' <summary>
    ''' Returned by the eaMobileCheckOut property. It is set by InitClass and re-read by InitVars,
    ''' and it is Nothing once the table is gone from Tables.
    ''' </summary>
    Private tableeaMobileCheckOut As eaMobileCheckOutDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileCheckOut() As eaMobileCheckOutDataTable
        Get
            Return Me.tableeaMobileCheckOut
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit wrap the schema build, so the table is added as one initialisation
        ' step.
        Me.BeginInit()
        Me.InitClass()
        ' Attached after InitClass, so the initial table Add does not reach SchemaChanged.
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
        Dim cln As eaMobileCheckOutDataSet = CType(MyBase.Clone, eaMobileCheckOutDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Looking the table up by name lets a removed table show up as Nothing, and the column refresh
    ''' then runs only for a table that is present.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableeaMobileCheckOut = CType(MyBase.Tables("eaMobileCheckOut"), eaMobileCheckOutDataTable)
        If (Not (Me.tableeaMobileCheckOut) Is Nothing) Then
            Me.tableeaMobileCheckOut.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Removals are the only changes that can make the cached table field stale, so Add actions are
    ''' ignored.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Runs once from the constructor. A second call would fail, because PropertyCollection.Add
    ''' rejects duplicate keys.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "eaMobileCheckOutDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileCheckOut"
        Dim extProps As PropertyCollection = ExtendedProperties()
        extProps.Add("DataAdapterName", "eaMobileCheckOutDataAdapter")
        extProps.Add("DataSetName", "eaMobileCheckOutDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaMobileCheckOutDataAdapter")
        extProps.Add("ObjectName", "eaMobileCheckOut")
        extProps.Add("NameSpace", "ZenlaRix")
        Me.tableeaMobileCheckOut = New eaMobileCheckOutDataTable()
        MyBase.Tables.Add(Me.tableeaMobileCheckOut)
    End Sub

#Region "eaMobileCheckOutDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMobileCheckOutDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The column fields are bound by InitClass or by InitVars; only MobileCheckOutIDColumn and
        ''' ContactIDColumn are exposed.
        ''' </summary>
        Private columnMobileCheckOutDueDate As DataColumn

        Private columnMobileCheckOutScannedDate As DataColumn

        Private columnMobileCheckOutID As DataColumn

        Private columnMobileCheckOutAssetNo As DataColumn

        Private columnContactID As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileCheckOut"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Restores the columns from the stream rather than running InitClass, so the fields must
        ''' be rebound here.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Counts all entries in Rows, rows marked Deleted included.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 raises IndexOutOfRangeException from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileCheckOutRow
            Get
                Return CType(Me.Rows(index), eaMobileCheckOutRow)
            End Get
        End Property

        ''' <summary>
        ''' Rows in the Deleted state are included until AcceptChanges runs.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' The clone's column fields would otherwise still refer to this table's columns.
            Dim cln As eaMobileCheckOutDataTable = CType(MyBase.Clone, eaMobileCheckOutDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMobileCheckOutRow(ByVal row As eaMobileCheckOutRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The contact ID and both dates are value types, so rows made through this overload always
        ''' carry them. MobileCheckOutID comes from the auto-increment. Example: on a fresh table,
        ''' adding a row for contact 5 and then one for contact 6 gives IDs -1 and -2.
        ''' </summary>
        Public Function AddeaMobileCheckOutRow(ByVal contactID As Int64, ByVal mobileCheckOutAssetNo As String, ByVal mobileCheckOutDueDate As DateTime, ByVal mobileCheckOutScannedDate As DateTime) As eaMobileCheckOutRow
            Dim rowNeweaMobileCheckOutRow As eaMobileCheckOutRow = CType(Me.NewRow(), eaMobileCheckOutRow)
            rowNeweaMobileCheckOutRow("ContactID") = contactID
            rowNeweaMobileCheckOutRow("MobileCheckOutAssetNo") = mobileCheckOutAssetNo
            rowNeweaMobileCheckOutRow("MobileCheckOutDueDate") = mobileCheckOutDueDate
            rowNeweaMobileCheckOutRow("MobileCheckOutScannedDate") = mobileCheckOutScannedDate
            Me.Rows.Add(rowNeweaMobileCheckOutRow)
            Return rowNeweaMobileCheckOutRow
        End Function

        ''' <summary>
        ''' The row is not in Rows until it is added, but it already has its auto-incremented
        ''' MobileCheckOutID.
        ''' </summary>
        Public Function NeweaMobileCheckOutRow() As eaMobileCheckOutRow
            Return CType(Me.NewRow(), eaMobileCheckOutRow)
        End Function

        ''' <summary>
        ''' Makes NewRow return eaMobileCheckOutRow, so the casts to that type succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileCheckOutRow(builder)
        End Function

        ''' <summary>
        ''' The base table creates row arrays of this type.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileCheckOutRow)
        End Function

        Public ReadOnly Property MobileCheckOutIDColumn() As DataColumn
            Get
                Return Me.columnMobileCheckOutID
            End Get
        End Property

        Public ReadOnly Property ContactIDColumn() As DataColumn
            Get
                Return Me.columnContactID
            End Get
        End Property

        ''' <summary>
        ''' A name absent from Columns leaves its field Nothing instead of raising an error.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMobileCheckOutDueDate = MyBase.Columns("MobileCheckOutDueDate")
            Me.columnMobileCheckOutScannedDate = MyBase.Columns("MobileCheckOutScannedDate")
            Me.columnMobileCheckOutID = MyBase.Columns("MobileCheckOutID")
            Me.columnMobileCheckOutAssetNo = MyBase.Columns("MobileCheckOutAssetNo")
            Me.columnContactID = MyBase.Columns("ContactID")
        End Sub

        ''' <summary>
        ''' The add order fixes the ordinals: MobileCheckOutDueDate 0, MobileCheckOutScannedDate 1,
        ''' MobileCheckOutID 2, MobileCheckOutAssetNo 3, ContactID 4.
        ''' </summary>
        Private Sub InitClass()
            Me.columnMobileCheckOutDueDate = New DataColumn("MobileCheckOutDueDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnMobileCheckOutDueDate.Caption = "Mobile Check Out Due Date"
            MyBase.Columns.Add(Me.columnMobileCheckOutDueDate)

            Me.columnMobileCheckOutScannedDate = New DataColumn("MobileCheckOutScannedDate", GetType(DateTime), "", System.Data.MappingType.Element)
            Me.columnMobileCheckOutScannedDate.Caption = "Mobile Check Out Scanned Date"
            MyBase.Columns.Add(Me.columnMobileCheckOutScannedDate)

            Me.columnMobileCheckOutID = New DataColumn("MobileCheckOutID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMobileCheckOutID.Caption = "Mobile Check Out ID"
            ' Non-null and unique together, so assigning an ID another row holds raises
            ' ConstraintException.
            Me.columnMobileCheckOutID.AllowDBNull = False
            Me.columnMobileCheckOutID.Unique = True
            Me.columnMobileCheckOutID.AutoIncrement = True
            ' New rows get IDs counting down from -1, apart from the positive IDs the database gives.
            Me.columnMobileCheckOutID.AutoIncrementSeed = -1
            Me.columnMobileCheckOutID.AutoIncrementStep = -1
            MyBase.Columns.Add(Me.columnMobileCheckOutID)

            Me.columnMobileCheckOutAssetNo = New DataColumn("MobileCheckOutAssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileCheckOutAssetNo.Caption = "Mobile Check Out Asset No"
            MyBase.Columns.Add(Me.columnMobileCheckOutAssetNo)

            ' Unlike the ID column, ContactID allows DBNull, so rows built with
            ' NeweaMobileCheckOutRow may lack it.
            Me.columnContactID = New DataColumn("ContactID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnContactID.Caption = "Contact ID"
            MyBase.Columns.Add(Me.columnContactID)

            ' Set only after all the columns are added, since the key column must belong to this
            ' table.
            Me.PrimaryKey = New DataColumn() {Me.columnMobileCheckOutID}
            Dim extProps As PropertyCollection = ExtendedProperties()
            extProps.Add("LevelName", "eaMobileCheckOut")
        End Sub

    End Class

#End Region

#Region "eaMobileCheckOutRow"

    ''' <summary>
    ''' Caches its table to reach the two exposed column objects.
    ''' </summary>
    Public Class eaMobileCheckOutRow
        Inherits DataRow

        Private tableeaMobileCheckOut As eaMobileCheckOutDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileCheckOut = CType(Me.Table, eaMobileCheckOutDataTable)
        End Sub

        Public Property MobileCheckOutID() As Int64
            Get
                ' The DBNull cast failure surfaces as StrongTypingException, with the
                ' InvalidCastException as its inner exception.
                Try
                    Return CType(Me(Me.tableeaMobileCheckOut.MobileCheckOutIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileCheckOutID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                ' Writes the primary key; a value already used by another row raises
                ' ConstraintException.
                Me(Me.tableeaMobileCheckOut.MobileCheckOutIDColumn) = value
            End Set
        End Property

        Public Property ContactID() As Int64
            Get
                ' Throws StrongTypingException for a row whose ContactID was never set, which
                ' cannot happen for rows made by the four-argument AddeaMobileCheckOutRow.
                Try
                    Return CType(Me(Me.tableeaMobileCheckOut.ContactIDColumn), Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int64)
                Me(Me.tableeaMobileCheckOut.ContactIDColumn) = value
            End Set
        End Property

    End Class

#End Region

End Class

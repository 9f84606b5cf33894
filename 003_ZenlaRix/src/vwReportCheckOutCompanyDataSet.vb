' Defines a strongly typed DataSet that holds one table of transaction rows, each with a date, a
' comment of up to 150 characters and a contact number, together with its typed row class,
' event-argument class and handler delegate. The parameterless constructor runs InitClass, which
' calls InitClassBase to create the table. The table's own InitClass then builds the three columns
' and stores them in fields, and every typed row property reads and writes through those fields.
' After Clone, deserialization or removal of a table, InitVars looks the table and columns up
' again by name so the cached fields point at the live objects. For XML and runtime serialization
' the dataset reads the incoming data into a plain DataSet first, creates an empty typed table
' from it, and then uses Merge to bring in the columns and rows.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema
Imports System.ComponentModel

''' <summary>
''' Serializable together with the protected constructor taking SerializationInfo lets the dataset
''' be restored either from binary form or from an embedded XML schema string.
''' </summary>
<Serializable()> _
Public Class vwReportCheckOutCompanyDataSet
    Inherits DataSet 


#Region " eaTransaction DataTable "
   ''' <summary>
   ''' Typed table whose members return eaTransactionRow instead of DataRow; implementing
   ''' IEnumerable lets For Each run directly over its rows.
   ''' </summary>
   <Serializable()> _
   Public Class eaTransactionDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The three column fields are filled by InitClass when the table is built and are filled
        ''' again by InitVars after Clone or deserialization; the row properties depend on them
        ''' being set.
        ''' </summary>
        Private columnTransactionDate As DataColumn
        Private columnTransactionComments As DataColumn
        Private columnContactID As DataColumn

        ''' <summary>
        ''' BeginInit and EndInit wrap InitClass so the columns are added as one initialization
        ''' step.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaTransaction"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings from a table read into a plain DataSet during
        ''' deserialization; no columns are copied here, because they arrive later when the dataset
        ''' calls Merge with MissingSchemaAction.Add. The source table must belong to a DataSet,
        ''' since its settings are compared with that DataSet's. Case sensitivity, locale and
        ''' namespace are set only when the source table differs from its DataSet, so otherwise this
        ''' table keeps following whatever dataset it is added to.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Hidden from the property browser; gives the same number as Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast always succeeds for rows this table creates, because NewRowFromBuilder builds
        ''' eaTransactionRow objects; an index outside the rows raises from the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaTransactionRow
            Get
                Return CType(Me.Rows(index), eaTransactionRow)
            End Get
        End Property

        ''' <summary>
        ''' These typed events are raised from the OnRow overrides below, and only after the
        ''' matching untyped DataTable events.
        ''' </summary>
        Public Event eaTransactionRowChanged As eaTransactionRowChangeEventHandler
        Public Event eaTransactionRowChanging As eaTransactionRowChangeEventHandler
        Public Event eaTransactionRowDeleted As eaTransactionRowChangeEventHandler
        Public Event eaTransactionRowDeleting As eaTransactionRowChangeEventHandler

        ''' <summary>
        ''' Yields the rows of the Rows collection, so For Each receives DataRow-typed items that
        ''' are actually eaTransactionRow instances.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base Clone copies the structure into a new table of this type, but the column fields
        ''' of that copy start empty, so InitVars binds them to the copied columns by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaTransactionDataTable = CType(MyBase.Clone, eaTransactionDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must have been created by this table, for example through NeweaTransactionRow,
        ''' and not yet added to it.
        ''' </summary>
        Public Overloads Sub AddeaTransactionRow(ByVal row As eaTransactionRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row whose columns hold their DBNull defaults until assigned.
        ''' </summary>
        Public Overloads Function NeweaTransactionRow() As eaTransactionRow
            Return CType(Me.NewRow, eaTransactionRow)
        End Function

        ''' <summary>
        ''' Makes every row this table creates an eaTransactionRow, which the casts in Item,
        ''' NeweaTransactionRow and the events rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaTransactionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaTransactionRow)
        End Function

        ''' <summary>
        ''' Rows.Remove deletes the row and accepts that change at once, so the removal does not
        ''' appear later as a pending deletion.
        ''' </summary>
        Public Sub RemoveeaTransactionRow(ByVal row As eaTransactionRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table for XML schema export: it adds the full dataset schema to the set
        ''' and returns a type made of any number of elements from the XML Schema namespace,
        ''' followed by one diffgram element, with fixed attributes that give the namespace and the
        ''' table type name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType

            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence

            '
            ' add element from typed dataset
            '
            Dim ds As vwReportCheckOutCompanyDataSet = New vwReportCheckOutCompanyDataSet()
            ' A new dataset is built on each call only to obtain its schema through
            ' GetSchemaSerializable.
            xs.Add(ds.GetSchemaSerializable)

            '
            ' create any
            '
            Dim any1 As XmlSchemaAny = New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"

            ' Zero to unbounded occurrences makes the inline schema optional; Lax validates only
            ' what the set can resolve.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = XmlSchemaContentProcessing.Lax

            sequence.Items.Add(any1)

            '
            ' create any with diffgrammar namespace
            '
            Dim any2 As XmlSchemaAny = New XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"

            ' MinOccurs 1 with the default MaxOccurs of 1 means exactly one diffgram element is
            ' expected.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax

            sequence.Items.Add(any2)

            '
            ' add attributes (namespace and tableTypeName)
            '
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed value is the dataset namespace assigned in InitClassBase.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)

            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaTransactionDataTable"
            type.Attributes.Add(attribute2)

            type.Particle = sequence

            Return type

        End Function

        ''' <summary>
        ''' The base constructor restores the columns from the serialized data, but InitClass does
        ''' not run on this path, so InitVars has to fill the column fields.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property TransactionDateColumn() As DataColumn
            Get
                Return Me.columnTransactionDate
            End Get
        End Property

        Public ReadOnly Property TransactionCommentsColumn() As DataColumn
            Get
                Return Me.columnTransactionComments
            End Get
        End Property

        Public ReadOnly Property ContactIDColumn() As DataColumn
            Get
                Return Me.columnContactID
            End Get
        End Property

        ''' <summary>
        ''' ItemArray assigns by position, so the argument order must match the column order from
        ''' InitClass; a call with contactID 5 puts 5 into the third column, ContactID. A comment
        ''' longer than 150 characters is rejected by the column's MaxLength.
        ''' </summary>
        Public Overloads Function AddeaTransactionRow(ByVal transactionDate As Date, ByVal transactionComments As String, ByVal contactID As Long) As eaTransactionRow
            Dim roweaTransactionRow As eaTransactionRow = CType(Me.NewRow, eaTransactionRow)
            roweaTransactionRow.ItemArray = New Object() {transactionDate, transactionComments, contactID}
            Me.Rows.Add(roweaTransactionRow)
            Return roweaTransactionRow
        End Function

        ''' <summary>
        ''' Looks columns up by the names used in InitClass; a missing name leaves its field
        ''' Nothing, and the row property for that column then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnTransactionDate = Me.Columns("TransactionDate")
            Me.columnTransactionComments = Me.Columns("TransactionComments")
            Me.columnContactID = Me.Columns("ContactID")
        End Sub

        ''' <summary>
        ''' Builds the three columns in a fixed order that AddeaTransactionRow depends on. The
        ''' ExtendedProperties entries are plain string metadata and do not change how ADO.NET
        ''' treats a column: the real ReadOnly and AllowDBNull settings keep their defaults.
        ''' </summary>
        Public Sub InitClass()

            Me.columnTransactionDate = New DataColumn("TransactionDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnTransactionDate.Caption = "Transaction Date"
            ' A DBNull default makes every new row start with a null date, so the typed getter
            ' throws until a value is set.
            Me.columnTransactionDate.DefaultValue = Global.System.Convert.DBNull
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnTransactionDate.ExtendedProperties.Add("IsKey", "false")
            Me.columnTransactionDate.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnTransactionDate.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnTransactionDate.ExtendedProperties.Add("Description", "Transaction Date")
            Me.columnTransactionDate.ExtendedProperties.Add("Length", "8")
            Me.columnTransactionDate.ExtendedProperties.Add("Decimals", "0")
            Me.columnTransactionDate.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnTransactionDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnTransactionDate.ExtendedProperties.Add("Deklarit.InternalName", "TransactionDate")
            Me.Columns.Add(Me.columnTransactionDate)
            Me.columnTransactionComments = New DataColumn("TransactionComments", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnTransactionComments.Caption = "Transaction Comments"
            ' MaxLength is enforced by the DataColumn when a value is assigned; the Length
            ' property below only records the same limit as metadata.
            Me.columnTransactionComments.MaxLength = 150
            Me.columnTransactionComments.DefaultValue = Global.System.Convert.DBNull
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnTransactionComments.ExtendedProperties.Add("IsKey", "false")
            Me.columnTransactionComments.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnTransactionComments.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnTransactionComments.ExtendedProperties.Add("Description", "Transaction Comments")
            Me.columnTransactionComments.ExtendedProperties.Add("Length", "150")
            Me.columnTransactionComments.ExtendedProperties.Add("Decimals", "0")
            Me.columnTransactionComments.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnTransactionComments.ExtendedProperties.Add("IsInReader", "true")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnTransactionComments.ExtendedProperties.Add("Deklarit.InternalName", "TransactionComments")
            Me.Columns.Add(Me.columnTransactionComments)
            ' Int64 storage matches the Long type of the ContactID row property.
            Me.columnContactID = New DataColumn("ContactID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnContactID.Caption = "Contact ID"
            Me.columnContactID.DefaultValue = Global.System.Convert.DBNull
            Me.columnContactID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnContactID.ExtendedProperties.Add("IsKey", "false")
            Me.columnContactID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnContactID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnContactID.ExtendedProperties.Add("Description", "Contact ID")
            Me.columnContactID.ExtendedProperties.Add("Length", "12")
            Me.columnContactID.ExtendedProperties.Add("Decimals", "0")
            Me.columnContactID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnContactID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnContactID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnContactID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnContactID.ExtendedProperties.Add("Deklarit.InternalName", "ContactID")
            Me.Columns.Add(Me.columnContactID)

            ' Table-level metadata strings; nothing in this file reads them.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "vwReportCheckOutCompany")
            Me.ExtendedProperties.Add("Description", "eaTransaction")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")

        End Sub

        ''' <summary>
        ''' The base call comes first, so untyped RowChanged handlers run before the typed event;
        ''' the check on the event's backing field skips creating event arguments when nobody has
        ''' subscribed.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaTransactionRowChangedEvent) Is Nothing) Then
                RaiseEvent eaTransactionRowChanged(Me, New eaTransactionRowChangeEvent(CType(e.Row, eaTransactionRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the event raised before a change is applied.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaTransactionRowChangingEvent) Is Nothing) Then
                RaiseEvent eaTransactionRowChanging(Me, New eaTransactionRowChangeEvent(CType(e.Row, eaTransactionRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the event raised after a row has been deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaTransactionRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaTransactionRowDeleted(Me, New eaTransactionRowChangeEvent(CType(e.Row, eaTransactionRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the event raised before a row is deleted.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaTransactionRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaTransactionRowDeleting(Me, New eaTransactionRowChangeEvent(CType(e.Row, eaTransactionRow), e.Action))
            End If
        End Sub

    End Class

#End Region

#Region " eaTransaction Row "
   ''' <summary>
   ''' Typed row whose properties cast the stored object to the column type and turn a DBNull read
   ''' into a StrongTypingException.
   ''' </summary>
   Public Class eaTransactionRow
        Inherits DataRow

        ''' <summary>
        ''' Cached when the row is built, because a row belongs to the same table for its whole
        ''' life.
        ''' </summary>
        Private tableeaTransaction As eaTransactionDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaTransaction = CType(Me.Table, eaTransactionDataTable)
        End Sub

        ''' <summary>
        ''' Casting DBNull to Date throws InvalidCastException, which is wrapped so the caller gets
        ''' a message naming the column; call IsTransactionDateNull first when the value may be
        ''' missing.
        ''' </summary>
        Public Property TransactionDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableeaTransaction.TransactionDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TransactionDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Date)
                Me(Me.tableeaTransaction.TransactionDateColumn) = Value
            End Set
        End Property

        Public Function IsTransactionDateNull() As Boolean
            Return Me.IsNull(Me.tableeaTransaction.TransactionDateColumn)
        End Function

        ''' <summary>
        ''' Date is a value type and cannot hold Nothing as a null marker, so this is how a caller
        ''' clears the date.
        ''' </summary>
        Public Sub SetTransactionDateNull()
            Me(Me.tableeaTransaction.TransactionDateColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Under Option Strict Off the cast converts the stored object to String, and a DBNull
        ''' value makes it throw InvalidCastException, which is wrapped in the same way as for the
        ''' date.
        ''' </summary>
        Public Property TransactionComments() As String
            Get
                Try
                    Return CType(Me(Me.tableeaTransaction.TransactionCommentsColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value TransactionComments because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableeaTransaction.TransactionCommentsColumn) = Value
            End Set
        End Property

        Public Function IsTransactionCommentsNull() As Boolean
            Return Me.IsNull(Me.tableeaTransaction.TransactionCommentsColumn)
        End Function

        Public Sub SetTransactionCommentsNull()
            Me(Me.tableeaTransaction.TransactionCommentsColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reads the Int64 column as Long; a DBNull value ends in StrongTypingException like the
        ''' other getters.
        ''' </summary>
        Public Property ContactID() As Long
            Get
                Try
                    Return CType(Me(Me.tableeaTransaction.ContactIDColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ContactID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Long)
                Me(Me.tableeaTransaction.ContactIDColumn) = Value
            End Set
        End Property

        Public Function IsContactIDNull() As Boolean
            Return Me.IsNull(Me.tableeaTransaction.ContactIDColumn)
        End Function

        Public Sub SetContactIDNull()
            Me(Me.tableeaTransaction.ContactIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

#End Region

#Region " eaTransaction RowChangeEvent "
   ''' <summary>
   ''' Event data for the typed row events: the affected row and the DataRowAction reported by
   ''' ADO.NET.
   ''' </summary>
   Public Class eaTransactionRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaTransactionRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As eaTransactionRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As eaTransactionRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature shared by all four typed row events of the table.
    ''' </summary>
    Public Delegate Sub eaTransactionRowChangeEventHandler(ByVal sender As Object, ByVal e As eaTransactionRowChangeEvent)
#End Region

#Region " vwReportCheckOutCompanyDataSet "
    ''' <summary>
    ''' Cached reference to the dataset's only table, filled by InitClassBase and filled again by
    ''' InitVars whenever the table objects may have changed.
    ''' </summary>
    Private tableeaTransaction As eaTransactionDataTable

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaTransaction() As eaTransactionDataTable
        Get
            Return Me.tableeaTransaction
        End Get
    End Property

    ''' <summary>
    ''' SchemaChanged is attached only after InitClass has added the table, so adding the table
    ''' during construction triggers nothing; later removals of tables or relations make the cached
    ''' field be looked up again.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The default of IncludeSchema selects the branches in ReadXmlSerializable and the
    ''' serialization constructor that rebuild the typed table from schema read out of the incoming
    ''' data.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Tables and Relations are shadowed only to hide them from designer serialization; both return
    ''' the base collections unchanged.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' DefaultValue(True) tells the designer that True is the value it does not need to persist.
    ''' </summary>
    <DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal Value As Boolean)
            MyBase.EnforceConstraints = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Runs only InitClassBase, so the dataset name, namespace and typed table are created here,
    ''' but the dataset-level extended properties added by InitClass are not.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone produces new table objects, so InitVars binds the dataset field and the
    ''' column fields to those copies.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As vwReportCheckOutCompanyDataSet = CType(MyBase.Clone, vwReportCheckOutCompanyDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False for Tables, Relations and the typed table keeps the designer from persisting
    ''' the structure, which InitClass creates on each construction.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeeaTransaction() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads XML whose mode was decided by DetermineSchemaSerializationMode. With IncludeSchema the
    ''' dataset is emptied and rebuilt: the XML goes into a plain DataSet, an empty typed table is
    ''' created from its eaTransaction table, the dataset settings are copied, and Merge brings in
    ''' the columns and rows before InitVars binds the fields. Otherwise the XML is read into the
    ''' existing typed structure.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the table created by the constructor so the incoming table can be
            ' added under the same name.
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("eaTransaction")) Is Nothing) Then
                Me.Tables.Add(New eaTransactionDataTable(ds.Tables("eaTransaction")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets the incoming values overwrite existing ones, and
            ' MissingSchemaAction.Add creates the columns that the empty typed table lacks.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes the dataset's schema into memory and parses it back as an XmlSchema object for the
    ''' schema-export methods above.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As XmlSchema
        Dim stream As MemoryStream = New MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The stream must be rewound after writing, or the reader would start at its end and find
        ' no schema.
        stream.Position = 0
        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' initTable False skips the column lookup when the table has already bound its own columns, as
    ''' it does after binary deserialization.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
       Me.tableeaTransaction = CType(Me.Tables("eaTransaction"), eaTransactionDataTable)
        If (initTable = True) Then
            If (Not (Me.tableeaTransaction) Is Nothing) Then
                Me.tableeaTransaction.InitVars()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only removals are handled: if the table is gone, Tables("eaTransaction") returns Nothing and
    ''' the cached field becomes Nothing instead of pointing at a detached table.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Adds this dataset's schema to the set and returns a type holding a single any element in the
    ''' dataset's namespace, so the schema set supplies the concrete content.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
        Dim ds As vwReportCheckOutCompanyDataSet = New vwReportCheckOutCompanyDataSet()
        Dim type As XmlSchemaComplexType = New XmlSchemaComplexType
        Dim sequence As XmlSchemaSequence = New XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any As XmlSchemaAny = New XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' False tells the base constructor not to build the schema itself. For binary data the base
    ''' has already restored the tables, so only the dataset field is bound and the handlers
    ''' attached. Otherwise the schema string stored under XmlSchema is applied first, rebuilt into
    ''' a typed table when the mode is IncludeSchema and read directly otherwise, and
    ''' GetSerializationData then loads the rows into that structure.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaTransaction")) Is Nothing) Then
                Me.Tables.Add(New eaTransactionDataTable(ds.Tables("eaTransaction")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' The rows can only be loaded after the columns exist, which is why this call follows the
        ' schema handling.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' ExtendedProperties.Add throws on a duplicate key, so InitClass may run only once per
    ''' instance, as it does from the parameterless constructor.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "vwReportCheckOutCompanyDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2114")
        Me.ExtendedProperties.Add("DataSetName", "vwReportCheckOutCompanyDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwReportCheckOutCompanyDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "vwReportCheckOutCompany")
        Me.ExtendedProperties.Add("ObjectDescription", "vwReportCheckOutCompany")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "eaTransaction")
        Me.ExtendedProperties.Add("Deklarit.GroupByAttributes", "")
        Me.ExtendedProperties.Add("Deklarit.GenerateCRUDForDP", "false")
        Me.ExtendedProperties.Add("Deklarit.ExtendedView", "false")
        Me.ExtendedProperties.Add("Deklarit.ShowGroupByDP", "True")
        Me.ExtendedProperties.Add("Deklarit.UseSuggestInFK", "False")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")

    End Sub

    ''' <summary>
    ''' The namespace set here is the one that GetTypedTableSchema and GetTypedDataSetSchema
    ''' publish, and the table is added under the name that InitVars looks up.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "vwReportCheckOutCompanyDataSet"
        Me.Namespace = "http://www.tempuri.org/vwReportCheckOutCompany"
        Me.tableeaTransaction = New eaTransactionDataTable()
        Me.Tables.Add(Me.tableeaTransaction)

    End Sub

End Class

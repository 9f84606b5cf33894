' Defines a typed ADO.NET DataSet with one table, eaMaintenanceOccurs. Its rows hold an
' auto-numbered Int64 key, a description of up to 50 characters, five Int32 fields and two Boolean
' flags, and none of these columns accept nulls. The DataSet builds its schema through InitClass
' and keeps a cached reference to its typed table. InitVars refreshes that reference, and the
' table's column references, whenever a table or relation is removed, after cloning and after XML
' or ISerializable deserialization. The nested table class creates the columns, the primary key
' and typed row events. The row class wraps each column in a typed property with null checks, and
' the event args class carries the typed row to handlers.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable()> _
Public Class eaMaintenanceOccursDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the typed table. InitVars reassigns it by looking the table up by name,
    ''' so it becomes Nothing if that table is removed or was missing from a schema that was read
    ''' in.
    ''' </summary>
    Private tableeaMaintenanceOccurs As eaMaintenanceOccursDataTable

    ''' <summary>
    ''' Returns the cached field rather than doing a fresh lookup, so it reflects the Tables
    ''' collection only as of the last InitVars call. Content visibility makes designers persist the
    ''' table's contents instead of the reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMaintenanceOccurs() As eaMaintenanceOccursDataTable
        Get
            Return Me.tableeaMaintenanceOccurs
        End Get
    End Property

    ''' <summary>
    ''' Schema setup runs between BeginInit and EndInit so the column and constraint work counts as
    ''' initialization. The collection handlers are attached only after InitClass, so building the
    ''' schema never calls SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One delegate serves both the Tables and the Relations collections. SchemaChanged reacts
        ' only to removals, so the adds made during construction would be ignored either way.
        Dim schemaChangedDelegate As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedDelegate
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedDelegate
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Stored in a private field that defaults to IncludeSchema, so serialized output carries its
    ''' schema unless a caller switches to ExcludeSchema. In that case the reading side falls back
    ''' on the existing typed schema instead of rebuilding one from the stream.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(Value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Shadowed only to add the Hidden designer attribute. Callers get the base collection
    ''' unchanged, so adding or removing tables through it still raises the CollectionChanged event
    ''' that SchemaChanged listens to.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Same as Tables: the base collection with a Hidden designer attribute. Removing a relation
    ''' here also triggers InitVars through SchemaChanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' DefaultValue(True) lets designers treat True as the default and persist only False. Reads
    ''' and writes go straight to the base property, which enforces or suspends the table's unique
    ''' and not-null checks.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Overloads Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(Value As Boolean)
            MyBase.EnforceConstraints = Value
        End Set
    End Property

    ''' <summary>
    ''' Overrides the base hook used to build the derived schema without running the public
    ''' constructor. It calls only InitClassBase (name, namespace and typed table), so the
    ''' DataSet-level extended properties from InitClass are absent on this path.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone copies the schema into a new instance of this type. InitVars then rebinds the
    ''' copy's cached table field, and that table's column fields, by name to the tables the copy
    ''' actually holds, so the copy never reports another instance's table.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim ds As eaMaintenanceOccursDataSet = CType(MyBase.Clone, eaMaintenanceOccursDataSet)
        ds.InitVars()
        Return ds
    End Function

    ''' <summary>
    ''' Returning False for tables and relations keeps designers from writing them out as separate
    ''' collections, since every constructor path recreates them from the typed schema.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The typed table property follows the same rule and is never persisted by the designer.
    ''' </summary>
    Private Function ShouldSerializeeaMaintenanceOccurs() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads XML produced by this type's serialization. Under IncludeSchema the stream's own schema
    ''' wins: Reset empties this instance, a plain DataSet reads the schema and rows, the table (if
    ''' present) is wrapped as the typed table, the DataSet-level settings are copied across, and
    ''' Merge brings in the columns and rows. InitVars runs last so the cached fields bind to the
    ''' merged columns.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' The mode is read from the incoming XML itself, not from this instance's
        ' SchemaSerializationMode property.
        If DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema Then
            ' Clears the table made by the constructor. Without this, adding the same-named typed
            ' table below would fail with a duplicate table name.
            Me.Reset()
            Dim ds As New System.Data.DataSet
            ds.ReadXml(reader)
            If (ds.Tables("eaMaintenanceOccurs") IsNot Nothing) Then
                ' The typed table constructor copies only table-level settings such as prefix and
                ' display expression, not columns. The columns arrive through the Merge further
                ' down.
                MyBase.Tables.Add(New eaMaintenanceOccursDataTable(ds.Tables("eaMaintenanceOccurs")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' With preserveChanges False, incoming values replace current ones, and
            ' MissingSchemaAction.Add creates any column, table or relation not yet present. For
            ' example, a stream that defines the nine eaMaintenanceOccurs columns yields a typed
            ' table with those nine columns only after this call.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' The extended properties set by InitClass are kept when reading into the existing
            ' schema.
            Me.ReadXml(reader)
            ' Refreshes the cached table and column fields after reading, as the schema path does,
            ' so the row properties resolve columns that exist in this instance.
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Round-trips the DataSet's own XSD through memory. WriteXmlSchema fills the stream, and
    ''' XmlSchema.Read parses it back into an object model. The Nothing validation handler means
    ''' schema errors surface as exceptions rather than callbacks.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' Writing leaves the stream positioned at its end. Rewinding to 0 lets the reader start at
        ' the first byte; without it Read would find no content.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Convenience overload that refreshes both the DataSet's table field and the table's own
    ''' column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by name and casts it. A missing table leaves the field Nothing and skips
    ''' column binding, while a same-named table that is not an eaMaintenanceOccursDataTable makes
    ''' the cast throw InvalidCastException. The binary deserialization path passes initTable False
    ''' to refresh only the table reference.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableeaMaintenanceOccurs = CType(MyBase.Tables("eaMaintenanceOccurs"), eaMaintenanceOccursDataTable)
        If (initTable = True) Then
            If (Not (Me.tableeaMaintenanceOccurs) Is Nothing) Then
                Me.tableeaMaintenanceOccurs.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles change events from both Tables and Relations but acts only on Remove. It re-runs
    ''' InitVars so the cached field lets go of a removed table instead of pointing at a table no
    ''' longer in the collection; Add and Refresh events are ignored.
    ''' </summary>
    Private Sub SchemaChanged( _
                                ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Describes this DataSet to XML schema tooling. The full schema of a newly constructed
    ''' instance is added to the caller's set, and the returned complex type is a sequence with a
    ''' single wildcard element in that instance's namespace. As a result, the actual element
    ''' structure comes from the added schema rather than from this type.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema( _
                                                   ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As New eaMaintenanceOccursDataSet
        Dim type As New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As New System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As New System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Handler signature shared by the table's four typed row events. The args carry the typed row
    ''' and the DataRowAction that triggered the event.
    ''' </summary>
    Public Delegate Sub eaMaintenanceOccursRowChangeEventHandler( _
                                    ByVal sender As Object, ByVal e As eaMaintenanceOccursRowChangeEvent)

    ''' <summary>
    ''' Deserialization constructor. Passing False as the third base argument stops the base from
    ''' building the schema itself. For the binary format the base restores the tables, so only the
    ''' table field is rebound and the handlers attached. For XML, the schema string saved under
    ''' XmlSchema is applied first, and GetSerializationData then loads the rows into it.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        Dim strSchema As String
        ' Binary format: the tables already exist after the base constructor, so only the
        ' top-level reference is rebound (InitVars(False)) and the removal handlers are attached
        ' before returning early.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedDelegate As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedDelegate
            AddHandler Me.Relations.CollectionChanged, schemaChangedDelegate
            Return
        End If
        ' The XML path depends on the schema text stored under the XmlSchema key; if the key is
        ' absent, GetValue throws.
        strSchema = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' IncludeSchema rebuilds the typed table from the stored schema in the same sequence
        ' ReadXmlSerializable uses. Here ReadXmlSchema brings in structure only, and the rows are
        ' loaded later by GetSerializationData.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Data.DataSet = New Data.DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (ds.Tables("eaMaintenanceOccurs") IsNot Nothing) Then
                MyBase.Tables.Add(New eaMaintenanceOccursDataTable(ds.Tables("eaMaintenanceOccurs")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' ExcludeSchema: the stored schema text is read directly into this instance instead of
            ' being rebuilt into a typed table through a plain DataSet.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows into the schema built above. It has to come after the schema
        ' steps, because rows can only be placed in columns that already exist.
        Me.GetSerializationData(info, context)
        ' Handlers are attached only now, so neither the schema rebuild nor the data load above
        ' calls SchemaChanged.
        Dim schemaChangedDelegate2 As ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedDelegate2
        AddHandler Me.Relations.CollectionChanged, schemaChangedDelegate2
    End Sub

    ''' <summary>
    ''' Builds the base schema, then records descriptive extended properties on the DataSet. These
    ''' string pairs are written out with the schema but change nothing about how rows are stored or
    ''' validated. Each key can be added once only, so running this twice on one instance would
    ''' throw on the first duplicate key.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()

        Me.ExtendedProperties.Add("DataAdapterName", "eaMaintenanceOccursDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2064")
        Me.ExtendedProperties.Add("DataSetName", "eaMaintenanceOccursDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IeaMaintenanceOccursDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "eaMaintenanceOccurs")
        Me.ExtendedProperties.Add("ObjectDescription", "eaMaintenanceOccurs")
        Me.ExtendedProperties.Add("ObjectType", "BusinessComponent")
        Me.ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("Deklarit.ShowGroupBy", "False")
        Me.ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    ''' <summary>
    ''' Used by both the public constructor and InitializeDerivedDataSet, so both paths get the same
    ''' name, namespace and typed table. The table's constructor creates its columns and key before
    ''' it is added here.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "eaMaintenanceOccursDataSet"
        ' Both schema helpers read this namespace from a new instance: it becomes the wildcard
        ' namespace in GetTypedDataSetSchema and the fixed namespace attribute in
        ' GetTypedTableSchema.
        Me.Namespace = "http://www.tempuri.org/eaMaintenanceOccurs"
        Me.tableeaMaintenanceOccurs = New eaMaintenanceOccursDataTable
        MyBase.Tables.Add(Me.tableeaMaintenanceOccurs)
    End Sub

    ''' <summary>
    ''' Typed table with nine columns keyed on MaintenanceOccursID. It enumerates its rows directly
    ''' and re-raises the base row events as typed events. When the table is built from scratch its
    ''' column fields come from InitClass; when built from another source they come from InitVars.
    ''' The row class reads them through the public column properties.
    ''' </summary>
    <System.Serializable()> _
    Public Class eaMaintenanceOccursDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references used by every row property. They stay Nothing until InitClass
        ''' or InitVars assigns them.
        ''' </summary>
        Private columnMaintenanceOccursID As DataColumn

        Private columnMaintenanceOccursDescription As DataColumn

        Private columnMaintenanceOccursNoOfDays As DataColumn

        Private columnMaintenanceOccursNoOfMonths As DataColumn

        Private columnMaintenanceOccursIsActive As DataColumn

        Private columnMaintenanceOccursDayOfTheWeek As DataColumn

        Private columnMaintenanceOccursNoOfWeeks As DataColumn

        Private columnMaintenanceOccursUseMonthMethod1 As DataColumn

        Private columnMaintenanceOccursTabSelected As DataColumn

        ''' <summary>
        ''' The name is set before InitClass, so the columns and key are created on a table already
        ''' called eaMaintenanceOccurs. The DataSet's InitVars relies on that name to find this
        ''' table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMaintenanceOccurs"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings from a plain table read from XML, leaving the columns
        ''' to a later Merge. CaseSensitive, Locale and Namespace are copied only when they differ
        ''' from the owning DataSet, so settings that match keep following the DataSet; Locale is
        ''' compared by culture name. The source table must belong to a DataSet, since every
        ''' comparison reads table.DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As Data.DataTable)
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
        ''' Reads Rows.Count directly, so rows marked Deleted but not yet accepted are still
        ''' counted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional access into Rows, cast to the typed row. An index outside 0 to Count - 1
        ''' throws IndexOutOfRangeException from the row collection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As eaMaintenanceOccursRow
            Get
                Return CType(Me.Rows(index), eaMaintenanceOccursRow)
            End Get
        End Property

        Public Event eaMaintenanceOccursRowChanged As eaMaintenanceOccursRowChangeEventHandler

        Public Event eaMaintenanceOccursRowChanging As eaMaintenanceOccursRowChangeEventHandler

        Public Event eaMaintenanceOccursRowDeleted As eaMaintenanceOccursRowChangeEventHandler

        Public Event eaMaintenanceOccursRowDeleting As eaMaintenanceOccursRowChangeEventHandler

        ''' <summary>
        ''' Hands out the row collection's enumerator, so a For Each over the table visits every
        ''' row, including rows marked Deleted, as Object values that are eaMaintenanceOccursRow
        ''' instances.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' After the base clone copies the structure, InitVars rebinds the column fields by name to
        ''' the columns the copy actually holds. This keeps the copy's row properties reading its
        ''' own columns.
        ''' </summary>
        Public Overrides Function Clone() As Data.DataTable
            Dim cln As eaMaintenanceOccursDataTable = CType(MyBase.Clone, eaMaintenanceOccursDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adds a row obtained from NeweaMaintenanceOccursRow. Every column other than the
        ''' auto-numbered key starts at DBNull and rejects nulls, so adding a row before all eight
        ''' of those columns are set fails with NoNullAllowedException.
        ''' </summary>
        Public Sub AddeaMaintenanceOccursRow(ByVal row As eaMaintenanceOccursRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row created through NewRowFromBuilder. The key already holds the next
        ''' auto-increment value at this point, so discarding the row still uses up that number: two
        ''' calls followed by adding only the second row gives a key of -2 in a fresh table.
        ''' </summary>
        Public Function NeweaMaintenanceOccursRow() As eaMaintenanceOccursRow
            Return CType(Me.NewRow, eaMaintenanceOccursRow)
        End Function

        ''' <summary>
        ''' Every NewRow on this table goes through here, which is why the casts to
        ''' eaMaintenanceOccursRow in this file succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Data.DataRowBuilder) As Data.DataRow
            Return New eaMaintenanceOccursRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row type to use when it creates typed row arrays, such as the
        ''' results of Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMaintenanceOccursRow)
        End Function

        ''' <summary>
        ''' Rows.Remove drops the row from the collection outright. The row's Delete, by contrast,
        ''' would leave it marked Deleted so a later update could still act on it.
        ''' </summary>
        Public Sub RemoveeaMaintenanceOccursRow(ByVal row As eaMaintenanceOccursRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes this table to XML schema tooling. The caller's set receives the DataSet
        ''' schema, and the returned type is a sequence of any number of elements from the XML
        ''' Schema namespace (the inline schema) followed by at least one diffgram element, both
        ''' processed laxly. Fixed namespace and tableTypeName attributes identify the typed table.
        ''' Decimal.MaxValue stands in for an unbounded MaxOccurs.
        ''' </summary>
        Public Shared Function GetTypedTableSchema( _
                                                     ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As New System.Xml.Schema.XmlSchemaSequence
            Dim ds As New eaMaintenanceOccursDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaMaintenanceOccursDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' Table-level deserialization: the base restores the columns and rows, then InitVars binds
        ''' the column fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' The column accessors return the fields bound by InitClass or InitVars. Every row
        ''' property indexes the row through them, so a field left Nothing makes that row property
        ''' fail instead of reading a value.
        ''' </summary>
        Public ReadOnly Property MaintenanceOccursIDColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursID
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursDescriptionColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursDescription
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursNoOfDaysColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursNoOfDays
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursNoOfMonthsColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursNoOfMonths
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursIsActiveColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursIsActive
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursDayOfTheWeekColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursDayOfTheWeek
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursNoOfWeeksColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursNoOfWeeks
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursUseMonthMethod1Column() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursUseMonthMethod1
            End Get
        End Property

        Public ReadOnly Property MaintenanceOccursTabSelectedColumn() As Data.DataColumn
            Get
                Return Me.columnMaintenanceOccursTabSelected
            End Get
        End Property

        ''' <summary>
        ''' Creates, fills and adds a row in one call, leaving the key to auto-increment. In a
        ''' freshly built table the first row added this way gets MaintenanceOccursID -1 and the
        ''' next gets -2. All eight settable columns are filled before Add, so the not-null checks
        ''' pass. A description longer than 50 characters throws during assignment, before the row
        ''' is added.
        ''' </summary>
        Public Function AddeaMaintenanceOccursRow( _
                                                    ByVal maintenanceOccursDescription As String, _
                                                    ByVal maintenanceOccursNoOfDays As Integer, _
                                                    ByVal maintenanceOccursNoOfMonths As Integer, _
                                                    ByVal maintenanceOccursIsActive As Boolean, _
                                                    ByVal maintenanceOccursDayOfTheWeek As Integer, _
                                                    ByVal maintenanceOccursNoOfWeeks As Integer, _
                                                    ByVal maintenanceOccursUseMonthMethod1 As Boolean, _
                                                    ByVal maintenanceOccursTabSelected As Integer) As eaMaintenanceOccursRow
            Dim row As eaMaintenanceOccursRow = CType(Me.NewRow, eaMaintenanceOccursRow)
            row("MaintenanceOccursDescription") = maintenanceOccursDescription
            row("MaintenanceOccursNoOfDays") = maintenanceOccursNoOfDays
            row("MaintenanceOccursNoOfMonths") = maintenanceOccursNoOfMonths
            row("MaintenanceOccursIsActive") = maintenanceOccursIsActive
            row("MaintenanceOccursDayOfTheWeek") = maintenanceOccursDayOfTheWeek
            row("MaintenanceOccursNoOfWeeks") = maintenanceOccursNoOfWeeks
            row("MaintenanceOccursUseMonthMethod1") = maintenanceOccursUseMonthMethod1
            row("MaintenanceOccursTabSelected") = maintenanceOccursTabSelected
            Me.Rows.Add(row)
            Return row
        End Function

        ''' <summary>
        ''' Relies on the primary key set in InitClass and returns Nothing when no row has the given
        ''' key. Rows created in this table carry negative keys (-1, -2 and so on), so they are
        ''' found by those values.
        ''' </summary>
        Public Function FindByMaintenanceOccursID( _
                                                    ByVal maintenanceOccursID As Long) As eaMaintenanceOccursRow
            Return CType(Me.Rows.Find(New Object() {maintenanceOccursID}), eaMaintenanceOccursRow)
        End Function

        ''' <summary>
        ''' Binds each field by column name to whatever column exists. A name that is missing leaves
        ''' its field Nothing instead of failing at this point.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMaintenanceOccursID = Me.Columns("MaintenanceOccursID")
            Me.columnMaintenanceOccursDescription = Me.Columns("MaintenanceOccursDescription")
            Me.columnMaintenanceOccursNoOfDays = Me.Columns("MaintenanceOccursNoOfDays")
            Me.columnMaintenanceOccursNoOfMonths = Me.Columns("MaintenanceOccursNoOfMonths")
            Me.columnMaintenanceOccursIsActive = Me.Columns("MaintenanceOccursIsActive")
            Me.columnMaintenanceOccursDayOfTheWeek = Me.Columns("MaintenanceOccursDayOfTheWeek")
            Me.columnMaintenanceOccursNoOfWeeks = Me.Columns("MaintenanceOccursNoOfWeeks")
            Me.columnMaintenanceOccursUseMonthMethod1 = Me.Columns("MaintenanceOccursUseMonthMethod1")
            Me.columnMaintenanceOccursTabSelected = Me.Columns("MaintenanceOccursTabSelected")
        End Sub

        ''' <summary>
        ''' Builds the nine columns in a fixed order, all non-null, and sets the primary key last,
        ''' after MaintenanceOccursID is in Columns. The extended properties attached to each column
        ''' and to the table are descriptive strings that travel with the schema but do not
        ''' constrain data. Calling this on a table that already has these columns throws, because
        ''' column names must be unique.
        ''' </summary>
        Public Sub InitClass()
            Me.columnMaintenanceOccursID = New DataColumn("MaintenanceOccursID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursID.AllowDBNull = False
            Me.columnMaintenanceOccursID.Caption = "MaintenanceOccurs ID"
            Me.columnMaintenanceOccursID.Unique = True
            ' Auto-numbering counts down from -1 (-1, -2, -3 and so on), so keys created in this
            ' table stay negative and can never equal a positive key loaded into it.
            Me.columnMaintenanceOccursID.AutoIncrement = True
            Me.columnMaintenanceOccursID.AutoIncrementSeed = -1
            Me.columnMaintenanceOccursID.AutoIncrementStep = -1
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("IsKey", "true")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Description", "MaintenanceOccurs ID")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Length", "12")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursID.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursID")
            Me.Columns.Add(Me.columnMaintenanceOccursID)
            Me.columnMaintenanceOccursDescription = New DataColumn("MaintenanceOccursDescription", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursDescription.AllowDBNull = False
            Me.columnMaintenanceOccursDescription.Caption = "MaintenanceOccurs Description"
            ' DataColumn enforces MaxLength on assignment, so a 51-character description throws
            ' instead of being cut short.
            Me.columnMaintenanceOccursDescription.MaxLength = 50
            ' The DBNull default together with AllowDBNull False leaves a new row without a usable
            ' description until one is assigned. Every later column follows the same pattern.
            Me.columnMaintenanceOccursDescription.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Description", "MaintenanceOccurs Description")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Length", "50")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursDescription.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursDescription")
            Me.Columns.Add(Me.columnMaintenanceOccursDescription)
            Me.columnMaintenanceOccursNoOfDays = New DataColumn("MaintenanceOccursNoOfDays", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfDays.AllowDBNull = False
            Me.columnMaintenanceOccursNoOfDays.Caption = "MaintenanceOccurs No Of Days"
            Me.columnMaintenanceOccursNoOfDays.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Description", "MaintenanceOccurs No Of Days")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Length", "5")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursNoOfDays.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursNoOfDays")
            Me.Columns.Add(Me.columnMaintenanceOccursNoOfDays)
            Me.columnMaintenanceOccursNoOfMonths = New DataColumn("MaintenanceOccursNoOfMonths", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfMonths.AllowDBNull = False
            Me.columnMaintenanceOccursNoOfMonths.Caption = "MaintenanceOccurs No Of Months"
            Me.columnMaintenanceOccursNoOfMonths.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Description", "MaintenanceOccurs No Of Months")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Length", "5")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursNoOfMonths.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursNoOfMonths")
            Me.Columns.Add(Me.columnMaintenanceOccursNoOfMonths)
            ' A new row holds DBNull here, not False, until a value is assigned, and a row still
            ' holding DBNull cannot be added.
            Me.columnMaintenanceOccursIsActive = New DataColumn("MaintenanceOccursIsActive", GetType(System.Boolean), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursIsActive.AllowDBNull = False
            Me.columnMaintenanceOccursIsActive.Caption = "Maintenace Is Active"
            Me.columnMaintenanceOccursIsActive.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Description", "Maintenace Is Active")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Length", "1")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursIsActive.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursIsActive")
            Me.Columns.Add(Me.columnMaintenanceOccursIsActive)
            ' Stored as a plain Int32 with no range set on the column, so any integer is accepted.
            Me.columnMaintenanceOccursDayOfTheWeek = New DataColumn("MaintenanceOccursDayOfTheWeek", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursDayOfTheWeek.AllowDBNull = False
            Me.columnMaintenanceOccursDayOfTheWeek.Caption = "Maintenace Occurs Day Of The Week"
            Me.columnMaintenanceOccursDayOfTheWeek.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Description", "Maintenace Occurs Day Of The Week")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Length", "5")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursDayOfTheWeek.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursDayOfTheWeek")
            Me.Columns.Add(Me.columnMaintenanceOccursDayOfTheWeek)
            Me.columnMaintenanceOccursNoOfWeeks = New DataColumn("MaintenanceOccursNoOfWeeks", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursNoOfWeeks.AllowDBNull = False
            Me.columnMaintenanceOccursNoOfWeeks.Caption = "Maintenance Occurs No Of Weeks"
            Me.columnMaintenanceOccursNoOfWeeks.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Description", "Maintenance Occurs No Of Weeks")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Length", "5")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursNoOfWeeks.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursNoOfWeeks")
            Me.Columns.Add(Me.columnMaintenanceOccursNoOfWeeks)
            ' Second Boolean column, with the same rule as IsActive: DBNull at first and must be
            ' set before the row can be added.
            Me.columnMaintenanceOccursUseMonthMethod1 = New DataColumn("MaintenanceOccursUseMonthMethod1", GetType(System.Boolean), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursUseMonthMethod1.AllowDBNull = False
            Me.columnMaintenanceOccursUseMonthMethod1.Caption = "Maintenance Occurs Use Month Method1"
            Me.columnMaintenanceOccursUseMonthMethod1.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Description", "Maintenance Occurs Use Month Method1")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Length", "1")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursUseMonthMethod1.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursUseMonthMethod1")
            Me.Columns.Add(Me.columnMaintenanceOccursUseMonthMethod1)
            ' Last column. Its DBNull default and not-null setting mean a row needs this value set
            ' before it can be added.
            Me.columnMaintenanceOccursTabSelected = New DataColumn("MaintenanceOccursTabSelected", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnMaintenanceOccursTabSelected.AllowDBNull = False
            Me.columnMaintenanceOccursTabSelected.Caption = "Maintenance Occurs Tab Selected"
            Me.columnMaintenanceOccursTabSelected.DefaultValue = Convert.DBNull
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Description", "Maintenance Occurs Tab Selected")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Length", "5")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceOccursTabSelected.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceOccursTabSelected")
            Me.Columns.Add(Me.columnMaintenanceOccursTabSelected)
            ' Setting the key adds a unique constraint on MaintenanceOccursID and enables
            ' Rows.Find, which FindByMaintenanceOccursID relies on.
            Me.PrimaryKey = New DataColumn() {Me.columnMaintenanceOccursID}
            ' Table-level extended properties. Like the column ones they are descriptive only, and
            ' none of them blocks inserts, updates or deletes on this table.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "eaMaintenanceOccurs")
            Me.ExtendedProperties.Add("Description", "eaMaintenanceOccurs")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.DefaultSortString", "")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        ''' <summary>
        ''' Calls the base first, so untyped RowChanged handlers run before the typed event. The
        ''' typed event is raised only when a handler is attached, checked through the event's
        ''' hidden backing field, so no args object is built when nobody is listening.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaMaintenanceOccursRowChangedEvent) Is Nothing) Then
                RaiseEvent eaMaintenanceOccursRowChanged(Me, New eaMaintenanceOccursRowChangeEvent(CType(e.Row, eaMaintenanceOccursRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a change is applied. An exception thrown by a typed handler propagates out
        ''' of the change in progress and so can stop it.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaMaintenanceOccursRowChangingEvent) Is Nothing) Then
                RaiseEvent eaMaintenanceOccursRowChanging(Me, New eaMaintenanceOccursRowChangeEvent(CType(e.Row, eaMaintenanceOccursRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised after deletion, when the row is in the Deleted state. At that point its current
        ''' values can no longer be read, only its original ones.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaMaintenanceOccursRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaMaintenanceOccursRowDeleted(Me, New eaMaintenanceOccursRowChangeEvent(CType(e.Row, eaMaintenanceOccursRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before deletion, while the row's current values are still readable. An exception
        ''' from a handler propagates out of the delete call.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaMaintenanceOccursRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaMaintenanceOccursRowDeleting(Me, New eaMaintenanceOccursRowChangeEvent(CType(e.Row, eaMaintenanceOccursRow), e.Action))
            End If
        End Sub

    End Class


    ''' <summary>
    ''' Typed row. Each property reads or writes one column through the table's column accessors.
    ''' Every non-key column has an IsNull and SetNull pair that lets callers test for or store
    ''' DBNull without casting.
    ''' </summary>
    Public Class eaMaintenanceOccursRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' The owning typed table, cast once in the constructor. A row never changes tables, so
        ''' this reference stays valid for the row's lifetime.
        ''' </summary>
        Private tableeaMaintenanceOccurs As eaMaintenanceOccursDataTable

        ''' <summary>
        ''' Rows are created only through the table's NewRowFromBuilder, so the builder always comes
        ''' from an eaMaintenanceOccursDataTable and the cast succeeds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMaintenanceOccurs = CType(Me.Table, eaMaintenanceOccursDataTable)
        End Sub

        ''' <summary>
        ''' The key getter casts directly with no Try block, so a DBNull key throws
        ''' InvalidCastException rather than StrongTypingException. Setting a key that another row
        ''' in the table already uses breaks the unique constraint.
        ''' </summary>
        Public Property MaintenanceOccursID() As Long
            Get
                Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursIDColumn), Long)
            End Get
            Set(ByVal Value As Long)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The key has an IsNull check but no matching SetNull method.
        ''' </summary>
        Public Function IsMaintenanceOccursIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursIDColumn)
        End Function
                ''' <summary>
                ''' Casting DBNull to String throws InvalidCastException, which is rethrown as
                ''' StrongTypingException with the original as its inner exception. Checking
                ''' IsMaintenanceOccursDescriptionNull first avoids the exception.
                ''' </summary>
                Public Property MaintenanceOccursDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursDescriptionColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursDescriptionColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull. Since the column rejects nulls, a row left in this state fails whenever
        ''' the not-null constraint is checked.
        ''' </summary>
        Public Sub SetMaintenanceOccursDescriptionNull()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursDescriptionColumn) = Convert.DBNull
        End Sub
                ''' <summary>
                ''' Same getter pattern as the description. A missing value is never reported as 0;
                ''' the StrongTypingException is the only signal.
                ''' </summary>
                Public Property MaintenanceOccursNoOfDays() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfDaysColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursNoOfDays because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfDaysColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursNoOfDaysNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfDaysColumn)
        End Function

        Public Sub SetMaintenanceOccursNoOfDaysNull()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfDaysColumn) = Convert.DBNull
        End Sub
                ''' <summary>
                ''' Same pattern as the other integer columns: DBNull throws on read, and any Int32
                ''' is accepted on write.
                ''' </summary>
                Public Property MaintenanceOccursNoOfMonths() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfMonthsColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursNoOfMonths because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfMonthsColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursNoOfMonthsNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfMonthsColumn)
        End Function

        Public Sub SetMaintenanceOccursNoOfMonthsNull()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfMonthsColumn) = Convert.DBNull
        End Sub
                ''' <summary>
                ''' Reading DBNull throws instead of returning False, so callers that want a default
                ''' must test IsMaintenanceOccursIsActiveNull first.
                ''' </summary>
                Public Property MaintenanceOccursIsActive() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursIsActiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursIsActive because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursIsActiveColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursIsActiveNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursIsActiveColumn)
        End Function

        Public Sub SetMaintenanceOccursIsActiveNull()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursIsActiveColumn) = Convert.DBNull
        End Sub
                ''' <summary>
                ''' The setter stores whatever Int32 it is given; neither the row nor the column
                ''' applies a range check.
                ''' </summary>
                Public Property MaintenanceOccursDayOfTheWeek() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursDayOfTheWeekColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursDayOfTheWeek because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursDayOfTheWeekColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursDayOfTheWeekNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursDayOfTheWeekColumn)
        End Function

        Public Sub SetMaintenanceOccursDayOfTheWeekNull()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursDayOfTheWeekColumn) = Convert.DBNull
        End Sub
                ''' <summary>
                ''' Same pattern: DBNull throws on read, and the value is stored as given on write.
                ''' </summary>
                Public Property MaintenanceOccursNoOfWeeks() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfWeeksColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursNoOfWeeks because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfWeeksColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursNoOfWeeksNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfWeeksColumn)
        End Function

        Public Sub SetMaintenanceOccursNoOfWeeksNull()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursNoOfWeeksColumn) = Convert.DBNull
        End Sub
                ''' <summary>
                ''' Like IsActive, DBNull throws on read instead of being treated as False.
                ''' </summary>
                Public Property MaintenanceOccursUseMonthMethod1() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1Column), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursUseMonthMethod1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1Column) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursUseMonthMethod1Null() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1Column)
        End Function

        Public Sub SetMaintenanceOccursUseMonthMethod1Null()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursUseMonthMethod1Column) = Convert.DBNull
        End Sub
                ''' <summary>
                ''' Same integer pattern as the other Int32 columns, with no range check on write.
                ''' </summary>
                Public Property MaintenanceOccursTabSelected() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursTabSelectedColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceOccursTabSelected because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As Integer)
                Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursTabSelectedColumn) = value
            End Set
        End Property

        Public Function IsMaintenanceOccursTabSelectedNull() As Boolean
            Return Me.IsNull(Me.tableeaMaintenanceOccurs.MaintenanceOccursTabSelectedColumn)
        End Function

        Public Sub SetMaintenanceOccursTabSelectedNull()
            Me(Me.tableeaMaintenanceOccurs.MaintenanceOccursTabSelectedColumn) = Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event args built by the table's four On... overrides. The row and action are fixed at
    ''' construction and exposed read-only.
    ''' </summary>
    Public Class eaMaintenanceOccursRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As eaMaintenanceOccursRow

        ''' <summary>
        ''' The kind of change that triggered the event, for example Add, Change, Delete or Commit,
        ''' as passed through from the base table event.
        ''' </summary>
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As eaMaintenanceOccursRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As eaMaintenanceOccursRow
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
End Class

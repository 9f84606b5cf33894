' Holds the rows of a customer report as a strongly typed DataSet with one table, xAddresses, in
' which each row pairs company details with one address. The outer set creates and owns the table.
' The table builds its fifteen columns, hands out typed rows and re-raises the base row events as
' typed events. Each row reads and writes its cells through the column fields of the table it
' belongs to. Whenever the schema is rebuilt from XML, deserialized, cloned or has a table or
' relation removed, InitVars looks the table and its columns up again by name, so the cached
' fields keep matching the live collections. Option Strict Off lets the CType calls in the row
' getters convert late-bound values.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml

''' <summary>
''' The outer typed set. It shares state with its nested types through the tablexAddresses field,
''' and the typed accessors only stay usable while that field points at the table named xAddresses
''' in Tables.
''' </summary>
<Serializable()>  _
Public Class vwReportCustomersDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the typed table. InitClassBase sets it when the set is built, and
    ''' InitVars sets it again by name lookup after anything replaces the table. It becomes Nothing
    ''' when Tables has no table named xAddresses.
    ''' </summary>
    Private tablexAddresses As xAddressesDataTable

    ''' <summary>
    ''' Returns the cached field without looking anything up, so the result is only current if
    ''' InitVars has run since the last schema change. Content visibility lets a designer serialize
    ''' the table's contents instead of replacing the table object.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xAddresses() As xAddressesDataTable
        Get
            Return Me.tablexAddresses
        End Get
    End Property

#Region "Constructors"

    ''' <summary>
    ''' Builds the fixed schema inside BeginInit/EndInit, then starts watching the Tables and
    ''' Relations collections. The handlers are attached after InitClass, so adding the initial
    ''' table does not reach SchemaChanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One delegate instance serves both collections. Either a table removal or a relation
        ' removal leads to the same re-binding in SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Holds the mode that serialization consults. With IncludeSchema, which is the starting value,
    ''' the serialized form carries its own schema. With ExcludeSchema, the reading side must
    ''' rebuild the typed schema itself, as the constructors here do.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return _schemaSerializationMode
        End Get
        Set(ByVal Value As SchemaSerializationMode)
            _schemaSerializationMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for SchemaSerializationMode. The reading paths in ReadXmlSerializable and the
    ''' serialization constructor compare against the mode the base class detects in the input, not
    ''' against this field.
    ''' </summary>
    Dim _schemaSerializationMode As SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Shadows the base collection with Hidden designer visibility so a designer does not write out
    ''' the fixed tables. ShouldSerializeTables supports the same choice. It returns the same base
    ''' collection, so adding or removing through it still fires the handlers attached in the
    ''' constructors.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as Tables: the relations are fixed by this class, so a designer is told not to
    ''' persist them. No relations are created anywhere in this file.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Shadowed only to attach DefaultValue(True) for designers. Reads and writes pass straight
    ''' through to the base property.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds only the core schema (name, namespace and the typed table) when the base class asks
    ''' the derived set to initialise itself. The set-level extended properties that InitClass adds
    ''' are not added on this path.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone creates an instance of this same runtime type, so the CType cannot fail. The
    ''' copy has its own table, and its own typed field has to be pointed at it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As DataSet
        Dim cln As vwReportCustomersDataSet = CType(MyBase.Clone, vwReportCustomersDataSet)
        ' Re-binds the clone's tablexAddresses field, and through InitVars(True) the table's
        ' column fields, to the tables the clone actually holds. Otherwise they could still refer
        ' to objects that belong to another instance.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designer serialization from writing out the table collection, which
    ''' the constructors already rebuild.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Relations get the same treatment as Tables. There are none to persist.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Private ShouldSerialize for the xAddresses property. Returning False keeps a designer from
    ''' persisting the table through that property, matching ShouldSerializeTables.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializexAddresses() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Called when the set is read back from its XML-serialized form. The branch depends on whether
    ''' the incoming XML carries its own schema, as detected by DetermineSchemaSerializationMode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' IncludeSchema branch: the incoming XML defines the schema, so the set is emptied and
        ' rebuilt from a plain DataSet read from the same reader.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the tables built by the constructor so that the Tables.Add below does
            ' not hit a duplicate xAddresses name.
            Me.Reset()
            ' The XML is first read into an untyped DataSet. Its table and properties serve as the
            ' template for the typed rebuild, and its rows are merged in afterwards.
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            ' If the incoming XML has no xAddresses table, no typed table is added. Merge may
            ' still add other tables, and InitVars then leaves tablexAddresses as Nothing.
            If (Not (ds.Tables("xAddresses")) Is Nothing) Then
                ' The copy constructor takes only table-level settings, not columns. This empty
                ' typed table sits under the right name so that the Merge below fills in its
                ' columns and rows.
                Me.Tables.Add(New xAddressesDataTable(ds.Tables("xAddresses")))
            End If
            ' Copies set-level settings from the parsed set so the rebuilt set matches what was
            ' serialized rather than the defaults set in InitClassBase.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' Copied before Merge, so constraints from the source are enforced, or not, while the
            ' rows arrive.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add creates any column or table that exists only in the source.
            ' This is how the empty typed table gains its columns here. Passing False for
            ' preserveChanges lets incoming values replace existing ones.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Runs last, because the column fields can only be found by name once Merge has
            ' created the columns.
            Me.InitVars()
        Else
            ' This path keeps the existing typed table and reads data into its schema. The
            ' entries InitClass put here (DataAdapterName, ObjectName and the rest) are kept.
            Me.ReadXml(reader)
            ' ReadXml can replace or extend the table and its columns, so the cached table and
            ' column fields are looked up again afterwards.
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces the set's schema as an XmlSchema object by writing the XSD text into memory and
    ''' parsing it back.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The stream is rewound after writing. Reading from the end position would find no schema
        ' content.
        stream.Position = 0
        ' Passing Nothing as the validation handler makes schema errors surface as exceptions
        ' instead of being reported through a callback.
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Default form used after Clone, XML reads and schema removals: it re-binds the set's field
    ''' and also the table's column fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' initTable chooses whether the table's column fields are re-bound as well. The binary
    ''' deserialization path passes False and only needs the set-level field refreshed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. A missing table gives Nothing. A table of that name that is
        ' not an xAddressesDataTable makes this CType throw an InvalidCastException, so the table
        ' under this name must always be the typed class.
        Me.tablexAddresses = CType(Me.Tables("xAddresses"), xAddressesDataTable)
        If (initTable = True) Then
            ' Guards the case where the table was removed or never read back, so a schema without
            ' xAddresses leaves the field Nothing instead of failing.
            If (Not (Me.tablexAddresses) Is Nothing) Then
                Me.tablexAddresses.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Listens on both Tables and Relations. Only removals matter, because a removal can drop the
    ''' table the cached fields point at. Adds and refreshes are ignored here, and the read paths
    ''' call InitVars themselves.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Example: calling Tables.Remove("xAddresses") raises Remove, InitVars finds no table of
        ' that name, and the xAddresses property returns Nothing from then on.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Shared helper that describes the set as an XML schema type. It adds the full schema of a
    ''' freshly built instance to the caller's schema set, and returns a complex type whose only
    ''' particle is a wildcard element in the set's namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' A new instance is built only for its schema and namespace. Its constructor runs
        ' InitClass, so the schema always reflects the fixed typed layout, never the state of
        ' another instance.
        Dim ds As vwReportCustomersDataSet = New vwReportCustomersDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        ' The caller's XmlSchemaSet receives the full XSD. The returned type only points into it
        ' through the wildcard.
        xs.Add(ds.GetSchemaSerializable)
        ' The wildcard lets the real element defined in the added schema stand in for the set's
        ' content, matched by namespace.
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Signature of the four typed row events on xAddressesDataTable. The handler receives the
    ''' typed row and the DataRowAction in one argument object.
    ''' </summary>
    Public Delegate Sub xAddressesRowChangeEventHandler(ByVal sender As Object, ByVal e As xAddressesRowChangeEvent)

    ''' <summary>
    ''' Deserialization constructor. Passing False for constructSchema stops the base class from
    ''' building the schema, because this constructor chooses how to restore it from the serialized
    ''' form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' Binary path: the base class has already restored tables and data. Only the set's table
        ' field is refreshed and the schema watchers are attached, and the table's own
        ' deserialization constructor calls its InitVars.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            ' The handlers are attached here as well as in the parameterless constructor, because
            ' a deserialized instance never runs that constructor.
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returns early so the XML-format restore below does not run on a binary-serialized
            ' instance.
            Return
        End If
        ' XML-format path: the schema travels as an XSD string under the key XmlSchema, and the
        ' data is restored separately by GetSerializationData.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' With IncludeSchema the typed table is rebuilt from the serialized schema, following the
        ' same steps as ReadXmlSerializable but reading only the schema.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ' Only the schema is read into the untyped set, so the Merge below brings in columns
            ' and tables, not rows.
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("xAddresses")) Is Nothing) Then
                Me.Tables.Add(New xAddressesDataTable(ds.Tables("xAddresses")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging a schema-only set adds the xAddresses columns to the empty typed table
            ' through MissingSchemaAction.Add. The InitVars call after it can then find them by
            ' name.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' ExcludeSchema path: the schema string is read directly into this set, and InitVars
            ' is not called on this branch.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data from the serialization info into whichever schema the branch above
        ' produced. It has to come after the schema is in place.
        Me.GetSerializationData(info, context)
        ' Watchers are attached last, so building the schema during deserialization never reaches
        ' SchemaChanged.
        Dim schemaChangedHandler2 As System.ComponentModel.CollectionChangeEventHandler = New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler2
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler2
    End Sub

#End Region 'Constructors

#Region "Private Functions"

    ''' <summary>
    ''' Builds the full schema for a new instance: the core layout from InitClassBase plus
    ''' descriptive extended properties on the set. PropertyCollection rejects duplicate keys, so
    ''' this must run exactly once per instance, as the parameterless constructor does.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.InitClassBase()
        ' Metadata entries only: DataSet behaviour does not change with them. They do travel with
        ' the set's schema when it is written out.
        Me.ExtendedProperties.Add("DataAdapterName", "vwReportCustomersDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2116")
        Me.ExtendedProperties.Add("DataSetName", "vwReportCustomersDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwReportCustomersDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "vwReportCustomers")
        Me.ExtendedProperties.Add("ObjectDescription", "vwReportCustomers")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "xAddresses")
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
    ''' Core schema shared by InitClass and InitializeDerivedDataSet: the set name, the XML
    ''' namespace and the single typed table. DataSetName and Namespace here decide the element
    ''' names and namespace used when the set is serialized to XML.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClassBase()
        Me.DataSetName = "vwReportCustomersDataSet"
        Me.Namespace = "http://www.tempuri.org/vwReportCustomers"
        ' The typed table's constructor builds all columns, so the table is complete before it
        ' joins the set. The field is assigned before Tables.Add so it is set even before any
        ' lookup.
        Me.tablexAddresses = New xAddressesDataTable()
        ' Adding a second table named xAddresses would throw, which is why the read paths call
        ' Reset before adding their own copy.
        Me.Tables.Add(Me.tablexAddresses)
    End Sub

#End Region 'Private Functions

#Region "Strongly typed tables and rows"

#Region "xAddressesDataTable"

    ''' <summary>
    ''' Typed table for the report rows. It builds its fixed columns, keeps a field per column for
    ''' fast typed access, creates xAddressesRow instances through NewRowFromBuilder, and implements
    ''' IEnumerable over its rows so For Each works directly on the table.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Serializable()> _
    Public Class xAddressesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

#Region "Member Variables"

        ''' <summary>
        ''' Column fields. InitClass fills them when the table is built, and InitVars fills them
        ''' again by name after cloning or deserializing. A field is Nothing whenever the live
        ''' schema lacks that column name.
        ''' </summary>
        Private columnCompanyID As DataColumn
        Private columnCompanyCode As DataColumn
        Private columnCompanyName As DataColumn
        Private columnCompanyABN As DataColumn
        Private columnCompanyDate As DataColumn
        Private columnCompanyIsActive As DataColumn
        Private columnCompanyNote As DataColumn
        Private columnCompanyTypeName As DataColumn
        Private columnCompanyWebsite As DataColumn
        Private columnAddressLine1 As DataColumn
        Private columnAddressLine2 As DataColumn
        Private columnSuburbName As DataColumn
        Private columnPostcodeNumber As DataColumn
        Private columnStateName As DataColumn
        Private columnCountryName As DataColumn

#End Region 'Member Variables

#Region "Public Methods"

        ''' <summary>
        ''' Builds a complete standalone table. TableName is set first, then all columns are added
        ''' inside BeginInit/EndInit.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "xAddresses"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copy constructor used only by the set's read paths. It takes the name and table-level
        ''' settings from an untyped table but adds no columns, because the caller's Merge supplies
        ''' them. The source table must belong to a DataSet, since its DataSet settings are read.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' CaseSensitive, Locale and Namespace are copied only when the source table overrode
            ' its set's value. When they match, the new table keeps inheriting these settings from
            ' the set it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through ToString, which gives the culture name, so two cultures
            ' with the same name count as equal and nothing is copied.
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix, MinimumCapacity and DisplayExpression are copied unconditionally, because
            ' they are not inherited from the set.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Hidden from property browsers. It reports the same number as Rows.Count.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Default indexer: table(0) gives the first row, already cast. The cast holds because
        ''' NewRowFromBuilder only creates xAddressesRow instances, and an index outside 0 to Count
        ''' minus 1 fails inside Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As xAddressesRow
            <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
            Get
                Return CType(Me.Rows(index), xAddressesRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows directly. Each item is an xAddressesRow typed as Object, so For Each
        ''' callers usually declare the loop variable as xAddressesRow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into a new instance of this type without rows, and
        ''' InitVars points the copy's column fields at its own columns instead of leaving them
        ''' unset.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As DataTable
            Dim cln As xAddressesDataTable = CType(MyBase.Clone, xAddressesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adds a row created by NewxAddressesRow. Rows.Add rejects a row that already belongs to a
        ''' table, and adding raises the typed Changing and Changed events with the Add action.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddxAddressesRow(ByVal row As xAddressesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The new row is detached until added. Because every column's default is DBNull, every
        ''' IsXNull check on a fresh row returns True.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewxAddressesRow() As xAddressesRow
            Return CType(Me.NewRow, xAddressesRow)
        End Function

        ''' <summary>
        ''' The base class calls this for every row it creates (NewRow, loading, merging), which is
        ''' what makes every row in this table an xAddressesRow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xAddressesRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class the row type, so that row arrays it creates are typed as
        ''' xAddressesRow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xAddressesRow)
        End Function

        ''' <summary>
        ''' Removes the row from the collection outright, not by marking it Deleted. No pending
        ''' deletion is left for a later update to act on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemovexAddressesRow(ByVal row As xAddressesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table as an XML schema type. The full set schema goes into the caller's
        ''' set, and the returned type expects schema content followed by one diffgram element, plus
        ''' two fixed attributes that identify the set namespace and table type.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As vwReportCustomersDataSet = New vwReportCustomersDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' First wildcard: any number, from none to unbounded, of elements from the XML Schema
            ' namespace, validated laxly, to hold an inline schema when one is present.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how an unbounded maximum is expressed through the MaxOccurs
            ' property.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' Second wildcard: exactly one element from the diffgram namespace, because MinOccurs
            ' is 1 and MaxOccurs keeps its default of 1. It carries the row data.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' A fixed namespace attribute tying the table type to the set namespace set in
            ' InitClassBase.
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            ' A fixed tableTypeName attribute naming this class, so the type can be recognised as
            ' this typed table.
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "xAddressesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' Deserialization constructor: the base restores columns and rows from the info, then
        ''' InitVars binds the column fields by name, since InitClass does not run on this path.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Like every ...Column property below, it returns the cached field, which the row
        ''' accessors use instead of looking columns up by name each time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyIDColumn() As DataColumn
            Get
                Return Me.columnCompanyID
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyCodeColumn() As DataColumn
            Get
                Return Me.columnCompanyCode
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyNameColumn() As DataColumn
            Get
                Return Me.columnCompanyName
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyABNColumn() As DataColumn
            Get
                Return Me.columnCompanyABN
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyDateColumn() As DataColumn
            Get
                Return Me.columnCompanyDate
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyIsActiveColumn() As DataColumn
            Get
                Return Me.columnCompanyIsActive
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyNoteColumn() As DataColumn
            Get
                Return Me.columnCompanyNote
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyTypeNameColumn() As DataColumn
            Get
                Return Me.columnCompanyTypeName
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CompanyWebsiteColumn() As DataColumn
            Get
                Return Me.columnCompanyWebsite
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AddressLine1Column() As DataColumn
            Get
                Return Me.columnAddressLine1
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AddressLine2Column() As DataColumn
            Get
                Return Me.columnAddressLine2
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SuburbNameColumn() As DataColumn
            Get
                Return Me.columnSuburbName
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PostcodeNumberColumn() As DataColumn
            Get
                Return Me.columnPostcodeNumber
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property StateNameColumn() As DataColumn
            Get
                Return Me.columnStateName
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CountryNameColumn() As DataColumn
            Get
                Return Me.columnCountryName
            End Get
        End Property

        ''' <summary>
        ''' Typed counterparts of the base row events, raised by the overrides at the end of this
        ''' class after the base events have fired.
        ''' </summary>
        Public Event xAddressesRowChanged As xAddressesRowChangeEventHandler

        Public Event xAddressesRowChanging As xAddressesRowChangeEventHandler

        Public Event xAddressesRowDeleted As xAddressesRowChangeEventHandler

        Public Event xAddressesRowDeleting As xAddressesRowChangeEventHandler

        ''' <summary>
        ''' Creates, fills and adds a row in one call. Every value is required, so this overload
        ''' cannot leave a cell DBNull. To store nulls, use NewxAddressesRow and the SetXNull
        ''' methods instead.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddxAddressesRow(ByVal companyID As Long, ByVal companyCode As String, _
                                                   ByVal companyName As String, ByVal companyABN As String,
                                                   ByVal companyDate As Date, ByVal companyIsActive As Boolean,
                                                   ByVal companyNote As String, ByVal companyTypeName As String,
                                                   ByVal companyWebsite As String, ByVal addressLine1 As String,
                                                   ByVal addressLine2 As String, ByVal suburbName As String,
                                                   ByVal postcodeNumber As String, ByVal stateName As String,
                                                   ByVal countryName As String) As xAddressesRow
            ' NewRow goes through NewRowFromBuilder, so this cast always holds.
            Dim rowxAddressesRow As xAddressesRow = CType(Me.NewRow, xAddressesRow)
            ' The array order must match the column order built in InitClass. Example: companyID
            ' lands in column 0, CompanyID, and countryName in column 14, CountryName. Values are
            ' checked against column limits here, so a 60-character companyCode fails against its
            ' MaxLength of 50.
            rowxAddressesRow.ItemArray = New Object() {companyID, companyCode, companyName, companyABN, _
                     companyDate, companyIsActive, companyNote, companyTypeName, companyWebsite, addressLine1, _
                     addressLine2, suburbName, postcodeNumber, stateName, countryName}
            ' Adding raises RowChanging and RowChanged with the Add action, which also fire
            ' xAddressesRowChanging and xAddressesRowChanged through the overrides below.
            Me.Rows.Add(rowxAddressesRow)
            Return rowxAddressesRow
        End Function

#End Region 'Public Methods

#Region "Private Methods"

        ''' <summary>
        ''' Re-binds every column field by name after the columns were created by something other
        ''' than InitClass (Clone, deserialization, Merge). A name the schema lacks leaves that
        ''' field Nothing, and the matching row property then fails.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnCompanyID = MyBase.Columns("CompanyID")
            Me.columnCompanyCode = MyBase.Columns("CompanyCode")
            Me.columnCompanyName = MyBase.Columns("CompanyName")
            Me.columnCompanyABN = MyBase.Columns("CompanyABN")
            Me.columnCompanyDate = MyBase.Columns("CompanyDate")
            Me.columnCompanyIsActive = MyBase.Columns("CompanyIsActive")
            Me.columnCompanyNote = MyBase.Columns("CompanyNote")
            Me.columnCompanyTypeName = MyBase.Columns("CompanyTypeName")
            Me.columnCompanyWebsite = MyBase.Columns("CompanyWebsite")
            Me.columnAddressLine1 = MyBase.Columns("AddressLine1")
            Me.columnAddressLine2 = MyBase.Columns("AddressLine2")
            Me.columnSuburbName = MyBase.Columns("SuburbName")
            Me.columnPostcodeNumber = MyBase.Columns("PostcodeNumber")
            Me.columnStateName = MyBase.Columns("StateName")
            Me.columnCountryName = MyBase.Columns("CountryName")
        End Sub

        ''' <summary>
        ''' Builds the fifteen columns in a fixed order that the ItemArray in AddxAddressesRow
        ''' depends on. Running it a second time on the same table would throw on the duplicate
        ''' column names and property keys, so only the constructor calls it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub InitClass()
            ' An empty expression makes this a stored column, not a computed one, and
            ' MappingType.Element writes it as a child element when serialized to XML. Every
            ' column here uses the same pair.
            Me.columnCompanyID = New DataColumn("CompanyID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnCompanyID.Caption = "Company ID"
            ' Every column defaults to DBNull, so a new row starts with no values and its typed
            ' getters throw until a value is set.
            Me.columnCompanyID.DefaultValue = System.Convert.DBNull
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            ' The extended properties are descriptive metadata only. ReadOnly true here does not
            ' set DataColumn.ReadOnly, so the column stays writable.
            Me.columnCompanyID.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnCompanyID.ExtendedProperties.Add("Description", "Company ID")
            Me.columnCompanyID.ExtendedProperties.Add("Length", "12")
            Me.columnCompanyID.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnCompanyID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            ' AllowDBNulls false is likewise only metadata. The DataColumn keeps its default
            ' AllowDBNull of True, so this table still accepts DBNull in CompanyID.
            Me.columnCompanyID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnCompanyID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.InternalName", "CompanyID")
            MyBase.Columns.Add(Me.columnCompanyID)
            Me.columnCompanyCode = New DataColumn("CompanyCode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnCompanyCode.Caption = "Company Code"
            ' MaxLength is enforced by the column: setting a string longer than 50 characters
            ' throws, and the Length metadata below mirrors it.
            Me.columnCompanyCode.MaxLength = 50
            Me.columnCompanyCode.DefaultValue = System.Convert.DBNull
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyCode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnCompanyCode.ExtendedProperties.Add("Description", "Company Code")
            Me.columnCompanyCode.ExtendedProperties.Add("Length", "50")
            Me.columnCompanyCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyCode.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyCode.ExtendedProperties.Add("Deklarit.InternalName", "CompanyCode")
            MyBase.Columns.Add(Me.columnCompanyCode)
            Me.columnCompanyName = New DataColumn("CompanyName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnCompanyName.Caption = "Company Name"
            Me.columnCompanyName.MaxLength = 50
            Me.columnCompanyName.DefaultValue = System.Convert.DBNull
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyName.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnCompanyName.ExtendedProperties.Add("Description", "Company Name")
            Me.columnCompanyName.ExtendedProperties.Add("Length", "50")
            Me.columnCompanyName.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyName.ExtendedProperties.Add("Deklarit.InternalName", "CompanyName")
            MyBase.Columns.Add(Me.columnCompanyName)
            Me.columnCompanyABN = New DataColumn("CompanyABN", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnCompanyABN.Caption = "Company ABN"
            Me.columnCompanyABN.MaxLength = 50
            Me.columnCompanyABN.DefaultValue = System.Convert.DBNull
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyABN.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyABN.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyABN.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnCompanyABN.ExtendedProperties.Add("Description", "Company ABN")
            Me.columnCompanyABN.ExtendedProperties.Add("Length", "50")
            Me.columnCompanyABN.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyABN.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyABN.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyABN.ExtendedProperties.Add("Deklarit.InternalName", "CompanyABN")
            MyBase.Columns.Add(Me.columnCompanyABN)
            ' Stored as DateTime, read through the row's CompanyDate property as Date.
            Me.columnCompanyDate = New DataColumn("CompanyDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnCompanyDate.Caption = "Company Date"
            Me.columnCompanyDate.DefaultValue = System.Convert.DBNull
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyDate.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyDate.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyDate.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnCompanyDate.ExtendedProperties.Add("Description", "Company Date")
            Me.columnCompanyDate.ExtendedProperties.Add("Length", "8")
            Me.columnCompanyDate.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyDate.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyDate.ExtendedProperties.Add("Deklarit.InternalName", "CompanyDate")
            MyBase.Columns.Add(Me.columnCompanyDate)
            ' Boolean column. CompanyIsActive on the row reads it and throws StrongTypingException
            ' while the cell is DBNull.
            Me.columnCompanyIsActive = New DataColumn("CompanyIsActive", GetType(System.Boolean), "", System.Data.MappingType.Element)
            Me.columnCompanyIsActive.Caption = "Company Is Active"
            Me.columnCompanyIsActive.DefaultValue = System.Convert.DBNull
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyIsActive.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyIsActive.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyIsActive.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Description", "Company Is Active")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Length", "1")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyIsActive.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyIsActive.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyIsActive.ExtendedProperties.Add("Deklarit.InternalName", "CompanyIsActive")
            MyBase.Columns.Add(Me.columnCompanyIsActive)
            Me.columnCompanyNote = New DataColumn("CompanyNote", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnCompanyNote.Caption = "Company Note"
            Me.columnCompanyNote.MaxLength = 50
            Me.columnCompanyNote.DefaultValue = System.Convert.DBNull
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyNote.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyNote.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyNote.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnCompanyNote.ExtendedProperties.Add("Description", "Company Note")
            Me.columnCompanyNote.ExtendedProperties.Add("Length", "50")
            Me.columnCompanyNote.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyNote.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyNote.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyNote.ExtendedProperties.Add("Deklarit.InternalName", "CompanyNote")
            MyBase.Columns.Add(Me.columnCompanyNote)
            Me.columnCompanyTypeName = New DataColumn("CompanyTypeName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnCompanyTypeName.Caption = "Company Type Name"
            Me.columnCompanyTypeName.MaxLength = 50
            Me.columnCompanyTypeName.DefaultValue = System.Convert.DBNull
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyTypeName.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyTypeName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyTypeName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Description", "Company Type Name")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Length", "50")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyTypeName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyTypeName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyTypeName.ExtendedProperties.Add("Deklarit.InternalName", "CompanyTypeName")
            MyBase.Columns.Add(Me.columnCompanyTypeName)
            Me.columnCompanyWebsite = New DataColumn("CompanyWebsite", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnCompanyWebsite.Caption = "Company Website"
            ' The only text column with a 250-character limit. Every other string column allows
            ' 50.
            Me.columnCompanyWebsite.MaxLength = 250
            Me.columnCompanyWebsite.DefaultValue = System.Convert.DBNull
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyWebsite.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyWebsite.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyWebsite.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Description", "Company Website")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Length", "250")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyWebsite.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCompanyWebsite.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyWebsite.ExtendedProperties.Add("Deklarit.InternalName", "CompanyWebsite")
            MyBase.Columns.Add(Me.columnCompanyWebsite)
            Me.columnAddressLine1 = New DataColumn("AddressLine1", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAddressLine1.Caption = "Address Line1"
            Me.columnAddressLine1.MaxLength = 50
            Me.columnAddressLine1.DefaultValue = System.Convert.DBNull
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAddressLine1.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressLine1.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAddressLine1.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAddressLine1.ExtendedProperties.Add("Description", "Address Line1")
            Me.columnAddressLine1.ExtendedProperties.Add("Length", "50")
            Me.columnAddressLine1.ExtendedProperties.Add("Decimals", "0")
            ' As with CompanyID, the false flag here and on AddressLine2 is metadata only. Neither
            ' column is made non-nullable.
            Me.columnAddressLine1.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAddressLine1.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressLine1.ExtendedProperties.Add("Deklarit.InternalName", "AddressLine1")
            MyBase.Columns.Add(Me.columnAddressLine1)
            Me.columnAddressLine2 = New DataColumn("AddressLine2", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAddressLine2.Caption = "Address Line2"
            Me.columnAddressLine2.MaxLength = 50
            Me.columnAddressLine2.DefaultValue = System.Convert.DBNull
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAddressLine2.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressLine2.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAddressLine2.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAddressLine2.ExtendedProperties.Add("Description", "Address Line2")
            Me.columnAddressLine2.ExtendedProperties.Add("Length", "50")
            Me.columnAddressLine2.ExtendedProperties.Add("Decimals", "0")
            Me.columnAddressLine2.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAddressLine2.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressLine2.ExtendedProperties.Add("Deklarit.InternalName", "AddressLine2")
            MyBase.Columns.Add(Me.columnAddressLine2)
            Me.columnSuburbName = New DataColumn("SuburbName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnSuburbName.Caption = "Suburb Name"
            Me.columnSuburbName.MaxLength = 50
            Me.columnSuburbName.DefaultValue = System.Convert.DBNull
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnSuburbName.ExtendedProperties.Add("IsKey", "false")
            Me.columnSuburbName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSuburbName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnSuburbName.ExtendedProperties.Add("Description", "Suburb Name")
            Me.columnSuburbName.ExtendedProperties.Add("Length", "50")
            Me.columnSuburbName.ExtendedProperties.Add("Decimals", "0")
            Me.columnSuburbName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnSuburbName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSuburbName.ExtendedProperties.Add("Deklarit.InternalName", "SuburbName")
            MyBase.Columns.Add(Me.columnSuburbName)
            Me.columnPostcodeNumber = New DataColumn("PostcodeNumber", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnPostcodeNumber.Caption = "Postcode Number"
            Me.columnPostcodeNumber.MaxLength = 50
            Me.columnPostcodeNumber.DefaultValue = System.Convert.DBNull
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnPostcodeNumber.ExtendedProperties.Add("IsKey", "false")
            Me.columnPostcodeNumber.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnPostcodeNumber.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Description", "Postcode Number")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Length", "50")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Decimals", "0")
            Me.columnPostcodeNumber.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnPostcodeNumber.ExtendedProperties.Add("IsInReader", "true")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnPostcodeNumber.ExtendedProperties.Add("Deklarit.InternalName", "PostcodeNumber")
            MyBase.Columns.Add(Me.columnPostcodeNumber)
            Me.columnStateName = New DataColumn("StateName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnStateName.Caption = "State Name"
            Me.columnStateName.MaxLength = 50
            Me.columnStateName.DefaultValue = System.Convert.DBNull
            Me.columnStateName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnStateName.ExtendedProperties.Add("IsKey", "false")
            Me.columnStateName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnStateName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnStateName.ExtendedProperties.Add("Description", "State Name")
            Me.columnStateName.ExtendedProperties.Add("Length", "50")
            Me.columnStateName.ExtendedProperties.Add("Decimals", "0")
            Me.columnStateName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnStateName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnStateName.ExtendedProperties.Add("Deklarit.InternalName", "StateName")
            MyBase.Columns.Add(Me.columnStateName)
            Me.columnCountryName = New DataColumn("CountryName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnCountryName.Caption = "Country Name"
            Me.columnCountryName.MaxLength = 50
            Me.columnCountryName.DefaultValue = System.Convert.DBNull
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCountryName.ExtendedProperties.Add("IsKey", "false")
            Me.columnCountryName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCountryName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnCountryName.ExtendedProperties.Add("Description", "Country Name")
            Me.columnCountryName.ExtendedProperties.Add("Length", "50")
            Me.columnCountryName.ExtendedProperties.Add("Decimals", "0")
            Me.columnCountryName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnCountryName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCountryName.ExtendedProperties.Add("Deklarit.InternalName", "CountryName")
            MyBase.Columns.Add(Me.columnCountryName)
            ' Table-level metadata entries. Like the column entries, they travel with the schema
            ' but change no DataTable behaviour.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "vwReportCustomers")
            Me.ExtendedProperties.Add("Description", "xAddresses")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        ''' <summary>
        ''' Each of the four overrides calls the base first, so subscribers to the base DataTable
        ''' event see the change before subscribers to the typed event. The typed event carries the
        ''' same row and action.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The CType cannot fail, because NewRowFromBuilder makes every row in this table an
            ' xAddressesRow.
            RaiseEvent xAddressesRowChanged(Me, New xAddressesRowChangeEvent(CType(e.Row, xAddressesRow), e.Action))
        End Sub

        ''' <summary>
        ''' Raised before a change is committed. It fires after the base handling, so an exception
        ''' thrown by a typed handler still aborts the change.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent xAddressesRowChanging(Me, New xAddressesRowChangeEvent(CType(e.Row, xAddressesRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires once a row has been marked deleted, with the Delete action passed on unchanged.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent xAddressesRowDeleted(Me, New xAddressesRowChangeEvent(CType(e.Row, xAddressesRow), e.Action))
        End Sub

        ''' <summary>
        ''' Fires before deletion, after any base RowDeleting subscribers have run.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent xAddressesRowDeleting(Me, New xAddressesRowChangeEvent(CType(e.Row, xAddressesRow), e.Action))
        End Sub

#End Region 'Private Methods

    End Class

#End Region 'xAddressesDataTable

#Region "xAddressesRow"

    ''' <summary>
    ''' Typed row. Each column has a property whose getter turns a DBNull cell into
    ''' StrongTypingException, an IsXNull check and a SetXNull method. Callers test IsXNull before
    ''' reading any nullable cell.
    ''' </summary>
    Public Class xAddressesRow
        Inherits DataRow

#Region "Member Variables"

        ''' <summary>
        ''' The owning table, cached so each property reaches its column field directly.
        ''' </summary>
        Private tablexAddresses As xAddressesDataTable

#End Region 'Member Variables

#Region "Constructors"

        ''' <summary>
        ''' Only the table creates rows, through NewRowFromBuilder, which is why this constructor is
        ''' Friend.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set by the builder at this point, and the cast holds because
            ' only xAddressesDataTable passes a builder here.
            Me.tablexAddresses = CType(Me.Table, xAddressesDataTable)
        End Sub

#End Region 'Constructors

#Region "Public Properties"

        ''' <summary>
        ''' The getter casts the stored Int64. A DBNull cell makes the cast throw
        ''' InvalidCastException, which is rethrown as StrongTypingException with the original as
        ''' the inner exception. All the other properties follow the same pattern.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyID() As Long
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyIDColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                ' Writing through the row indexer raises the change events while the row is
                ' attached, and the value is checked against the column's type and limits.
                Me(Me.tablexAddresses.CompanyIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Checks for DBNull without reading through the typed getter, so it never throws. Call it
        ''' before reading CompanyID when the value may be missing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyIDNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyIDColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is DBNull.Value. Once it is set, IsCompanyIDNull returns True and the
        ''' CompanyID getter throws until a new value is written.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyIDNull()
            Me(Me.tablexAddresses.CompanyIDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' String getters throw as well on DBNull, because CType of a DBNull to String is an
        ''' invalid cast.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyCode() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.CompanyCodeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyCodeNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyCodeColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyCodeNull()
            Me(Me.tablexAddresses.CompanyCodeColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyName() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.CompanyNameColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyNameNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyNameColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyNameNull()
            Me(Me.tablexAddresses.CompanyNameColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyABN() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyABNColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyABN because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.CompanyABNColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyABNNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyABNColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyABNNull()
            Me(Me.tablexAddresses.CompanyABNColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns the cell as Date, and throws StrongTypingException while the cell is DBNull.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyDate() As Date
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablexAddresses.CompanyDateColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyDateNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyDateColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyDateNull()
            Me(Me.tablexAddresses.CompanyDateColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull cell is never reported as False: the getter throws StrongTypingException, so
        ''' IsCompanyIsActiveNull is the only way to tell a missing flag apart.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyIsActive() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyIsActiveColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyIsActive because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablexAddresses.CompanyIsActiveColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyIsActiveNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyIsActiveColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyIsActiveNull()
            Me(Me.tablexAddresses.CompanyIsActiveColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyNote() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyNoteColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyNote because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.CompanyNoteColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyNoteNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyNoteColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyNoteNull()
            Me(Me.tablexAddresses.CompanyNoteColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyTypeName() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyTypeNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyTypeName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.CompanyTypeNameColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyTypeNameNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyTypeNameColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyTypeNameNull()
            Me(Me.tablexAddresses.CompanyTypeNameColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CompanyWebsite() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CompanyWebsiteColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyWebsite because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.CompanyWebsiteColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompanyWebsiteNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CompanyWebsiteColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompanyWebsiteNull()
            Me(Me.tablexAddresses.CompanyWebsiteColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' AddressLine1 can be DBNull like every other column, despite its AllowDBNulls metadata,
        ''' so callers still check IsAddressLine1Null.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AddressLine1() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.AddressLine1Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine1 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.AddressLine1Column) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAddressLine1Null() As Boolean
            Return Me.IsNull(Me.tablexAddresses.AddressLine1Column)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAddressLine1Null()
            Me(Me.tablexAddresses.AddressLine1Column) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property AddressLine2() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.AddressLine2Column), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressLine2 because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.AddressLine2Column) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsAddressLine2Null() As Boolean
            Return Me.IsNull(Me.tablexAddresses.AddressLine2Column)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetAddressLine2Null()
            Me(Me.tablexAddresses.AddressLine2Column) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property SuburbName() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.SuburbNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SuburbName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.SuburbNameColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSuburbNameNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.SuburbNameColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSuburbNameNull()
            Me(Me.tablexAddresses.SuburbNameColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PostcodeNumber() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.PostcodeNumberColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value PostcodeNumber because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.PostcodeNumberColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPostcodeNumberNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.PostcodeNumberColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPostcodeNumberNull()
            Me(Me.tablexAddresses.PostcodeNumberColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property StateName() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.StateNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value StateName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.StateNameColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsStateNameNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.StateNameColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetStateNameNull()
            Me(Me.tablexAddresses.StateNameColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CountryName() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddresses.CountryNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CountryName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddresses.CountryNameColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCountryNameNull() As Boolean
            Return Me.IsNull(Me.tablexAddresses.CountryNameColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCountryNameNull()
            ' Last of the null setters. Like the others, it changes only this cell and raises the
            ' change events while the row is attached.
            Me(Me.tablexAddresses.CountryNameColumn) = System.Convert.DBNull
        End Sub

#End Region 'Public Properties

    End Class

#End Region 'xAddressesRow

#Region "xAddressesRowChangeEvent"

    ''' <summary>
    ''' Event argument for the typed row events. It holds the row that changed and the DataRowAction
    ''' the base event reported, and neither can be changed after construction.
    ''' </summary>
    Public Class xAddressesRowChangeEvent
        Inherits EventArgs

#Region "Member Variables"

        ''' <summary>
        ''' The row the event is about. For deleted rows it is the same row object, now marked
        ''' deleted.
        ''' </summary>
        Private eventRow As xAddressesRow
        Private eventAction As DataRowAction

#End Region 'Member Variables

#Region "Constructors"

        ''' <summary>
        ''' Built by the table's event overrides from the base event's row and action. Both values
        ''' are stored exactly as given.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As xAddressesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

#End Region 'Constructors

#Region "Public Properties"

        ''' <summary>
        ''' The row that raised the event, already typed, so handlers can read its properties
        ''' without casting.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As xAddressesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' The base DataRowAction as given, such as Add, Change or Delete, for example when adding
        ''' through AddxAddressesRow raises the Add action.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

#End Region 'Public Properties

    End Class

#End Region 'xAddressesRowChangeEvent

#End Region 'Strongly typed tables and rows

End Class

' Holds one table of transfer records in a typed ADO.NET DataSet: a 64-bit auto-numbered key, an
' integer type, an asset number of up to 50 characters, a date, and an optional contact ID and due
' date. The constructor builds the table and its columns. Every row the table creates is a typed
' row whose properties read and write those columns. The set and the table cache their table and
' column objects in fields, and InitVars refreshes those caches by name after Clone, XML reading,
' deserialization or removal of a table. The table's row events are raised again as typed events
' with a typed argument.
Imports System.Runtime.Serialization
Imports System.Xml

''' <summary>
''' Typed DataSet with exactly one table, named "eaTransferTemp". Serializable together with the
''' protected (SerializationInfo, StreamingContext) constructor further down, which rebuilds the
''' schema and then the data.
''' </summary>
<Serializable()> _
Public Class eaTransferTempDataSet
    Inherits DataSet

#Region " Private Member Variables "
    ''' <summary>
    ''' Cached reference to the table in MyBase.Tables. InitClassBase sets it when building and
    ''' InitVars sets it when rebinding. It becomes Nothing when InitVars finds no table of that
    ''' name, for example after the table is removed or after reading XML that lacks it.
    ''' </summary>
    Private tableeaTransferTemp As eaTransferTempDataTable
#End Region

#Region "Typed DataTable"
    ''' <summary>
    ''' Returns the cached field rather than looking the table up, so the value reflects the last
    ''' InitClassBase or InitVars call. Content visibility makes the designer serialize the table's
    ''' contents through this property.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaTransferTemp() As eaTransferTempDataTable
        Get
            Return Me.tableeaTransferTemp
        End Get
    End Property
#End Region

    ''' <summary>
    ''' BeginInit and EndInit bracket the build so the set is treated as initializing while
    ''' InitClass adds the table, columns and metadata. The handler is attached only afterwards, and
    ''' only Remove actions make it do anything.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both collections; removing a table or a relation re-runs InitVars so
        ' the cached table field stops pointing at a table the set no longer holds.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Overridden only to keep the mode in its own field (default below), so code that sets it gets
    ''' back exactly what it set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property
    ''' <summary>
    ''' IncludeSchema by default, so a serialized copy carries the table definition along with the
    ''' data.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema


    ''' <summary>
    ''' Shadows the base property only to hide it from designer serialization; it returns the same
    ''' collection as MyBase.Tables.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
   Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as Tables: the base collection, hidden from designer serialization.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
     Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the base. The DefaultValue attribute tells designers that True is
    ''' the value that need not be written out.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DefaultValue(True)> _
 Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' The base DataSet calls this to build the schema of a derived set. It runs InitClassBase
    ''' only, so the name, namespace and typed table are created without the extended properties
    ''' that InitClass adds.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies structure, not rows. InitVars then points the clone's cached table and
    ''' column fields at the tables the clone actually holds, instead of leaving them as the clone's
    ''' constructor set them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As DataSet
        Dim cln As eaTransferTempDataSet = CType(MyBase.Clone(), eaTransferTempDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in the next two methods keeps designer serialization from writing
    ''' the tables, relations or typed table property into code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
     Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
     Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Private but still found by designer serialization through the
    ''' ShouldSerialize&lt;PropertyName&gt; naming convention for the eaTransferTemp property.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeeaTransferTemp() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads the set back from XML. DetermineSchemaSerializationMode reads the mode recorded in the
    ''' incoming XML, not the value in this instance's own field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
     Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the table made by the constructor, so the typed table added below from
            ' the incoming schema does not collide with it.
            Me.Reset()
            ' Reads into a plain DataSet first, so the incoming schema and rows can be inspected
            ' before they are copied into this typed set.
            Dim ds As New DataSet()
            ds.ReadXml(reader)
            ' If the XML has no table of that name, no typed table is added. Merge may still bring
            ' it in as a plain table, and InitVars would then fail on the cast.
            If (Not ds.Tables("eaTransferTemp") Is Nothing) Then
                ' The typed table's constructor copies only table-level settings; its columns and
                ' rows arrive through the Merge below.
                Me.Tables.Add(New eaTransferTempDataTable(ds.Tables("eaTransferTemp")))
            End If
            ' These set-level settings are copied before the Merge so the merged tables join a set
            ' that already has the incoming name, namespace, locale and case rules.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets incoming values overwrite, and MissingSchemaAction.Add
            ' creates every column, and any other table, that this set lacks. For example, an
            ' empty typed table receives all six columns here.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Rebinds the cached table and its column fields to the objects the Merge just
            ' created.
            Me.InitVars()
        Else
            ' The extended properties added by InitClass are kept on this path.
            Me.ReadXml(reader)
            ' Rebinds the cached fields in case the read added or replaced tables.
            Me.InitVars()
        End If

    End Sub

    ''' <summary>
    ''' Produces this set's XSD as an XmlSchema object by writing it to memory and parsing it back.
    ''' Both GetTyped...Schema methods call it on a fresh instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
     Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream()
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8 without a byte-order
        ' mark.
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream at its end, so it must be rewound before the schema can be
        ' read back.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
     Friend Sub InitVars()
        ' The usual entry point: rebinds the table field and also has the table rebind its own
        ' column fields.
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by name. The result is Nothing if the table is absent, and CType throws
    ''' InvalidCastException if a table of that name exists but is not the typed class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Sub InitVars(ByVal initTable As Boolean)
        Me.tableeaTransferTemp = CType(MyBase.Tables("eaTransferTemp"), eaTransferTempDataTable)
        ' initTable False is for the binary deserialization path, where the table's own
        ' serialization constructor has already run its InitVars.
        If (initTable = True) Then
            If (Not Me.tableeaTransferTemp Is Nothing) Then
                Me.tableeaTransferTemp.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reacts only to removals. Adding a table does not refresh the cached field, so after a
    ''' replacement InitVars must be called explicitly.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Shared helper for XML-schema consumers. It adds this set's full schema to the supplied
    ''' schema set and returns a complex type whose sequence holds one xs:any restricted to the
    ''' set's namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Xml.Schema.XmlSchemaSet) As Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance, used only because GetSchemaSerializable and Namespace are instance
        ' members.
        Dim ds As New eaTransferTempDataSet()
        Dim type As New Xml.Schema.XmlSchemaComplexType()
        Dim sequence As New Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any As New Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' ConstructSchema False stops the base constructor from building a schema, so this constructor
    ''' builds it from the serialized data.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' For binary payloads the base has already restored the tables as typed tables, so only
        ' the cached field and the handlers need restoring before returning early.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim binaryChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, binaryChangedHandler
            AddHandler Me.Relations.CollectionChanged, binaryChangedHandler
            Return
        End If
        ' The XML path stores the schema as a string under "XmlSchema". It is read unconditionally
        ' here, before the mode is checked.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' Mirrors the IncludeSchema branch of ReadXmlSerializable, except that only the schema is
        ' read here; rows come from GetSerializationData below.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not ds.Tables("eaTransferTemp") Is Nothing) Then
                Me.Tables.Add(New eaTransferTempDataTable(ds.Tables("eaTransferTemp")))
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
            ' The ExcludeSchema branch reads the schema directly into this set and skips the
            ' typed-table construction and InitVars.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Must come after the schema is in place, because the rows it loads need the columns to
        ' exist.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' MyBase.Tables and Me.Tables are the same collection, since the shadowing property
        ' returns the base one.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Runs once per instance from the public constructor. A second run would throw, because
    ''' Tables.Add rejects a duplicate table name and ExtendedProperties.Add rejects a key that is
    ''' already present.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.InitClassBase()
        ' Set-level metadata strings kept in ExtendedProperties for other code to read by key;
        ' ADO.NET itself ignores them apart from writing them into the schema.
        Me.ExtendedProperties.Add("DataAdapterName", "eaTransferTempDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2143")
        Me.ExtendedProperties.Add("DataSetName", "eaTransferTempDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IeaTransferTempDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "eaTransferTemp")
        Me.ExtendedProperties.Add("ObjectDescription", "eaTransferTemp")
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

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClassBase()
        ' Name and namespace are set before the table is added, so the table joins a set that
        ' already has its final namespace.
        Me.DataSetName = "eaTransferTempDataSet"
        Me.Namespace = "http://www.tempuri.org/eaTransferTemp"
        ' The field is assigned before Tables.Add so that the cached reference and the collection
        ' hold the same table object.
        Me.tableeaTransferTemp = New eaTransferTempDataTable()
        Me.Tables.Add(Me.tableeaTransferTemp)
    End Sub


    ''' <summary>
    ''' Signature of the table's four typed row events; the handler receives the row already cast to
    ''' eaTransferTempRow.
    ''' </summary>
    Public Delegate Sub eaTransferTempRowChangeEventHandler(ByVal sender As Object, ByVal e As eaTransferTempRowChangeEvent)

#Region "Typed DataTable"
    ''' <summary>
    ''' Typed table for the set. Implementing IEnumerable lets For Each walk the rows directly,
    ''' yielding each one as Object.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
    Serializable()> _
    Public Class eaTransferTempDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        'implementation of typed datatable logic

        Private columneaTranferTempID As DataColumn

        ''' <summary>
        ''' Like the ID field above, each column field caches a column object so accessors avoid
        ''' name lookups. InitClass fills them when building, and InitVars refills them by name when
        ''' the columns already exist.
        ''' </summary>
        Private columneaTranferTempType As DataColumn

        Private columneaTranferTempAssetNo As DataColumn

        Private columneaTranferTempDate As DataColumn

        Private columneaTranferTempContactID As DataColumn

        Private columneaTranferTempDueDate As DataColumn

        ''' <summary>
        ''' TableName is set before InitClass so the columns are added to a table that is already
        ''' named "eaTransferTemp".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            TableName = "eaTransferTemp"
            BeginInit()
            InitClass()

            EndInit()
        End Sub

        ''' <summary>
        ''' Used when reading schemas. It copies table-level settings only; no columns or rows.
        ''' table.DataSet must be non-null, because every comparison below reads it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
            Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' CaseSensitive, Locale and Namespace are copied only where the source table overrides
            ' its set. For example, a set using en-US with a table using fr-FR gives this table
            ' fr-FR, while matching values are left to be inherited from whatever set this table
            ' joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name through ToString, not by object identity.
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Same as Rows.Count, including rows marked Deleted. Browsable(False) keeps it out of
        ''' property grids.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(False)> _
         Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Indexes Rows directly, so an index outside 0 to Count-1 throws. The cast succeeds
        ''' because NewRowFromBuilder makes every row of this table typed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Default Public ReadOnly Property Item(ByVal index As Integer) As eaTransferTempRow
            Get
                Return CType(Me.Rows(index), eaTransferTempRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows, so the items are typed rows typed as Object and must be cast before
        ''' typed properties can be used.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Same pattern as the set's Clone: the base copy is followed by InitVars, so the clone's
        ''' column fields point at the clone's columns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As DataTable
            Dim cln As eaTransferTempDataTable = CType(MyBase.Clone(), eaTransferTempDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Adds a row already built with NeweaTransferTempRow. Rows.Add validates it then, so a
        ''' DBNull in Type, AssetNo or Date fails at this point.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddeaTransferTempRow(ByVal row As eaTransferTempRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row. Until it is added, the table's constraints are not applied to
        ''' it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NeweaTransferTempRow() As eaTransferTempRow
            Return CType(Me.NewRow(), eaTransferTempRow)
        End Function

        ''' <summary>
        ''' Called by the base for every NewRow. This override guarantees that every row in the
        ''' table is an eaTransferTempRow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaTransferTempRow(builder)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaTransferTempRow)
        End Function

        ''' <summary>
        ''' Rows.Remove takes the row out entirely rather than marking it Deleted, so no pending
        ''' deletion remains for the row afterwards.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveeaTransferTempRow(ByVal row As eaTransferTempRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table for XML serialization: any XSD content (zero or more) followed by
        ''' exactly one diffgram element, both processed laxly. Two fixed attributes carry the set's
        ''' namespace and the table type name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Xml.Schema.XmlSchemaSet) As Xml.Schema.XmlSchemaComplexType
            Dim type As New Xml.Schema.XmlSchemaComplexType()
            Dim sequence As New Xml.Schema.XmlSchemaSequence()
            Dim ds As New eaTransferTempDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As New Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaAny expresses maxOccurs="unbounded".
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As New Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As New Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As New Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaTransferTempDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores columns and rows from the payload; InitVars then finds the restored
        ''' columns by name, because InitClass is not run on this path.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' This and the next five accessors return the cached columns. A column comes back as
        ''' Nothing if InitVars found no column of that name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property eaTranferTempIDColumn() As DataColumn
            Get
                Return Me.columneaTranferTempID
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property eaTranferTempTypeColumn() As DataColumn
            Get
                Return Me.columneaTranferTempType
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property eaTranferTempAssetNoColumn() As DataColumn
            Get
                Return Me.columneaTranferTempAssetNo
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property eaTranferTempDateColumn() As DataColumn
            Get
                Return Me.columneaTranferTempDate
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property eaTranferTempContactIDColumn() As DataColumn
            Get
                Return Me.columneaTranferTempContactID
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property eaTranferTempDueDateColumn() As DataColumn
            Get
                Return Me.columneaTranferTempDueDate
            End Get
        End Property

        ''' <summary>
        ''' Typed counterparts of RowChanged, RowChanging, RowDeleted and RowDeleting, raised by the
        ''' overrides at the end of the class.
        ''' </summary>
        Public Event eaTransferTempRowChanged As eaTransferTempRowChangeEventHandler

        Public Event eaTransferTempRowChanging As eaTransferTempRowChangeEventHandler

        Public Event eaTransferTempRowDeleted As eaTransferTempRowChangeEventHandler

        Public Event eaTransferTempRowDeleting As eaTransferTempRowChangeEventHandler

        ''' <summary>
        ''' The key is not a parameter: AutoIncrement fills it, giving -1, then -2, then -3 in a
        ''' fresh table. ContactID and DueDate take non-nullable values, so rows added this way
        ''' never leave them DBNull. An AssetNo longer than 50 characters is rejected by MaxLength
        ''' when it is assigned.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddeaTransferTempRow(ByVal eaTranferTempType As Int32, ByVal eaTranferTempAssetNo As String, ByVal eaTranferTempDate As Date, ByVal eaTranferTempContactID As Int32, ByVal eaTranferTempDueDate As Date) As eaTransferTempRow
            Dim rowResult As eaTransferTempRow = CType(Me.NewRow(), eaTransferTempRow)
            rowResult("eaTranferTempType") = eaTranferTempType
            rowResult("eaTranferTempAssetNo") = eaTranferTempAssetNo
            rowResult("eaTranferTempDate") = eaTranferTempDate
            rowResult("eaTranferTempContactID") = eaTranferTempContactID
            rowResult("eaTranferTempDueDate") = eaTranferTempDueDate
            Me.Rows.Add(rowResult)
            Return rowResult
        End Function

        ''' <summary>
        ''' Rows.Find depends on the PrimaryKey set in InitClass and returns Nothing when no row has
        ''' the key. In a fresh table, -1 finds the first row added locally.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByeaTranferTempID(ByVal eaTranferTempID As Int64) As eaTransferTempRow
            Return CType(Me.Rows.Find(New Object() {eaTranferTempID}), eaTransferTempRow)
        End Function

        ''' <summary>
        ''' Rebinds the column fields by name after the columns were created elsewhere, for example
        ''' by Merge, Clone or deserialization. A missing column leaves its field Nothing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columneaTranferTempID = MyBase.Columns("eaTranferTempID")
            Me.columneaTranferTempType = MyBase.Columns("eaTranferTempType")
            Me.columneaTranferTempAssetNo = MyBase.Columns("eaTranferTempAssetNo")
            Me.columneaTranferTempDate = MyBase.Columns("eaTranferTempDate")
            Me.columneaTranferTempContactID = MyBase.Columns("eaTranferTempContactID")
            Me.columneaTranferTempDueDate = MyBase.Columns("eaTranferTempDueDate")
        End Sub

        ''' <summary>
        ''' Builds the six columns in a fixed order, then the primary key and the table metadata. A
        ''' second call throws, because the column names and extended-property keys would be
        ''' duplicates.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub InitClass()
            Me.columneaTranferTempID = New DataColumn("eaTranferTempID", GetType(Int64), "", System.Data.MappingType.Element)
            'Begin Property Settings
            Me.columneaTranferTempID.AllowDBNull = False
            Me.columneaTranferTempID.Caption = "ea Tranfer Temp ID"
            ' Unique is set explicitly here, and the PrimaryKey set later also implies it.
            Me.columneaTranferTempID.Unique = True
            ' Seed -1 and step -1 make locally added rows count down, -1, -2, -3 and so on, so
            ' they never take a positive value.
            Me.columneaTranferTempID.AutoIncrement = True
            Me.columneaTranferTempID.AutoIncrementSeed = -1
            Me.columneaTranferTempID.AutoIncrementStep = -1
            ' The extended properties are metadata strings for other code. Entries such as
            ' AllowDBNulls and Length restate the real constraints but are separate from them, so
            ' changing one does not change the other.
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columneaTranferTempID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columneaTranferTempID.ExtendedProperties.Add("IsKey", "true")
            Me.columneaTranferTempID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columneaTranferTempID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columneaTranferTempID.ExtendedProperties.Add("Description", "ea Tranfer Temp ID")
            Me.columneaTranferTempID.ExtendedProperties.Add("Length", "12")
            Me.columneaTranferTempID.ExtendedProperties.Add("Decimals", "0")
            Me.columneaTranferTempID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columneaTranferTempID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columneaTranferTempID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columneaTranferTempID.ExtendedProperties.Add("IsInReader", "true")
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columneaTranferTempID.ExtendedProperties.Add("Deklarit.InternalName", "eaTranferTempID")
            MyBase.Columns.Add(Me.columneaTranferTempID)
            Me.columneaTranferTempType = New DataColumn("eaTranferTempType", GetType(Int32), "", System.Data.MappingType.Element)
            'Begin Property Settings
            Me.columneaTranferTempType.AllowDBNull = False
            Me.columneaTranferTempType.Caption = "ea Tranfer Temp Type"
            ' A DBNull default on a column that disallows DBNull means a new row starts null here
            ' and cannot be added until Type is set.
            Me.columneaTranferTempType.DefaultValue = Convert.DBNull
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columneaTranferTempType.ExtendedProperties.Add("IsKey", "false")
            Me.columneaTranferTempType.ExtendedProperties.Add("ReadOnly", "false")
            Me.columneaTranferTempType.ExtendedProperties.Add("DeklaritType", "int")
            Me.columneaTranferTempType.ExtendedProperties.Add("Description", "ea Tranfer Temp Type")
            Me.columneaTranferTempType.ExtendedProperties.Add("Length", "5")
            Me.columneaTranferTempType.ExtendedProperties.Add("Decimals", "0")
            Me.columneaTranferTempType.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columneaTranferTempType.ExtendedProperties.Add("IsInReader", "true")
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columneaTranferTempType.ExtendedProperties.Add("Deklarit.InternalName", "eaTranferTempType")
            MyBase.Columns.Add(Me.columneaTranferTempType)
            Me.columneaTranferTempAssetNo = New DataColumn("eaTranferTempAssetNo", GetType(String), "", System.Data.MappingType.Element)
            'Begin Property Settings
            Me.columneaTranferTempAssetNo.AllowDBNull = False
            Me.columneaTranferTempAssetNo.Caption = "ea Tranfer Temp Asset No"
            ' Enforced by ADO.NET itself; the "Length" extended property below is informational
            ' only.
            Me.columneaTranferTempAssetNo.MaxLength = 50
            Me.columneaTranferTempAssetNo.DefaultValue = Convert.DBNull
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("IsKey", "false")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("ReadOnly", "false")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Description", "ea Tranfer Temp Asset No")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Length", "50")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Decimals", "0")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columneaTranferTempAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "eaTranferTempAssetNo")
            MyBase.Columns.Add(Me.columneaTranferTempAssetNo)
            ' DateTime column with a DBNull default and no nulls allowed, so every row needs a
            ' date before it is added.
            Me.columneaTranferTempDate = New DataColumn("eaTranferTempDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
            'Begin Property Settings
            Me.columneaTranferTempDate.AllowDBNull = False
            Me.columneaTranferTempDate.Caption = "ea Tranfer Temp Date"
            Me.columneaTranferTempDate.DefaultValue = Convert.DBNull
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columneaTranferTempDate.ExtendedProperties.Add("IsKey", "false")
            Me.columneaTranferTempDate.ExtendedProperties.Add("ReadOnly", "false")
            Me.columneaTranferTempDate.ExtendedProperties.Add("DeklaritType", "dtime")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Description", "ea Tranfer Temp Date")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Length", "7")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Decimals", "5")
            Me.columneaTranferTempDate.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columneaTranferTempDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columneaTranferTempDate.ExtendedProperties.Add("Deklarit.InternalName", "eaTranferTempDate")
            MyBase.Columns.Add(Me.columneaTranferTempDate)
            Me.columneaTranferTempContactID = New DataColumn("eaTranferTempContactID", GetType(Int32), "", System.Data.MappingType.Element)
            'Begin Property Settings
            Me.columneaTranferTempContactID.AllowDBNull = True
            Me.columneaTranferTempContactID.Caption = "ea Tranfer Temp Contact ID"
            Me.columneaTranferTempContactID.DefaultValue = Convert.DBNull
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("IsKey", "false")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Description", "ea Tranfer Temp Contact ID")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Length", "5")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Decimals", "0")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("IsInReader", "true")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columneaTranferTempContactID.ExtendedProperties.Add("Deklarit.InternalName", "eaTranferTempContactID")
            MyBase.Columns.Add(Me.columneaTranferTempContactID)
            Me.columneaTranferTempDueDate = New DataColumn("eaTranferTempDueDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
            'Begin Property Settings
            Me.columneaTranferTempDueDate.AllowDBNull = True
            Me.columneaTranferTempDueDate.Caption = "ea Tranfer Temp Due Date"
            Me.columneaTranferTempDueDate.DefaultValue = Convert.DBNull
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("IsKey", "false")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("ReadOnly", "false")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("DeklaritType", "date")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Description", "ea Tranfer Temp Due Date")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Length", "8")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Decimals", "0")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columneaTranferTempDueDate.ExtendedProperties.Add("Deklarit.InternalName", "eaTranferTempDueDate")
            MyBase.Columns.Add(Me.columneaTranferTempDueDate)

            ' Makes Find and FindByeaTranferTempID work and requires the ID to be unique and
            ' non-null.
            Me.PrimaryKey = New DataColumn() {Me.columneaTranferTempID}


            ' Table-level metadata strings kept in ExtendedProperties for other code to read by
            ' key.
            ExtendedProperties.Add("ParentLvl", "")
            ExtendedProperties.Add("LevelName", "eaTransferTemp")
            ExtendedProperties.Add("Description", "eaTransferTemp")
            ExtendedProperties.Add("msprop:AllowInsert", "true")
            ExtendedProperties.Add("msprop:AllowUpdate", "true")
            ExtendedProperties.Add("msprop:AllowDelete", "true")
            ExtendedProperties.Add("Deklarit.DefaultSortString", "")
            ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")

        End Sub

        ''' <summary>
        ''' The base runs first, so ordinary RowChanged handlers see the change before the typed
        ''' ones. Testing the hidden event field skips allocating the argument object when no typed
        ''' handler is attached. The same pattern repeats in the next three overrides.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not Me.eaTransferTempRowChangedEvent Is Nothing) Then
                RaiseEvent eaTransferTempRowChanged(Me, New eaTransferTempRowChangeEvent(CType(e.Row, eaTransferTempRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before the change is committed; an exception thrown from a handler propagates and
        ''' stops the change.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not Me.eaTransferTempRowChangingEvent Is Nothing) Then
                RaiseEvent eaTransferTempRowChanging(Me, New eaTransferTempRowChangeEvent(CType(e.Row, eaTransferTempRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised after the row is marked Deleted, so current-version values of the row can no
        ''' longer be read in the handler.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not Me.eaTransferTempRowDeletedEvent Is Nothing) Then
                RaiseEvent eaTransferTempRowDeleted(Me, New eaTransferTempRowChangeEvent(CType(e.Row, eaTransferTempRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted; the row's values are still readable here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not Me.eaTransferTempRowDeletingEvent Is Nothing) Then
                RaiseEvent eaTransferTempRowDeleting(Me, New eaTransferTempRowChangeEvent(CType(e.Row, eaTransferTempRow), e.Action))
            End If
        End Sub

    End Class

#End Region

#Region "Typed DataRow"

    ''' <summary>
    ''' Represents strongly named DataRow class.
    ''' </summary>
    Public Class eaTransferTempRow
        Inherits DataRow

        'implementation of row logic
        Private tableeaTransferTemp As eaTransferTempDataTable

        ''' <summary>
        ''' Table is set by the base from the builder. Caching it lets every property reach the
        ''' typed column fields without a cast on each access.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaTransferTemp = CType(Me.Table, eaTransferTempDataTable)
        End Sub

        ''' <summary>
        ''' Unlike the other getters, there is no Try here. An ID holding DBNull surfaces as a plain
        ''' InvalidCastException, though AutoIncrement and AllowDBNull False normally keep it
        ''' filled.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property eaTranferTempID() As Int64
            Get
                Return CType(Me(Me.tableeaTransferTemp.eaTranferTempIDColumn), Long)
            End Get
            Set(ByVal value As Int64)
                Me(Me.tableeaTransferTemp.eaTranferTempIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IseaTranferTempIDNull() As Boolean
            Return Me.IsNull(Me.tableeaTransferTemp.eaTranferTempIDColumn)
        End Function

        ''' <summary>
        ''' Casting DBNull throws InvalidCastException, which is rewrapped as StrongTypingException.
        ''' A row fresh from NeweaTransferTempRow throws here until Type is set, so callers check
        ''' IseaTranferTempTypeNull first.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property eaTranferTempType() As Int32
            Get
                Try
                    Return CType(Me(Me.tableeaTransferTemp.eaTranferTempTypeColumn), Int32)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value eaTranferTempType because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int32)
                Me(Me.tableeaTransferTemp.eaTranferTempTypeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IseaTranferTempTypeNull() As Boolean
            Return Me.IsNull(Me.tableeaTransferTemp.eaTranferTempTypeColumn)
        End Function

        ''' <summary>
        ''' The column disallows DBNull, so a row holding the null set here will not pass the
        ''' table's constraints. For a detached row, the failure comes when the row is added.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SeteaTranferTempTypeNull()
            Me(Me.tableeaTransferTemp.eaTranferTempTypeColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull-to-StrongTypingException wrapping as the Type property. Values set here are
        ''' still limited by MaxLength 50.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property eaTranferTempAssetNo() As String
            Get
                Try
                    Return CType(Me(Me.tableeaTransferTemp.eaTranferTempAssetNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value eaTranferTempAssetNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaTransferTemp.eaTranferTempAssetNoColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IseaTranferTempAssetNoNull() As Boolean
            Return Me.IsNull(Me.tableeaTransferTemp.eaTranferTempAssetNoColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SeteaTranferTempAssetNoNull()
            Me(Me.tableeaTransferTemp.eaTranferTempAssetNoColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Date getter with the same wrapping. The column disallows DBNull, so the matching SetNull
        ''' leaves a row the table will not accept.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property eaTranferTempDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableeaTransferTemp.eaTranferTempDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value eaTranferTempDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableeaTransferTemp.eaTranferTempDateColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IseaTranferTempDateNull() As Boolean
            Return Me.IsNull(Me.tableeaTransferTemp.eaTranferTempDateColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SeteaTranferTempDateNull()
            Me(Me.tableeaTransferTemp.eaTranferTempDateColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' This column allows DBNull, so null is a normal state; call IseaTranferTempContactIDNull
        ''' before reading to avoid the StrongTypingException.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property eaTranferTempContactID() As Int32
            Get
                Try
                    Return CType(Me(Me.tableeaTransferTemp.eaTranferTempContactIDColumn), Int32)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value eaTranferTempContactID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Int32)
                Me(Me.tableeaTransferTemp.eaTranferTempContactIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IseaTranferTempContactIDNull() As Boolean
            Return Me.IsNull(Me.tableeaTransferTemp.eaTranferTempContactIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SeteaTranferTempContactIDNull()
            Me(Me.tableeaTransferTemp.eaTranferTempContactIDColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Nullable like ContactID; check IseaTranferTempDueDateNull before reading.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property eaTranferTempDueDate() As Date
            Get
                Try
                    Return CType(Me(Me.tableeaTransferTemp.eaTranferTempDueDateColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value eaTranferTempDueDate because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableeaTransferTemp.eaTranferTempDueDateColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IseaTranferTempDueDateNull() As Boolean
            Return Me.IsNull(Me.tableeaTransferTemp.eaTranferTempDueDateColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SeteaTranferTempDueDateNull()
            Me(Me.tableeaTransferTemp.eaTranferTempDueDateColumn) = Convert.DBNull
        End Sub

    End Class

#End Region

#Region " Public Events "
    ''' <summary>
    ''' Argument of the typed row events. The row and action are fixed at construction and exposed
    ''' read-only, with the action taken from the underlying DataRowChangeEventArgs.
    ''' </summary>
    Public Class eaTransferTempRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaTransferTempRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As eaTransferTempRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As eaTransferTempRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class
#End Region


End Class

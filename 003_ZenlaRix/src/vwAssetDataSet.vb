' Defines a typed ADO.NET DataSet holding one table of asset records. The nested table class
' declares thirty columns, and the nested row class reads and writes them as Long, Integer,
' String, Boolean, Date and Byte() values. The DataSet caches its table in a field, and the table
' caches its columns in fields. Clone, both XML read branches, binary deserialization and table
' removal all end by rebinding those caches through InitVars. Rows are created only through
' NewRowFromBuilder, which is what lets the casts to eaAssetRow hold. The table turns the ADO.NET
' row events into typed events that carry an eaAssetRowChangeEvent.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml


''' <summary>
''' Typed DataSet with one table, eaAsset. It is binary- and XML-serializable, and each
''' serialization path rebuilds the typed table and rebinds its fields.
''' </summary>
<System.Serializable()>  _
Public Class vwAssetDataSet
    Inherits DataSet
    
    ''' <summary>
    ''' This is a cache of the eaAsset entry in Tables. It goes stale whenever the collection is
    ''' rebuilt, which is why InitVars runs after Clone, XML reads and table removal.
    ''' </summary>
    Private tableeaAsset As eaAssetDataTable
    
    ''' <summary>
    ''' Defaults to writing the schema alongside the data. With ExcludeSchema only data is written,
    ''' and the reader must already have this class's schema.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Content visibility lets the designer persist the table's contents rather than replacing the
    ''' table object.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property eaAsset() As eaAssetDataTable
        Get
            ' The getter returns the cached field and does no lookup in Tables, so it reflects
            ' only the last InitClassBase or InitVars run. It is Nothing after an XML read or
            ' deserialization whose input had no eaAsset table, and after that table is removed
            ' from the set. Callers that accept such input should test the result for Nothing
            ' before using it.
            Return Me.tableeaAsset
        End Get
    End Property
    
    ''' <summary>
    ''' The public constructor builds everything from code rather than from XML. InitClass creates
    ''' the name, the namespace, the empty thirty-column table and the DataSet-level extended
    ''' properties. InitClassBase assigns tableeaAsset itself, so unlike Clone and the read paths,
    ''' this constructor needs no InitVars call to make the eaAsset property usable.
    ''' </summary>
    Public Sub New()
        ' The parameterless base constructor yields an empty set with a default name.
        ' InitClassBase replaces that name a few lines later.
        MyBase.New
        ' BeginInit and EndInit bracket the schema build, so the table is set up as one
        ' initialisation step.
        Me.BeginInit
        ' This constructor is the only caller of the DataSet's InitClass in this file. That
        ' matters because InitClass adds fixed extended-property keys, and adding any of them a
        ' second time would fail.
        Me.InitClass
        ' Handlers are attached after InitClass has added the table. Only removals trigger
        ' SchemaChanged, so that initial add would not matter in any case.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' The same handler watches both Tables and Relations so that any removal rebinds the
        ' cached table field.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The mode is kept in a field on this instance. Serialization reads it to decide whether the
    ''' schema travels with the data.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            ' The value is stored as given, with no check. The base DataSet reads this property
            ' when it serializes the set, so a change takes effect at the next serialization of
            ' this instance and has no effect on data already written.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from designer serialization. The table is exposed through the eaAsset property
    ''' instead, and the schema comes from InitClass.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            ' The property is declared Shadows, not Overrides. Code that holds this instance
            ' through a plain DataSet reference therefore calls the base property directly. Both
            ' return the same collection, so only the designer attribute differs between the two.
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' This is hidden for the same reason as Tables. InitClass declares no relations, so the
    ''' collection starts empty and gains entries only from a merge or read whose schema carries
    ''' them.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' This is a pass-through that exists only to carry a DefaultValue of True for the designer.
    ''' Behaviour is that of the base property.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            ' Setting True checks the existing rows against every constraint in the set, and the
            ' base throws ConstraintException at that moment if any row breaks one. InitClass
            ' declares no constraints, so only schemas brought in by a merge or read can add any.
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property
    
    ''' <summary>
    ''' This path builds only the name, namespace and table. The DataSet-level ExtendedProperties
    ''' written by InitClass are not added here.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        ' InitClassBase assigns tableeaAsset directly to the table it creates, so the field is
        ' already bound and this path needs no InitVars call.
        Me.InitClassBase
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The result is a new vwAssetDataSet with the structure but without the rows. It is returned
    ''' typed as DataSet, so a caller must cast it back to vwAssetDataSet to reach the eaAsset
    ''' property.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        ' The clone's cached table field must be rebound to the table in its own collection.
        ' Without InitVars, its eaAsset property would not return the clone's table.
        Dim cln As vwAssetDataSet = CType(MyBase.Clone,vwAssetDataSet)
        cln.InitVars
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps the designer from writing the Tables and Relations collections into
    ''' code. The schema is rebuilt at runtime by InitClass.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Together with ShouldSerializeTables and ShouldSerializeeaAsset, this keeps the designer
        ' from writing any part of the schema as code. The InitClass run by the constructor stays
        ' the single source of the schema.
        Return false
    End Function
    
    ''' <summary>
    ''' This is matched to the eaAsset property by its ShouldSerialize name pattern, so it must keep
    ''' that exact name to take effect.
    ''' </summary>
    Private Function ShouldSerializeeaAsset() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' The base DataSet calls this when the set is read through its IXmlSerializable
    ''' implementation. The reader is positioned on this set's XML, and the read consumes it. The
    ''' schema mode found in that XML, not this instance's own SchemaSerializationMode, decides
    ''' which branch runs.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' DetermineSchemaSerializationMode inspects the incoming XML to see whether a schema
        ' travels with the data. It is not the mode set on this instance.
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties this instance first, so tables, relations and rows from before the
            ' read are all gone. Whatever the XML declares becomes the whole schema.
            Me.Reset
            ' A plain DataSet serves as a staging area. The XML's schema and rows load there
            ' first, free of this class's typed tables, and are then moved across by Merge once
            ' the typed table is in place.
            Dim ds As DataSet = New DataSet
            ' ReadXml with no mode argument uses XmlReadMode.Auto. The staging set therefore takes
            ' whatever tables the XML declares or implies, which can include tables other than
            ' eaAsset.
            ds.ReadXml(reader)
            ' When the XML names no eaAsset table, no typed table is recreated after Reset. Any
            ' tables the XML does hold then arrive through Merge as plain DataTables, and this set
            ' is left with no typed table at all.
            If (Not (ds.Tables("eaAsset")) Is Nothing) Then
                ' The typed table must be in the collection before Merge runs. Otherwise Merge
                ' creates a plain DataTable named eaAsset, and the cast in InitVars then throws
                ' InvalidCastException. The table built here copies only table-level settings. Its
                ' columns arrive through Merge with MissingSchemaAction.Add.
                MyBase.Tables.Add(New eaAssetDataTable(ds.Tables("eaAsset")))
            End If
            ' The XML's name, prefix, namespace, locale, case rule and constraint flag replace
            ' this instance's values. After the read they reflect the sender's set, not the values
            ' InitClassBase assigned.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' This is copied before Merge, so the constraint rule declared by the XML is the one
            ' in force when Merge finishes with the copied rows.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' The merge runs with preserveChanges False and MissingSchemaAction.Add. Every column
            ' and row in the read set is copied in, including columns the typed table never
            ' declared.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            ' If the XML had no eaAsset table, nothing was added at the If above. InitVars then
            ' leaves tableeaAsset as Nothing, so the eaAsset property returns Nothing.
            Me.InitVars
        Else
            ' In this branch the XML carries no schema, so ReadXml maps data onto the tables
            ' already in this instance. The DataSet-level keys written by InitClass are kept
            ' across the read.
            Me.ReadXml(reader)
            ' Rebinding here keeps tableeaAsset and the column fields current even if the read
            ' changed the collection. When nothing changed, InitVars simply reassigns the same
            ' objects.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' The schema is written to a memory stream and parsed back into an XmlSchema object.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8 and leave out the
        ' encoding declaration. WriteXmlSchema emits the schema of the whole set, so the returned
        ' XmlSchema describes every table present at the time of the call, not eaAsset alone.
        MyBase.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The stream must be rewound after writing, or XmlSchema.Read starts at the end and finds
        ' no schema.
        stream.Position = 0
        ' With no validation handler passed, schema errors throw instead of being reported.
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Call this after anything that replaces the Tables contents, such as Clone, ReadXml, Merge
    ''' into an empty set, or table removal. It keeps the eaAsset property and the column properties
    ''' pointing at live objects.
    ''' </summary>
    Friend Overloads Sub InitVars()
        ' True rebinds both this set's table field and the table's thirty column fields. Within
        ' this file, every caller of InitVars uses this overload except the binary deserialization
        ' constructor.
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' The cast throws InvalidCastException if a plain DataTable named eaAsset is in the
    ''' collection. Every path that fills Tables must add an eaAssetDataTable first.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The DataTableCollection indexer returns Nothing when no table has this name. In that
        ' case the field becomes Nothing with no exception, which is the state the Nothing check
        ' below relies on.
        Me.tableeaAsset = CType(MyBase.Tables("eaAsset"),eaAssetDataTable)
        ' False is passed only by the binary deserialization constructor, where the table has
        ' already bound its own column fields.
        If (initTable = true) Then
            ' This check lets InitVars run without an exception after input that had no eaAsset
            ' table. The field stays Nothing, and no column binding is attempted.
            If (Not (Me.tableeaAsset) Is Nothing) Then
                Me.tableeaAsset.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Only removals are handled. After eaAsset is removed, InitVars sets tableeaAsset to Nothing,
    ''' so the property no longer returns a table that has left the set. A table added later under
    ''' the same name is not picked up until InitVars runs again.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' CollectionChangeEventArgs also reports Add and Refresh. Both pass through here with no
        ' rebinding, so a table added later keeps tableeaAsset unchanged until something else
        ' calls InitVars.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            ' The same handler serves Tables and Relations, so removing a relation also triggers a
            ' full rebind. Each run also rebinds the column fields of the eaAsset table, if one is
            ' still present.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Each call builds a full vwAssetDataSet just to emit its schema. The returned type is a
    ''' single xs:any in this set's namespace, and the full schema is added to xs.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' The new instance runs the full public constructor, InitClass included. The schema
        ' therefore comes from the code-built table, not from any instance the caller holds, and
        ' it takes no account of columns that a caller's instance may have gained through a merge.
        Dim ds As vwAssetDataSet = New vwAssetDataSet
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
        ' Adding the same schema to one XmlSchemaSet on repeated calls is left to XmlSchemaSet to
        ' handle.
        xs.Add(ds.GetSchemaSerializable)
        ' Only Namespace is set on this wildcard, so XmlSchemaAny's defaults hold: one occurrence,
        ' with strict processing. The returned type thus accepts exactly one element from this
        ' set's namespace, and that element must validate against the schema added to xs.
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
        ' The namespace is read from the new instance, so it is the value from InitClassBase.
        ' Changing that value changes both this wildcard and the schema added to xs, and the two
        ' stay in step.
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' All four typed row events on eaAssetDataTable share this signature. Their handlers receive
    ''' the table itself as sender and an eaAssetRowChangeEvent holding the row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub eaAssetRowChangeEventHandler(ByVal sender As Object, ByVal e As eaAssetRowChangeEvent)
    
    ''' <summary>
    ''' The base constructor is called with constructSchema False, so this constructor builds the
    ''' schema itself. The only exception is the binary path, where the base has already restored
    ''' the tables.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, false)
        ' In binary form the base restores eaAsset as an eaAssetDataTable, and that table's own
        ' deserialization constructor has already bound its column fields. Passing False skips a
        ' second table-level InitVars.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            ' The binary path returns early and never reaches the handler attachment at the end of
            ' the constructor, so it attaches its own. Otherwise the cached table field would not
            ' be rebound on later removals.
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' "XmlSchema" is the entry that DataSet serialization writes in XML format. It is read
        ' before the mode check because both branches below need it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
        ' This overload reads the mode recorded in the serialization data. The sender's
        ' SchemaSerializationMode at the time it serialized therefore decides which branch runs
        ' here.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            ' As in ReadXmlSerializable, a plain DataSet stages the schema, so the typed table can
            ' be put in place before Merge copies the structure across.
            Dim ds As DataSet = New DataSet
            ' ReadXmlSchema loads only the structure here. The rows are loaded later by
            ' GetSerializationData.
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' A serialized schema with no eaAsset table leaves this instance with only the plain
            ' tables that Merge brings in. The eaAsset property then returns Nothing.
            If (Not (ds.Tables("eaAsset")) Is Nothing) Then
                MyBase.Tables.Add(New eaAssetDataTable(ds.Tables("eaAsset")))
            End If
            ' No InitClass ran on this path, because only the public constructor calls it. These
            ' lines are the only source of the set's name, prefix, namespace, locale, case rule
            ' and constraint flag.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging the schema-only set brings in the columns. It must finish before
            ' GetSerializationData, or the incoming rows would have no columns to land in.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            ' At this point the columns exist but the rows do not. InitVars binds the table and
            ' column fields now, so the typed rows created by GetSerializationData can use them at
            ' once.
            Me.InitVars
        Else
            ' This branch reads the schema straight into this instance instead of wrapping eaAsset
            ' in the typed table first.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' This loads the row data into the tables built above, so it must stay after the schema
        ' steps in both branches.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, once the table set is final. SchemaChanged reacts only to
        ' removals.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' DataSet-level metadata stored under fixed string keys. Code that reads these keys matches
    ''' them by exact text, so renaming a key or changing its value breaks lookups. Running this
    ''' twice throws, because the keys already exist.
    ''' </summary>
    Private Sub InitClass()
        ' The twenty-three keys below are attached to the DataSet itself. The table and each of
        ' its columns carry their own separate ExtendedProperties collections, filled in
        ' eaAssetDataTable.InitClass.
        Me.InitClassBase
        ' PropertyCollection derives from Hashtable, so readers get these values back typed as
        ' Object and must cast them to String before comparing them.
        MyBase.ExtendedProperties.Add("DataAdapterName", "vwAssetDataAdapter")
        MyBase.ExtendedProperties.Add("BigImage", " ")
        MyBase.ExtendedProperties.Add("SmallImage", " ")
        MyBase.ExtendedProperties.Add("Image", " ")
        ' The value is stored as text, not as a number. Code that compares it numerically must
        ' convert it first.
        MyBase.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2067")
        ' This key repeats, as text, the DataSetName assigned in InitClassBase. Changing one does
        ' not change the other, and an XML read that renames the set leaves this key as it was.
        MyBase.ExtendedProperties.Add("DataSetName", "vwAssetDataSet")
        MyBase.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwAssetDataAdapter")
        MyBase.ExtendedProperties.Add("ObjectName", "vwAsset")
        MyBase.ExtendedProperties.Add("ObjectDescription", "vwAsset")
        MyBase.ExtendedProperties.Add("ObjectType", "DataProvider")
        ' A backslash has no escape meaning in a VB string literal, so the stored value begins
        ' with exactly one backslash, followed by the folder name.
        MyBase.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        ' The "NameSpace" key has nothing to do with the XML Namespace property set in
        ' InitClassBase. The two hold different values, and neither is derived from the other.
        MyBase.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        MyBase.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        MyBase.ExtendedProperties.Add("CachePriority", "Medium")
        ' This value matches the table name only as text. Renaming the table in InitClassBase or
        ' eaAssetDataTable does not update it.
        MyBase.ExtendedProperties.Add("DefaultBusinessComponent", "eaAsset")
        ' An empty string here is still a present entry. The Hashtable indexer returns "" for it,
        ' while a key that is missing returns Nothing.
        MyBase.ExtendedProperties.Add("Deklarit.GroupByAttributes", "")
        ' These flag-like entries are strings, and their casing is not uniform: "false" here, but
        ' "True" and "False" a few lines below. A reader that compares them as text must ignore
        ' case.
        MyBase.ExtendedProperties.Add("Deklarit.GenerateCRUDForDP", "false")
        MyBase.ExtendedProperties.Add("Deklarit.ExtendedView", "false")
        MyBase.ExtendedProperties.Add("Deklarit.ShowGroupByDP", "True")
        MyBase.ExtendedProperties.Add("Deklarit.UseSuggestInFK", "False")
        MyBase.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        MyBase.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        MyBase.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub
    
    ''' <summary>
    ''' Name, namespace and the single table are set here. The namespace is written into XML and
    ''' schema output, and incoming XML in another namespace will not map onto eaAsset.
    ''' </summary>
    Private Sub InitClassBase()
        ' WriteXml uses this name for the root element of the document, and it is also the name
        ' the schema from GetSchemaSerializable declares for the set.
        MyBase.DataSetName = "vwAssetDataSet"
        ' The namespace is assigned before the table is added. The table sets no namespace of its
        ' own, so it takes this one from the set it joins.
        MyBase.Namespace = "http://www.tempuri.org/vwAsset"
        ' The field is assigned directly rather than through InitVars, because the new table's own
        ' constructor has already run InitClass and bound its column fields.
        Me.tableeaAsset = New eaAssetDataTable
        ' The table must be added as an eaAssetDataTable. InitVars casts whatever sits under
        ' "eaAsset" to that type.
        MyBase.Tables.Add(Me.tableeaAsset)
    End Sub
    
    ''' <summary>
    ''' Typed table for the eaAsset rows. It has 30 columns in a fixed order that the positional
    ''' ItemArray in AddeaAssetRow relies on.
    ''' </summary>
    <System.Serializable()>  _
    Public Class eaAssetDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' The thirty column fields below are assigned by InitClass when the table builds its own
        ''' columns. InitVars reassigns them by name after a clone, merge or deserialization. The
        ''' row class reaches its columns only through the public ...Column properties that return
        ''' these fields.
        ''' </summary>
        Private columnAssetID As DataColumn
        
        Private columnSiteID As DataColumn
        
        Private columnLocationID As DataColumn
        
        Private columnDepartmentID As DataColumn
        
        Private columnAssetSerialNo As DataColumn
        
        Private columnConditionID As DataColumn
        
        Private columnAssetAdditionalInfo As DataColumn
        
        Private columnMaintenanceID As DataColumn
        
        Private columnAssetUserDefined1 As DataColumn
        
        Private columnAssetUserDefined2 As DataColumn
        
        Private columnAssetUserDefined3 As DataColumn
        
        Private columnAssetNo As DataColumn
        
        Private columnAssetIsDisposed As DataColumn
        
        Private columnAssetUserDefined4 As DataColumn
        
        Private columnAssetUserDefined5 As DataColumn
        
        Private columnAssetUserDefined6 As DataColumn
        
        Private columnAssetUserDefined7 As DataColumn
        
        Private columnAssetUserDefined8 As DataColumn
        
        Private columnAssetUserDefined9 As DataColumn
        
        Private columnAssetUserDefined10 As DataColumn
        
        Private columnAssetUserDefined11 As DataColumn
        
        Private columnAssetUserDefined12 As DataColumn
        
        Private columnAssetUserDefined13 As DataColumn
        
        Private columnAssetUserDefined14 As DataColumn
        
        Private columnAssetUserDefined15 As DataColumn
        
        Private columnAssetTypeID As DataColumn
        
        Private columnAssetPicture As DataColumn
        
        Private columnAssetIsMaintained As DataColumn
        
        Private columnAssetDueBackDate As DataColumn
        
        Private columnAssetIsCheckedOut As DataColumn
        
        ''' <summary>
        ''' TableName is set before InitClass so the table is already named when its columns are
        ''' added.
        ''' </summary>
        Public Sub New()
            MyBase.New
            MyBase.TableName = "eaAsset"
            ' BeginInit and EndInit wrap InitClass, so adding all thirty columns and the
            ' table-level extended properties counts as one initialisation of the table.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Case sensitivity, locale and namespace are copied only when they differ from the source
        ''' DataSet. Matching values are left to be inherited from the DataSet this table joins. The
        ''' source table must belong to a DataSet. Columns are not copied, and their fields stay
        ''' Nothing until InitVars runs.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            ' Only the name is passed to the base, and InitClass is not called. The table starts
            ' with no columns and with none of the table-level or column-level extended properties
            ' that InitClass would add.
            MyBase.New(table.TableName)
            ' Both callers in this file pass a table taken from a staging DataSet, which meets the
            ' requirement that the source belong to a DataSet.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                MyBase.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name, so two CultureInfo objects for the same
            ' culture count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                MyBase.Locale = table.Locale
            End If
            ' Suppose the staging set and its table share namespace A. Then nothing is set here,
            ' and the table later takes the namespace of the DataSet it joins. If the table's
            ' namespace is B instead, B is kept on the new table.
            If (table.Namespace <> table.DataSet.Namespace) Then
                MyBase.Namespace = table.Namespace
            End If
            ' Prefix, MinimumCapacity and DisplayExpression are copied every time, even when they
            ' match the DataSet's values. Only the three settings above are copied conditionally.
            MyBase.Prefix = table.Prefix
            MyBase.MinimumCapacity = table.MinimumCapacity
            MyBase.DisplayExpression = table.DisplayExpression
        End Sub
        
        ''' <summary>
        ''' Browsable False keeps Count out of property grids. The count it returns is taken
        ''' straight from Rows.
        ''' </summary>
        <System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows marked Deleted until AcceptChanges runs, so it can
                ' exceed the number of live rows.
                Return MyBase.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Declaring this property Default lets callers write table(i). The position indexes Rows,
        ''' so removing the row at index 2 of 5 with RemoveeaAssetRow shifts the row that was at
        ''' index 3 down to index 2.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetRow
            Get
                ' An index outside 0 to Count - 1 throws from the underlying Rows collection.
                Return CType(MyBase.Rows(index),eaAssetRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events mirror the base RowChanged, RowChanging, RowDeleted and
        ''' RowDeleting events. They are raised from the overrides at the end of this class, each
        ''' after the matching base event has fired.
        ''' </summary>
        Public Event eaAssetRowChanged As eaAssetRowChangeEventHandler
        
        Public Event eaAssetRowChanging As eaAssetRowChangeEventHandler
        
        Public Event eaAssetRowDeleted As eaAssetRowChangeEventHandler
        
        Public Event eaAssetRowDeleting As eaAssetRowChangeEventHandler
        
        ''' <summary>
        ''' The enumeration is over Rows, so items are typed Object and need a cast to eaAssetRow.
        ''' It also includes rows marked Deleted, whose values throw when read. Adding or removing
        ''' rows during a For Each over this enumerator throws InvalidOperationException.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return MyBase.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' After the base clone, the clone's column fields are rebound to its own columns, so its
        ''' column properties do not return this table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            ' Like the DataSet clone, the copy has the columns and structure but none of the rows.
            Dim cln As eaAssetDataTable = CType(MyBase.Clone,eaAssetDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The row must have come from NeweaAssetRow on this table and must not be in a table yet.
        ''' Otherwise Rows.Add throws.
        ''' </summary>
        Public Overloads Sub AddeaAssetRow(ByVal row As eaAssetRow)
            MyBase.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' The new row is detached. It is not counted or enumerated until AddeaAssetRow is called,
        ''' and every column starts as DBNull.
        ''' </summary>
        Public Overloads Function NeweaAssetRow() As eaAssetRow
            Return CType(MyBase.NewRow,eaAssetRow)
        End Function
        
        ''' <summary>
        ''' Overriding this and GetRowType makes NewRow, Merge and deserialization create eaAssetRow
        ''' instances. Without them, the casts to eaAssetRow throughout this file would fail.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As DataRow
            Return New eaAssetRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetRow)
        End Function
        
        ''' <summary>
        ''' Rows.Remove drops the row outright instead of marking it Deleted. Nothing that later
        ''' reads RowState will see it as a deletion. Use the row's Delete method when a pending
        ''' delete must be kept.
        ''' </summary>
        Public Sub RemoveeaAssetRow(ByVal row As eaAssetRow)
            MyBase.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' The returned type expects optional XML Schema content followed by one diffgram element,
        ''' which is the layout DataSet uses for XML with inline schema and changes.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            ' A full vwAssetDataSet is built here as well, so the schema added to xs describes the
            ' whole set, not only this table.
            Dim ds As vwAssetDataSet = New vwAssetDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            ' The first wildcard admits elements from the XML Schema namespace, which is where an
            ' inline schema sits ahead of the data.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0, together with the unbounded MaxOccurs below, makes the inline schema
            ' optional. Diffgram content that comes with no schema still matches.
            any1.MinOccurs = New Decimal(0)
            ' A MaxOccurs of Decimal.MaxValue is how XmlSchemaAny expresses unbounded.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates wildcard content only when a declaration for it is known,
            ' and otherwise accepts it unchecked. The second wildcard below uses the same setting.
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1, with MaxOccurs left at its default of 1, requires exactly one diffgram
            ' element after the optional schema content.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' Both attributes are added to the complex type itself, not to the sequence. A
            ' FixedValue means a document carrying a different value for this attribute fails
            ' validation.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            ' The type name is a literal string. Renaming the table class does not update it, so
            ' the two would then disagree.
            attribute2.FixedValue = "eaAssetDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        ''' <summary>
        ''' The base constructor restores the columns from the stream. InitVars then binds the
        ''' column fields to them by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' These properties return the cached fields without any lookup. After a Merge adds or
        ''' replaces columns, they point at the new columns only once InitVars has run.
        ''' </summary>
        Public ReadOnly Property AssetIDColumn() As DataColumn
            Get
                Return Me.columnAssetID
            End Get
        End Property
        
        Public ReadOnly Property SiteIDColumn() As DataColumn
            Get
                Return Me.columnSiteID
            End Get
        End Property
        
        Public ReadOnly Property LocationIDColumn() As DataColumn
            Get
                Return Me.columnLocationID
            End Get
        End Property
        
        Public ReadOnly Property DepartmentIDColumn() As DataColumn
            Get
                Return Me.columnDepartmentID
            End Get
        End Property
        
        Public ReadOnly Property AssetSerialNoColumn() As DataColumn
            Get
                Return Me.columnAssetSerialNo
            End Get
        End Property
        
        Public ReadOnly Property ConditionIDColumn() As DataColumn
            Get
                Return Me.columnConditionID
            End Get
        End Property
        
        Public ReadOnly Property AssetAdditionalInfoColumn() As DataColumn
            Get
                Return Me.columnAssetAdditionalInfo
            End Get
        End Property
        
        Public ReadOnly Property MaintenanceIDColumn() As DataColumn
            Get
                Return Me.columnMaintenanceID
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined1Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined1
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined2Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined2
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined3Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined3
            End Get
        End Property
        
        Public ReadOnly Property AssetNoColumn() As DataColumn
            Get
                Return Me.columnAssetNo
            End Get
        End Property
        
        Public ReadOnly Property AssetIsDisposedColumn() As DataColumn
            Get
                Return Me.columnAssetIsDisposed
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined4Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined4
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined5Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined5
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined6Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined6
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined7Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined7
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined8Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined8
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined9Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined9
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined10Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined10
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined11Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined11
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined12Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined12
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined13Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined13
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined14Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined14
            End Get
        End Property
        
        Public ReadOnly Property AssetUserDefined15Column() As DataColumn
            Get
                Return Me.columnAssetUserDefined15
            End Get
        End Property
        
        Public ReadOnly Property AssetTypeIDColumn() As DataColumn
            Get
                Return Me.columnAssetTypeID
            End Get
        End Property
        
        Public ReadOnly Property AssetPictureColumn() As DataColumn
            Get
                Return Me.columnAssetPicture
            End Get
        End Property
        
        Public ReadOnly Property AssetIsMaintainedColumn() As DataColumn
            Get
                Return Me.columnAssetIsMaintained
            End Get
        End Property
        
        Public ReadOnly Property AssetDueBackDateColumn() As DataColumn
            Get
                Return Me.columnAssetDueBackDate
            End Get
        End Property
        
        Public ReadOnly Property AssetIsCheckedOutColumn() As DataColumn
            Get
                Return Me.columnAssetIsCheckedOut
            End Get
        End Property
        
        ''' <summary>
        ''' Only the String and Byte() parameters can be Nothing. Integer, Long, Boolean and Date
        ''' parameters always carry a value, so a column that should be DBNull needs the matching
        ''' Set...Null call after the row is added. A Date passed as Nothing is stored as 1 January
        ''' 0001, not as DBNull.
        ''' </summary>
        Public Overloads Function AddeaAssetRow( _
                    ByVal assetID As Long,  _
                    ByVal siteID As Long,  _
                    ByVal locationID As Long,  _
                    ByVal departmentID As Long,  _
                    ByVal assetSerialNo As String,  _
                    ByVal conditionID As Long,  _
                    ByVal assetAdditionalInfo As String,  _
                    ByVal maintenanceID As Long,  _
                    ByVal assetUserDefined1 As String,  _
                    ByVal assetUserDefined2 As String,  _
                    ByVal assetUserDefined3 As String,  _
                    ByVal assetNo As String,  _
                    ByVal assetIsDisposed As Boolean,  _
                    ByVal assetUserDefined4 As String,  _
                    ByVal assetUserDefined5 As String,  _
                    ByVal assetUserDefined6 As String,  _
                    ByVal assetUserDefined7 As Integer,  _
                    ByVal assetUserDefined8 As Integer,  _
                    ByVal assetUserDefined9 As Integer,  _
                    ByVal assetUserDefined10 As Integer,  _
                    ByVal assetUserDefined11 As Date,  _
                    ByVal assetUserDefined12 As Date,  _
                    ByVal assetUserDefined13 As Date,  _
                    ByVal assetUserDefined14 As Date,  _
                    ByVal assetUserDefined15 As Date,  _
                    ByVal assetTypeID As Long,  _
                    ByVal assetPicture() As Byte,  _
                    ByVal assetIsMaintained As Boolean,  _
                    ByVal assetDueBackDate As Date,  _
                    ByVal assetIsCheckedOut As Boolean) As eaAssetRow
            ' NewRow goes through NewRowFromBuilder, so this cast always succeeds for this table.
            Dim roweaAssetRow As eaAssetRow = CType(MyBase.NewRow,eaAssetRow)
            ' ItemArray is positional, so the order of this array must match the order in which
            ' InitClass adds columns. For example, index 0 is AssetID, 12 is AssetIsDisposed, 26
            ' is AssetPicture and 29 is AssetIsCheckedOut, for 30 columns in all. An array longer
            ' than the column count throws ArgumentException.
            roweaAssetRow.ItemArray = New Object() {assetID, siteID, locationID, departmentID, assetSerialNo, conditionID, assetAdditionalInfo, maintenanceID, assetUserDefined1, assetUserDefined2, assetUserDefined3, assetNo, assetIsDisposed, assetUserDefined4, assetUserDefined5, assetUserDefined6, assetUserDefined7, assetUserDefined8, assetUserDefined9, assetUserDefined10, assetUserDefined11, assetUserDefined12, assetUserDefined13, assetUserDefined14, assetUserDefined15, assetTypeID, assetPicture, assetIsMaintained, assetDueBackDate, assetIsCheckedOut}
            ' The row joins the table only here, and this is where RowChanging and RowChanged fire
            ' with DataRowAction.Add. A handler that throws in RowChanging stops the add, and the
            ' exception reaches the caller.
            MyBase.Rows.Add(roweaAssetRow)
            ' The returned row is already attached to the table and in the Added state. The caller
            ' can keep setting fields on it, or call the Set...Null methods for the value-type
            ' columns that should be empty.
            Return roweaAssetRow
        End Function
        
        ''' <summary>
        ''' Columns are looked up by name. A name with no matching column leaves its field Nothing,
        ''' and the row property for that column then fails when it indexes with Nothing. The names
        ''' here must stay identical to those in InitClass.
        ''' </summary>
        Friend Sub InitVars()
            ' The fields are bound by name, so unlike in InitClass the order of these lines does
            ' not matter. A table that gained extra columns through a merge still binds its thirty
            ' known columns, and the extra columns get no field.
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnSiteID = MyBase.Columns("SiteID")
            Me.columnLocationID = MyBase.Columns("LocationID")
            Me.columnDepartmentID = MyBase.Columns("DepartmentID")
            Me.columnAssetSerialNo = MyBase.Columns("AssetSerialNo")
            Me.columnConditionID = MyBase.Columns("ConditionID")
            Me.columnAssetAdditionalInfo = MyBase.Columns("AssetAdditionalInfo")
            Me.columnMaintenanceID = MyBase.Columns("MaintenanceID")
            Me.columnAssetUserDefined1 = MyBase.Columns("AssetUserDefined1")
            Me.columnAssetUserDefined2 = MyBase.Columns("AssetUserDefined2")
            Me.columnAssetUserDefined3 = MyBase.Columns("AssetUserDefined3")
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnAssetIsDisposed = MyBase.Columns("AssetIsDisposed")
            Me.columnAssetUserDefined4 = MyBase.Columns("AssetUserDefined4")
            Me.columnAssetUserDefined5 = MyBase.Columns("AssetUserDefined5")
            Me.columnAssetUserDefined6 = MyBase.Columns("AssetUserDefined6")
            Me.columnAssetUserDefined7 = MyBase.Columns("AssetUserDefined7")
            Me.columnAssetUserDefined8 = MyBase.Columns("AssetUserDefined8")
            Me.columnAssetUserDefined9 = MyBase.Columns("AssetUserDefined9")
            Me.columnAssetUserDefined10 = MyBase.Columns("AssetUserDefined10")
            Me.columnAssetUserDefined11 = MyBase.Columns("AssetUserDefined11")
            Me.columnAssetUserDefined12 = MyBase.Columns("AssetUserDefined12")
            Me.columnAssetUserDefined13 = MyBase.Columns("AssetUserDefined13")
            Me.columnAssetUserDefined14 = MyBase.Columns("AssetUserDefined14")
            Me.columnAssetUserDefined15 = MyBase.Columns("AssetUserDefined15")
            Me.columnAssetTypeID = MyBase.Columns("AssetTypeID")
            Me.columnAssetPicture = MyBase.Columns("AssetPicture")
            Me.columnAssetIsMaintained = MyBase.Columns("AssetIsMaintained")
            Me.columnAssetDueBackDate = MyBase.Columns("AssetDueBackDate")
            ' This is the last of the thirty lookups. A column added to InitClass also needs a
            ' field and a line here; otherwise clones and deserialized tables leave its field
            ' Nothing.
            Me.columnAssetIsCheckedOut = MyBase.Columns("AssetIsCheckedOut")
        End Sub
        
        ''' <summary>
        ''' InitClass is Public but must run once per table. A second call adds columns whose names
        ''' already exist, which throws DuplicateNameException. Keys added twice to
        ''' ExtendedProperties throw ArgumentException.
        ''' </summary>
        Public Sub InitClass()
            ' An empty expression means the column is stored, not computed. MappingType.Element
            ' writes the value as a child element in XML.
            Me.columnAssetID = New DataColumn("AssetID", GetType(System.Int64), "", System.Data.MappingType.Element)
            ' Caption is display text for grids and bound controls only. XML output, Merge and the
            ' row properties all use the column name "AssetID".
            Me.columnAssetID.Caption = "Asset ID"
            ' Every column defaults to DBNull, so a fresh row has no values until they are set.
            Me.columnAssetID.DefaultValue = System.Convert.DBNull
            ' Column-level keys are stored in each DataColumn's own ExtendedProperties, kept apart
            ' from the table-level and DataSet-level keys.
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            ' The ExtendedProperties entries are descriptive only. ADO.NET does not act on
            ' "AutoNumber", "ReadOnly", "AllowDBNulls" or "Length", so the column still accepts
            ' writes and DBNull. Only MaxLength and DataType are enforced by the table.
            Me.columnAssetID.ExtendedProperties.Add("AutoNumber", "true")
            ' Every column in this table carries IsKey "false", AssetID included, and no
            ' PrimaryKey is set on the table. As a result Rows.Find cannot be used, and duplicate
            ' AssetID values are accepted.
            Me.columnAssetID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetID.ExtendedProperties.Add("Description", "Asset ID")
            Me.columnAssetID.ExtendedProperties.Add("Length", "12")
            Me.columnAssetID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnAssetID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.InternalName", "AssetID")
            ' Columns are added in ItemArray order. Inserting, removing or reordering a column
            ' here shifts every position in the array built by AddeaAssetRow.
            MyBase.Columns.Add(Me.columnAssetID)
            ' Each block from here on has the same shape: construct the column, set the caption
            ' and the DBNull default, add the extended properties, then call Columns.Add. A
            ' column's index equals the number of blocks before it, so SiteID is index 1.
            Me.columnSiteID = New DataColumn("SiteID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnSiteID.Caption = "Site ID"
            Me.columnSiteID.DefaultValue = System.Convert.DBNull
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnSiteID.ExtendedProperties.Add("IsKey", "false")
            Me.columnSiteID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSiteID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnSiteID.ExtendedProperties.Add("Description", "Site ID")
            Me.columnSiteID.ExtendedProperties.Add("Length", "12")
            Me.columnSiteID.ExtendedProperties.Add("Decimals", "0")
            Me.columnSiteID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnSiteID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnSiteID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnSiteID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.InternalName", "SiteID")
            MyBase.Columns.Add(Me.columnSiteID)
            ' LocationID becomes index 2 and DepartmentID index 3. They match the third and fourth
            ' entries of the ItemArray that AddeaAssetRow builds.
            Me.columnLocationID = New DataColumn("LocationID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnLocationID.Caption = "Location ID"
            Me.columnLocationID.DefaultValue = System.Convert.DBNull
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnLocationID.ExtendedProperties.Add("IsKey", "false")
            Me.columnLocationID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnLocationID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnLocationID.ExtendedProperties.Add("Description", "Location ID")
            Me.columnLocationID.ExtendedProperties.Add("Length", "12")
            Me.columnLocationID.ExtendedProperties.Add("Decimals", "0")
            Me.columnLocationID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnLocationID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnLocationID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnLocationID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnLocationID.ExtendedProperties.Add("Deklarit.InternalName", "LocationID")
            MyBase.Columns.Add(Me.columnLocationID)
            Me.columnDepartmentID = New DataColumn("DepartmentID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnDepartmentID.Caption = "Department ID"
            Me.columnDepartmentID.DefaultValue = System.Convert.DBNull
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnDepartmentID.ExtendedProperties.Add("IsKey", "false")
            Me.columnDepartmentID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnDepartmentID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnDepartmentID.ExtendedProperties.Add("Description", "Department ID")
            Me.columnDepartmentID.ExtendedProperties.Add("Length", "12")
            Me.columnDepartmentID.ExtendedProperties.Add("Decimals", "0")
            Me.columnDepartmentID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnDepartmentID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnDepartmentID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnDepartmentID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnDepartmentID.ExtendedProperties.Add("Deklarit.InternalName", "DepartmentID")
            MyBase.Columns.Add(Me.columnDepartmentID)
            ' AssetSerialNo is index 4 and the first String column. Only the String columns are
            ' given a MaxLength; the numeric, Boolean, Date and Byte() columns have none.
            Me.columnAssetSerialNo = New DataColumn("AssetSerialNo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetSerialNo.Caption = "Serial No"
            ' MaxLength is the enforced limit, and the "Length" entry below only repeats it.
            ' Changing one without the other leaves the two out of step.
            Me.columnAssetSerialNo.MaxLength = 50
            Me.columnAssetSerialNo.DefaultValue = System.Convert.DBNull
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetSerialNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetSerialNo.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetSerialNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Description", "Serial No")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Length", "50")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetSerialNo.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetSerialNo.ExtendedProperties.Add("DomainType", "UserCustomString")
            Me.columnAssetSerialNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetSerialNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.InternalName", "AssetSerialNo")
            MyBase.Columns.Add(Me.columnAssetSerialNo)
            ' ConditionID is index 5 and sits between two String columns, so ItemArray position 5
            ' takes a Long while both of its neighbours take strings.
            Me.columnConditionID = New DataColumn("ConditionID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnConditionID.Caption = "Condition ID"
            Me.columnConditionID.DefaultValue = System.Convert.DBNull
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnConditionID.ExtendedProperties.Add("IsKey", "false")
            Me.columnConditionID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnConditionID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnConditionID.ExtendedProperties.Add("Description", "Condition ID")
            Me.columnConditionID.ExtendedProperties.Add("Length", "12")
            Me.columnConditionID.ExtendedProperties.Add("Decimals", "0")
            Me.columnConditionID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnConditionID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnConditionID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnConditionID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnConditionID.ExtendedProperties.Add("Deklarit.InternalName", "ConditionID")
            MyBase.Columns.Add(Me.columnConditionID)
            Me.columnAssetAdditionalInfo = New DataColumn("AssetAdditionalInfo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetAdditionalInfo.Caption = "Asset Additional Info"
            ' At 250 characters, this is the longest text column; every other String column stops
            ' at 50.
            Me.columnAssetAdditionalInfo.MaxLength = 250
            Me.columnAssetAdditionalInfo.DefaultValue = System.Convert.DBNull
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Description", "Asset Additional Info")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Length", "250")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Decimals", "0")
            ' This column has no "IsDomainAttribute" or "DomainType" entries, unlike the ID and
            ' serial-number columns. Readers must not assume every column carries those keys.
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetAdditionalInfo.ExtendedProperties.Add("Deklarit.InternalName", "AssetAdditionalInfo")
            MyBase.Columns.Add(Me.columnAssetAdditionalInfo)
            ' MaintenanceID is index 7, the last Int64 column before the user-defined fields
            ' begin.
            Me.columnMaintenanceID = New DataColumn("MaintenanceID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnMaintenanceID.Caption = "Maintenance ID"
            Me.columnMaintenanceID.DefaultValue = System.Convert.DBNull
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnMaintenanceID.ExtendedProperties.Add("IsKey", "false")
            Me.columnMaintenanceID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnMaintenanceID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMaintenanceID.ExtendedProperties.Add("Description", "Maintenance ID")
            Me.columnMaintenanceID.ExtendedProperties.Add("Length", "12")
            Me.columnMaintenanceID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMaintenanceID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMaintenanceID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMaintenanceID.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnMaintenanceID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMaintenanceID.ExtendedProperties.Add("Deklarit.InternalName", "MaintenanceID")
            MyBase.Columns.Add(Me.columnMaintenanceID)
            ' User-defined fields 1 to 6 all have MaxLength 50. They occupy indexes 8, 9 and 10
            ' and then 13, 14 and 15, because AssetNo and AssetIsDisposed sit between them at 11
            ' and 12.
            Me.columnAssetUserDefined1 = New DataColumn("AssetUserDefined1", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined1.Caption = "User Defined1"
            Me.columnAssetUserDefined1.MaxLength = 50
            Me.columnAssetUserDefined1.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Description", "User Defined1")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Length", "50")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("DomainType", "UserCustomString")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined1.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined1")
            MyBase.Columns.Add(Me.columnAssetUserDefined1)
            Me.columnAssetUserDefined2 = New DataColumn("AssetUserDefined2", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined2.Caption = "User Defined2"
            Me.columnAssetUserDefined2.MaxLength = 50
            Me.columnAssetUserDefined2.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Description", "User Defined2")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Length", "50")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("DomainType", "UserCustomString")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined2.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined2")
            MyBase.Columns.Add(Me.columnAssetUserDefined2)
            Me.columnAssetUserDefined3 = New DataColumn("AssetUserDefined3", GetType(System.String), "", System.Data.MappingType.Element)
            ' Captions are not uniform across the user-defined fields. Fields 3 and 11 to 15 begin
            ' with "Asset" and the others do not, so UI text built from Caption differs between
            ' them.
            Me.columnAssetUserDefined3.Caption = "Asset User Defined3"
            Me.columnAssetUserDefined3.MaxLength = 50
            Me.columnAssetUserDefined3.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Description", "Asset User Defined3")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Length", "50")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("DomainType", "UserCustomString")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined3.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined3")
            MyBase.Columns.Add(Me.columnAssetUserDefined3)
            ' AssetNo is index 11, the last String column before the Boolean at index 12.
            Me.columnAssetNo = New DataColumn("AssetNo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            Me.columnAssetNo.MaxLength = 50
            Me.columnAssetNo.DefaultValue = System.Convert.DBNull
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetNo.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetNo.ExtendedProperties.Add("Description", "Asset No")
            Me.columnAssetNo.ExtendedProperties.Add("Length", "50")
            Me.columnAssetNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetNo.ExtendedProperties.Add("IsDomainAttribute", "true")
            ' AssetNo is the only column whose DomainType is "SearchString". Every other String
            ' column that has a DomainType uses "UserCustomString".
            Me.columnAssetNo.ExtendedProperties.Add("DomainType", "SearchString")
            Me.columnAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "AssetNo")
            MyBase.Columns.Add(Me.columnAssetNo)
            ' AssetIsDisposed is a Boolean column at index 12. Because its default is DBNull, a
            ' row has three possible states here: True, False or null.
            Me.columnAssetIsDisposed = New DataColumn("AssetIsDisposed", GetType(System.Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsDisposed.Caption = "Asset Is Disposed"
            Me.columnAssetIsDisposed.DefaultValue = System.Convert.DBNull
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Description", "Asset Is Disposed")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Length", "1")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetIsDisposed.ExtendedProperties.Add("Deklarit.InternalName", "AssetIsDisposed")
            MyBase.Columns.Add(Me.columnAssetIsDisposed)
            Me.columnAssetUserDefined4 = New DataColumn("AssetUserDefined4", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined4.Caption = "User Defined4"
            Me.columnAssetUserDefined4.MaxLength = 50
            Me.columnAssetUserDefined4.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Description", "User Defined4")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Length", "50")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("DomainType", "UserCustomString")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined4.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined4")
            MyBase.Columns.Add(Me.columnAssetUserDefined4)
            Me.columnAssetUserDefined5 = New DataColumn("AssetUserDefined5", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined5.Caption = "User Defined5"
            Me.columnAssetUserDefined5.MaxLength = 50
            Me.columnAssetUserDefined5.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Description", "User Defined5")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Length", "50")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("DomainType", "UserCustomString")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined5.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined5")
            MyBase.Columns.Add(Me.columnAssetUserDefined5)
            Me.columnAssetUserDefined6 = New DataColumn("AssetUserDefined6", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined6.Caption = "User Defined6"
            Me.columnAssetUserDefined6.MaxLength = 50
            Me.columnAssetUserDefined6.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Description", "User Defined6")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Length", "50")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("DomainType", "UserCustomString")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined6.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined6")
            MyBase.Columns.Add(Me.columnAssetUserDefined6)
            ' User-defined fields 7 to 10 are Int32, while the ID columns are Int64.
            Me.columnAssetUserDefined7 = New DataColumn("AssetUserDefined7", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined7.Caption = "User Defined7"
            Me.columnAssetUserDefined7.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Description", "User Defined7")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Length", "5")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined7.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined7")
            MyBase.Columns.Add(Me.columnAssetUserDefined7)
            Me.columnAssetUserDefined8 = New DataColumn("AssetUserDefined8", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined8.Caption = "User Defined8"
            Me.columnAssetUserDefined8.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Description", "User Defined8")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Length", "5")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined8.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined8")
            MyBase.Columns.Add(Me.columnAssetUserDefined8)
            Me.columnAssetUserDefined9 = New DataColumn("AssetUserDefined9", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined9.Caption = "User Defined9"
            Me.columnAssetUserDefined9.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Description", "User Defined9")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Length", "5")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined9.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined9")
            MyBase.Columns.Add(Me.columnAssetUserDefined9)
            Me.columnAssetUserDefined10 = New DataColumn("AssetUserDefined10", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined10.Caption = "User Defined10"
            Me.columnAssetUserDefined10.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Description", "User Defined10")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Length", "5")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined10.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined10")
            MyBase.Columns.Add(Me.columnAssetUserDefined10)
            ' User-defined fields 11 to 15 and AssetDueBackDate are DateTime columns. They read
            ' and write as VB Date.
            Me.columnAssetUserDefined11 = New DataColumn("AssetUserDefined11", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined11.Caption = "Asset User Defined11"
            Me.columnAssetUserDefined11.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Description", "Asset User Defined11")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Length", "8")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined11.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined11")
            MyBase.Columns.Add(Me.columnAssetUserDefined11)
            Me.columnAssetUserDefined12 = New DataColumn("AssetUserDefined12", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined12.Caption = "Asset User Defined12"
            Me.columnAssetUserDefined12.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Description", "Asset User Defined12")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Length", "8")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined12.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined12")
            MyBase.Columns.Add(Me.columnAssetUserDefined12)
            Me.columnAssetUserDefined13 = New DataColumn("AssetUserDefined13", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined13.Caption = "Asset User Defined13"
            Me.columnAssetUserDefined13.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Description", "Asset User Defined13")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Length", "8")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined13.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined13")
            MyBase.Columns.Add(Me.columnAssetUserDefined13)
            Me.columnAssetUserDefined14 = New DataColumn("AssetUserDefined14", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined14.Caption = "Asset User Defined14"
            Me.columnAssetUserDefined14.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Description", "Asset User Defined14")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Length", "8")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined14.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined14")
            MyBase.Columns.Add(Me.columnAssetUserDefined14)
            Me.columnAssetUserDefined15 = New DataColumn("AssetUserDefined15", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetUserDefined15.Caption = "Asset User Defined15"
            Me.columnAssetUserDefined15.DefaultValue = System.Convert.DBNull
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Description", "Asset User Defined15")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Length", "8")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetUserDefined15.ExtendedProperties.Add("Deklarit.InternalName", "AssetUserDefined15")
            MyBase.Columns.Add(Me.columnAssetUserDefined15)
            ' AssetTypeID returns to Int64 at index 25, right after the fifteen user-defined
            ' fields.
            Me.columnAssetTypeID = New DataColumn("AssetTypeID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnAssetTypeID.Caption = "Asset Type ID"
            Me.columnAssetTypeID.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetTypeID.ExtendedProperties.Add("Description", "Asset Type ID")
            Me.columnAssetTypeID.ExtendedProperties.Add("Length", "12")
            Me.columnAssetTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnAssetTypeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeID")
            MyBase.Columns.Add(Me.columnAssetTypeID)
            ' Byte() columns are written to XML as base64 text.
            Me.columnAssetPicture = New DataColumn("AssetPicture", GetType(System.Byte()), "", System.Data.MappingType.Element)
            Me.columnAssetPicture.Caption = "Asset Picture"
            Me.columnAssetPicture.DefaultValue = System.Convert.DBNull
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetPicture.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetPicture.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetPicture.ExtendedProperties.Add("DeklaritType", "bitstr")
            Me.columnAssetPicture.ExtendedProperties.Add("Description", "Asset Picture")
            ' No MaxLength is set, and DataColumn.MaxLength applies only to String columns, so a
            ' Byte() value of any size is accepted here.
            Me.columnAssetPicture.ExtendedProperties.Add("Length", "0")
            Me.columnAssetPicture.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetPicture.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAssetPicture.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetPicture.ExtendedProperties.Add("Deklarit.InternalName", "AssetPicture")
            MyBase.Columns.Add(Me.columnAssetPicture)
            ' AssetIsMaintained at index 27 and AssetIsCheckedOut at index 29 are Boolean columns
            ' like AssetIsDisposed, with AssetDueBackDate at index 28 between them.
            Me.columnAssetIsMaintained = New DataColumn("AssetIsMaintained", GetType(System.Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsMaintained.Caption = "Asset Is Maintained"
            Me.columnAssetIsMaintained.DefaultValue = System.Convert.DBNull
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Description", "Asset Is Maintained")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Length", "1")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetIsMaintained.ExtendedProperties.Add("Deklarit.InternalName", "AssetIsMaintained")
            MyBase.Columns.Add(Me.columnAssetIsMaintained)
            ' The DateTime columns leave DateTimeMode at the DataColumn default, UnspecifiedLocal,
            ' because none of them sets it.
            Me.columnAssetDueBackDate = New DataColumn("AssetDueBackDate", GetType(System.DateTime), "", System.Data.MappingType.Element)
            Me.columnAssetDueBackDate.Caption = "Asset Due Back Date"
            Me.columnAssetDueBackDate.DefaultValue = System.Convert.DBNull
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("DeklaritType", "date")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Description", "Asset Due Back Date")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Length", "8")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetDueBackDate.ExtendedProperties.Add("Deklarit.InternalName", "AssetDueBackDate")
            MyBase.Columns.Add(Me.columnAssetDueBackDate)
            ' This column completes the thirty that AddeaAssetRow's array must cover. When an
            ' ItemArray is shorter, the trailing columns keep their current values, which for a
            ' new row means DBNull.
            Me.columnAssetIsCheckedOut = New DataColumn("AssetIsCheckedOut", GetType(System.Boolean), "", System.Data.MappingType.Element)
            Me.columnAssetIsCheckedOut.Caption = "Asset Is Checked Out"
            Me.columnAssetIsCheckedOut.DefaultValue = System.Convert.DBNull
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Description", "Asset Is Checked Out")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Length", "1")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetIsCheckedOut.ExtendedProperties.Add("Deklarit.InternalName", "AssetIsCheckedOut")
            MyBase.Columns.Add(Me.columnAssetIsCheckedOut)
            ' These table-level entries live on the table's own ExtendedProperties. They are
            ' separate from the DataSet-level keys added in vwAssetDataSet.InitClass.
            MyBase.ExtendedProperties.Add("ParentLvl", "")
            MyBase.ExtendedProperties.Add("LevelName", "vwAsset")
            MyBase.ExtendedProperties.Add("Description", "eaAsset")
            MyBase.ExtendedProperties.Add("HasOrder", "false")
            MyBase.ExtendedProperties.Add("OrderAttributes", "")
            ' The row-count entry is a fixed string set once here. It is not updated as rows are
            ' added, so it does not track Rows.Count.
            MyBase.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub
        
        ''' <summary>
        ''' Events can be raised only inside their declaring class, so these four overrides are the
        ''' only places the typed events fire. Each one builds a fresh eaAssetRowChangeEvent from
        ''' the row and action in the base arguments.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handler runs first, so ordinary RowChanged subscribers see the change
            ' before the typed event is raised.
            MyBase.OnRowChanged(e)
            ' e.Row always casts, because every row in this table is built by NewRowFromBuilder.
            RaiseEvent eaAssetRowChanged(Me, New eaAssetRowChangeEvent(CType(e.Row,eaAssetRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' A handler on either changing event that throws cancels the pending change. The
            ' exception then reaches whoever made the change.
            MyBase.OnRowChanging(e)
            RaiseEvent eaAssetRowChanging(Me, New eaAssetRowChangeEvent(CType(e.Row,eaAssetRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' By the time RowDeleted fires, Delete has already run. The row is Deleted, or
            ' Detached if it was added and never accepted, and e.Action is Delete.
            MyBase.OnRowDeleted(e)
            RaiseEvent eaAssetRowDeleted(Me, New eaAssetRowChangeEvent(CType(e.Row,eaAssetRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Deleting fires while the row's values are still readable. After Deleted, reading
            ' current values from the row throws.
            MyBase.OnRowDeleting(e)
            RaiseEvent eaAssetRowDeleting(Me, New eaAssetRowChangeEvent(CType(e.Row,eaAssetRow), e.Action))
        End Sub
        
    End Class
    
    ''' <summary>
    ''' Typed row for eaAsset. Each column has a getter that throws StrongTypingException on DBNull,
    ''' an Is...Null test, and a Set...Null clearer.
    ''' </summary>
    Public Class eaAssetRow
        Inherits DataRow
        
        ''' <summary>
        ''' This is the owning table, captured once in the constructor. The properties below reach
        ''' the column fields through it instead of casting Me.Table on each access.
        ''' </summary>
        Private tableeaAsset As eaAssetDataTable
        
        ''' <summary>
        ''' Only NewRowFromBuilder on the table calls this, so a row always belongs to an
        ''' eaAssetDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            ' A DataRowBuilder cannot be created by user code; the table's NewRow machinery
            ' supplies it. That is why rows of this type come only from an eaAssetDataTable.
            MyBase.New(rb)
            ' The owning table is captured once when the row is built. Column lookups in every
            ' property go through its cached column fields, so those fields must already be bound
            ' by InitClass or InitVars.
            Me.tableeaAsset = CType(Me.Table,eaAssetDataTable)
        End Sub
        
        Public Property AssetID() As Long
            Get
                Try 
                    ' A DBNull value makes the VB conversion throw InvalidCastException, which is
                    ' rethrown as StrongTypingException. Call IsAssetIDNull before reading a
                    ' column that may be null. New rows start as DBNull in every column, so this
                    ' happens on any field never assigned.
                    Return CType(Me(Me.tableeaAsset.AssetIDColumn),Long)
                Catch e As InvalidCastException
                    ' The caught InvalidCastException is kept as the inner exception, so the
                    ' conversion detail is still there for whoever handles the
                    ' StrongTypingException.
                    Throw New StrongTypingException("Cannot get value AssetID because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The Long is stored as an Int64, which matches the column type, so the write
                ' needs no conversion. Assigning a value clears any earlier null.
                Me(Me.tableeaAsset.AssetIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This test does not throw, so use it before any getter on a column that may be DBNull.
        ''' </summary>
        Public Function IsAssetIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetIDColumn)
        End Function
        
        Public Sub SetAssetIDNull()
            ' Storing DBNull is the only way to clear a value-type column, because the typed
            ' setters take non-nullable values.
            Me(Me.tableeaAsset.AssetIDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Every remaining column follows the AssetID pattern: a getter that turns
        ''' InvalidCastException into StrongTypingException, a setter that writes through the cached
        ''' column, an Is...Null test, and a Set...Null clearer.
        ''' </summary>
        Public Property SiteID() As Long
            Get
                Try 
                    ' On a fresh row SiteID is DBNull, so IsSiteIDNull returns True and this line
                    ' throws StrongTypingException. After SiteID = 5, the same line returns 5 and
                    ' IsSiteIDNull returns False.
                    Return CType(Me(Me.tableeaAsset.SiteIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SiteID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.SiteIDColumn) = value
            End Set
        End Property
        
        Public Function IsSiteIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.SiteIDColumn)
        End Function
        
        Public Sub SetSiteIDNull()
            Me(Me.tableeaAsset.SiteIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property LocationID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.LocationIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.LocationIDColumn) = value
            End Set
        End Property
        
        Public Function IsLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.LocationIDColumn)
        End Function
        
        Public Sub SetLocationIDNull()
            Me(Me.tableeaAsset.LocationIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property DepartmentID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.DepartmentIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DepartmentID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.DepartmentIDColumn) = value
            End Set
        End Property
        
        Public Function IsDepartmentIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.DepartmentIDColumn)
        End Function
        
        Public Sub SetDepartmentIDNull()
            Me(Me.tableeaAsset.DepartmentIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetSerialNo() As String
            Get
                Try 
                    ' Under VB conversion rules, DBNull does not become an empty string. An unset
                    ' serial number throws here instead of returning "".
                    Return CType(Me(Me.tableeaAsset.AssetSerialNoColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetSerialNo because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The column has MaxLength 50. A longer string is rejected with ArgumentException
                ' when assigned, not trimmed.
                Me(Me.tableeaAsset.AssetSerialNoColumn) = value
            End Set
        End Property
        
        Public Function IsAssetSerialNoNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetSerialNoColumn)
        End Function
        
        Public Sub SetAssetSerialNoNull()
            Me(Me.tableeaAsset.AssetSerialNoColumn) = System.Convert.DBNull
        End Sub
        
        Public Property ConditionID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.ConditionIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ConditionID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.ConditionIDColumn) = value
            End Set
        End Property
        
        Public Function IsConditionIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.ConditionIDColumn)
        End Function
        
        Public Sub SetConditionIDNull()
            Me(Me.tableeaAsset.ConditionIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetAdditionalInfo() As String
            Get
                Try 
                    ' An assigned empty string is a real value, so this returns "" without error.
                    ' Only DBNull reaches the Catch.
                    Return CType(Me(Me.tableeaAsset.AssetAdditionalInfoColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetAdditionalInfo because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The column has MaxLength 250. A longer string is rejected on assignment.
                Me(Me.tableeaAsset.AssetAdditionalInfoColumn) = value
            End Set
        End Property
        
        Public Function IsAssetAdditionalInfoNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetAdditionalInfoColumn)
        End Function
        
        Public Sub SetAssetAdditionalInfoNull()
            Me(Me.tableeaAsset.AssetAdditionalInfoColumn) = System.Convert.DBNull
        End Sub
        
        Public Property MaintenanceID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.MaintenanceIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MaintenanceID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.MaintenanceIDColumn) = value
            End Set
        End Property
        
        Public Function IsMaintenanceIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.MaintenanceIDColumn)
        End Function
        
        Public Sub SetMaintenanceIDNull()
            Me(Me.tableeaAsset.MaintenanceIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined1() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined1Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined1 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined1Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined1Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined1Column)
        End Function
        
        Public Sub SetAssetUserDefined1Null()
            Me(Me.tableeaAsset.AssetUserDefined1Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined2() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined2Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined2 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined2Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined2Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined2Column)
        End Function
        
        Public Sub SetAssetUserDefined2Null()
            Me(Me.tableeaAsset.AssetUserDefined2Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined3() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined3Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined3 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined3Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined3Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined3Column)
        End Function
        
        Public Sub SetAssetUserDefined3Null()
            Me(Me.tableeaAsset.AssetUserDefined3Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetNoColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetNo because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetNoColumn) = value
            End Set
        End Property
        
        Public Function IsAssetNoNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetNoColumn)
        End Function
        
        Public Sub SetAssetNoNull()
            Me(Me.tableeaAsset.AssetNoColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetIsDisposed() As Boolean
            Get
                Try 
                    ' The column accepts only Boolean or DBNull, so the only stored value that
                    ' reaches the Catch is DBNull.
                    Return CType(Me(Me.tableeaAsset.AssetIsDisposedColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetIsDisposed because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning False stores False, not DBNull, so IsAssetIsDisposedNull returns False
                ' afterwards. Only SetAssetIsDisposedNull makes the column null again.
                Me(Me.tableeaAsset.AssetIsDisposedColumn) = value
            End Set
        End Property
        
        Public Function IsAssetIsDisposedNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetIsDisposedColumn)
        End Function
        
        Public Sub SetAssetIsDisposedNull()
            Me(Me.tableeaAsset.AssetIsDisposedColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined4() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined4Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined4 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined4Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined4Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined4Column)
        End Function
        
        Public Sub SetAssetUserDefined4Null()
            Me(Me.tableeaAsset.AssetUserDefined4Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined5() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined5Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined5 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined5Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined5Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined5Column)
        End Function
        
        Public Sub SetAssetUserDefined5Null()
            Me(Me.tableeaAsset.AssetUserDefined5Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined6() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined6Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined6 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined6Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined6Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined6Column)
        End Function
        
        Public Sub SetAssetUserDefined6Null()
            Me(Me.tableeaAsset.AssetUserDefined6Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined7() As Integer
            Get
                Try 
                    ' This column holds Int32, unlike the Int64 ID columns, so the value is read
                    ' and written as Integer.
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined7Column),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined7 because it is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter takes Integer to match the Int32 column. A caller holding a Long
                ' needs a narrowing conversion, and VB throws OverflowException for a value beyond
                ' the Int32 range, such as 3000000000.
                Me(Me.tableeaAsset.AssetUserDefined7Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined7Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined7Column)
        End Function
        
        Public Sub SetAssetUserDefined7Null()
            Me(Me.tableeaAsset.AssetUserDefined7Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined8() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined8Column),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined8 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined8Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined8Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined8Column)
        End Function
        
        Public Sub SetAssetUserDefined8Null()
            Me(Me.tableeaAsset.AssetUserDefined8Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined9() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined9Column),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined9 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined9Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined9Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined9Column)
        End Function
        
        Public Sub SetAssetUserDefined9Null()
            Me(Me.tableeaAsset.AssetUserDefined9Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined10() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined10Column),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined10 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined10Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined10Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined10Column)
        End Function
        
        Public Sub SetAssetUserDefined10Null()
            Me(Me.tableeaAsset.AssetUserDefined10Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined11() As Date
            Get
                Try 
                    ' Any stored DateTime unboxes to Date. 1 January 0001 is a real value, not a
                    ' null, and IsAssetUserDefined11Null returns False for it.
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined11Column),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined11 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined11Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined11Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined11Column)
        End Function
        
        Public Sub SetAssetUserDefined11Null()
            Me(Me.tableeaAsset.AssetUserDefined11Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined12() As Date
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined12Column),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined12 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined12Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined12Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined12Column)
        End Function
        
        Public Sub SetAssetUserDefined12Null()
            Me(Me.tableeaAsset.AssetUserDefined12Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined13() As Date
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined13Column),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined13 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined13Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined13Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined13Column)
        End Function
        
        Public Sub SetAssetUserDefined13Null()
            Me(Me.tableeaAsset.AssetUserDefined13Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined14() As Date
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined14Column),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined14 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined14Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined14Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined14Column)
        End Function
        
        Public Sub SetAssetUserDefined14Null()
            Me(Me.tableeaAsset.AssetUserDefined14Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetUserDefined15() As Date
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetUserDefined15Column),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetUserDefined15 because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetUserDefined15Column) = value
            End Set
        End Property
        
        Public Function IsAssetUserDefined15Null() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetUserDefined15Column)
        End Function
        
        Public Sub SetAssetUserDefined15Null()
            Me(Me.tableeaAsset.AssetUserDefined15Column) = System.Convert.DBNull
        End Sub
        
        Public Property AssetTypeID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetTypeIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetTypeID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetTypeIDColumn) = value
            End Set
        End Property
        
        Public Function IsAssetTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetTypeIDColumn)
        End Function
        
        Public Sub SetAssetTypeIDNull()
            Me(Me.tableeaAsset.AssetTypeIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetPicture() As Byte()
            Get
                Try 
                    ' DBNull cannot be cast to Byte(), so a row without a picture throws here.
                    ' Check IsAssetPictureNull first.
                    Return CType(Me(Me.tableeaAsset.AssetPictureColumn),Byte())
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetPicture because it is DBNull.", e)
                End Try
            End Get
            Set
                ' A zero-length array is a stored value, so IsAssetPictureNull returns False for
                ' it. Only SetAssetPictureNull makes the column null.
                Me(Me.tableeaAsset.AssetPictureColumn) = value
            End Set
        End Property
        
        Public Function IsAssetPictureNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetPictureColumn)
        End Function
        
        Public Sub SetAssetPictureNull()
            Me(Me.tableeaAsset.AssetPictureColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetIsMaintained() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetIsMaintainedColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetIsMaintained because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetIsMaintainedColumn) = value
            End Set
        End Property
        
        Public Function IsAssetIsMaintainedNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetIsMaintainedColumn)
        End Function
        
        Public Sub SetAssetIsMaintainedNull()
            Me(Me.tableeaAsset.AssetIsMaintainedColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetDueBackDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetDueBackDateColumn),Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetDueBackDate because it is DBNull.", e)
                End Try
            End Get
            Set
                ' A Date cannot hold Nothing, so assigning Nothing stores 1 January 0001. Use
                ' SetAssetDueBackDateNull to clear the date.
                Me(Me.tableeaAsset.AssetDueBackDateColumn) = value
            End Set
        End Property
        
        Public Function IsAssetDueBackDateNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetDueBackDateColumn)
        End Function
        
        Public Sub SetAssetDueBackDateNull()
            Me(Me.tableeaAsset.AssetDueBackDateColumn) = System.Convert.DBNull
        End Sub
        
        Public Property AssetIsCheckedOut() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableeaAsset.AssetIsCheckedOutColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetIsCheckedOut because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaAsset.AssetIsCheckedOutColumn) = value
            End Set
        End Property
        
        Public Function IsAssetIsCheckedOutNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetIsCheckedOutColumn)
        End Function
        
        Public Sub SetAssetIsCheckedOutNull()
            Me(Me.tableeaAsset.AssetIsCheckedOutColumn) = System.Convert.DBNull
        End Sub
        
    End Class
    
    ''' <summary>
    ''' Event data for the typed row events. The row and action are fixed when the event is raised.
    ''' </summary>
    Public Class eaAssetRowChangeEvent
        Inherits EventArgs
        
        ''' <summary>
        ''' The table builds one instance for each raise, so every handler of that raise sees the
        ''' same row and action.
        ''' </summary>
        Private eventRow As eaAssetRow
        
        Private eventAction As DataRowAction
        
        ''' <summary>
        ''' Neither argument is checked, so a Nothing row is stored as Nothing and returned by the
        ''' Row property.
        ''' </summary>
        Public Sub New(ByVal row As eaAssetRow, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As eaAssetRow
            Get
                ' When the event comes from a delete, the row may be Deleted or Detached. Reading
                ' current values from a Deleted row throws, so handlers must read the Original
                ' version of its values instead.
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' This is the DataRowAction passed by ADO.NET, such as Add, Change, Delete or Commit. It
        ''' tells handlers why the event fired.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
    
End Class

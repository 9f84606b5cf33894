' Defines a strongly typed ADO.NET DataSet holding one table of location rows, each with an
' auto-numbered Long key, a string code of up to 50 characters and a Long site ID. A new instance
' runs New, then InitClass, then InitClassBase, which builds the typed table and its columns. The
' XML and serialization paths instead rebuild the table from a schema and then call InitVars,
' which points the cached table and column fields at the objects actually held in the collections.
' Typed rows read and write through those cached column fields, and the table re-raises the base
' row events as typed events. Any clone, schema reload or table removal must be followed by
' InitVars, or the typed accessors keep pointing at stale or absent columns.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml


''' <summary>
''' The Serializable attribute together with the protected (info, context) constructor below lets
''' formatters round-trip the dataset, including the typed table.
''' </summary>
<Serializable()>  _
Public Class eaMobileNewLocationsDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the one typed table in Tables. InitClassBase sets it, and InitVars
    ''' refreshes it. It becomes Nothing once the table is removed, because SchemaChanged then
    ''' re-runs the lookup by name.
    ''' </summary>
    Private tableeaMobileNewLocations As eaMobileNewLocationsDataTable

    ''' <summary>
    ''' Starts as IncludeSchema, so serialized output carries the schema unless a caller switches
    ''' the mode. The constructor and ReadXmlSerializable branch on the mode read back from the
    ''' stream.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property eaMobileNewLocations() As eaMobileNewLocationsDataTable
        Get
            Return tableeaMobileNewLocations
        End Get
    End Property


    ''' <summary>
    ''' BeginInit/EndInit bracket the schema build. The collection handlers are attached only after
    ''' the table exists, so later removals of tables or relations re-sync the cached table field.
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

    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization; it returns the base
    ''' collection unchanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Hidden for the same reason as Tables; the schema comes from InitClass, not from persisted
    ''' designer code.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' DefaultValue(True) only tells the designer what the default is; the value itself lives in
    ''' the base DataSet.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Builds only the base schema (name, namespace and typed table), without the extended
    ''' properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type. InitVars then re-reads
    ''' the table from the clone's own Tables, so the typed property returns the clone's table
    ''' rather than a stale reference.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As eaMobileNewLocationsDataSet = CType(MyBase.Clone(), eaMobileNewLocationsDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps the Tables collection out of designer serialization, since InitClass
    ''' recreates it.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeeaMobileNewLocations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' With IncludeSchema, the dataset is emptied, the XML is read into a plain DataSet, and an
    ''' empty typed table is created from the plain one. The copy constructor brings only
    ''' table-level settings, so Merge with MissingSchemaAction.Add supplies the columns and rows.
    ''' If the XML has no table of that name, no typed table is added and InitVars leaves the field
    ''' Nothing.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(reader As XmlReader)
        If Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema Then
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If ds.Tables("eaMobileNewLocations") IsNot Nothing Then
                Me.Tables.Add(New eaMobileNewLocationsDataTable(ds.Tables("eaMobileNewLocations")))
            End If
            ' Dataset-level settings are copied before Merge, so the merged rows land under the
            ' same name, namespace, locale and case rules as the source.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' The field must be refreshed after Merge, because Reset discarded the table it used
            ' to point at.
            Me.InitVars()
        Else
            ' In the other mode, the schema built by the constructor stays, and ReadXml only loads
            ' data into it.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes the schema to memory and parses it back as an XmlSchema object for the XML
    ''' serialization infrastructure.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' Rewinding is required; otherwise the reader would start at the end of what was just
        ' written and find nothing to parse.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Passes True so the table's column fields are re-bound along with the table field.
    ''' </summary>
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by name. A table stored under that name must be the typed class, or the
    ''' CType fails. initTable False skips column binding, for callers whose table has already bound
    ''' its own columns.
    ''' </summary>
    Friend Sub InitVars(initTable As Boolean)
        Me.tableeaMobileNewLocations = CType(MyBase.Tables("eaMobileNewLocations"), eaMobileNewLocationsDataTable)
        If initTable = True Then
            If Me.tableeaMobileNewLocations IsNot Nothing Then
                Me.tableeaMobileNewLocations.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only removals matter: after a Remove the name lookup can return Nothing, which clears the
    ''' cached field instead of leaving it pointing at a detached table.
    ''' </summary>
    Private Sub SchemaChanged(sender As Object, e As System.ComponentModel.CollectionChangeEventArgs)
        If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Adds this dataset's schema to xs and returns a complex type whose only content is an xs:any
    ''' element in the dataset's namespace. XML schema consumers can then describe the dataset by
    ''' reference to that added schema.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As eaMobileNewLocationsDataSet = New eaMobileNewLocationsDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' The base is told not to construct the schema (False), so this constructor decides how to
    ''' rebuild it from the serialization format.
    ''' </summary>
    Protected Sub New(info As SerializationInfo, context As StreamingContext)
        MyBase.New(info, context, False)
        ' In binary format, the base has already restored tables whose own deserialization
        ' constructor bound their columns, so only the table field is bound here
        ' (InitVars(False)). The handlers are attached before the early return.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' For the XML format, the schema travels as a string under the "XmlSchema" entry, and the
        ' data follows separately.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' Same rebuild as ReadXmlSerializable, but from schema text alone: an empty typed table is
        ' created, then Merge adds the column definitions.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If ds.Tables("eaMobileNewLocations") IsNot Nothing Then
                Me.Tables.Add(New eaMobileNewLocationsDataTable(ds.Tables("eaMobileNewLocations")))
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
            ' Without an included schema, the stored schema text is read straight into this
            ' dataset.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Rows are loaded only after the schema exists, so they have columns to fill.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Extended properties are added to a keyed collection that rejects duplicate keys, so this
    ''' must run once per instance. The values are metadata strings for other code and are not read
    ''' in this class.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()

        '
        'ZenlaRix.eaMobileNewLocationsDataSet
        '
        Me.ExtendedProperties.Add("DataAdapterName", "eaMobileNewLocationsDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2124")
        Me.ExtendedProperties.Add("DataSetName", "eaMobileNewLocationsDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IeaMobileNewLocationsDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "eaMobileNewLocations")
        Me.ExtendedProperties.Add("ObjectDescription", "eaMobileNewLocations")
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
    ''' Creating the typed table runs its constructor, which builds the columns and primary key
    ''' before the table joins Tables.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "eaMobileNewLocationsDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileNewLocations"
        Me.tableeaMobileNewLocations = New eaMobileNewLocationsDataTable()
        MyBase.Tables.Add(Me.tableeaMobileNewLocations)
    End Sub

    ''' <summary>
    ''' Typed table with three columns, typed row creation and lookup, and typed versions of the
    ''' four row events.
    ''' </summary>
    <System.Serializable()>
    Public Class eaMobileNewLocationsDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields set by InitClass on a fresh build, or by InitVars after a clone or
        ''' deserialization. The row accessors read columns through these fields.
        ''' </summary>
        Private columnMobileNewLocationID As DataColumn

        Private columnMobileNewLocationCode As DataColumn

        Private columnSiteID As DataColumn

        ''' <summary>
        ''' TableName is set before InitClass, so the columns and extended properties attach to a
        ''' table already carrying its lookup name.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileNewLocations"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings only, with no columns or rows; callers fill those by
        ''' merging. The source must belong to a DataSet, because its settings are compared against
        ''' table.DataSet.
        ''' </summary>
        Friend Sub New(table As DataTable)
            MyBase.New(table.TableName)
            ' A setting is copied only when the source overrides its dataset. For example, a
            ' source table with CaseSensitive True in a dataset with False gets True set here;
            ' otherwise the new table inherits from whatever dataset it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name; two tables both on "en-US" match, so Locale is
            ' left to be inherited.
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
        ''' Returns Rows.Count, which also counts rows marked Deleted until AcceptChanges removes
        ''' them.
        ''' </summary>
        <System.ComponentModel.BrowsableAttribute(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at index to the typed row. An out-of-range index throws from Rows, just as
        ''' with the base indexer.
        ''' </summary>
        Public Default ReadOnly Property Item(index As Integer) As eaMobileNewLocationsRow
            Get
                Return CType(Me.Rows(index), eaMobileNewLocationsRow)
            End Get
        End Property

        ''' <summary>
        ''' This event and the three below are raised by the OnRow* overrides after the base
        ''' handlers have run.
        ''' </summary>
        Public Event eaMobileNewLocationsRowChanged As eaMobileNewLocationsRowChangeEventHandler

        Public Event eaMobileNewLocationsRowChanging As eaMobileNewLocationsRowChangeEventHandler

        Public Event eaMobileNewLocationsRowDeleted As eaMobileNewLocationsRowChangeEventHandler

        Public Event eaMobileNewLocationsRowDeleting As eaMobileNewLocationsRowChangeEventHandler

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the row is typed, and the auto-increment
        ''' column fills MobileNewLocationID. Rows.Add enforces the unique key and non-null rules. A
        ''' code longer than 50 characters is rejected by MaxLength when assigned.
        ''' </summary>
        Public Function AddeaMobileNewLocationsRow(mobileNewLocationCode As String, siteID As Long) As eaMobileNewLocationsRow
            Dim rowOfeaMobileNewLocationsRow As eaMobileNewLocationsRow = CType(Me.NewRow(), eaMobileNewLocationsRow)
            rowOfeaMobileNewLocationsRow.Item("MobileNewLocationCode") = mobileNewLocationCode
            rowOfeaMobileNewLocationsRow.Item("SiteID") = siteID
            Me.Rows.Add(rowOfeaMobileNewLocationsRow)
            Return rowOfeaMobileNewLocationsRow
        End Function

        ''' <summary>
        ''' Searches by the primary key set in InitClass and returns Nothing when no row has that
        ''' ID.
        ''' </summary>
        Public Function FindByMobileNewLocationID(mobileNewLocationID As Long) As eaMobileNewLocationsRow
            Return CType(Me.Rows.Find(New Object() {mobileNewLocationID}), eaMobileNewLocationsRow)
        End Function

        ''' <summary>
        ''' Lets For Each run over the table directly. Each item is a DataRow whose runtime type is
        ''' the typed row.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' As with the dataset's Clone, InitVars rebinds the column fields to the clone's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileNewLocationsDataTable = CType(MyBase.Clone(), eaMobileNewLocationsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaMobileNewLocationsRow(row As eaMobileNewLocationsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaMobileNewLocationsRow() As eaMobileNewLocationsRow
            Return CType(Me.NewRow(), eaMobileNewLocationsRow)
        End Function

        ''' <summary>
        ''' Makes every NewRow call, including those made by Fill, Merge and Load, produce the typed
        ''' row class. The casts elsewhere depend on this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New eaMobileNewLocationsRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row type to use when it builds row arrays, such as in Select.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileNewLocationsRow)
        End Function

        ''' <summary>
        ''' Rows.Remove detaches the row outright instead of marking it Deleted, so no deletion is
        ''' left for an update to carry out.
        ''' </summary>
        Public Sub RemoveeaMobileNewLocationsRow(row As eaMobileNewLocationsRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table as an optional, unbounded run of inline XSD elements followed by one
        ''' required diffgram element, both processed laxly. Fixed attributes name the dataset's
        ''' namespace and the table type.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As eaMobileNewLocationsDataSet = New eaMobileNewLocationsDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = 0
            ' Decimal.MaxValue is how XmlSchemaAny expresses an unbounded maxOccurs.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = 1
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaMobileNewLocationsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores the columns from the stream, and InitVars then binds the typed column
        ''' fields to them.
        ''' </summary>
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property MobileNewLocationIDColumn() As DataColumn
            Get
                Return Me.columnMobileNewLocationID
            End Get
        End Property

        Public ReadOnly Property MobileNewLocationCodeColumn() As DataColumn
            Get
                Return Me.columnMobileNewLocationCode
            End Get
        End Property

        Public ReadOnly Property SiteIDColumn() As DataColumn
            Get
                Return Me.columnSiteID
            End Get
        End Property

        ''' <summary>
        ''' Binds the fields by column name; any name not present yields Nothing, and accessors
        ''' using it would then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMobileNewLocationID = MyBase.Columns("MobileNewLocationID")
            Me.columnMobileNewLocationCode = MyBase.Columns("MobileNewLocationCode")
            Me.columnSiteID = MyBase.Columns("SiteID")
        End Sub

        ''' <summary>
        ''' Builds the three columns with their constraints and metadata, then sets the primary key.
        ''' The constraint settings are enforced by ADO.NET. The extended properties are only stored
        ''' strings.
        ''' </summary>
        Public Sub InitClass()
            Me.columnMobileNewLocationID = New DataColumn("MobileNewLocationID", GetType(Long), "", System.Data.MappingType.Element)
            Me.columnMobileNewLocationID.AllowDBNull = False
            Me.columnMobileNewLocationID.Caption = "m Mobile New Location ID"
            Me.columnMobileNewLocationID.Unique = True
            Me.columnMobileNewLocationID.AutoIncrement = True
            ' Seed -1 and step -1 give new rows negative keys: the first added row gets -1, the
            ' next -2, and so on.
            Me.columnMobileNewLocationID.AutoIncrementSeed = -1
            Me.columnMobileNewLocationID.AutoIncrementStep = -1
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("IsKey", "true")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Description", "m Mobile New Location ID")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Length", "12")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileNewLocationID.ExtendedProperties.Add("Deklarit.InternalName", "MobileNewLocationID")
            MyBase.Columns.Add(Me.columnMobileNewLocationID)
            Me.columnMobileNewLocationCode = New DataColumn("MobileNewLocationCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileNewLocationCode.AllowDBNull = False
            Me.columnMobileNewLocationCode.Caption = "Mobile New Location Code"
            Me.columnMobileNewLocationCode.MaxLength = 50
            ' With AllowDBNull False and a DBNull default, a new row must have its code set before
            ' Rows.Add, or the add throws.
            Me.columnMobileNewLocationCode.DefaultValue = DBNull.Value
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Description", "Mobile New Location Code")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Length", "50")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileNewLocationCode.ExtendedProperties.Add("Deklarit.InternalName", "MobileNewLocationCode")
            MyBase.Columns.Add(Me.columnMobileNewLocationCode)
            ' SiteID is not auto-increment, so despite its metadata strings every row must be
            ' given a value explicitly.
            Me.columnSiteID = New DataColumn("SiteID", GetType(Long), "", System.Data.MappingType.Element)
            Me.columnSiteID.AllowDBNull = False
            Me.columnSiteID.Caption = "Site ID"
            Me.columnSiteID.DefaultValue = DBNull.Value
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnSiteID.ExtendedProperties.Add("IsKey", "false")
            Me.columnSiteID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnSiteID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnSiteID.ExtendedProperties.Add("Description", "Site ID")
            Me.columnSiteID.ExtendedProperties.Add("Length", "12")
            Me.columnSiteID.ExtendedProperties.Add("Decimals", "0")
            Me.columnSiteID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnSiteID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnSiteID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnSiteID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.InternalName", "SiteID")
            MyBase.Columns.Add(Me.columnSiteID)

            ' The primary key is what Rows.Find uses in FindByMobileNewLocationID, and what Merge
            ' uses to match incoming rows to existing ones.
            Me.PrimaryKey = New DataColumn() {Me.columnMobileNewLocationID}
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "eaMobileNewLocations")
            Me.ExtendedProperties.Add("Description", "eaMobileNewLocations")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.DefaultSortString", "")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        ''' <summary>
        ''' The base runs first, so plain RowChanged subscribers fire before the typed event. The
        ''' cast holds because every row is created by NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent eaMobileNewLocationsRowChanged(Me, New eaMobileNewLocationsRowChangeEvent(CType(e.Row, eaMobileNewLocationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent eaMobileNewLocationsRowChanging(Me, New eaMobileNewLocationsRowChangeEvent(CType(e.Row, eaMobileNewLocationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent eaMobileNewLocationsRowDeleted(Me, New eaMobileNewLocationsRowChangeEvent(CType(e.Row, eaMobileNewLocationsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent eaMobileNewLocationsRowDeleting(Me, New eaMobileNewLocationsRowChangeEvent(CType(e.Row, eaMobileNewLocationsRow), e.Action))
        End Sub
    End Class

    ''' <summary>
    ''' Typed row whose properties read and write the fields through the owning table's cached
    ''' columns.
    ''' </summary>
    Public Class eaMobileNewLocationsRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table, captured once at construction, so property access avoids repeated casts of
        ''' Me.Table.
        ''' </summary>
        Private tableeaMobileNewLocations As eaMobileNewLocationsDataTable

        Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileNewLocations = CType(Me.Table, eaMobileNewLocationsDataTable)
        End Sub

        ''' <summary>
        ''' Unlike the other two getters, a DBNull here surfaces as a raw InvalidCastException
        ''' rather than a StrongTypingException.
        ''' </summary>
        Public Property MobileNewLocationID() As Long
            Get
                Return CType(Me(Me.tableeaMobileNewLocations.MobileNewLocationIDColumn), Long)
            End Get
            Set(value As Long)
                Me(Me.tableeaMobileNewLocations.MobileNewLocationIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The column disallows nulls and auto-numbers new rows, so this is normally False.
        ''' </summary>
        Public Function IsMobileNewLocationIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewLocations.MobileNewLocationIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value fails the String cast, and that failure is rethrown as
        ''' StrongTypingException. Check IsMobileNewLocationCodeNull first to avoid the exception.
        ''' </summary>
        Public Property MobileNewLocationCode() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewLocations.MobileNewLocationCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileNewLocationCode because it is DBNull.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableeaMobileNewLocations.MobileNewLocationCodeColumn) = value
            End Set
        End Property

        Public Function IsMobileNewLocationCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewLocations.MobileNewLocationCodeColumn)
        End Function

        ''' <summary>
        ''' The column has AllowDBNull False, so a row left null here is rejected when it is added
        ''' to, or kept in, the table.
        ''' </summary>
        Public Sub SetMobileNewLocationCodeNull()
            Me(Me.tableeaMobileNewLocations.MobileNewLocationCodeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull-to-StrongTypingException translation as MobileNewLocationCode, for the Long
        ''' site ID.
        ''' </summary>
        Public Property SiteID() As Long
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewLocations.SiteIDColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SiteID because it is DBNull.", e)
                End Try
            End Get
            Set(value As Long)
                Me(Me.tableeaMobileNewLocations.SiteIDColumn) = value
            End Set
        End Property

        Public Function IsSiteIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewLocations.SiteIDColumn)
        End Function

        ''' <summary>
        ''' Subject to the same non-null rule as SetMobileNewLocationCodeNull.
        ''' </summary>
        Public Sub SetSiteIDNull()
            Me(Me.tableeaMobileNewLocations.SiteIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data passed with the typed row events: the affected row, already cast, and the
    ''' DataRowAction reported by the base event.
    ''' </summary>
    Public Class eaMobileNewLocationsRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaMobileNewLocationsRow

        Private eventAction As DataRowAction

        Public Sub New(row As eaMobileNewLocationsRow, action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As eaMobileNewLocationsRow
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
    ''' Handler signature shared by all four typed row events.
    ''' </summary>
    Public Delegate Sub eaMobileNewLocationsRowChangeEventHandler(sender As Object, e As eaMobileNewLocationsRowChangeEvent)
End Class

' Holds one in-memory table of new-asset records, each keyed by a 64-bit auto-numbered ID with
' seven required text fields of up to 50 characters, plus typed row access, typed change events
' and XML and binary serialization support. The outer set owns the table, and the table owns the
' row and column definitions. Rows are created only through the table's row builder, so every row
' is the typed row class and caches its owning table. Both the set's table field and the table's
' column fields are plain references looked up by name. After anything rebuilds the schema
' (cloning, deserializing, removing a table), InitVars must run again, or the typed properties
' keep pointing at stale or missing objects.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml

<Serializable()> _
Public Class eaMobileNewAssetDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the single typed table. It is set in InitClassBase and refreshed by
    ''' InitVars, and it is Nothing whenever no table named "eaMobileNewAsset" is in Tables.
    ''' </summary>
    Private tableeaMobileNewAsset As eaMobileNewAssetDataTable

    ''' <summary>
    ''' Builds the schema and metadata between BeginInit and EndInit. The collection-change handlers
    ''' are attached only after the table has been added, so the initial Tables.Add during setup
    ''' does not reach SchemaChanged.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One delegate serves both collections. SchemaChanged reacts only to removals, so adding
        ' tables or relations later leaves the cached references alone.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Starts as IncludeSchema, so both serialization paths below take the branch that reads the
    ''' schema first and rebuilds the typed table from it.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Typed entry point to the records. Content visibility makes the designer persist the table's
    ''' contents through this property, while the untyped collections below stay hidden. It returns
    ''' Nothing after the table has been removed from Tables.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property eaMobileNewAsset() As eaMobileNewAssetDataTable
        Get
            Return Me.tableeaMobileNewAsset
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base collection only to hide it from designer serialization. It returns the same
    ''' collection, so code that adds or removes tables here still triggers SchemaChanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Hidden from designer serialization like Tables. No relations are created anywhere in this
    ''' set, so the collection starts empty.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the base property. The attribute only tells designers that True
    ''' is the value not worth persisting.
    ''' </summary>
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
    ''' Rebuilds the bare schema (name, namespace and a fresh typed table) without the set-level
    ''' extended properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base clone copies the schema into a new instance of this type. InitVars then points the
    ''' clone's table field and column fields at the clone's own objects rather than leaving them
    ''' unset.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As eaMobileNewAssetDataSet = DirectCast(MyBase.Clone(), eaMobileNewAssetDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designers from serializing the raw Tables and Relations collections.
    ''' The typed eaMobileNewAsset property carries the content instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Returns False in the same way for the typed table property.
    ''' </summary>
    Private Function ShouldSerializeeaMobileNewAsset() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds this set from XML. With schema included, the XML is read into a plain DataSet
    ''' first, and only the known table is wrapped in the typed class before the data is merged in.
    ''' Otherwise the XML is read directly into the existing typed schema.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema Then
            ' Reset drops the current tables and rows, so the typed table created by the
            ' constructor does not sit alongside the one about to be added.
            Me.Reset()
            Dim ds As New DataSet
            ds.ReadXml(reader)
            ' A table with any other name in the incoming XML is not wrapped here. Merge below
            ' still adds it as a plain DataTable because of MissingSchemaAction.Add.
            If (Not (ds.Tables("eaMobileNewAsset")) Is Nothing) Then
                ' The copy constructor copies only table-level settings, not columns. At this
                ' point the typed table is empty, and its columns arrive with the Merge below.
                Me.Tables.Add(New eaMobileNewAssetDataTable(ds.Tables("eaMobileNewAsset")))
            End If
            ' Set-level settings are copied before merging, so the merged rows are checked under
            ' the incoming case sensitivity, locale and constraint setting.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False and MissingSchemaAction.Add copies the columns into
            ' the empty typed table and then the rows. Each merged row is built by
            ' NewRowFromBuilder, so it is a typed row.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Without this call the set's table field and the table's column fields would still
            ' refer to objects discarded by Reset, and every typed accessor would fail.
            Me.InitVars()
        Else
            ' The schema is already defined by this instance, so the XML is read straight into it.
            ' InitVars re-caches the references in case reading changed the table collection.
            Me.ReadXml(reader)
            Me.InitVars()
        End If

    End Sub

    ''' <summary>
    ''' Produces the set's XSD as an XmlSchema object by writing the schema to a memory stream and
    ''' parsing it back. The static schema helpers below use this.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream positioned at its end. Rewinding to 0 lets the reader see
        ' the document from the start; without it XmlSchema.Read would find no content.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Refreshes both levels: the table reference and the table's column references.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks the table up by its fixed name and casts it to the typed class. When initTable is
    ''' False, only the set's field is refreshed and the column fields are left to the table itself,
    ''' as in the binary deserialization path where the table's own constructor already did that.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Tables(name) returns Nothing when the name is absent, and DirectCast of Nothing stays
        ' Nothing. Removing the table therefore leaves the field Nothing rather than raising an
        ' error.
        Me.tableeaMobileNewAsset = DirectCast(Me.Tables("eaMobileNewAsset"), eaMobileNewAssetDataTable)
        If initTable Then
            If (Not (Me.tableeaMobileNewAsset) Is Nothing) Then
                Me.tableeaMobileNewAsset.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles changes to both the Tables and the Relations collections. Only a removal can leave
    ''' the cached table field pointing at an object the set no longer holds, so only that action
    ''' triggers a refresh.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Schema provider for XML-typed serialization. It builds a throwaway instance only to obtain
    ''' its schema, adds that schema to the caller's set, and returns a complex type whose content
    ''' is any element from the set's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As eaMobileNewAssetDataSet = New eaMobileNewAssetDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable())
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events on the table. The event argument carries the
    ''' typed row and the action taken.
    ''' </summary>
    Public Delegate Sub eaMobileNewAssetRowChangeEventHandler(ByVal sender As Object, ByVal e As eaMobileNewAssetRowChangeEvent)
    ''' <summary>
    ''' Deserialization constructor. The base call is told not to build the schema itself, so this
    ''' code decides between the binary and XML-schema formats.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' In binary form the base has already restored the tables, and each typed table's own
        ' serialization constructor has already bound its columns. Here the set's table field is
        ' bound and the handlers are attached, and the XML steps below are skipped.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In XML form the schema travels as a string under the key "XmlSchema". The data is
        ' restored separately by GetSerializationData after the schema is in place.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' Same wrap-then-merge sequence as ReadXmlSerializable, but reading only the schema. The
        ' merge therefore brings in columns and no rows.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaMobileNewAsset")) Is Nothing) Then
                Me.Tables.Add(New eaMobileNewAssetDataTable(ds.Tables("eaMobileNewAsset")))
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
            ' When the schema is not included, it is read onto the schema this instance already
            ' holds.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the rows from the serialization info into the schema built just above, so the
        ' schema step must come first.
        Me.GetSerializationData(info, context)

        ' As in the default constructor, handlers are attached only after the schema and data are
        ' loaded.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler

    End Sub

    ''' <summary>
    ''' Base schema plus a set of string-valued extended properties that describe the set by name
    ''' and type. The values are all literal strings, and nothing in this class reads them back.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "eaMobileNewAssetDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2126")
        Me.ExtendedProperties.Add("DataSetName", "eaMobileNewAssetDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IeaMobileNewAssetDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "eaMobileNewAsset")
        Me.ExtendedProperties.Add("ObjectDescription", "eaMobileNewAsset")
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
    ''' Fixes the set's name and XML namespace. These values also flow into GetTypedDataSetSchema
    ''' and into the table schema's fixed namespace attribute. It then creates and registers the
    ''' single typed table.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "eaMobileNewAssetDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileNewAsset"
        Me.tableeaMobileNewAsset = New eaMobileNewAssetDataTable()
        Me.Tables.Add(Me.tableeaMobileNewAsset)
    End Sub

    ''' <summary>
    ''' Typed table with eight columns. Its column fields are set by InitClass when the table is
    ''' created fresh, or by InitVars when the columns come from elsewhere, such as a clone, a merge
    ''' or deserialization.
    ''' </summary>
    <Serializable()> _
Public Class eaMobileNewAssetDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references used by the column properties and, through them, by every typed
        ''' row accessor. Each is Nothing until InitClass or InitVars runs.
        ''' </summary>
        Private columnMobileNewAssetID As DataColumn
        Private columnNewAssetNo As DataColumn
        Private columnNewAssetTypeCode As DataColumn
        Private columnNewAssetSiteBarcode As DataColumn
        Private columnNewAssetLocationCode As DataColumn
        Private columnNewAssetDescription As DataColumn
        Private columnNewAssetSerialNo As DataColumn
        Private columnNewAssetDepartmentCode As DataColumn

        ''' <summary>
        ''' Names the table before building its columns, because the set looks the table up by this
        ''' exact name in InitVars and in the XML read paths.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileNewAsset"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Used while rebuilding from XML. It copies the source table's name and presentation
        ''' settings but no columns or rows.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' Case sensitivity, locale and namespace are copied only when the source table
            ' overrides its set's value. Otherwise they are left to follow whichever set this
            ' table joins. Locales are compared by their string names.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix, minimum capacity and display expression are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Row count including rows marked deleted but not yet accepted, since it reads Rows.Count
        ''' directly. It is hidden from property browsers.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Positional typed access. The cast holds because every row in this table comes from
        ''' NewRowFromBuilder. An index outside 0 to Count-1 fails in the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileNewAssetRow
            Get
                Return DirectCast(Me.Rows(index), eaMobileNewAssetRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows, so each item is an eaMobileNewAssetRow even though the enumerator is
        ''' untyped.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' Typed counterparts of the base row events, raised from the OnRow* overrides at the end
        ''' of this class after the base events.
        ''' </summary>
        Public Event eaMobileNewAssetRowChanged As eaMobileNewAssetRowChangeEventHandler
        Public Event eaMobileNewAssetRowChanging As eaMobileNewAssetRowChangeEventHandler
        Public Event eaMobileNewAssetRowDeleted As eaMobileNewAssetRowChangeEventHandler
        Public Event eaMobileNewAssetRowDeleting As eaMobileNewAssetRowChangeEventHandler

        ''' <summary>
        ''' Adds a row made by NeweaMobileNewAssetRow. A row created by another table is rejected by
        ''' the Rows collection.
        ''' </summary>
        Public Overloads Sub AddeaMobileNewAssetRow(ByVal row As eaMobileNewAssetRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates, fills and appends a row in one call. The ID is not a parameter because the
        ''' auto-increment column assigns it on creation. For example, the first row added to a
        ''' fresh table gets ID -1.
        ''' </summary>
        Public Overloads Function AddeaMobileNewAssetRow(ByVal newAssetNo As String, ByVal newAssetTypeCode As String, ByVal newAssetSiteBarcode As String, ByVal newAssetLocationCode As String, ByVal newAssetDescription As String, ByVal newAssetSerialNo As String, ByVal newAssetDepartmentCode As String) As eaMobileNewAssetRow
            ' NewRow assigns the next auto-increment ID and DBNull to every text column, since
            ' that is their default value.
            Dim roweaMobileNewAssetRow As eaMobileNewAssetRow = DirectCast(Me.NewRow(), eaMobileNewAssetRow)
            roweaMobileNewAssetRow("NewAssetNo") = newAssetNo
            roweaMobileNewAssetRow("NewAssetTypeCode") = newAssetTypeCode
            roweaMobileNewAssetRow("NewAssetSiteBarcode") = newAssetSiteBarcode
            roweaMobileNewAssetRow("NewAssetLocationCode") = newAssetLocationCode
            roweaMobileNewAssetRow("NewAssetDescription") = newAssetDescription
            roweaMobileNewAssetRow("NewAssetSerialNo") = newAssetSerialNo
            roweaMobileNewAssetRow("NewAssetDepartmentCode") = newAssetDepartmentCode
            ' Adding validates the row against the table constraints. A DBNull text column
            ' violates AllowDBNull False, and a duplicate ID violates the primary key.
            Me.Rows.Add(roweaMobileNewAssetRow)
            Return roweaMobileNewAssetRow
        End Function

        ''' <summary>
        ''' Looks up a row by the primary key set in InitClass. Rows.Find returns Nothing when no
        ''' row has that ID, and the cast keeps Nothing. A table with no primary key, such as one
        ''' rebuilt by the copy constructor without key information, would make Find throw.
        ''' </summary>
        Public Function FindByMobileNewAssetID(ByVal mobileNewAssetID As Long) As eaMobileNewAssetRow
            Return _
                DirectCast(Me.Rows.Find(New Object() {mobileNewAssetID}), eaMobileNewAssetRow)
        End Function

        ''' <summary>
        ''' After the base clone copies the columns, InitVars binds the clone's column fields to the
        ''' clone's own columns. Without it the clone's typed rows would read columns that do not
        ''' belong to their table.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileNewAssetDataTable = DirectCast(MyBase.Clone(), eaMobileNewAssetDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Creates a detached typed row with a fresh auto-increment ID and DBNull text values. All
        ''' seven text properties must be set before AddeaMobileNewAssetRow accepts it.
        ''' </summary>
        Public Function NeweaMobileNewAssetRow() As eaMobileNewAssetRow
            Return DirectCast(Me.NewRow(), eaMobileNewAssetRow)
        End Function

        ''' <summary>
        ''' The hook through which every row of this table is created, including rows made by
        ''' NewRow, Merge, Load and deserialization. This is why the casts to eaMobileNewAssetRow
        ''' elsewhere hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileNewAssetRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which row type to expect, so that base code handling arrays of rows
        ''' uses the typed class.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileNewAssetRow)
        End Function

        ''' <summary>
        ''' Removes the row from the collection outright, rather than marking it deleted as
        ''' row.Delete does. No pending deletion is left for a later update to see.
        ''' </summary>
        Public Sub RemoveeaMobileNewAssetRow(ByVal row As eaMobileNewAssetRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Schema provider used when this table is serialized on its own. It registers the parent
        ''' set's schema and describes the content as optional schema elements followed by one
        ''' diffgram element, carrying the set's namespace and this class's name as fixed
        ''' attributes.
        ''' </summary>
        Public Overloads Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As eaMobileNewAssetDataSet = New eaMobileNewAssetDataSet()
            xs.Add(ds.GetSchemaSerializable())
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' Any number of elements from the XML Schema namespace, from zero up to unbounded via
            ' Decimal.MaxValue. Lax processing validates them only where a declaration is known.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' Exactly one required element from the diffgram namespace, which carries the row data
            ' with its change state.
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Fixed attributes let a reader tie the XML back to this set's namespace and this
            ' table class.
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaMobileNewAssetDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' Binary deserialization constructor. The base restores columns and rows, and InitVars
        ''' then binds the column fields by name to the restored columns.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' The column accessors return the cached fields. The row properties index through them, so
        ''' a Nothing field surfaces as a failure inside a row getter or setter.
        ''' </summary>
        Public ReadOnly Property MobileNewAssetIDColumn() As DataColumn
            Get
                Return Me.columnMobileNewAssetID
            End Get
        End Property

        Public ReadOnly Property NewAssetNoColumn() As DataColumn
            Get
                Return Me.columnNewAssetNo
            End Get
        End Property

        Public ReadOnly Property NewAssetTypeCodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetTypeCode
            End Get
        End Property

        Public ReadOnly Property NewAssetSiteBarcodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetSiteBarcode
            End Get
        End Property

        Public ReadOnly Property NewAssetLocationCodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetLocationCode
            End Get
        End Property

        Public ReadOnly Property NewAssetDescriptionColumn() As DataColumn
            Get
                Return Me.columnNewAssetDescription
            End Get
        End Property

        Public ReadOnly Property NewAssetSerialNoColumn() As DataColumn
            Get
                Return Me.columnNewAssetSerialNo
            End Get
        End Property

        Public ReadOnly Property NewAssetDepartmentCodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetDepartmentCode
            End Get
        End Property

        ''' <summary>
        ''' Binds each field by column name. A missing column yields Nothing rather than an error,
        ''' so a schema lacking a column shows up only when that column's row property is used.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMobileNewAssetID = Me.Columns("MobileNewAssetID")
            Me.columnNewAssetNo = Me.Columns("NewAssetNo")
            Me.columnNewAssetTypeCode = Me.Columns("NewAssetTypeCode")
            Me.columnNewAssetSiteBarcode = Me.Columns("NewAssetSiteBarcode")
            Me.columnNewAssetLocationCode = Me.Columns("NewAssetLocationCode")
            Me.columnNewAssetDescription = Me.Columns("NewAssetDescription")
            Me.columnNewAssetSerialNo = Me.Columns("NewAssetSerialNo")
            Me.columnNewAssetDepartmentCode = Me.Columns("NewAssetDepartmentCode")
        End Sub

        ''' <summary>
        ''' Builds the fixed schema: one Int64 key column and seven non-null strings, each limited
        ''' to 50 characters. Each column also carries string metadata describing its display and
        ''' storage. Column order here sets the column order in XML and in positional access.
        ''' </summary>
        Public Sub InitClass()
            ' Key column. Unique and AllowDBNull False make every row hold a distinct, non-empty
            ' ID.
            Me.columnMobileNewAssetID = New DataColumn("MobileNewAssetID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnMobileNewAssetID.AllowDBNull = False
            Me.columnMobileNewAssetID.Caption = "Mobile New Asset ID"
            Me.columnMobileNewAssetID.Unique = True
            Me.columnMobileNewAssetID.AutoIncrement = True
            ' Seed -1 with step -1 makes the table number new rows -1, -2, -3 and so on. Rows
            ' added locally therefore stay distinct from any row that arrives with a zero or
            ' positive ID.
            Me.columnMobileNewAssetID.AutoIncrementSeed = -1
            Me.columnMobileNewAssetID.AutoIncrementStep = -1
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("IsKey", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Description", "Mobile New Asset ID")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Length", "12")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.InternalName", "MobileNewAssetID")
            Me.Columns.Add(Me.columnMobileNewAssetID)
            ' The first of seven text columns set up alike. Each has AllowDBNull False, MaxLength
            ' 50 and a DBNull default, so every one must be given a value before a row is added.
            Me.columnNewAssetNo = New DataColumn("NewAssetNo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetNo.AllowDBNull = False
            Me.columnNewAssetNo.Caption = "New Asset No"
            ' Assigning a value longer than 50 characters is rejected when it is set. For example,
            ' a 51-character asset number fails at assignment and never reaches Rows.Add.
            Me.columnNewAssetNo.MaxLength = 50
            ' With a DBNull default, a row fresh from NewRow holds no value here and cannot be
            ' added until one is set.
            Me.columnNewAssetNo.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetNo.ExtendedProperties.Add("Description", "New Asset No")
            Me.columnNewAssetNo.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetNo")
            Me.Columns.Add(Me.columnNewAssetNo)
            Me.columnNewAssetTypeCode = New DataColumn("NewAssetTypeCode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetTypeCode.AllowDBNull = False
            Me.columnNewAssetTypeCode.Caption = "New Asset Type Code"
            Me.columnNewAssetTypeCode.MaxLength = 50
            Me.columnNewAssetTypeCode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Description", "New Asset Type Code")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetTypeCode")
            Me.Columns.Add(Me.columnNewAssetTypeCode)
            Me.columnNewAssetSiteBarcode = New DataColumn("NewAssetSiteBarcode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetSiteBarcode.AllowDBNull = False
            Me.columnNewAssetSiteBarcode.Caption = "New Asset Site Barcode"
            Me.columnNewAssetSiteBarcode.MaxLength = 50
            Me.columnNewAssetSiteBarcode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Description", "New Asset Site Barcode")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetSiteBarcode")
            Me.Columns.Add(Me.columnNewAssetSiteBarcode)
            Me.columnNewAssetLocationCode = New DataColumn("NewAssetLocationCode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetLocationCode.AllowDBNull = False
            Me.columnNewAssetLocationCode.Caption = "New Asset Location Code"
            Me.columnNewAssetLocationCode.MaxLength = 50
            Me.columnNewAssetLocationCode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Description", "New Asset Location Code")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetLocationCode")
            Me.Columns.Add(Me.columnNewAssetLocationCode)
            Me.columnNewAssetDescription = New DataColumn("NewAssetDescription", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetDescription.AllowDBNull = False
            Me.columnNewAssetDescription.Caption = "New Asset Description"
            Me.columnNewAssetDescription.MaxLength = 50
            Me.columnNewAssetDescription.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Description", "New Asset Description")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetDescription.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetDescription")
            Me.Columns.Add(Me.columnNewAssetDescription)
            Me.columnNewAssetSerialNo = New DataColumn("NewAssetSerialNo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetSerialNo.AllowDBNull = False
            Me.columnNewAssetSerialNo.Caption = "New Asset Serial No"
            Me.columnNewAssetSerialNo.MaxLength = 50
            Me.columnNewAssetSerialNo.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Description", "New Asset Serial No")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetSerialNo")
            Me.Columns.Add(Me.columnNewAssetSerialNo)
            Me.columnNewAssetDepartmentCode = New DataColumn("NewAssetDepartmentCode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetDepartmentCode.AllowDBNull = False
            Me.columnNewAssetDepartmentCode.Caption = "New Asset Department Code"
            Me.columnNewAssetDepartmentCode.MaxLength = 50
            Me.columnNewAssetDepartmentCode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Description", "New Asset Department Code")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetDepartmentCode")
            Me.Columns.Add(Me.columnNewAssetDepartmentCode)
            ' Makes the ID column the key used by FindByMobileNewAssetID and by Merge to match
            ' incoming rows with existing ones.
            Me.PrimaryKey = New DataColumn() {Me.columnMobileNewAssetID}
            ' Table-level metadata. It stores insert, update and delete permission flags and
            ' display settings as strings, and this class does not read them.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "eaMobileNewAsset")
            Me.ExtendedProperties.Add("Description", "eaMobileNewAsset")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.DefaultSortString", "")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")

        End Sub

        ''' <summary>
        ''' The base RowChanged event is raised first. The typed event is raised only when it has
        ''' subscribers; the hidden ...Event field is the event's delegate, which is Nothing with
        ''' none attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaMobileNewAssetRowChangedEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowChanged(Me, New eaMobileNewAssetRowChangeEvent(DirectCast(e.Row, eaMobileNewAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a change is applied. An exception thrown by a subscriber propagates out of
        ''' the call that made the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaMobileNewAssetRowChangingEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowChanging(Me, New eaMobileNewAssetRowChangeEvent(DirectCast(e.Row, eaMobileNewAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised after a row is marked deleted. The typed row is still reachable through the event
        ''' argument.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaMobileNewAssetRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowDeleted(Me, New eaMobileNewAssetRowChangeEvent(DirectCast(e.Row, eaMobileNewAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a delete is applied, with the same typed wrapping as the other row events.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaMobileNewAssetRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowDeleting(Me, New eaMobileNewAssetRowChangeEvent(DirectCast(e.Row, eaMobileNewAssetRow), e.Action))
            End If
        End Sub

    End Class

   ''' <summary>
   ''' Typed row. Each property reads and writes through the owning table's cached column fields, so
   ''' it depends on that table's InitVars or InitClass having run.
   ''' </summary>
   Public Class eaMobileNewAssetRow
        Inherits DataRow

        ''' <summary>
        ''' The owning table, captured once at construction so the accessors need no cast on every
        ''' call.
        ''' </summary>
        Private tableeaMobileNewAsset As eaMobileNewAssetDataTable

        ''' <summary>
        ''' Only the table's NewRowFromBuilder creates rows, so Me.Table is always an
        ''' eaMobileNewAssetDataTable and the cast cannot fail for rows made that way.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileNewAsset = DirectCast(Me.Table, eaMobileNewAssetDataTable)
        End Sub

        ''' <summary>
        ''' Auto-assigned key. A new row receives a negative value from the table's counter. Writing
        ''' another row's ID makes the change fail on the unique key once the row is in the table.
        ''' </summary>
        Public Property MobileNewAssetID() As Long
            Get
                ' CLng on a DBNull value throws InvalidCastException directly. Unlike the text
                ' getters, this one does not wrap the error.
                Return CLng(Me(Me.tableeaMobileNewAsset.MobileNewAssetIDColumn))
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaMobileNewAsset.MobileNewAssetIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A row made by NewRow already holds an auto-assigned ID, so this returns True only if the
        ''' value was cleared some other way.
        ''' </summary>
        Public Function IsMobileNewAssetIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.MobileNewAssetIDColumn)
        End Function

        ''' <summary>
        ''' Each text getter casts the stored value to String. A DBNull value makes the cast throw
        ''' InvalidCastException, which is rethrown as StrongTypingException with a message naming
        ''' the column. Call IsNewAssetNoNull first to avoid that.
        ''' </summary>
        Public Property NewAssetNo() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Setting is checked against the column's 50-character limit at assignment.
                Me(Me.tableeaMobileNewAsset.NewAssetNoColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True for a row fresh from NewRow or SetNewAssetNoNull, until a value is assigned.
        ''' </summary>
        Public Function IsNewAssetNoNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetNoColumn)
        End Function

        ''' <summary>
        ''' The column disallows DBNull. A row in that state fails validation when it is added or
        ''' when its edit ends.
        ''' </summary>
        Public Sub SetNewAssetNoNull()
            Me(Me.tableeaMobileNewAsset.NewAssetNoColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same cast-and-wrap pattern as NewAssetNo. A DBNull value raises StrongTypingException
        ''' rather than returning Nothing.
        ''' </summary>
        Public Property NewAssetTypeCode() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetTypeCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn) = value
            End Set
        End Property

        Public Function IsNewAssetTypeCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn)
        End Function

        Public Sub SetNewAssetTypeCodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as NewAssetNo. Reading an unset site barcode raises StrongTypingException.
        ''' </summary>
        Public Property NewAssetSiteBarcode() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetSiteBarcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn) = value
            End Set
        End Property

        Public Function IsNewAssetSiteBarcodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn)
        End Function

        Public Sub SetNewAssetSiteBarcodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as NewAssetNo. Reading an unset location code raises StrongTypingException.
        ''' </summary>
        Public Property NewAssetLocationCode() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetLocationCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn) = value
            End Set
        End Property

        Public Function IsNewAssetLocationCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn)
        End Function

        Public Sub SetNewAssetLocationCodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as NewAssetNo. The 50-character limit applies to the description as well.
        ''' </summary>
        Public Property NewAssetDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn) = value
            End Set
        End Property

        Public Function IsNewAssetDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn)
        End Function

        Public Sub SetNewAssetDescriptionNull()
            Me(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as NewAssetNo. Reading an unset serial number raises StrongTypingException.
        ''' </summary>
        Public Property NewAssetSerialNo() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetSerialNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn) = value
            End Set
        End Property

        Public Function IsNewAssetSerialNoNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn)
        End Function

        Public Sub SetNewAssetSerialNoNull()
            Me(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as NewAssetNo. Reading an unset department code raises
        ''' StrongTypingException.
        ''' </summary>
        Public Property NewAssetDepartmentCode() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetDepartmentCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn) = value
            End Set
        End Property

        Public Function IsNewAssetDepartmentCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn)
        End Function

        Public Sub SetNewAssetDepartmentCodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event data for the four typed row events. It pairs the affected typed row with the action
    ''' the base table reported, and neither value can change after construction.
    ''' </summary>
    Public Class eaMobileNewAssetRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaMobileNewAssetRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Stores the row and action as given. The table passes the row cast from the base event
        ''' arguments and passes the action through unchanged.
        ''' </summary>
        Public Sub New(ByVal row As eaMobileNewAssetRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' The row the change concerns. For deletion events the row is marked deleted, so reading
        ''' its current values throws.
        ''' </summary>
        Public ReadOnly Property Row() As eaMobileNewAssetRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' The base DataRowAction for the change, such as Add, Change or Delete, which lets one
        ''' handler tell the cases apart.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

End Class

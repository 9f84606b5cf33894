' Holds a typed DataSet with one table, eaAsset, whose rows carry an asset's ID, location, site,
' condition, serial number, department, category, asset number, and disposed and checked-out
' flags. The outer class builds that table when constructed and keeps it in a field. InitVars
' rebinds that field after cloning, deserialization, XML reading or removal of a table. The nested
' eaAssetDataTable creates the ten columns in a fixed order, keeps each DataColumn in a field and
' re-raises row events with typed arguments. eaAssetRow reads and writes its values through those
' column fields, so the table's fields must be bound before any row property is used.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable()> _
Public Class vwAssetIsCheckedOutDataSet
    Inherits DataSet

    ''' <summary>
    ''' Kept in step with Tables("eaAsset") by InitVars; it becomes Nothing once that table is
    ''' removed from the collection.
    ''' </summary>
    Private tableeaAsset As eaAssetDataTable

    ''' <summary>
    ''' Starts at IncludeSchema, so the schema travels with the data unless a caller sets
    ''' ExcludeSchema through the property below.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    '''<summary>
    '''Gets the typed eaAsset DataTable object
    '''</summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAsset() As eaAssetDataTable
        Get
            ' Returns the cached field rather than looking up Tables("eaAsset"), so it stays
            ' correct only while InitVars has run after every change to the table collection.
            Return Me.tableeaAsset
        End Get
    End Property

    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit so the table and its column setup are
    ''' treated as one initialization step.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        BeginInit()
        InitClass()
        ' The handlers are attached only after InitClass has added the table, and SchemaChanged
        ' reacts only to removals, so the initial Add does not trigger a rebind.
        AddHandler Me.Tables.CollectionChanged, New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        AddHandler Me.Relations.CollectionChanged, New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        EndInit()
    End Sub

    ''' <summary>
    ''' Replaces the base property with a plain field, so ReadXmlSerializable and the serialization
    ''' constructor see whatever mode was last stored here.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization; it returns the same base
    ''' collection, so additions and removals here still fire SchemaChanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Hidden from designer serialization for the same reason as Tables; no relations are created
    ''' by this class.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Passes straight through to the base setting; the DefaultValue attribute only tells designers
    ''' that true need not be written out.
    ''' </summary>
    <System.ComponentModel.DefaultValue(true)> _
    Public Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Called by the base DataSet when it needs the typed schema rebuilt; it adds the name,
    ''' namespace and an empty eaAsset table but not the extended properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        BeginInit()
        InitClassBase()
        EndInit()
    End Sub

    ''' <summary>
    ''' The base clone copies the schema into a new instance of this type, and InitVars then rebinds
    ''' the cached table and column fields to the tables that instance holds, so the clone never
    ''' points at this instance's table.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As vwAssetIsCheckedOutDataSet = CType(MyBase.Clone, vwAssetIsCheckedOutDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designers from writing the table collection as code, because the
    ''' constructor already builds it.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same as ShouldSerializeTables, for the relation collection.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Keeps the eaAsset property out of designer serialization; the constructor recreates the
    ''' table.
    ''' </summary>
    Private Function ShouldSerializeeaAsset() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads XML written by this class's serialization path, choosing between a schema-carrying
    ''' stream and a data-only stream by the mode the base class detects in the reader.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing tables so the schema read from the stream replaces, rather
            ' than adds to, the one built by the constructor.
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ' Reading into a plain DataSet first lets the stream's own schema be inspected before
            ' any of it is placed into this typed instance.
            ds.ReadXml(reader)
            ' If the stream has no eaAsset table, no typed table is added, and the Merge below
            ' brings in whatever tables the stream holds as plain DataTables.
            If (Not (ds.Tables("eaAsset")) Is Nothing) Then
                ' The copy constructor only carries table-level settings; the columns arrive in
                ' the Merge call, because MissingSchemaAction.Add creates them on the typed table.
                Me.Tables.Add(New eaAssetDataTable(ds.Tables("eaAsset")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' Copies the dataset-level settings before the merge so the rows are merged under the
            ' same case sensitivity, locale and constraint setting the stream used.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets incoming values overwrite any existing rows with the same
            ' key; the target is empty after Reset, so in practice every row is simply added.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Must come after Merge, because the column fields can only bind to columns that the
            ' merge has created.
            Me.InitVars()
        Else
            ' In the data-only case the existing typed schema is kept and ReadXml fills it, so
            ' columns not in that schema are handled by the base reader's defaults.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces the schema as an XmlSchema object by writing this instance's schema to memory and
    ''' parsing it back.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream; without this the reader would start at the end of the written schema
        ' and parse nothing.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Rebinds both the dataset's table field and the table's column fields.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' initTable False refreshes only the table reference and leaves the column fields of the table
    ''' as they are.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' A missing table gives Nothing from the collection lookup, and CType of Nothing is
        ' Nothing, so the field is cleared rather than failing.
        Me.tableeaAsset = CType(Me.Tables("eaAsset"), eaAssetDataTable)
        If (initTable = True) Then
            ' Guards the Nothing case so a dataset without the eaAsset table can still rebind
            ' without error.
            If (Not (Me.tableeaAsset) Is Nothing) Then
                Me.tableeaAsset.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Listens to both the table and relation collections; only removals matter, since they are
    ''' what can leave the cached table field pointing at a table the dataset no longer owns.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Used by XML schema export: it adds this dataset's full schema to the given set and returns a
    ''' type whose content is any element from the dataset's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is built only to obtain its schema and namespace.
        Dim ds As vwAssetIsCheckedOutDataSet = New vwAssetIsCheckedOutDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        ' Ties the wildcard to the dataset namespace set in InitClassBase, so only elements from
        ' that namespace match.
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Deserialization constructor, called by the runtime rather than by application code.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' The False argument tells the base not to build the schema itself, so this constructor
        ' decides below how the schema is restored.
        MyBase.New(info, context, False)
        ' In binary form the base has already restored the tables, so only the table field is
        ' rebound and the handlers are attached before returning early.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            AddHandler Me.Tables.CollectionChanged, New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            AddHandler Me.Relations.CollectionChanged, New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            Return
        End If
        ' In the non-binary form the schema travels as an XML string stored under the "XmlSchema"
        ' entry.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' Mirrors ReadXmlSerializable: a schema-carrying payload is parsed into a plain DataSet,
        ' its eaAsset table is rebuilt as the typed table, and the rest is merged in.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaAsset")) Is Nothing) Then
                Me.Tables.Add(New eaAssetDataTable(ds.Tables("eaAsset")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Binds the cached fields before GetSerializationData loads rows, so the typed table
            ' already has its columns when data arrives.
            Me.InitVars()
        Else
            ' In the schema-excluded case the schema string is read straight into this instance
            ' instead of going through the plain DataSet.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data from the serialization info into the schema that was just rebuilt.
        Me.GetSerializationData(info, context)
        ' MyBase.Tables and Me.Tables return the same collection, so both handlers watch the same
        ' objects as in the public constructor.
        AddHandler MyBase.Tables.CollectionChanged, New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
        AddHandler Me.Relations.CollectionChanged, New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
    End Sub

    ''' <summary>
    ''' Builds the base schema and then attaches descriptive extended properties; these are string
    ''' pairs stored on the dataset and are not read anywhere in this class.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        ' ExtendedProperties.Add refuses a key that is already present, so InitClass must run only
        ' once per instance, as the constructor ensures.
        Me.ExtendedProperties.Add("DataAdapterName", "vwAssetIsCheckedOutDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        ' The stored value is an opaque string; nothing in this class reads or interprets it.
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2092")
        Me.ExtendedProperties.Add("DataSetName", "vwAssetIsCheckedOutDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwAssetIsCheckedOutDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "vwAssetIsCheckedOut")
        Me.ExtendedProperties.Add("ObjectDescription", "vwAssetIsCheckedOut")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "eaAsset")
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
    ''' Sets the dataset identity and adds a fresh eaAsset table; the namespace set here is the one
    ''' GetTypedDataSetSchema and GetTypedTableSchema put into their schemas.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "vwAssetIsCheckedOutDataSet"
        Me.Namespace = "http://www.tempuri.org/vwAssetIsCheckedOut"
        Me.tableeaAsset = New eaAssetDataTable()
        ' Adding the table makes it belong to this dataset, so it inherits the dataset's case
        ' sensitivity, locale and namespace unless set on the table itself.
        Me.Tables.Add(Me.tableeaAsset)
    End Sub

    ''' <summary>
    ''' Typed table whose column fields give direct access to the ten columns; it is enumerable so a
    ''' For Each over it yields its DataRow objects.
    ''' </summary>
    <System.Serializable()> Public Class eaAssetDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Each column field is filled either by InitClass when the table is built or by InitVars
        ''' when an existing column set is rebound; if neither has run, row properties fail on a
        ''' Nothing column.
        ''' </summary>
        Private columnAssetID As DataColumn

        Private columnLocationName As DataColumn

        Private columnSiteName As DataColumn

        Private columnConditionDescription As DataColumn

        Private columnAssetSerialNo As DataColumn

        Private columnDepartmentName As DataColumn

        Private columnAssetCategoryDescription As DataColumn

        Private columnAssetNo As DataColumn

        Private columnAssetIsDisposed As DataColumn

        Private columnAssetIsCheckedOut As DataColumn

        ''' <summary>
        ''' The name is set before InitClass so the table is already "eaAsset" when its columns and
        ''' extended properties are added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaAsset"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings from an untyped table; it adds no columns, so the
        ''' caller must supply them, as the dataset does through Merge.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' The source table must belong to a DataSet, since its settings are compared with the
            ' dataset's; a detached table would fail on table.DataSet.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their names, so a table whose culture name matches its
            ' dataset's keeps inheriting rather than storing its own copy.
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix, MinimumCapacity and DisplayExpression have no dataset-level counterpart, so
            ' they are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Counts every row in the collection, including rows marked deleted until their changes
        ''' are accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count minus 1 fails in the Rows collection; the cast always
        ''' succeeds because this table creates only eaAssetRow rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetRow
            Get
                Return CType(Me.Rows(index), eaAssetRow)
            End Get
        End Property

        ''' <summary>
        ''' Each of the four events is raised only after the matching base event handling has run,
        ''' and carries the row already cast to eaAssetRow.
        ''' </summary>
        Public Event eaAssetRowChanged As eaAssetRowChangeEventHandler

        Public Event eaAssetRowChanging As eaAssetRowChangeEventHandler

        Public Event eaAssetRowDeleted As eaAssetRowChangeEventHandler

        Public Event eaAssetRowDeleting As eaAssetRowChangeEventHandler

        ''' <summary>
        ''' Enumerates the Rows collection directly, so rows marked deleted are also returned and
        ''' reading their values will fail.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' The base clone copies columns but not the cached field references, so InitVars rebinds
        ''' them to the clone's own columns by name.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaAssetDataTable = CType(MyBase.Clone, eaAssetDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must have come from NeweaAssetRow on this table; a row from another table is
        ''' rejected by the Rows collection.
        ''' </summary>
        Public Overloads Sub AddeaAssetRow(ByVal row As eaAssetRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row whose fields are all DBNull, because every column's DefaultValue
        ''' is DBNull; it joins the table only when passed to AddeaAssetRow.
        ''' </summary>
        Public Overloads Function NeweaAssetRow() As eaAssetRow
            Return CType(Me.NewRow, eaAssetRow)
        End Function

        ''' <summary>
        ''' Makes every row this table creates an eaAssetRow, which is what lets the Item property
        ''' and the event methods cast without checks.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaAssetRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base class which row type this table produces, matching NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetRow)
        End Function

        ''' <summary>
        ''' Takes the row out of the collection entirely instead of marking it deleted, so no
        ''' pending delete remains for it.
        ''' </summary>
        Public Sub RemoveeaAssetRow(ByVal row As eaAssetRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Returns a schema type for this table alone: an optional run of schema elements followed
        ''' by a required diffgram element, plus fixed attributes naming the dataset namespace and
        ''' this table type.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As vwAssetIsCheckedOutDataSet = New vwAssetIsCheckedOutDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' MinOccurs 0 and MaxOccurs Decimal.MaxValue let any number of schema elements appear,
            ' including none, and Lax means they are validated only where a matching schema is
            ' known.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' MinOccurs 1 makes the diffgram element required after the schema elements.
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' FixedValue pins the attribute to the dataset namespace, so readers can tell which
            ' typed dataset the table belongs to.
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaAssetDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores columns and rows from the serialization info, after which InitVars
        ''' binds the column fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Each column property returns a cached field and performs no lookup, so it reflects the
        ''' last InitClass or InitVars call.
        ''' </summary>
        Public ReadOnly Property AssetIDColumn() As DataColumn
            Get
                Return Me.columnAssetID
            End Get
        End Property

        Public ReadOnly Property LocationNameColumn() As DataColumn
            Get
                Return Me.columnLocationName
            End Get
        End Property

        Public ReadOnly Property SiteNameColumn() As DataColumn
            Get
                Return Me.columnSiteName
            End Get
        End Property

        Public ReadOnly Property ConditionDescriptionColumn() As DataColumn
            Get
                Return Me.columnConditionDescription
            End Get
        End Property

        Public ReadOnly Property AssetSerialNoColumn() As DataColumn
            Get
                Return Me.columnAssetSerialNo
            End Get
        End Property

        Public ReadOnly Property DepartmentNameColumn() As DataColumn
            Get
                Return Me.columnDepartmentName
            End Get
        End Property

        Public ReadOnly Property AssetCategoryDescriptionColumn() As DataColumn
            Get
                Return Me.columnAssetCategoryDescription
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

        Public ReadOnly Property AssetIsCheckedOutColumn() As DataColumn
            Get
                Return Me.columnAssetIsCheckedOut
            End Get
        End Property

        ''' <summary>
        ''' Builds and adds a row in one step, and the new row is returned so its values can be read
        ''' back directly.
        ''' </summary>
        Public Overloads Function AddeaAssetRow(ByVal assetID As Long, ByVal locationName As String, ByVal siteName As String, ByVal conditionDescription As String, ByVal assetSerialNo As String, ByVal departmentName As String, ByVal assetCategoryDescription As String, ByVal assetNo As String, ByVal assetIsDisposed As Boolean, ByVal assetIsCheckedOut As Boolean) As eaAssetRow
            Dim rowEaAssetRow As eaAssetRow = CType(Me.NewRow, eaAssetRow)
            ' The array order must match the order in which InitClass adds the columns; for
            ' example AddeaAssetRow(7, "A", "B", "C", "S1", "D", "Cat", "N1", False, True) sets
            ' AssetID 7 and AssetIsCheckedOut True.
            rowEaAssetRow.ItemArray = New Object() {assetID, locationName, siteName, conditionDescription, assetSerialNo, departmentName, assetCategoryDescription, assetNo, assetIsDisposed, assetIsCheckedOut}
            ' The row joins the table only here, so a value that breaks a column rule such as
            ' MaxLength fails at this point.
            Rows.Add(rowEaAssetRow)
            Return rowEaAssetRow
        End Function

        ''' <summary>
        ''' Looks each column up by name; a column missing from the collection leaves its field
        ''' Nothing, and row properties for it then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAssetID = Columns("AssetID")
            Me.columnLocationName = Columns("LocationName")
            Me.columnSiteName = Columns("SiteName")
            Me.columnConditionDescription = Columns("ConditionDescription")
            Me.columnAssetSerialNo = Columns("AssetSerialNo")
            Me.columnDepartmentName = Columns("DepartmentName")
            Me.columnAssetCategoryDescription = Columns("AssetCategoryDescription")
            Me.columnAssetNo = Columns("AssetNo")
            Me.columnAssetIsDisposed = Columns("AssetIsDisposed")
            Me.columnAssetIsCheckedOut = Columns("AssetIsCheckedOut")
        End Sub

        ''' <summary>
        ''' Creates the columns in a fixed order that AddeaAssetRow's ItemArray relies on, so a new
        ''' column or a reordering must be matched there.
        ''' </summary>
        Public Sub InitClass()
            ' Int64 matches the Long type used by AddeaAssetRow and the AssetID row property.
            Me.columnAssetID = New DataColumn("AssetID", GetType(System.Int64), "", MappingType.Element)
            Me.columnAssetID.Caption = "Asset ID"
            ' A DBNull default means a new row has no AssetID until one is set, and reading it
            ' before then raises StrongTypingException.
            Me.columnAssetID.DefaultValue = Convert.DBNull
            ' These extended properties are descriptive string pairs only; the table's behaviour
            ' comes from the DataColumn settings such as DataType, MaxLength and DefaultValue.
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetID.ExtendedProperties.Add("AutoNumber", "true")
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
            ' Each column is added only after its extended properties are filled, so the column is
            ' complete when it joins the table.
            Me.Columns.Add(Me.columnAssetID)
            Me.columnLocationName = New DataColumn("LocationName", GetType(System.String), "", MappingType.Element)
            Me.columnLocationName.Caption = "Location Name"
            ' The table enforces this limit, so a value longer than 50 characters is refused when
            ' set on a row.
            Me.columnLocationName.MaxLength = 50
            Me.columnLocationName.DefaultValue = Convert.DBNull
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnLocationName.ExtendedProperties.Add("IsKey", "false")
            Me.columnLocationName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnLocationName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnLocationName.ExtendedProperties.Add("Description", "Location Name")
            Me.columnLocationName.ExtendedProperties.Add("Length", "50")
            Me.columnLocationName.ExtendedProperties.Add("Decimals", "0")
            Me.columnLocationName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnLocationName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.InternalName", "LocationName")
            Me.Columns.Add(Me.columnLocationName)
            Me.columnSiteName = New DataColumn("SiteName", GetType(System.String), "", MappingType.Element)
            ' The caption differs from the column name; displays that use Caption show this text
            ' while code must still use "SiteName".
            Me.columnSiteName.Caption = "Name"
            Me.columnSiteName.MaxLength = 50
            Me.columnSiteName.DefaultValue = Convert.DBNull
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnSiteName.ExtendedProperties.Add("IsKey", "false")
            Me.columnSiteName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnSiteName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnSiteName.ExtendedProperties.Add("Description", "Name")
            Me.columnSiteName.ExtendedProperties.Add("Length", "50")
            Me.columnSiteName.ExtendedProperties.Add("Decimals", "0")
            Me.columnSiteName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnSiteName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSiteName.ExtendedProperties.Add("Deklarit.InternalName", "SiteName")
            Me.Columns.Add(Me.columnSiteName)
            Me.columnConditionDescription = New DataColumn("ConditionDescription", GetType(System.String), "", MappingType.Element)
            Me.columnConditionDescription.Caption = "Condition Description"
            Me.columnConditionDescription.MaxLength = 50
            Me.columnConditionDescription.DefaultValue = Convert.DBNull
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnConditionDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnConditionDescription.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnConditionDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnConditionDescription.ExtendedProperties.Add("Description", "Condition Description")
            Me.columnConditionDescription.ExtendedProperties.Add("Length", "50")
            Me.columnConditionDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnConditionDescription.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnConditionDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnConditionDescription.ExtendedProperties.Add("Deklarit.InternalName", "ConditionDescription")
            Me.Columns.Add(Me.columnConditionDescription)
            ' Same setup as the other text columns, with a 50 character limit and DBNull as the
            ' default.
            Me.columnAssetSerialNo = New DataColumn("AssetSerialNo", GetType(System.String), "", MappingType.Element)
            Me.columnAssetSerialNo.Caption = "Serial No"
            Me.columnAssetSerialNo.MaxLength = 50
            Me.columnAssetSerialNo.DefaultValue = Convert.DBNull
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
            Me.Columns.Add(Me.columnAssetSerialNo)
            Me.columnDepartmentName = New DataColumn("DepartmentName", GetType(System.String), "", MappingType.Element)
            Me.columnDepartmentName.Caption = "Department Name"
            Me.columnDepartmentName.MaxLength = 50
            Me.columnDepartmentName.DefaultValue = Convert.DBNull
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnDepartmentName.ExtendedProperties.Add("IsKey", "false")
            Me.columnDepartmentName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnDepartmentName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnDepartmentName.ExtendedProperties.Add("Description", "Department Name")
            Me.columnDepartmentName.ExtendedProperties.Add("Length", "50")
            Me.columnDepartmentName.ExtendedProperties.Add("Decimals", "0")
            Me.columnDepartmentName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnDepartmentName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnDepartmentName.ExtendedProperties.Add("Deklarit.InternalName", "DepartmentName")
            Me.Columns.Add(Me.columnDepartmentName)
            Me.columnAssetCategoryDescription = New DataColumn("AssetCategoryDescription", GetType(System.String), "", MappingType.Element)
            Me.columnAssetCategoryDescription.Caption = "Asset Category Description"
            Me.columnAssetCategoryDescription.MaxLength = 50
            Me.columnAssetCategoryDescription.DefaultValue = Convert.DBNull
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Description", "Asset Category Description")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Length", "50")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetCategoryDescription.ExtendedProperties.Add("Deklarit.InternalName", "AssetCategoryDescription")
            Me.Columns.Add(Me.columnAssetCategoryDescription)
            Me.columnAssetNo = New DataColumn("AssetNo", GetType(System.String), "", MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            Me.columnAssetNo.MaxLength = 50
            Me.columnAssetNo.DefaultValue = Convert.DBNull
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
            Me.columnAssetNo.ExtendedProperties.Add("DomainType", "SearchString")
            Me.columnAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "AssetNo")
            Me.Columns.Add(Me.columnAssetNo)
            ' The Boolean columns start as DBNull rather than False, so a new row's flags must be
            ' set or checked with the IsNull methods before reading.
            Me.columnAssetIsDisposed = New DataColumn("AssetIsDisposed", GetType(System.Boolean), "", MappingType.Element)
            Me.columnAssetIsDisposed.Caption = "Asset Is Disposed"
            Me.columnAssetIsDisposed.DefaultValue = Convert.DBNull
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
            Me.Columns.Add(Me.columnAssetIsDisposed)
            ' Last column added, so it is the tenth entry in AddeaAssetRow's value array.
            Me.columnAssetIsCheckedOut = New DataColumn("AssetIsCheckedOut", GetType(System.Boolean), "", MappingType.Element)
            Me.columnAssetIsCheckedOut.Caption = "Asset Is Checked Out"
            Me.columnAssetIsCheckedOut.DefaultValue = Convert.DBNull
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
            Me.Columns.Add(Me.columnAssetIsCheckedOut)
            ' Table-level extended properties, like the column ones, are stored for other code to
            ' read and change nothing in this class.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "vwAssetIsCheckedOut")
            Me.ExtendedProperties.Add("Description", "eaAsset")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        ''' <summary>
        ''' The base call comes first, so plain DataTable handlers see the change before typed
        ''' handlers on eaAssetRowChanged.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The hidden backing field of the event is Nothing when no handler is attached, which
            ' skips building the typed arguments.
            If (Not (Me.eaAssetRowChangedEvent) Is Nothing) Then
                ' The cast holds because NewRowFromBuilder creates only eaAssetRow rows for this
                ' table.
                RaiseEvent eaAssetRowChanged(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a change is applied; a handler that throws here stops the change in the
        ''' base class.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaAssetRowChangingEvent) Is Nothing) Then
                RaiseEvent eaAssetRowChanging(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' By the time this runs the row is marked deleted, so handlers can see the row but cannot
        ''' read its current values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaAssetRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaAssetRowDeleted(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before deletion while the row's values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaAssetRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaAssetRowDeleting(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Typed row whose properties convert each column value to its .NET type and report DBNull
    ''' through StrongTypingException.
    ''' </summary>
    Public Class eaAssetRow
        Inherits DataRow

        ''' <summary>
        ''' Set once in the constructor and used for every column lookup, so the row always reads
        ''' through the table that created it.
        ''' </summary>
        Private tableeaAsset As eaAssetDataTable

        ''' <summary>
        ''' Called only by the table's NewRowFromBuilder, which is why the cast of Table to the
        ''' typed table holds.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaAsset = CType(Me.Table, eaAssetDataTable)
        End Sub

        ''' <summary>
        ''' Reading a DBNull value fails the Long conversion, which is caught and rethrown as
        ''' StrongTypingException with the column named; check IsAssetIDNull first.
        ''' </summary>
        Public Property AssetID() As Long
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetIDColumn), Long)
                Catch e As InvalidCastException
                    ' The original InvalidCastException is kept as the inner exception.
                    Throw New StrongTypingException("Cannot get value AssetID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                ' The setter stores the value as is; any type or length rule of the column is
                ' applied by the base row.
                Me(Me.tableeaAsset.AssetIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Lets callers test for DBNull without triggering the exception in the getter.
        ''' </summary>
        Public Function IsAssetIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetIDColumn)
        End Function

        ''' <summary>
        ''' Storing DBNull is the only way to clear a value, since the typed setter accepts only
        ''' Long.
        ''' </summary>
        Public Sub SetAssetIDNull()
            Me(Me.tableeaAsset.AssetIDColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull also fails the conversion to String, so a null location raises
        ''' StrongTypingException instead of returning Nothing.
        ''' </summary>
        Public Property LocationName() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.LocationNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' A value longer than the column's 50 character MaxLength is refused by the base
                ' row.
                Me(Me.tableeaAsset.LocationNameColumn) = value
            End Set
        End Property

        Public Function IsLocationNameNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.LocationNameColumn)
        End Function

        Public Sub SetLocationNameNull()
            Me(Me.tableeaAsset.LocationNameColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same DBNull rule as LocationName; use IsSiteNameNull before reading.
        ''' </summary>
        Public Property SiteName() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.SiteNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SiteName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.SiteNameColumn) = value
            End Set
        End Property

        Public Function IsSiteNameNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.SiteNameColumn)
        End Function

        Public Sub SetSiteNameNull()
            Me(Me.tableeaAsset.SiteNameColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same DBNull rule as LocationName; use IsConditionDescriptionNull before
        ''' reading.
        ''' </summary>
        Public Property ConditionDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.ConditionDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value ConditionDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.ConditionDescriptionColumn) = value
            End Set
        End Property

        Public Function IsConditionDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.ConditionDescriptionColumn)
        End Function

        Public Sub SetConditionDescriptionNull()
            Me(Me.tableeaAsset.ConditionDescriptionColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same DBNull rule as LocationName; use IsAssetSerialNoNull before reading.
        ''' </summary>
        Public Property AssetSerialNo() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetSerialNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetSerialNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.AssetSerialNoColumn) = value
            End Set
        End Property

        Public Function IsAssetSerialNoNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetSerialNoColumn)
        End Function

        Public Sub SetAssetSerialNoNull()
            Me(Me.tableeaAsset.AssetSerialNoColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same DBNull rule as LocationName; use IsDepartmentNameNull before reading.
        ''' </summary>
        Public Property DepartmentName() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.DepartmentNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DepartmentName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.DepartmentNameColumn) = value
            End Set
        End Property

        Public Function IsDepartmentNameNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.DepartmentNameColumn)
        End Function

        Public Sub SetDepartmentNameNull()
            Me(Me.tableeaAsset.DepartmentNameColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same DBNull rule as LocationName; use IsAssetCategoryDescriptionNull before
        ''' reading.
        ''' </summary>
        Public Property AssetCategoryDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetCategoryDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetCategoryDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.AssetCategoryDescriptionColumn) = value
            End Set
        End Property

        Public Function IsAssetCategoryDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetCategoryDescriptionColumn)
        End Function

        Public Sub SetAssetCategoryDescriptionNull()
            Me(Me.tableeaAsset.AssetCategoryDescriptionColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Follows the same DBNull rule as LocationName; use IsAssetNoNull before reading.
        ''' </summary>
        Public Property AssetNo() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.AssetNoColumn) = value
            End Set
        End Property

        Public Function IsAssetNoNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetNoColumn)
        End Function

        Public Sub SetAssetNoNull()
            Me(Me.tableeaAsset.AssetNoColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' A DBNull flag cannot convert to Boolean, so an unset flag raises StrongTypingException
        ''' rather than reading as False.
        ''' </summary>
        Public Property AssetIsDisposed() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetIsDisposedColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetIsDisposed because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableeaAsset.AssetIsDisposedColumn) = value
            End Set
        End Property

        Public Function IsAssetIsDisposedNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetIsDisposedColumn)
        End Function

        Public Sub SetAssetIsDisposedNull()
            Me(Me.tableeaAsset.AssetIsDisposedColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same DBNull rule as AssetIsDisposed; a new row reads as an error here until the flag is
        ''' set.
        ''' </summary>
        Public Property AssetIsCheckedOut() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetIsCheckedOutColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetIsCheckedOut because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableeaAsset.AssetIsCheckedOutColumn) = value
            End Set
        End Property

        Public Function IsAssetIsCheckedOutNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetIsCheckedOutColumn)
        End Function

        ''' <summary>
        ''' Restores the unset state that new rows start with.
        ''' </summary>
        Public Sub SetAssetIsCheckedOutNull()
            Me(Me.tableeaAsset.AssetIsCheckedOutColumn) = Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Carries a typed row and the DataRowAction to the table's typed event handlers; both values
    ''' are fixed when the object is built.
    ''' </summary>
    Public Class eaAssetRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaAssetRow

        Private eventAction As DataRowAction

        ''' <summary>
        ''' Built by the table's event methods with the row already cast, so handlers need no cast
        ''' of their own.
        ''' </summary>
        Public Sub New(ByVal row As eaAssetRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As eaAssetRow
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
    ''' Signature shared by all four typed row events of eaAssetDataTable.
    ''' </summary>
    Public Delegate Sub eaAssetRowChangeEventHandler(ByVal sender As Object, ByVal e As eaAssetRowChangeEvent)

End Class

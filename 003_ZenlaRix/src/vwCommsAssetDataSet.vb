' Defines a typed DataSet holding one table, eaAsset, with seven string columns, together with its
' typed row, change-event argument and handler types. The dataset owns the table and keeps a
' reference to it in a field, and the table keeps references to its column objects in fields. Both
' InitVars methods rebuild these references by name after cloning, XML reading, deserialization or
' the removal of a table, so later typed access sees the live objects. Construction runs
' InitClass, which builds the fixed schema through InitClassBase and then attaches string metadata
' as extended properties. Every row is created as an eaAssetRow through the table's row-builder
' override, and the typed row properties read and write cells through the table's column
' references.
Option Strict Off
Option Explicit On

Imports System

''' <summary>
''' Marked serializable and paired with the protected serialization constructor further down, which
''' rebuilds the typed table when the object is deserialized.
''' </summary>
<System.Serializable()> _
Public Class vwCommsAssetDataSet
	Inherits DataSet

    ''' <summary>
    ''' Reference to the eaAsset table in this set's Tables collection. It is set only by
    ''' InitClassBase and InitVars, and it becomes Nothing when InitVars cannot find a table of that
    ''' name.
    ''' </summary>
    Private tableeaAsset As eaAssetDataTable

    ''' <summary>
    ''' Content visibility tells the designer to serialize the table's contents rather than the
    ''' property reference itself.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAsset() As eaAssetDataTable
        Get
            Return Me.tableeaAsset
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket schema setup. The collection-change handlers are attached only
    ''' after InitClass, so adding the table during setup does not call SchemaChanged.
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

#Region "additional methods"
    ''' <summary>
    ''' Starts as IncludeSchema, so by default the XML schema is written alongside the data when
    ''' this set is serialized.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal Value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base collection only to hide it from designer serialization; it returns the same
    ''' collection as MyBase.Tables.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Shadowed only to declare True as the designer default; both get and set go straight to the
    ''' base property.
    ''' </summary>
    <ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the bare schema (name, namespace and the eaAsset table with its columns) inside
    ''' BeginInit and EndInit. It skips InitClass, so the dataset-level extended properties are not
    ''' added on this path.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type. InitVars then looks the
    ''' table up by name in the copy, so cln.eaAsset returns the clone's own table and its column
    ''' references point to that table's columns.
    ''' </summary>
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As vwCommsAssetDataSet = CType(MyBase.Clone, vwCommsAssetDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in the next two functions keeps the designer from writing the
    ''' tables, relations and eaAsset property into generated code, because the constructor already
    ''' builds them.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeeaAsset() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads XML into this set. When the XML carries its own schema, the set is rebuilt from that
    ''' schema. Otherwise the XML is read into the schema this set already has.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes all tables and relations. The Remove events reach SchemaChanged, which
            ' calls InitVars and sets the table field to Nothing until it is rebound below.
            Me.Reset()
            ' A plain DataSet is used to read the XML first, so its table, column and dataset
            ' settings can be inspected before the typed table is created.
            Dim ds As System.Data.DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("eaAsset")) Is Nothing) Then
                ' The typed table is built from the plain table's settings but starts with no
                ' columns; the Merge below adds them. This table is built without InitClass, so it
                ' has none of the column captions, max lengths or extended properties.
                MyBase.Tables.Add(New eaAssetDataTable(ds.Tables("eaAsset")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets the merge create in the typed table every column and
            ' row the plain set holds. The False argument means pending changes are not preserved,
            ' and tables other than eaAsset are added as plain DataTables.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Rebinds the table field and its column references, now that the merge has created
            ' the columns.
            Me.InitVars()
        Else
            ' The extended properties that InitClass added are kept when the XML has been read.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces this set's schema as an XmlSchema object by writing it to memory and reading it
    ''' back.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream so the schema reader starts at the first byte written. Without this
        ' it would start at the end and find no schema.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

	''' <summary>
	''' Shorthand that rebinds both the table field and the table's column references.
	''' </summary>
	Friend Overloads Sub InitVars()
        Me.InitVars(True)
	End Sub

    ''' <summary>
    ''' Looks the table up by name each time. If no table named eaAsset exists, the field becomes
    ''' Nothing and the column step is skipped. Passing False leaves the table's column references
    ''' as they are.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Tables indexed by a missing name gives Nothing, which CType passes through. A table of
        ' that name that is not an eaAssetDataTable would raise InvalidCastException here.
        Me.tableeaAsset = CType(MyBase.Tables("eaAsset"), eaAssetDataTable)
        If (initTable = True) Then
            If (Not (Me.tableeaAsset) Is Nothing) Then
                Me.tableeaAsset.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles changes to both the Tables and Relations collections, but only removals trigger a
    ''' rebind. For example, Tables.Remove on the eaAsset table leaves eaAsset returning Nothing
    ''' afterwards, while adding a table changes nothing here.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh instance only to add its full schema to the given set. It returns a complex
    ''' type whose content is a single any element in this set's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As vwCommsAssetDataSet = New vwCommsAssetDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Deserialization constructor. The parameterless constructor does not run on this path, so
    ''' InitClass's extended properties are not added here.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' False asks the base constructor not to build the schema itself; the code below does that
        ' for XML payloads.
        MyBase.New(info, context, False)
        ' On the binary path this constructor only binds the table field, without touching column
        ' references, and attaches the schema-change handlers. It never reads the XmlSchema entry.
        If (IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema text stored under the XmlSchema key is parsed below to recreate the tables
        ' before any data is loaded into them.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' The IncludeSchema branch follows the same steps as ReadXmlSerializable, except that it
        ' reads only the schema. Rows arrive later through GetSerializationData.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaAsset")) Is Nothing) Then
                MyBase.Tables.Add(New eaAssetDataTable(ds.Tables("eaAsset")))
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
            ' Without an included schema, the stored schema is read straight into this set. No
            ' typed table is created on this path.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized data into the tables recreated above, so this call must come after
        ' the schema steps.
        Me.GetSerializationData(info, context)
        ' The handlers are attached only at the end, so table additions made during
        ' deserialization never reach SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
#End Region

#Region "Class Initialisation"
    ''' <summary>
    ''' Must run only once per instance: ExtendedProperties.Add throws on a key that is already
    ''' present, so a second call would fail at the first duplicate key.
    ''' </summary>
    Private Sub InitClass()
        ' The schema and table are created first; the extended properties below are descriptive
        ' string metadata and do not change how the DataSet behaves.
        Me.InitClassBase()
        MyBase.ExtendedProperties.Add("DataAdapterName", "vwCommsAssetDataAdapter")
        MyBase.ExtendedProperties.Add("BigImage", " ")
        MyBase.ExtendedProperties.Add("SmallImage", " ")
        MyBase.ExtendedProperties.Add("Image", " ")
        MyBase.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2110")
        MyBase.ExtendedProperties.Add("DataSetName", "vwCommsAssetDataSet")
        MyBase.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwCommsAssetDataAdapter")
        MyBase.ExtendedProperties.Add("ObjectName", "vwCommsAsset")
        MyBase.ExtendedProperties.Add("ObjectDescription", "vwCommsAsset")
        MyBase.ExtendedProperties.Add("ObjectType", "DataProvider")
        MyBase.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        MyBase.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        MyBase.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        MyBase.ExtendedProperties.Add("CachePriority", "Medium")
        MyBase.ExtendedProperties.Add("DefaultBusinessComponent", "eaAsset")
        MyBase.ExtendedProperties.Add("Deklarit.GroupByAttributes", "")
        MyBase.ExtendedProperties.Add("Deklarit.GenerateCRUDForDP", "false")
        MyBase.ExtendedProperties.Add("Deklarit.ExtendedView", "false")
        MyBase.ExtendedProperties.Add("Deklarit.ShowGroupByDP", "True")
        MyBase.ExtendedProperties.Add("Deklarit.UseSuggestInFK", "False")
        MyBase.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        MyBase.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        MyBase.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    ''' <summary>
    ''' Shared by the constructor and InitializeDerivedDataSet. It sets the name and namespace and
    ''' adds a new table, whose own constructor creates the seven columns.
    ''' </summary>
    Private Sub InitClassBase()
        MyBase.DataSetName = "vwCommsAssetDataSet"
        MyBase.Namespace = "http://www.tempuri.org/vwCommsAsset"
        Me.tableeaAsset = New eaAssetDataTable()
        ' After this Add, eaAsset and Tables("eaAsset") return the same object until the table is
        ' removed or the set is reset.
        MyBase.Tables.Add(Me.tableeaAsset)
    End Sub
#End Region

#Region "DataTable"
    ''' <summary>
    ''' Typed table for the eaAsset rows. It creates eaAssetRow instances, exposes its columns as
    ''' properties, and re-raises row events with typed arguments.
    ''' </summary>
    <System.Serializable()> _
    Public Class eaAssetDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column references used by the typed row properties. They are Nothing until InitClass or
        ''' InitVars sets them, and InitVars makes them Nothing when a column of that name is
        ''' absent.
        ''' </summary>
        Private columnLocationName As DataColumn
        Private columnSiteName As DataColumn
        Private columnAssetTypeName As DataColumn
        Private columnAssetTypeDescription As DataColumn
        Private columnAssetSerialNo As DataColumn
        Private columnAssetNo As DataColumn
        Private columnDepartmentCode As DataColumn

#Region "Construction and enumeration"
        ''' <summary>
        ''' The table name is set before InitClass, so the columns are added to a table already
        ''' named eaAsset.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            MyBase.TableName = "eaAsset"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies the table-level settings of a table read from XML. It reads table.DataSet, so the
        ''' source table must belong to a DataSet. Columns are not copied here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' Case sensitivity, locale and namespace are copied only when they differ from the
            ' source table's dataset. Otherwise the new table keeps following whatever dataset it
            ' joins. For example, a case-sensitive table in a case-insensitive set keeps
            ' CaseSensitive True.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                MyBase.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                MyBase.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                MyBase.Namespace = table.Namespace
            End If
            MyBase.Prefix = table.Prefix
            MyBase.MinimumCapacity = table.MinimumCapacity
            MyBase.DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Counts every entry in the row collection, including rows marked Deleted that have not
        ''' yet been accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Typed indexer. An index outside 0 to Count minus 1 fails in the underlying row
        ''' collection, and the cast succeeds because NewRowFromBuilder makes every row an
        ''' eaAssetRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As eaAssetRow
            Get
                Return CType(Me.Rows(index), eaAssetRow)
            End Get
        End Property

        ''' <summary>
        ''' Lets For Each run directly over the table. The items are DataRow objects that can be
        ''' cast to eaAssetRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
#End Region

#Region "Row methods"
        ''' <summary>
        ''' The base Clone copies the columns. InitVars then looks the column references up by name,
        ''' so they refer to the clone's own columns and not to this table's.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaAssetDataTable = CType(MyBase.Clone(), eaAssetDataTable)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from this table's NeweaAssetRow and must not already be in a table;
        ''' the row collection rejects any other row.
        ''' </summary>
        Public Overloads Sub AddeaAssetRow(ByVal row As eaAssetRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Returns a detached row with every column at its DBNull default. It joins the table only
        ''' when passed to AddeaAssetRow.
        ''' </summary>
        Public Function NeweaAssetRow() As eaAssetRow
            Return CType(Me.NewRow, eaAssetRow)
        End Function

        ''' <summary>
        ''' NewRow calls this override, so every row this table creates, whether from code, a merge
        ''' or XML loading, is an eaAssetRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New eaAssetRow(builder)
        End Function

        ''' <summary>
        ''' Reports the row type to the base class, matching the rows that NewRowFromBuilder
        ''' creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetRow)
        End Function

        ''' <summary>
        ''' Takes the row out of the collection at once, rather than marking it Deleted, so no
        ''' pending deletion remains for a later update.
        ''' </summary>
        Public Sub RemoveeaAssetRow(ByVal row As eaAssetRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes the table's XML shape as a complex type: any number of schema elements
        ''' followed by one required diffgram element, both laxly validated. It also has two fixed
        ''' attributes that name the namespace and the table type.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As vwCommsAssetDataSet = New vwCommsAssetDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 together with MaxOccurs Decimal.MaxValue allows the schema part to be
            ' absent or to repeat without limit.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 makes the diffgram element, which holds the row data, required.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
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
        ''' Deserialization constructor. The base restores the columns and rows, then InitVars binds
        ''' the column references to the restored columns.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub
#End Region

#Region "Properties"
        ''' <summary>
        ''' This and the following column properties return the column reference fields directly.
        ''' They return Nothing if the fields were never bound.
        ''' </summary>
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

        Public ReadOnly Property AssetTypeNameColumn() As DataColumn
            Get
                Return Me.columnAssetTypeName
            End Get
        End Property

        Public ReadOnly Property AssetTypeDescriptionColumn() As DataColumn
            Get
                Return Me.columnAssetTypeDescription
            End Get
        End Property

        Public ReadOnly Property AssetSerialNoColumn() As DataColumn
            Get
                Return Me.columnAssetSerialNo
            End Get
        End Property

        Public ReadOnly Property AssetNoColumn() As DataColumn
            Get
                Return Me.columnAssetNo
            End Get
        End Property

        Public ReadOnly Property DepartmentCodeColumn() As DataColumn
            Get
                Return Me.columnDepartmentCode
            End Get
        End Property
#End Region

#Region "Events"
        ''' <summary>
        ''' Typed versions of the base row events. They are raised from the On... overrides below
        ''' after the base event has fired.
        ''' </summary>
        Public Event eaAssetRowChanged As eaAssetRowChangeEventHandler

        Public Event eaAssetRowChanging As eaAssetRowChangeEventHandler

        Public Event eaAssetRowDeleted As eaAssetRowChangeEventHandler

        Public Event eaAssetRowDeleting As eaAssetRowChangeEventHandler
#End Region

        ''' <summary>
        ''' Builds, fills and adds a row in one call, and returns the added row.
        ''' </summary>
        Public Overloads Function AddeaAssetRow(ByVal locationName As String, ByVal siteName As String, ByVal assetTypeName As String, ByVal assetTypeDescription As String, ByVal assetSerialNo As String, ByVal assetNo As String, ByVal departmentCode As String) As eaAssetRow
            Dim rowRowBuilder As eaAssetRow = CType(Me.NewRow, eaAssetRow)
            ' Values go by position, so their order must match the order in which InitClass adds
            ' the columns. A Nothing entry leaves that column at its DBNull default, and a string
            ' longer than 50 characters is rejected by the column's MaxLength.
            rowRowBuilder.ItemArray = New Object() {locationName, siteName, assetTypeName, assetTypeDescription, assetSerialNo, assetNo, departmentCode}
            Me.Rows.Add(rowRowBuilder)
            Return rowRowBuilder
        End Function

		''' <summary>
		''' Finds each column by name in the current Columns collection. This is needed after Clone,
		''' deserialization or a merge, where the columns exist but the fields do not yet point at
		''' them.
		''' </summary>
		Friend Sub InitVars()
            Me.columnLocationName = MyBase.Columns("LocationName")
            Me.columnSiteName = MyBase.Columns("SiteName")
            Me.columnAssetTypeName = MyBase.Columns("AssetTypeName")
            Me.columnAssetTypeDescription = MyBase.Columns("AssetTypeDescription")
            Me.columnAssetSerialNo = MyBase.Columns("AssetSerialNo")
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnDepartmentCode = MyBase.Columns("DepartmentCode")
		End Sub

        ''' <summary>
        ''' Public and not guarded: calling it on a table that already has these columns fails on
        ''' the first duplicate column name.
        ''' </summary>
        Public Sub InitClass()

            ' Each column is a string element with MaxLength 50 and a DBNull default, so a new row
            ' starts with every field null.
            Me.columnLocationName = New DataColumn("LocationName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnLocationName.Caption = "Location Name"
            Me.columnLocationName.MaxLength = 50
            Me.columnLocationName.DefaultValue = DBNull.Value
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnLocationName.ExtendedProperties.Add("IsKey", "false")
            ' The ReadOnly and IsKey entries are only extended-property strings. The DataColumn's
            ' own ReadOnly and key settings stay unset, so the column can still be written.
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
            MyBase.Columns.Add(Me.columnLocationName)

            Me.columnSiteName = New DataColumn("SiteName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnSiteName.Caption = "Name"
            Me.columnSiteName.MaxLength = 50
            Me.columnSiteName.DefaultValue = DBNull.Value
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
            MyBase.Columns.Add(Me.columnSiteName)

            Me.columnAssetTypeName = New DataColumn("AssetTypeName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeName.Caption = "Asset Type Name"
            Me.columnAssetTypeName.MaxLength = 50
            Me.columnAssetTypeName.DefaultValue = DBNull.Value
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeName.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetTypeName.ExtendedProperties.Add("Description", "Asset Type Name")
            Me.columnAssetTypeName.ExtendedProperties.Add("Length", "50")
            Me.columnAssetTypeName.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeName.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAssetTypeName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeName")
            MyBase.Columns.Add(Me.columnAssetTypeName)

            Me.columnAssetTypeDescription = New DataColumn("AssetTypeDescription", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeDescription.Caption = "Asset Type Description"
            Me.columnAssetTypeDescription.MaxLength = 50
            Me.columnAssetTypeDescription.DefaultValue = DBNull.Value
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Description", "Asset Type Description")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Length", "50")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeDescription")
            MyBase.Columns.Add(Me.columnAssetTypeDescription)

            Me.columnAssetSerialNo = New DataColumn("AssetSerialNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetSerialNo.Caption = "Serial No"
            Me.columnAssetSerialNo.MaxLength = 50
            Me.columnAssetSerialNo.DefaultValue = DBNull.Value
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
            ' AllowDBNulls false is metadata only. AllowDBNull on the column is never set, so the
            ' table still accepts DBNull in AssetSerialNo.
            Me.columnAssetSerialNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetSerialNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetSerialNo.ExtendedProperties.Add("Deklarit.InternalName", "AssetSerialNo")
            MyBase.Columns.Add(Me.columnAssetSerialNo)

            Me.columnAssetNo = New DataColumn("AssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnAssetNo.Caption = "Asset No"
            Me.columnAssetNo.MaxLength = 50
            Me.columnAssetNo.DefaultValue = DBNull.Value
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
            ' As with AssetSerialNo, this AllowDBNulls entry does not stop the column from holding
            ' DBNull.
            Me.columnAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "AssetNo")
            ' The column added here is the sixth, which is why AssetNo comes sixth in the
            ' value-based AddeaAssetRow.
            MyBase.Columns.Add(Me.columnAssetNo)

            Me.columnDepartmentCode = New DataColumn("DepartmentCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnDepartmentCode.Caption = "Department Code"
            Me.columnDepartmentCode.MaxLength = 50
            Me.columnDepartmentCode.DefaultValue = DBNull.Value
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnDepartmentCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnDepartmentCode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnDepartmentCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnDepartmentCode.ExtendedProperties.Add("Description", "Department Code")
            Me.columnDepartmentCode.ExtendedProperties.Add("Length", "50")
            Me.columnDepartmentCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnDepartmentCode.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnDepartmentCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnDepartmentCode.ExtendedProperties.Add("Deklarit.InternalName", "DepartmentCode")
            MyBase.Columns.Add(Me.columnDepartmentCode)

            ' Table-level extended properties are descriptive strings and do not affect how the
            ' table works.
            MyBase.ExtendedProperties.Add("ParentLvl", "")
            MyBase.ExtendedProperties.Add("LevelName", "vwCommsAsset")
            MyBase.ExtendedProperties.Add("Description", "eaAsset")
            MyBase.ExtendedProperties.Add("HasOrder", "false")
            MyBase.ExtendedProperties.Add("OrderAttributes", "")
            MyBase.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        ''' <summary>
        ''' Base handlers run first, then the typed event, which is raised only when a handler is
        ''' attached and carries the row cast to eaAssetRow along with the base action.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaAssetRowChangedEvent) Is Nothing) Then
                RaiseEvent eaAssetRowChanged(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs before the change is committed. An exception thrown by a handler of either event
        ''' stops the change.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaAssetRowChangingEvent) Is Nothing) Then
                RaiseEvent eaAssetRowChanging(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' After a delete, the row passed to handlers is marked Deleted, so reading its current
        ''' values through the typed properties fails.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaAssetRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaAssetRowDeleted(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before the row is marked Deleted, while its values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaAssetRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaAssetRowDeleting(Me, New eaAssetRowChangeEvent(CType(e.Row, eaAssetRow), e.Action))
            End If
        End Sub

    End Class
#End Region

#Region "Rows"
    ''' <summary>
    ''' Typed row. Each column has a typed property, an IsNull check and a SetNull setter, all going
    ''' through the owning table's column references.
    ''' </summary>
    Public Class eaAssetRow
        Inherits DataRow

        ''' <summary>
        ''' The owning table, cached once at construction so that every property can reach its
        ''' column references without a cast.
        ''' </summary>
        Private tableeaAsset As eaAssetDataTable

        ''' <summary>
        ''' Created only through the table's NewRowFromBuilder, so Me.Table is always an
        ''' eaAssetDataTable here.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaAsset = CType(Me.Table, eaAssetDataTable)
        End Sub

        Public Property LocationName() As String
            Get
                Try
                    ' Reading a DBNull cell makes the cast to String throw, and that error is
                    ' rethrown as StrongTypingException. Callers should check IsLocationNameNull
                    ' first; the other properties follow the same pattern.
                    Return CType(Me(Me.tableeaAsset.LocationNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Writes through the column, so the column's MaxLength and the row change events
                ' apply to every setter.
                Me(Me.tableeaAsset.LocationNameColumn) = value
            End Set
        End Property

        Public Function IsLocationNameNull() As Boolean
            ' The safe check to make before reading LocationName, since the getter throws on
            ' DBNull.
            Return Me.IsNull(Me.tableeaAsset.LocationNameColumn)
        End Function

        Public Sub SetLocationNameNull()
            ' Stores DBNull, which the column accepts because AllowDBNull is not turned off.
            Me(Me.tableeaAsset.LocationNameColumn) = DBNull.Value
        End Sub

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
            Me(Me.tableeaAsset.SiteNameColumn) = DBNull.Value
        End Sub

        Public Property AssetTypeName() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetTypeNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetTypeName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.AssetTypeNameColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeNameNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetTypeNameColumn)
        End Function

        Public Sub SetAssetTypeNameNull()
            Me(Me.tableeaAsset.AssetTypeNameColumn) = DBNull.Value
        End Sub

        Public Property AssetTypeDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.AssetTypeDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetTypeDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.AssetTypeDescriptionColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.AssetTypeDescriptionColumn)
        End Function

        Public Sub SetAssetTypeDescriptionNull()
            Me(Me.tableeaAsset.AssetTypeDescriptionColumn) = DBNull.Value
        End Sub

        Public Property AssetSerialNo() As String
            Get
                Try
                    ' The column metadata marks AssetSerialNo as not nullable, but the cell can
                    ' still be DBNull, so the getter can throw like the others.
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
            Me(Me.tableeaAsset.AssetSerialNoColumn) = DBNull.Value
        End Sub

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
            Me(Me.tableeaAsset.AssetNoColumn) = DBNull.Value
        End Sub

        Public Property DepartmentCode() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAsset.DepartmentCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value DepartmentCode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAsset.DepartmentCodeColumn) = value
            End Set
        End Property

        Public Function IsDepartmentCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaAsset.DepartmentCodeColumn)
        End Function

        Public Sub SetDepartmentCodeNull()
            Me(Me.tableeaAsset.DepartmentCodeColumn) = DBNull.Value
        End Sub
    End Class
#End Region

#Region "RowChangeEvent"
    ''' <summary>
    ''' Event data for the typed row events. It pairs the affected row with the action from the base
    ''' event and is read-only after construction.
    ''' </summary>
    Public Class eaAssetRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaAssetRow
        Private eventAction As DataRowAction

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
    ''' Signature shared by all four typed row events on eaAssetDataTable.
    ''' </summary>
    Public Delegate Sub eaAssetRowChangeEventHandler(ByVal sender As Object, ByVal e As eaAssetRowChangeEvent)
#End Region
End Class

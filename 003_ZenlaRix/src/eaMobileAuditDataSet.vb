' Holds audit records in a typed DataSet with one table, eaMobileAudit, whose rows carry a 64-bit
' auto-numbered key plus an asset number, a type ID, a site code and a location code. The
' constructor builds the schema through InitClass and InitClassBase. InitVars then caches the
' table and its columns as fields found by name. Typed rows read and write values through those
' cached column fields, so the cache must be refreshed whenever the schema is replaced: by Clone,
' an XML read with inline schema, deserialization, or removal from the Tables or Relations
' collections. The table class also re-raises the base row events as typed events carrying an
' eaMobileAuditRow.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml



''' <summary>
''' The Serializable attribute works together with the protected (info, context) constructor below,
''' which rebuilds the instance when it is deserialized.
''' </summary>
<Serializable()> _
Public Class eaMobileAuditDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the typed table held in MyBase.Tables. InitVars reassigns it after any
    ''' schema replacement, and it becomes Nothing if the table named "eaMobileAudit" is no longer
    ''' in the collection.
    ''' </summary>
    Private tableeaMobileAudit As eaMobileAuditDataTable

    ''' <summary>
    ''' Content visibility lets a designer serialize the table's contents rather than the table
    ''' reference. The Tables and Relations collections are hidden instead.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileAudit() As eaMobileAuditDataTable
        Get
            Return Me.tableeaMobileAudit
        End Get
    End Property

    ''' <summary>
    ''' Builds the full schema, including extended properties, for a new empty dataset.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' BeginInit and EndInit bracket schema construction, so the table and its constraints are
        ' added as one initialization step.
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both collections. Whenever a table or relation is removed, it re-runs
        ' InitVars so the cached table field does not keep pointing at a detached table.
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                    AddressOf Me.SchemaChanged)
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Defaults to IncludeSchema, so serialized output carries the schema inline. That is the
    ''' branch ReadXmlSerializable and the deserialization constructor expect unless the mode is
    ''' changed.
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
    ''' Shadowed only to hide the collection from designer serialization. It returns the same
    ''' collection as the base class.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' The DefaultValue of True tells designers when the value differs from the default. Reads and
    ''' writes go straight to the base property.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds only the base schema (name, namespace and the empty typed table). Unlike the public
    ''' constructor, it adds no dataset-level extended properties and hooks no schema-change
    ''' handler.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' MyBase.Clone copies the schema into a new instance of this derived type.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As eaMobileAuditDataSet = CType(MyBase.Clone, eaMobileAuditDataSet)
        ' The clone's schema holds new table and column objects. InitVars re-binds the clone's
        ' cached fields to them by name, so typed accessors on the clone address its own table.
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in the next two functions keeps designers from writing Tables,
    ''' Relations or the typed table property as separate serialized members.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeeaMobileAudit() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads XML in one of two ways, chosen by the schema serialization mode found in the reader.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the tables and relations built by the constructor, so the incoming
            ' inline schema fully replaces them. The Remove notifications from this call run
            ' SchemaChanged, which leaves the cached table field as Nothing until InitVars below.
            Me.Reset()
            Dim ds As New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("eaMobileAudit")) Is Nothing) Then
                ' The copying constructor carries over only table-level settings and adds no
                ' columns. Columns and rows arrive later through the Merge with
                ' MissingSchemaAction.Add.
                MyBase.Tables.Add(New eaMobileAuditDataTable(ds.Tables("eaMobileAudit")))
            End If
            ' Dataset-level settings are copied from the temporary dataset before merging, so the
            ' merged schema lands under the same name, namespace, locale and case rules.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets incoming values overwrite current ones.
            ' MissingSchemaAction.Add creates any column or table from the read XML that this
            ' dataset lacks, which after Reset means all of the typed table's columns.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Binds the cached table and column fields to the merged schema. A column absent from
            ' the read XML leaves its field, and the typed properties that use it, as Nothing.
            Me.InitVars()
        Else
            ' Without an inline schema, the schema built in the constructor and its extended
            ' properties are kept for the read.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces the dataset's current schema as an XmlSchema object by writing it to memory and
    ''' parsing it back.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream positioned at its end. Rewinding to 0 is needed so
        ' XmlSchema.Read sees the whole document instead of an empty input.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Shorthand that refreshes both the table reference and the table's column references.
    ''' </summary>
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' When initTable is False, only the table reference is refreshed. The binary-deserialization
    ''' path uses this because the table's own deserialization constructor has already bound its
    ''' columns.
    ''' </summary>
    Friend Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. If no table named "eaMobileAudit" exists, the lookup yields
        ' Nothing and the field is cleared rather than left stale.
        Me.tableeaMobileAudit = CType(MyBase.Tables("eaMobileAudit"), eaMobileAuditDataTable)
        If (initTable = True) Then
            If (Not (Me.tableeaMobileAudit) Is Nothing) Then
                Me.tableeaMobileAudit.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only removals trigger a refresh. Additions are picked up later by the explicit InitVars
    ''' calls on the read, clone and deserialization paths.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Used by XML schema export for the whole dataset. It registers the dataset's full schema in
    ''' the supplied set and returns a type whose content is any element from the dataset's
    ''' namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As New eaMobileAuditDataSet()
        Dim type As New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As New System.Xml.Schema.XmlSchemaSequence()
        ' A throwaway instance supplies the schema, so the exported schema always reflects
        ' InitClass's layout rather than any runtime changes.
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    ''' <summary>
    ''' Deserialization constructor. Passing False as the third base argument stops the base class
    ''' from building the schema itself, so each branch below builds it from the serialized data.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' For binary serialization, the base constructor restores the tables directly, so only the
        ' cached reference and the schema-change handlers need setting up.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As New System.ComponentModel.CollectionChangeEventHandler(AddressOf Me.SchemaChanged)
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' Non-binary payloads carry the schema as an XML string under the key "XmlSchema". Both
        ' branches below parse it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' Mirrors ReadXmlSerializable. With an inline schema, the typed table is rebuilt from a
        ' schema-only temporary dataset and merged in, and rows come afterwards from
        ' GetSerializationData.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As New DataSet()
            ' Only the schema is read here, so the temporary dataset has no rows and the Merge
            ' below transfers columns and settings alone.
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaMobileAudit")) Is Nothing) Then
                MyBase.Tables.Add(New eaMobileAuditDataTable(ds.Tables("eaMobileAudit")))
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
        ' Loads the serialized row data into the schema just established. It must run after the
        ' schema steps above or the rows would have no columns to fill.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the schema rebuilding above does not trigger
        ' SchemaChanged.
        Dim schemaChangedHandler As New System.ComponentModel.CollectionChangeEventHandler( _
                        AddressOf Me.SchemaChanged)
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Runs the base schema setup first, then attaches dataset-level extended properties. These are
    ''' descriptive metadata strings that nothing in this class reads.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Dim extProps As PropertyCollection = ExtendedProperties()

        extProps.Add("DataAdapterName", "eaMobileAuditDataAdapter")
        extProps.Add("BigImage", " ")
        extProps.Add("SmallImage", " ")
        extProps.Add("Image", " ")
        extProps.Add("Deklarit.PermissionBaseId", "2132")
        extProps.Add("DataSetName", "eaMobileAuditDataSet")
        extProps.Add("DataAdapterInterfaceName", "IeaMobileAuditDataAdapter")
        extProps.Add("ObjectName", "eaMobileAudit")
        extProps.Add("ObjectDescription", "eaMobileAudit")
        extProps.Add("ObjectType", "BusinessComponent")
        extProps.Add("ObjectPath", "\BusinessComponents")
        extProps.Add("NameSpace", "ZenlaRix")
        extProps.Add("DataChangeFrequency", "PrettyOften")
        extProps.Add("CachePriority", "Medium")
        extProps.Add("Deklarit.ShowGroupBy", "False")
        extProps.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        extProps.Add("Deklarit.DescriptionAttribute", "")
        extProps.Add("Deklarit.LowCardinality", "False")

    End Sub

    ''' <summary>
    ''' Sets the dataset name and namespace and creates the typed table. The table's own constructor
    ''' builds its five columns and primary key before it is added here.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "eaMobileAuditDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileAudit"
        Me.tableeaMobileAudit = New eaMobileAuditDataTable()
        MyBase.Tables.Add(Me.tableeaMobileAudit)

    End Sub
#Region "eaMobileAuditDataTable"

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()> _
    Public Class eaMobileAuditDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields set by InitClass when the table is built, or re-bound by name through
        ''' InitVars after the schema is replaced. The typed row properties read and write through
        ''' these references.
        ''' </summary>
        Private columnMobileAuditID As DataColumn

        Private columnMobileAuditAssetNo As DataColumn

        Private columnMobileAuditTypeID As DataColumn

        Private columnMobileAuditSiteCode As DataColumn

        Private columnMobileAuditLocationCode As DataColumn

        ''' <summary>
        ''' Builds a standalone typed table with the full column layout. TableName is set before
        ''' InitClass so the columns and key are created on the named table.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileAudit"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()

        End Sub

        ''' <summary>
        ''' Copies table-level settings from a table read out of XML or a schema. It creates no
        ''' columns, so InitVars must run after columns are merged in before the column fields are
        ''' usable.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            ' CaseSensitive, Locale and Namespace are copied only when the source table overrode
            ' its dataset's value. Otherwise the new table keeps inheriting these from whichever
            ' dataset it joins.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If

            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If

            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If

            ' Prefix, MinimumCapacity and DisplayExpression are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression

        End Sub

        ''' <summary>
        ''' Row count including rows marked deleted, since it reads Rows.Count directly.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position to the typed row. An out-of-range index throws from
        ''' the Rows collection.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileAuditRow
            Get
                Return CType(Me.Rows(index), eaMobileAuditRow)
            End Get
        End Property

        ''' <summary>
        ''' Typed counterparts of the base row events. They fire from the On* overrides below, after
        ''' the base events.
        ''' </summary>
        Public Event eaMobileAuditRowChanged As eaMobileAuditRowChangeEventHandler

        Public Event eaMobileAuditRowChanging As eaMobileAuditRowChangeEventHandler

        Public Event eaMobileAuditRowDeleted As eaMobileAuditRowChangeEventHandler

        Public Event eaMobileAuditRowDeleting As eaMobileAuditRowChangeEventHandler

        ''' <summary>
        ''' Enumerates the underlying Rows collection, so For Each over the table yields
        ''' eaMobileAuditRow objects typed as Object.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

            Return Me.Rows.GetEnumerator

        End Function

        ''' <summary>
        ''' Same rebinding reason as the dataset's Clone. The cloned table's column fields must
        ''' point at its own column objects.
        ''' </summary>
        Public Overrides Function Clone() As DataTable

            Dim cln As eaMobileAuditDataTable = CType(MyBase.Clone, eaMobileAuditDataTable)
            cln.InitVars()
            Return cln

        End Function

        Public Sub AddeaMobileAuditRow(ByVal row As eaMobileAuditRow)

            Me.Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Creates, fills and adds a row in one call. MobileAuditID is not a parameter because the
        ''' auto-increment column assigns it when the row is created.
        ''' </summary>
        Public Function AddeaMobileAuditRow(ByVal mobileAuditAssetNo As String, ByVal mobileAuditTypeID As Integer, ByVal mobileAuditSiteCode As String, ByVal mobileAuditLocationCode As String) As eaMobileAuditRow

            Dim rowNeweaMobileAuditRow As eaMobileAuditRow = CType(Me.NewRow(), eaMobileAuditRow)

            ' Values are set by column name. An asset, site or location string longer than the
            ' column's MaxLength of 50 is rejected at assignment.
            rowNeweaMobileAuditRow("MobileAuditAssetNo") = mobileAuditAssetNo
            rowNeweaMobileAuditRow("MobileAuditTypeID") = mobileAuditTypeID
            rowNeweaMobileAuditRow("MobileAuditSiteCode") = mobileAuditSiteCode
            rowNeweaMobileAuditRow("MobileAuditLocationCode") = mobileAuditLocationCode
            ' Adding the row applies the non-null and uniqueness rules. For example, the first row
            ' added to a new table gets MobileAuditID -1 and the next gets -2, because both seed
            ' and step are -1.
            Me.Rows.Add(rowNeweaMobileAuditRow)
            Return CType(rowNeweaMobileAuditRow, eaMobileAuditRow)

        End Function

        ''' <summary>
        ''' Looks up a row through the primary key set in InitClass. It returns Nothing when no row
        ''' has that ID.
        ''' </summary>
        Public Function FindByMobileAuditID(ByVal mobileAuditID As System.Int64) As eaMobileAuditRow
            Return CType(Me.Rows.Find(New Object() {mobileAuditID}), eaMobileAuditRow)
        End Function
        Public Function NeweaMobileAuditRow() As eaMobileAuditRow

            Return CType(Me.NewRow(), eaMobileAuditRow)

        End Function

        ''' <summary>
        ''' Overriding this makes NewRow and every row the table materializes an eaMobileAuditRow,
        ''' which the casts in Item, AddeaMobileAuditRow and the event overrides rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow

            Return New eaMobileAuditRow(builder)

        End Function

        ''' <summary>
        ''' Tells the base class which row type this table produces, matching NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type

            Return GetType(eaMobileAuditRow)

        End Function

        Public Sub RemoveeaMobileAuditRow(ByVal row As eaMobileAuditRow)

            Me.Rows.Remove(row)

        End Sub

        ''' <summary>
        ''' Used by XML schema export for the table alone. The returned type holds an optional,
        ''' unbounded XML Schema section followed by a required diffgram section, both validated
        ''' laxly.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType

            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As eaMobileAuditDataSet = New eaMobileAuditDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' This first wildcard takes any number of elements, from zero up to Decimal.MaxValue,
            ' from the XML Schema namespace, which is where an inline schema appears.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 makes the diffgram section mandatory in a document that matches this
            ' type.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' The two fixed attributes record the dataset namespace and the typed table's class
            ' name, so a reader of the schema can map it back to this table type.
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaMobileAuditDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type

        End Function

        ''' <summary>
        ''' Binary-deserialization constructor. The base restores columns and rows, then InitVars
        ''' binds the column fields to the restored columns by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property MobileAuditIDColumn() As DataColumn
            Get
                Return Me.columnMobileAuditID
            End Get
        End Property

        Public ReadOnly Property MobileAuditAssetNoColumn() As DataColumn
            Get
                Return Me.columnMobileAuditAssetNo
            End Get
        End Property

        Public ReadOnly Property MobileAuditTypeIDColumn() As DataColumn
            Get
                Return Me.columnMobileAuditTypeID
            End Get
        End Property

        Public ReadOnly Property MobileAuditSiteCodeColumn() As DataColumn
            Get
                Return Me.columnMobileAuditSiteCode
            End Get
        End Property

        Public ReadOnly Property MobileAuditLocationCodeColumn() As DataColumn
            Get
                Return Me.columnMobileAuditLocationCode
            End Get
        End Property

        ''' <summary>
        ''' Re-binds every column field by name. A missing column yields Nothing, and any typed row
        ''' property using that field then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMobileAuditID = MyBase.Columns("MobileAuditID")
            Me.columnMobileAuditAssetNo = MyBase.Columns("MobileAuditAssetNo")
            Me.columnMobileAuditTypeID = MyBase.Columns("MobileAuditTypeID")
            Me.columnMobileAuditSiteCode = MyBase.Columns("MobileAuditSiteCode")
            Me.columnMobileAuditLocationCode = MyBase.Columns("MobileAuditLocationCode")

        End Sub

        ''' <summary>
        ''' Builds the five columns in order, then the primary key and the table-level extended
        ''' properties. Columns must exist in Columns before PrimaryKey can reference them.
        ''' </summary>
        Public Sub InitClass()

            ' The empty string is the expression argument, so the column holds stored values
            ' rather than computed ones.
            Me.columnMobileAuditID = New DataColumn("MobileAuditID", GetType(Int64), "", System.Data.MappingType.Element)
            Me.columnMobileAuditID.AllowDBNull = False
            Me.columnMobileAuditID.Caption = "Mobile Audit ID"
            ' Unique and AllowDBNull False together make MobileAuditID usable as the primary key
            ' assigned below.
            Me.columnMobileAuditID.Unique = True
            Me.columnMobileAuditID.AutoIncrement = True
            ' Seed -1 with step -1 gives new rows the IDs -1, -2, -3 and so on.
            Me.columnMobileAuditID.AutoIncrementSeed = -1
            Me.columnMobileAuditID.AutoIncrementStep = -1

            ' The extended properties on this and the other columns are descriptive metadata
            ' strings. No code in this class reads them.
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileAuditID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnMobileAuditID.ExtendedProperties.Add("IsKey", "true")
            Me.columnMobileAuditID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileAuditID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMobileAuditID.ExtendedProperties.Add("Description", "Mobile Audit ID")
            Me.columnMobileAuditID.ExtendedProperties.Add("Length", "12")
            Me.columnMobileAuditID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileAuditID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMobileAuditID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMobileAuditID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileAuditID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileAuditID.ExtendedProperties.Add("Deklarit.InternalName", "MobileAuditID")

            MyBase.Columns.Add(Me.columnMobileAuditID)

            Me.columnMobileAuditAssetNo = New DataColumn("MobileAuditAssetNo", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileAuditAssetNo.AllowDBNull = False
            Me.columnMobileAuditAssetNo.Caption = "Audit Asset No"
            ' MaxLength 50 limits values to 50 characters. Longer strings are rejected when
            ' assigned.
            Me.columnMobileAuditAssetNo.MaxLength = 50
            ' A DBNull default combined with AllowDBNull False means a row added without an asset
            ' number is rejected, so callers must set it before Rows.Add. The same holds for the
            ' type ID, site code and location code columns.
            Me.columnMobileAuditAssetNo.DefaultValue = DBNull.Value

            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Description", "Audit Asset No")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Length", "50")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileAuditAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "MobileAuditAssetNo")

            MyBase.Columns.Add(Me.columnMobileAuditAssetNo)

            ' Int32 column, which the typed MobileAuditTypeID property casts to when reading.
            Me.columnMobileAuditTypeID = New DataColumn("MobileAuditTypeID", GetType(Int32), "", System.Data.MappingType.Element)
            Me.columnMobileAuditTypeID.AllowDBNull = False
            Me.columnMobileAuditTypeID.Caption = "Mobile Audit Type ID"
            Me.columnMobileAuditTypeID.DefaultValue = DBNull.Value

            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("IsKey", "false")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Description", "Mobile Audit Type ID")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Length", "5")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileAuditTypeID.ExtendedProperties.Add("Deklarit.InternalName", "MobileAuditTypeID")

            MyBase.Columns.Add(Me.columnMobileAuditTypeID)

            Me.columnMobileAuditSiteCode = New DataColumn("MobileAuditSiteCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileAuditSiteCode.AllowDBNull = False
            Me.columnMobileAuditSiteCode.Caption = "Mobile Audit Site Code"
            Me.columnMobileAuditSiteCode.MaxLength = 50
            Me.columnMobileAuditSiteCode.DefaultValue = DBNull.Value

            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Description", "Mobile Audit Site Code")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Length", "50")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileAuditSiteCode.ExtendedProperties.Add("Deklarit.InternalName", "MobileAuditSiteCode")

            MyBase.Columns.Add(Me.columnMobileAuditSiteCode)

            Me.columnMobileAuditLocationCode = New DataColumn("MobileAuditLocationCode", GetType(String), "", System.Data.MappingType.Element)
            Me.columnMobileAuditLocationCode.AllowDBNull = False
            Me.columnMobileAuditLocationCode.Caption = "Mobile Audit Location Code"
            Me.columnMobileAuditLocationCode.MaxLength = 50
            Me.columnMobileAuditLocationCode.DefaultValue = DBNull.Value

            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Description", "Mobile Audit Location Code")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Length", "50")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileAuditLocationCode.ExtendedProperties.Add("Deklarit.InternalName", "MobileAuditLocationCode")

            MyBase.Columns.Add(Me.columnMobileAuditLocationCode)

            ' Makes MobileAuditID the key used by FindByMobileAuditID and Rows.Find.
            Me.PrimaryKey = New DataColumn() {Me.columnMobileAuditID}


            ' Table-level metadata strings. Nothing in this class reads them.
            Dim extProps As PropertyCollection = ExtendedProperties()

            extProps.Add("ParentLvl", "")
            extProps.Add("LevelName", "eaMobileAudit")
            extProps.Add("Description", "eaMobileAudit")
            extProps.Add("msprop:AllowInsert", "true")
            extProps.Add("msprop:AllowUpdate", "true")
            extProps.Add("msprop:AllowDelete", "true")
            extProps.Add("Deklarit.DefaultSortString", "")
            extProps.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        ''' <summary>
        ''' Each of these four overrides runs the base handler first, so base events fire before the
        ''' typed ones, then wraps the row and action in an eaMobileAuditRowChangeEvent.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowChanged(e)

            ' The null check on the compiler-provided event field skips building the event
            ' arguments when no handler is attached.
            If (Not (Me.eaMobileAuditRowChangedEvent) Is Nothing) Then
                RaiseEvent eaMobileAuditRowChanged(Me, New eaMobileAuditRowChangeEvent(CType(e.Row, eaMobileAuditRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowChanging(e)

            If (Not (Me.eaMobileAuditRowChangingEvent) Is Nothing) Then
                RaiseEvent eaMobileAuditRowChanging(Me, New eaMobileAuditRowChangeEvent(CType(e.Row, eaMobileAuditRow), e.Action))
            End If

        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowDeleted(e)

            If (Not (Me.eaMobileAuditRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaMobileAuditRowDeleted(Me, New eaMobileAuditRowChangeEvent(CType(e.Row, eaMobileAuditRow), e.Action))
            End If

        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowDeleting(e)

            If (Not (Me.eaMobileAuditRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaMobileAuditRowDeleting(Me, New eaMobileAuditRowChangeEvent(CType(e.Row, eaMobileAuditRow), e.Action))
            End If

        End Sub

    End Class

#End Region

#Region "eaMobileAuditRow"

    ''' <summary>
    ''' Typed row. Each property reads or writes the underlying DataRow item through the column
    ''' fields cached on its table.
    ''' </summary>
    Public Class eaMobileAuditRow
        Inherits DataRow

        ''' <summary>
        ''' The owning table, captured at construction so the properties can reach its column fields
        ''' without casting Me.Table each time.
        ''' </summary>
        Private tableeaMobileAudit As eaMobileAuditDataTable

        ''' <summary>
        ''' Called only from NewRowFromBuilder, when the builder already links the row to its table.
        ''' That is why the cast of Me.Table succeeds here.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)

            MyBase.New(rb)
            Me.tableeaMobileAudit = CType(Me.Table, eaMobileAuditDataTable)

        End Sub

        ''' <summary>
        ''' MobileAuditID has no DBNull guard. Reading it when the value is DBNull lets the
        ''' InvalidCastException surface directly instead of a StrongTypingException.
        ''' </summary>
        Public Property MobileAuditID() As Int64

            Get
                Return CType(Me(Me.tableeaMobileAudit.MobileAuditIDColumn), Int64)

            End Get

            Set(ByVal value As Int64)
                Me(Me.tableeaMobileAudit.MobileAuditIDColumn) = value

            End Set

        End Property

        ''' <summary>
        ''' Returns True for a DBNull value.
        ''' </summary>
        Public Function IsMobileAuditIDNull() As Boolean

            Return Me.IsNull(Me.tableeaMobileAudit.MobileAuditIDColumn)

        End Function

        ''' <summary>
        ''' The string properties catch the InvalidCastException that a DBNull value causes and
        ''' rethrow it as a StrongTypingException naming the column. Callers can check the matching
        ''' Is...Null function first to avoid it.
        ''' </summary>
        Public Property MobileAuditAssetNo() As String

            Get
                Try
                    Return CType(Me(Me.tableeaMobileAudit.MobileAuditAssetNoColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileAuditAssetNo because it is DBNull.", e)
                End Try

            End Get

            Set(ByVal value As String)
                Me(Me.tableeaMobileAudit.MobileAuditAssetNoColumn) = value

            End Set

        End Property

        Public Function IsMobileAuditAssetNoNull() As Boolean

            Return Me.IsNull(Me.tableeaMobileAudit.MobileAuditAssetNoColumn)

        End Function

        ''' <summary>
        ''' Writes DBNull into the column. Because the column disallows nulls, the table rejects
        ''' this value for any row it holds, so this is only useful on a row not yet added.
        ''' </summary>
        Public Sub SetMobileAuditAssetNoNull()

            Me(Me.tableeaMobileAudit.MobileAuditAssetNoColumn) = DBNull.Value

        End Sub

        Public Property MobileAuditTypeID() As Int32

            Get
                Try
                    Return CType(Me(Me.tableeaMobileAudit.MobileAuditTypeIDColumn), Int32)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileAuditTypeID because it is DBNull.", e)
                End Try

            End Get

            Set(ByVal value As Int32)
                Me(Me.tableeaMobileAudit.MobileAuditTypeIDColumn) = value

            End Set

        End Property

        Public Function IsMobileAuditTypeIDNull() As Boolean

            Return Me.IsNull(Me.tableeaMobileAudit.MobileAuditTypeIDColumn)

        End Function

        Public Sub SetMobileAuditTypeIDNull()

            Me(Me.tableeaMobileAudit.MobileAuditTypeIDColumn) = DBNull.Value

        End Sub

        Public Property MobileAuditSiteCode() As String

            Get
                Try
                    Return CType(Me(Me.tableeaMobileAudit.MobileAuditSiteCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileAuditSiteCode because it is DBNull.", e)
                End Try

            End Get

            Set(ByVal value As String)
                Me(Me.tableeaMobileAudit.MobileAuditSiteCodeColumn) = value

            End Set

        End Property

        Public Function IsMobileAuditSiteCodeNull() As Boolean

            Return Me.IsNull(Me.tableeaMobileAudit.MobileAuditSiteCodeColumn)

        End Function

        Public Sub SetMobileAuditSiteCodeNull()

            Me(Me.tableeaMobileAudit.MobileAuditSiteCodeColumn) = DBNull.Value

        End Sub

        Public Property MobileAuditLocationCode() As String

            Get
                Try
                    Return CType(Me(Me.tableeaMobileAudit.MobileAuditLocationCodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileAuditLocationCode because it is DBNull.", e)
                End Try

            End Get

            Set(ByVal value As String)
                Me(Me.tableeaMobileAudit.MobileAuditLocationCodeColumn) = value

            End Set

        End Property

        Public Function IsMobileAuditLocationCodeNull() As Boolean

            Return Me.IsNull(Me.tableeaMobileAudit.MobileAuditLocationCodeColumn)

        End Function

        Public Sub SetMobileAuditLocationCodeNull()

            Me(Me.tableeaMobileAudit.MobileAuditLocationCodeColumn) = DBNull.Value

        End Sub

    End Class

#End Region

#Region "eaMobileAuditRowChangeEvent"

    ''' <summary>
    ''' Event arguments passed by the table's typed row events. They pair the affected typed row
    ''' with the DataRowAction reported by the base event.
    ''' </summary>
    Public Class eaMobileAuditRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaMobileAuditRow

        Private eventAction As DataRowAction

        Public Sub New(ByVal row As eaMobileAuditRow, ByVal action As DataRowAction)

            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action

        End Sub

        Public ReadOnly Property Row() As eaMobileAuditRow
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

#End Region

    ''' <summary>
    ''' Handler signature shared by all four typed row events on eaMobileAuditDataTable.
    ''' </summary>
    Public Delegate Sub eaMobileAuditRowChangeEventHandler(ByVal sender As Object, ByVal e As eaMobileAuditRowChangeEvent)

End Class

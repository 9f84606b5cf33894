' Holds asset-attachment rows in a DataSet with one typed table of four columns (attachment ID,
' asset ID, file name and type description), and adds typed row access, typed row events and XML
' and binary serialization support. The dataset keeps a field pointing at its table, and the table
' keeps fields for its column objects. Each row keeps its table so that property getters can index
' by column. InitVars rebinds these fields whenever the table or its columns were created by other
' code, as happens after Clone, Merge, deserialization or a table removal. Construction builds the
' table and its columns first and only then attaches the schema-change handlers.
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
Public Class vwAssetAttachmentDataSet
    Inherits DataSet

    ''' <summary>
    ''' The dataset's single typed table, also held in Tables. InitClassBase sets it and InitVars
    ''' rebinds it, and it becomes Nothing once that table is removed from Tables.
    ''' </summary>
    Private tableeaAssetAttachment As eaAssetAttachmentDataTable

    ''' <summary>
    ''' Content visibility lets a designer serialize the table through this property, while the
    ''' shadowed Tables and Relations below are marked Hidden.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAssetAttachment() As eaAssetAttachmentDataTable
        Get
            Return Me.tableeaAssetAttachment
        End Get
    End Property

    ''' <summary>
    ''' Builds the full schema between BeginInit and EndInit, then wires both collection-changed
    ''' events to SchemaChanged, so removing a table or relation later rebinds the cached field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One handler instance serves both the Tables and the Relations collections.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary> TypedSchemaSerializationMode determines mode of the serialization of xml schema.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
    ''' <summary>
    ''' The mode is kept in this class's own field, which defaults to IncludeSchema, rather than
    ''' being passed to the base class.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from designer serialization so the typed eaAssetAttachment property is the only place
    ''' the table is written from; the getter returns the base collection unchanged.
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
    ''' DefaultValue(True) tells designers which value counts as unchanged; get and set pass
    ''' straight through to the base property.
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
    ''' Rebuilds only the name, the namespace and the typed table through InitClassBase, without the
    ''' dataset extended properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' The copy is created with this runtime type, so the cast holds; InitVars then points the
        ' copy's field at the table the copy actually holds.
        Dim cln As vwAssetAttachmentDataSet = CType(MyBase.Clone, vwAssetAttachmentDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in the next two functions keeps designers from writing the tables,
    ''' relations and typed table as separate properties.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeeaAssetAttachment() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads the XML form. In IncludeSchema mode the stream carries its own schema, so the dataset
    ''' is reset and its typed table is rebuilt from that schema.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            ' Reading into an untyped DataSet first yields the schema and rows without the typed
            ' classes; the typed table is then made from the untyped one.
            Dim ds As DataSet = New DataSet
            ds.ReadXml(reader)
            ' When the stream has no table by this name, no typed table is added, and InitVars
            ' below leaves the field Nothing.
            If (Not (ds.Tables("eaAssetAttachment")) Is Nothing) Then
                ' The typed copy gets only the table name and table-level settings here; its
                ' columns and rows arrive through the Merge call below.
                MyBase.Tables.Add(New eaAssetAttachmentDataTable(ds.Tables("eaAssetAttachment")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge add the columns the empty typed table lacks and
            ' copy the rows into it.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' This must follow Merge: before it the typed table has no columns, and binding then
            ' would leave every column field Nothing.
            Me.InitVars()
        Else
            ' The typed table, its columns and the extended properties stay for ReadXml to
            ' fill.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces this dataset's schema as an XmlSchema object by writing it to memory and parsing it
    ''' back.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The rewind is needed because, without it, the reader would start at the end of the
        ' written schema and find nothing to parse.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' The short form always rebinds the table's column fields as well as the dataset's table
    ''' field.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Tables(name) returns Nothing when the table is absent, which leaves the field Nothing. A
        ' table with this name that is not the typed class makes CType throw InvalidCastException.
        Me.tableeaAssetAttachment = CType(MyBase.Tables("eaAssetAttachment"), eaAssetAttachmentDataTable)
        ' Passing False rebinds only the dataset's field. The binary deserialization path uses
        ' this, because the table's own deserialization constructor already binds its columns.
        If (initTable = True) Then
            If (Not (Me.tableeaAssetAttachment) Is Nothing) Then
                Me.tableeaAssetAttachment.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only removals cause a lookup again. After an addition the field keeps pointing at the table
    ''' it already had.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Registers this dataset's full schema in xs and returns a complex type whose content is any
    ''' element in the dataset's namespace. A fresh instance supplies both the schema and the
    ''' namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As vwAssetAttachmentDataSet = New vwAssetAttachmentDataSet
        Dim type As Xml.Schema.XmlSchemaComplexType = New Xml.Schema.XmlSchemaComplexType
        Dim sequence As Xml.Schema.XmlSchemaSequence = New Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Xml.Schema.XmlSchemaAny = New Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events that the table raises.
    ''' </summary>
    Public Delegate Sub eaAssetAttachmentRowChangeEventHandler(ByVal sender As Object, ByVal e As eaAssetAttachmentRowChangeEvent)

    ''' <summary>
    ''' Deserialization constructor. Passing False tells the base not to build the schema, because
    ''' the code below builds it.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)

        Dim strSchema As String

        ' For binary-format data the base constructor has already restored the tables and rows, so
        ' only the field binding and the handlers remain to be done.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If

        ' In the XML format the schema text is stored under the "XmlSchema" key and the rows are
        ' read separately by GetSerializationData.
        strSchema = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' Same rebuild as in ReadXmlSerializable, but from the schema alone, so the typed table
        ' gets its columns through Merge before any rows exist.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then

            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))

            If (Not (ds.Tables("eaAssetAttachment")) Is Nothing) Then
                MyBase.Tables.Add(New eaAssetAttachmentDataTable(ds.Tables("eaAssetAttachment")))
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
            ' In this branch the schema text is read straight into this dataset.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If

        ' Loads the row data into the schema built above, so it must come after either branch.
        Me.GetSerializationData(info, context)

        ' The handlers are attached only after the schema exists, in the same order as in the
        ' public constructor.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged

        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Builds the full schema: the base table and name through InitClassBase, then the dataset
    ''' metadata. ExtendedProperties rejects a duplicate key with an ArgumentException, so this may
    ''' run only once per instance, and only the public constructor calls it.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()

        ' These entries are plain name and value strings stored with the dataset; nothing in this
        ' class reads them back.
        Me.ExtendedProperties.Add("DataAdapterName", "vwAssetAttachmentDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2074")
        Me.ExtendedProperties.Add("DataSetName", "vwAssetAttachmentDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwAssetAttachmentDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "vwAssetAttachment")
        Me.ExtendedProperties.Add("ObjectDescription", "vwAssetAttachment")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "eaAssetAttachment")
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
    ''' Shared by InitClass and InitializeDerivedDataSet: sets the dataset name and namespace, then
    ''' creates the typed table and adds it.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "vwAssetAttachmentDataSet"
        Me.Namespace = "http://www.tempuri.org/vwAssetAttachment"
        ' The table's constructor builds its own columns, so the field and Tables refer to the
        ' same fully built table.
        Me.tableeaAssetAttachment = New eaAssetAttachmentDataTable
        MyBase.Tables.Add(Me.tableeaAssetAttachment)
    End Sub

    ''' <summary>
    ''' The typed table. It has a typed indexer and enumeration, a row factory that yields
    ''' eaAssetAttachmentRow, and typed row events raised after the base ones.
    ''' </summary>
    <System.Serializable()> _
    Public Class eaAssetAttachmentDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' The column fields are set by InitClass when this table builds its own columns, or by
        ''' InitVars when the columns came from Clone, Merge or deserialization.
        ''' </summary>
        Private columnAssetAttachmentID As DataColumn
        Private columnAssetID As DataColumn
        Private columnAssetAttachmentFileName As DataColumn
        Private columnAttachmentTypeDescription As DataColumn

        ''' <summary>
        ''' The table name is set before InitClass so that the table is already named when it is
        ''' added to a dataset.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaAssetAttachment"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table-level settings from an untyped table and adds no columns or rows. The
        ''' source table must belong to a DataSet, because its settings are compared with that
        ''' DataSet's settings.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' A setting is copied only when it differs from its DataSet's value. A table that
            ' merely inherited the value keeps inheriting it from whichever dataset it joins.
            If ((table.CaseSensitive <> table.DataSet.CaseSensitive) = True) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names through ToString.
            If ((table.Locale.ToString <> table.DataSet.Locale.ToString) = True) Then
                Me.Locale = table.Locale
            End If
            If ((table.Namespace <> table.DataSet.Namespace) = True) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' The cast always holds for rows created through this table's row factory. An index
        ''' outside 0 to Count - 1 throws, just as Rows does.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetAttachmentRow
            Get
                Return CType(Me.Rows(index), eaAssetAttachmentRow)
            End Get
        End Property

        Public Event eaAssetAttachmentRowChanged As eaAssetAttachmentRowChangeEventHandler

        Public Event eaAssetAttachmentRowChanging As eaAssetAttachmentRowChangeEventHandler

        Public Event eaAssetAttachmentRowDeleted As eaAssetAttachmentRowChangeEventHandler

        Public Event eaAssetAttachmentRowDeleting As eaAssetAttachmentRowChangeEventHandler

        ''' <summary>
        ''' For Each over the table yields DataRow objects, and each of them is an
        ''' eaAssetAttachmentRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' InitVars binds the clone's column fields to the clone's own columns rather than to
            ' this table's columns.
            Dim cln As eaAssetAttachmentDataTable = CType(MyBase.Clone, eaAssetAttachmentDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Rows.Add throws if the row belongs to another table or has already been added.
        ''' </summary>
        Public Overloads Sub AddeaAssetAttachmentRow(ByVal row As eaAssetAttachmentRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds. The row stays detached until
        ''' it is added, and all four of its columns start as DBNull.
        ''' </summary>
        Public Function NeweaAssetAttachmentRow() As eaAssetAttachmentRow
            Return CType(Me.NewRow, eaAssetAttachmentRow)
        End Function

        ''' <summary>
        ''' This override and GetRowType make the base DataTable create and describe rows as
        ''' eaAssetAttachmentRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As System.Data.DataRow
            Return New eaAssetAttachmentRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetAttachmentRow)
        End Function

        Public Sub RemoveeaAssetAttachmentRow(ByVal row As eaAssetAttachmentRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Registers the dataset schema in xs and returns a type for one table: optional inline
        ''' schema elements, then one diffgram element. Two fixed attributes carry the dataset
        ''' namespace and the typed table's name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As Xml.Schema.XmlSchemaComplexType = New Xml.Schema.XmlSchemaComplexType
            Dim sequence As Xml.Schema.XmlSchemaSequence = New Xml.Schema.XmlSchemaSequence
            Dim ds As vwAssetAttachmentDataSet = New vwAssetAttachmentDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Xml.Schema.XmlSchemaAny = New Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue allows inline schema elements to be
            ' absent or repeated any number of times.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Xml.Schema.XmlSchemaAny = New Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MaxOccurs keeps its default of 1, so exactly one diffgram element is expected.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Xml.Schema.XmlSchemaAttribute = New Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Xml.Schema.XmlSchemaAttribute = New Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaAssetAttachmentDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base constructor restores columns and rows, and InitVars then finds the columns by
        ''' name for the typed properties.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property AssetAttachmentIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetAttachmentID
            End Get
        End Property

        Public ReadOnly Property AssetIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetID
            End Get
        End Property

        Public ReadOnly Property AssetAttachmentFileNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetAttachmentFileName
            End Get
        End Property

        Public ReadOnly Property AttachmentTypeDescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.columnAttachmentTypeDescription
            End Get
        End Property

        ''' <summary>
        ''' Values fill ItemArray in column order: ID, asset ID, file name, type description. For
        ''' example, (7, 42, "plan.pdf", "Drawing") gives AssetAttachmentID 7 and AssetID 42. This
        ''' class sets no primary key, so a repeated ID is not rejected here.
        ''' </summary>
        Public Overloads Function AddeaAssetAttachmentRow(ByVal assetAttachmentID As Long, ByVal assetID As Long, ByVal assetAttachmentFileName As String, ByVal attachmentTypeDescription As String) As eaAssetAttachmentRow
            Dim roweaAssetAttachmentRow As eaAssetAttachmentRow = CType(Me.NewRow, eaAssetAttachmentRow)
            roweaAssetAttachmentRow.ItemArray = New Object() {assetAttachmentID, assetID, assetAttachmentFileName, attachmentTypeDescription}
            Me.Rows.Add(roweaAssetAttachmentRow)
            Return roweaAssetAttachmentRow
        End Function

        ''' <summary>
        ''' Looks up each column by name. A missing column leaves its field Nothing, and the row
        ''' properties that use that field then fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnAssetAttachmentID = MyBase.Columns("AssetAttachmentID")
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnAssetAttachmentFileName = MyBase.Columns("AssetAttachmentFileName")
            Me.columnAttachmentTypeDescription = MyBase.Columns("AttachmentTypeDescription")
        End Sub

        ''' <summary>
        ''' Creates the four columns in the order that ItemArray positions follow. Every column
        ''' defaults to DBNull, so a new row starts out all null.
        ''' </summary>
        Public Sub InitClass()
            Me.columnAssetAttachmentID = New DataColumn("AssetAttachmentID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnAssetAttachmentID.Caption = "Asset Attachment ID"
            Me.columnAssetAttachmentID.DefaultValue = System.Convert.DBNull
            ' These extended properties are stored metadata strings and do not configure the
            ' DataColumn. For example, "AllowDBNulls" set to false leaves the column's AllowDBNull
            ' at its default of True.
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Description", "Asset Attachment ID")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Length", "12")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetAttachmentID.ExtendedProperties.Add("Deklarit.InternalName", "AssetAttachmentID")
            MyBase.Columns.Add(Me.columnAssetAttachmentID)
            Me.columnAssetID = New DataColumn("AssetID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnAssetID.Caption = "Asset ID"
            Me.columnAssetID.DefaultValue = System.Convert.DBNull
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            ' AssetID is marked "IsKey" only as metadata; no primary key or unique constraint is
            ' set on the table.
            Me.columnAssetID.ExtendedProperties.Add("IsKey", "true")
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
            MyBase.Columns.Add(Me.columnAssetID)
            Me.columnAssetAttachmentFileName = New DataColumn("AssetAttachmentFileName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetAttachmentFileName.Caption = "Asset Attachment Fil Name"
            ' MaxLength makes the column reject an assigned string longer than 250 characters with
            ' an ArgumentException; the "Length" entry below is metadata only.
            Me.columnAssetAttachmentFileName.MaxLength = 250
            Me.columnAssetAttachmentFileName.DefaultValue = System.Convert.DBNull
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Description", "Asset Attachment Fil Name")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Length", "250")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetAttachmentFileName.ExtendedProperties.Add("Deklarit.InternalName", "AssetAttachmentFileName")
            MyBase.Columns.Add(Me.columnAssetAttachmentFileName)
            Me.columnAttachmentTypeDescription = New DataColumn("AttachmentTypeDescription", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAttachmentTypeDescription.Caption = "Attachment Type Description"
            ' Here the limit is 50 characters, enforced the same way as for the file name.
            Me.columnAttachmentTypeDescription.MaxLength = 50
            Me.columnAttachmentTypeDescription.DefaultValue = System.Convert.DBNull
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Description", "Attachment Type Description")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Length", "50")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("AllowDBNulls", "true")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAttachmentTypeDescription.ExtendedProperties.Add("Deklarit.InternalName", "AttachmentTypeDescription")
            MyBase.Columns.Add(Me.columnAttachmentTypeDescription)
            ' Table-level metadata, stored as strings; "OrderAttributes" names AssetID but the
            ' table itself applies no sort order.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "vwAssetAttachment")
            Me.ExtendedProperties.Add("Description", "eaAssetAttachment")
            Me.ExtendedProperties.Add("HasOrder", "true")
            Me.ExtendedProperties.Add("OrderAttributes", "AssetID")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        ''' <summary>
        ''' The base handler runs first, so ordinary RowChanged subscribers see the change before
        ''' typed ones. The typed event argument is built only when a handler is attached.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaAssetAttachmentRowChangedEvent) Is Nothing) Then
                RaiseEvent eaAssetAttachmentRowChanged(Me, New eaAssetAttachmentRowChangeEvent(CType(e.Row, eaAssetAttachmentRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern for the changing notification, which fires before the change is committed.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaAssetAttachmentRowChangingEvent) Is Nothing) Then
                RaiseEvent eaAssetAttachmentRowChanging(Me, New eaAssetAttachmentRowChangeEvent(CType(e.Row, eaAssetAttachmentRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern after a deletion.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaAssetAttachmentRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaAssetAttachmentRowDeleted(Me, New eaAssetAttachmentRowChangeEvent(CType(e.Row, eaAssetAttachmentRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Same pattern before a deletion.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaAssetAttachmentRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaAssetAttachmentRowDeleting(Me, New eaAssetAttachmentRowChangeEvent(CType(e.Row, eaAssetAttachmentRow), e.Action))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Typed row. Each column is a property with a matching IsNull and SetNull pair.
    ''' </summary>
    Public Class eaAssetAttachmentRow
        Inherits DataRow

        Private tableeaAssetAttachment As eaAssetAttachmentDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The typed table is cast once here, so the properties can reach the column fields
            ' without casting again on every access.
            Me.tableeaAssetAttachment = CType(Me.Table, eaAssetAttachmentDataTable)
        End Sub

        Public Property AssetAttachmentID() As Long
            Get
                Try
                    ' DBNull cannot be cast to Int64, so this throws InvalidCastException, which
                    ' is rethrown as StrongTypingException. Call IsAssetAttachmentIDNull first
                    ' when the value may be empty, as it is on a fresh row.
                    Return CType(Me(Me.tableeaAssetAttachment.AssetAttachmentIDColumn), System.Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetAttachmentID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                ' The assignment goes through the column's type check and raises the table's
                ' changing and changed events.
                Me(Me.tableeaAssetAttachment.AssetAttachmentIDColumn) = value
            End Set
        End Property

        Public Function IsAssetAttachmentIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetAttachment.AssetAttachmentIDColumn)
        End Function

        Public Sub SetAssetAttachmentIDNull()
            ' Stores DBNull, after which IsAssetAttachmentIDNull returns True and the getter
            ' throws.
            Me(Me.tableeaAssetAttachment.AssetAttachmentIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetID() As Long
            Get
                Try
                    ' Same DBNull rule as AssetAttachmentID: a row whose AssetID is still DBNull
                    ' throws StrongTypingException here.
                    Return CType(Me(Me.tableeaAssetAttachment.AssetIDColumn), System.Int64)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaAssetAttachment.AssetIDColumn) = value
            End Set
        End Property

        Public Function IsAssetIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetAttachment.AssetIDColumn)
        End Function

        Public Sub SetAssetIDNull()
            Me(Me.tableeaAssetAttachment.AssetIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetAttachmentFileName() As String
            Get
                Try
                    ' DBNull cannot be cast to String either, so a null file name throws. An empty
                    ' string is a real value and reads back as an empty string.
                    Return CType(Me(Me.tableeaAssetAttachment.AssetAttachmentFileNameColumn), System.String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetAttachmentFileName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning more than 250 characters is rejected by the column's MaxLength.
                Me(Me.tableeaAssetAttachment.AssetAttachmentFileNameColumn) = value
            End Set
        End Property

        Public Function IsAssetAttachmentFileNameNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetAttachment.AssetAttachmentFileNameColumn)
        End Function

        Public Sub SetAssetAttachmentFileNameNull()
            Me(Me.tableeaAssetAttachment.AssetAttachmentFileNameColumn) = System.Convert.DBNull
        End Sub

        Public Property AttachmentTypeDescription() As String
            Get
                Try
                    ' This column is the only one marked "AllowDBNulls" true in its metadata, so
                    ' check IsAttachmentTypeDescriptionNull before reading.
                    Return CType(Me(Me.tableeaAssetAttachment.AttachmentTypeDescriptionColumn), System.String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AttachmentTypeDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning more than 50 characters is rejected by the column's MaxLength.
                Me(Me.tableeaAssetAttachment.AttachmentTypeDescriptionColumn) = value
            End Set
        End Property

        Public Function IsAttachmentTypeDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetAttachment.AttachmentTypeDescriptionColumn)
        End Function

        Public Sub SetAttachmentTypeDescriptionNull()
            Me(Me.tableeaAssetAttachment.AttachmentTypeDescriptionColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event argument that carries the affected typed row and the DataRowAction reported by the
    ''' base event.
    ''' </summary>
    Public Class eaAssetAttachmentRowChangeEvent
        Inherits EventArgs

        Private eventRow As eaAssetAttachmentRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As eaAssetAttachmentRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As eaAssetAttachmentRow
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

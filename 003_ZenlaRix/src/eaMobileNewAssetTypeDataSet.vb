' A typed ADO.NET DataSet that holds a single table of asset type records. Each record has five
' columns: an auto-numbered Int64 key, a barcode, a description, an Int32 duration and an Int64
' category id. Construction flows from New through InitClass and InitClassBase into the table's
' own constructor and InitClass, which create the columns. Both classes cache the table and its
' columns in fields, and InitVars re-reads those fields by name after Clone, after XML reading,
' after deserialization and after any table or relation is removed. Typed rows are produced
' through NewRowFromBuilder, and the table re-raises the base row events as typed events.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml


''' <summary>
''' Marked Serializable so formatters can handle the DataSet. Deserialization enters through the
''' protected constructor that takes SerializationInfo.
''' </summary>
<Serializable()> _
Public Class eaMobileNewAssetTypeDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the typed table. InitClassBase sets it at construction, and InitVars
    ''' re-reads it by name. It is Nothing whenever Tables holds no table named
    ''' eaMobileNewAssetType, for example right after Reset.
    ''' </summary>
    Private tableeaMobileNewAssetType As eaMobileNewAssetTypeDataTable
    ''' <summary>
    ''' Starts as IncludeSchema, so serialization writes the schema along with the data unless a
    ''' caller switches the mode to ExcludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Content visibility lets the designer serialize the table's contents through this property,
    ''' while the Tables and Relations properties below are hidden.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileNewAssetType() As eaMobileNewAssetTypeDataTable
        Get
            ' Returns the cached field rather than looking the table up. The value is current only
            ' once InitVars has run after a change to Tables.
            Return Me.tableeaMobileNewAssetType
        End Get
    End Property

    ''' <summary>
    ''' BeginInit and EndInit bracket the schema setup as one initialization. The removal handler is
    ''' attached only after InitClass has added the table.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One delegate serves both collections and refreshes the cached fields when a table or
        ' relation is removed.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged

        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Overridden so the chosen mode is kept in this instance's field, which the base reads when it
    ''' serializes.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base property only to hide it from designer serialization. It returns the same
    ''' collection, so changes made through it act on the base.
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
    ''' DefaultValue(True) tells the designer that True needs no persisting. Reads and writes go
    ''' straight to the base setting.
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
    ''' Rebuilds the name, the namespace and the table through InitClassBase, leaving out the
    ''' extended properties that InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone copies structure without rows. InitVars then takes the table field from the
    ''' clone's own Tables collection, so it refers to the clone's table rather than the source's.
    ''' </summary>
    Public Overloads Overrides Function Clone() As DataSet

        Dim cln As eaMobileNewAssetTypeDataSet = CType(MyBase.Clone, eaMobileNewAssetTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in the two functions below keeps the designer from persisting
    ''' tables and relations, since InitClass rebuilds them.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Located by the ShouldSerialize naming pattern for the eaMobileNewAssetType property, and
    ''' returns False so the designer skips it.
    ''' </summary>
    Private Function ShouldSerializeeaMobileNewAssetType() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' XML read path used by the IXmlSerializable support. DetermineSchemaSerializationMode
    ''' inspects the reader to tell whether a schema came with the data.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops all tables and relations. The Remove notification runs SchemaChanged,
            ' which sets the table field to Nothing until InitVars runs at the end of this branch.
            Reset()
            ' Reads into a plain DataSet first, so the incoming schema and rows can be copied
            ' across selectively.
            Dim ds As DataSet = New DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("eaMobileNewAssetType")) Is Nothing) Then
                ' The Friend constructor copies only the table's name and settings, not its
                ' columns. The table added here therefore has no columns until Merge supplies them
                ' together with the rows.
                MyBase.Tables.Add(New eaMobileNewAssetTypeDataTable(ds.Tables("eaMobileNewAssetType")))
            End If
            ' DataSet-level settings are copied before the merge, so the merge runs under the
            ' incoming case sensitivity, locale and constraint setting.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' With preserveChanges False and MissingSchemaAction.Add, the merge brings in the
            ' missing columns, any other incoming tables, and the rows.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Binds the table field and, through the table's InitVars, its column fields. Those
            ' were Nothing because the table came from the Friend constructor.
            Me.InitVars()
        Else
            ' The extended properties added by InitClass are kept on this path.
            Me.ReadXml(reader)
            ' Rebinds the cached fields in case ReadXml changed the Tables collection.
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes this DataSet's schema into memory and parses it back as an XmlSchema object.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' Rewinds the stream, because the writer leaves the position at the end, where
        ' XmlSchema.Read would find nothing.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Shorthand that also refreshes the table's column fields.
    ''' </summary>
    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Looks up the table by name and casts it. A table of that name that is not the typed class
    ''' makes CType throw InvalidCastException. When initTable is False, the column fields are left
    ''' untouched.
    ''' </summary>
    Friend Sub InitVars(ByVal initTable As Boolean)
        Me.tableeaMobileNewAssetType = CType(MyBase.Tables("eaMobileNewAssetType"), eaMobileNewAssetTypeDataTable)
        If initTable = True Then
            If Not (Me.tableeaMobileNewAssetType Is Nothing) Then
                Me.tableeaMobileNewAssetType.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only on Remove; Add and Refresh are ignored. For example, removing the typed table
    ''' through Tables leaves the eaMobileNewAssetType property returning Nothing.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds a temporary instance just to emit its schema. The full DataSet schema goes into the
    ''' set, and the caller receives a complex type whose sequence holds one wildcard element in the
    ''' DataSet's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As eaMobileNewAssetTypeDataSet = New eaMobileNewAssetTypeDataSet
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Deserialization constructor. The False argument tells the base not to construct the schema
    ''' itself, leaving that to the branches below.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' In binary form the base has already restored the tables and rows, so only the table
        ' field is rebound; False skips rebinding the table's columns. The handlers are attached
        ' here because the return skips the shared code at the end.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as a string under the XmlSchema key, separate from the row data
        ' loaded by GetSerializationData.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' Mirrors the IncludeSchema branch of ReadXmlSerializable but reads only a schema, so the
        ' plain DataSet has tables without rows and the merge copies structure and settings.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaMobileNewAssetType")) Is Nothing) Then
                MyBase.Tables.Add(New eaMobileNewAssetTypeDataTable(ds.Tables("eaMobileNewAssetType")))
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
            ' ExcludeSchema path, where the schema string is read directly into this instance.
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data from info. It must follow the schema steps, because rows need their
        ' columns to exist.
        Me.GetSerializationData(info, context)
        ' As in New, the handler is attached last, so later removals refresh the cached fields.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Adds DataSet metadata after the base schema. ExtendedProperties rejects a duplicate key, so
    ''' these Add calls succeed once per instance; InitClass is called only from New.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        ' These entries are name and value strings. Nothing in this file reads them back, and
        ' WriteXmlSchema writes them into the schema as msprop annotations.
        Me.ExtendedProperties.Add("DataAdapterName", "eaMobileNewAssetTypeDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2125")
        Me.ExtendedProperties.Add("DataSetName", "eaMobileNewAssetTypeDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IeaMobileNewAssetTypeDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "eaMobileNewAssetType")
        Me.ExtendedProperties.Add("ObjectDescription", "eaMobileNewAssetType")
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
    ''' Shared by New and InitializeDerivedDataSet. The Tables.Add here raises CollectionChanged
    ''' with the Add action, which SchemaChanged ignores.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "eaMobileNewAssetTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileNewAssetType"
        ' The table's parameterless constructor runs its own InitClass, so the table arrives with
        ' all five columns and its primary key.
        Me.tableeaMobileNewAssetType = New eaMobileNewAssetTypeDataTable
        MyBase.Tables.Add(Me.tableeaMobileNewAssetType)
    End Sub


#Region "eaMobileNewAssetType"
    ''' <summary>
    ''' Signature of the four typed row events. The sender is the table, and the arguments carry the
    ''' typed row and its DataRowAction.
    ''' </summary>
    Public Delegate Sub eaMobileNewAssetTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As eaMobileNewAssetTypeRowChangeEvent)

    ''' <summary>
    ''' Implements IEnumerable, so For Each over the table yields its rows.
    ''' </summary>
    <Serializable()> _
    Public Class eaMobileNewAssetTypeDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column references cached for the typed row accessors. InitClass sets them when the table
        ''' is built, and InitVars re-reads them by name; each is Nothing if no column of that name
        ''' exists.
        ''' </summary>
        Private columnMobileNewAssetTypeID As DataColumn
        Private columnNewAssetTypeBarcode As DataColumn
        Private columnNewAssetTypeDescription As DataColumn
        Private columnNewCODuration As DataColumn
        Private columnAssetCategoryID As DataColumn

        ''' <summary>
        ''' Raised from the On overrides at the end of the class, after the base events and only
        ''' when a handler is attached.
        ''' </summary>
        Public Event eaMobileNewAssetTypeRowChanged As eaMobileNewAssetTypeRowChangeEventHandler
        Public Event eaMobileNewAssetTypeRowChanging As eaMobileNewAssetTypeRowChangeEventHandler
        Public Event eaMobileNewAssetTypeRowDeleted As eaMobileNewAssetTypeRowChangeEventHandler
        Public Event eaMobileNewAssetTypeRowDeleting As eaMobileNewAssetTypeRowChangeEventHandler

        ''' <summary>
        ''' The name is set before the columns are built, so the table carries the name that the
        ''' DataSet's InitVars looks up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "eaMobileNewAssetType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Creates a table with the source's name and table-level settings but no columns. The
        ''' source must belong to a DataSet, because its settings are compared with that DataSet's.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            ' CaseSensitive, Locale and Namespace are set only where the source table differs from
            ' its own DataSet. For example, if the source Locale matches its DataSet's, this table
            ' keeps following the Locale of whichever DataSet it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                MyBase.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by ToString, which gives the culture name, so two CultureInfo
            ' objects for the same culture count as equal.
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
        ''' Browsable(False) hides Count from property grids. Rows.Count includes rows marked
        ''' Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the position to the typed row. An index outside 0 to Count - 1 is
        ''' rejected by Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As eaMobileNewAssetTypeRow
            Get
                Return CType(Me.Rows(index), eaMobileNewAssetTypeRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates Rows directly, so deleted but unaccepted rows appear too, and reading their
        ''' current values throws DeletedRowInaccessibleException.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base copies the column structure, and InitVars points the column fields at the
        ''' clone's own columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileNewAssetTypeDataTable = CType(MyBase.Clone, eaMobileNewAssetTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row must come from this table's NewRow. Its four non-key columns disallow nulls, so
        ''' they need values before the add while constraints are enforced.
        ''' </summary>
        Public Sub AddeaMobileNewAssetTypeRow(ByVal row As eaMobileNewAssetTypeRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, so the cast holds. The returned row is detached,
        ''' already has its auto-numbered key, and holds DBNull in the other columns.
        ''' </summary>
        Public Function NeweaMobileNewAssetTypeRow() As eaMobileNewAssetTypeRow
            Return CType(Me.NewRow, eaMobileNewAssetTypeRow)
        End Function

        ''' <summary>
        ''' Makes NewRow and every other row creation by the base produce eaMobileNewAssetTypeRow
        ''' instances.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileNewAssetTypeRow(builder)
        End Function

        ''' <summary>
        ''' Reports the typed row class to the base, which uses it for arrays of rows such as Select
        ''' results.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileNewAssetTypeRow)
        End Function

        ''' <summary>
        ''' Rows.Remove detaches the row from the table outright. Unlike Delete, it leaves no
        ''' Deleted row behind to record the removal.
        ''' </summary>
        Public Sub RemoveeaMobileNewAssetTypeRow(ByVal row As eaMobileNewAssetTypeRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Describes one table for schema export. The sequence is any number of elements from the
        ''' XML Schema namespace followed by a required diffgram element, and two fixed attributes
        ''' carry the namespace and the table type name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As eaMobileNewAssetTypeDataSet = New eaMobileNewAssetTypeDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' A MaxOccurs of Decimal.MaxValue is how XmlSchemaParticle expresses unbounded.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates wildcard content only where a matching schema is known.
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaMobileNewAssetTypeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores the columns and rows, then InitVars binds the column fields by name.
        ''' </summary>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property MobileNewAssetTypeIDColumn() As DataColumn
            Get
                Return columnMobileNewAssetTypeID
            End Get
        End Property

        Public ReadOnly Property NewAssetTypeBarcodeColumn() As DataColumn
            Get
                Return columnNewAssetTypeBarcode
            End Get
        End Property

        Public ReadOnly Property NewAssetTypeDescriptionColumn() As DataColumn
            Get
                Return columnNewAssetTypeDescription
            End Get
        End Property

        Public ReadOnly Property NewCODurationColumn() As DataColumn
            Get
                Return columnNewCODuration
            End Get
        End Property

        Public ReadOnly Property AssetCategoryIDColumn() As DataColumn
            Get
                Return columnAssetCategoryID
            End Get
        End Property

        ''' <summary>
        ''' Fills all four non-key columns before Rows.Add, so the non-null rules are met when the
        ''' row joins the table. The key comes from auto-increment: on an empty table the first call
        ''' yields MobileNewAssetTypeID -1 and the next yields -2. A barcode or description longer
        ''' than 50 characters is rejected on assignment.
        ''' </summary>
        Public Function AddeaMobileNewAssetTypeRow(ByVal newAssetTypeBarcode As String, ByVal newAssetTypeDescription As String, ByVal newCODuration As Integer, ByVal assetCategoryID As Long) As eaMobileNewAssetTypeRow
            Dim rowNew As eaMobileNewAssetTypeRow = CType(Me.NewRow, eaMobileNewAssetTypeRow)
            rowNew.Item("NewAssetTypeBarcode") = newAssetTypeBarcode
            rowNew.Item("NewAssetTypeDescription") = newAssetTypeDescription
            rowNew.Item("NewCODuration") = newCODuration
            rowNew.Item("AssetCategoryID") = assetCategoryID
            Me.Rows.Add(rowNew)
            Return rowNew
        End Function

        Public Function FindByMobileNewAssetTypeID(ByVal mobileNewAssetTypeID As Long) As eaMobileNewAssetTypeRow
            ' Searches the primary key index and returns Nothing when no row has the key. For
            ' example, after the two calls above, FindByMobileNewAssetTypeID(-2) returns the
            ' second row.
            Return CType(Me.Rows.Find(New Object() {mobileNewAssetTypeID}), eaMobileNewAssetTypeRow)
        End Function

        ''' <summary>
        ''' Name lookups only. A column that is missing leaves its field Nothing, and the typed
        ''' accessor for that column then fails.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnMobileNewAssetTypeID = MyBase.Columns("MobileNewAssetTypeID")
            Me.columnNewAssetTypeBarcode = MyBase.Columns("NewAssetTypeBarcode")
            Me.columnNewAssetTypeDescription = MyBase.Columns("NewAssetTypeDescription")
            Me.columnNewCODuration = MyBase.Columns("NewCODuration")
            Me.columnAssetCategoryID = MyBase.Columns("AssetCategoryID")
        End Sub

        ''' <summary>
        ''' Must run only once per table: a second call would add column names that already exist in
        ''' Columns, which throws DuplicateNameException.
        ''' </summary>
        Public Sub InitClass()
            ' The key column is Int64, required and unique, and is also made the primary key at
            ' the end of this method.
            Me.columnMobileNewAssetTypeID = New DataColumn("MobileNewAssetTypeID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnMobileNewAssetTypeID.AllowDBNull = False
            Me.columnMobileNewAssetTypeID.Caption = "Mobile New Asset Type ID"
            Me.columnMobileNewAssetTypeID.Unique = True
            Me.columnMobileNewAssetTypeID.AutoIncrement = True
            ' A seed and step of -1 number new rows -1, -2, -3 and so on. Locally added keys are
            ' therefore negative and cannot equal any positive key in the table. The counter
            ' advances at each NewRow, even when the row is never added.
            Me.columnMobileNewAssetTypeID.AutoIncrementSeed = -1
            Me.columnMobileNewAssetTypeID.AutoIncrementStep = -1

            ' Column extended properties are plain string metadata, and nothing in this file reads
            ' them back.
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("IsKey", "true")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Description", "Mobile New Asset Type ID")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Length", "12")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileNewAssetTypeID.ExtendedProperties.Add("Deklarit.InternalName", "MobileNewAssetTypeID")
            MyBase.Columns.Add(Me.columnMobileNewAssetTypeID)
            ' A required string of at most 50 characters. Its default of DBNull means a fresh row
            ' has no barcode until one is assigned, and one is needed before the row is added.
            Me.columnNewAssetTypeBarcode = New DataColumn("NewAssetTypeBarcode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetTypeBarcode.AllowDBNull = False
            Me.columnNewAssetTypeBarcode.Caption = "New Asset Type Barcode"
            Me.columnNewAssetTypeBarcode.MaxLength = 50
            Me.columnNewAssetTypeBarcode.DefaultValue = Convert.DBNull

            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Description", "New Asset Type Barcode")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetTypeBarcode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetTypeBarcode")
            MyBase.Columns.Add(Me.columnNewAssetTypeBarcode)
            Me.columnNewAssetTypeDescription = New DataColumn("NewAssetTypeDescription", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetTypeDescription.AllowDBNull = False
            Me.columnNewAssetTypeDescription.Caption = "New Asset Type Description"
            Me.columnNewAssetTypeDescription.MaxLength = 50
            Me.columnNewAssetTypeDescription.DefaultValue = Convert.DBNull

            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Description", "New Asset Type Description")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetTypeDescription.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetTypeDescription")
            MyBase.Columns.Add(Me.columnNewAssetTypeDescription)
            ' Int32, while the key and category columns are Int64, which matches the Integer type
            ' of the NewCODuration row property.
            Me.columnNewCODuration = New DataColumn("NewCODuration", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnNewCODuration.AllowDBNull = False
            Me.columnNewCODuration.Caption = "New CO Duration"
            Me.columnNewCODuration.DefaultValue = Convert.DBNull

            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewCODuration.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewCODuration.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnNewCODuration.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnNewCODuration.ExtendedProperties.Add("Description", "New CO Duration")
            Me.columnNewCODuration.ExtendedProperties.Add("Length", "5")
            Me.columnNewCODuration.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewCODuration.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewCODuration.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewCODuration.ExtendedProperties.Add("Deklarit.InternalName", "NewCODuration")
            MyBase.Columns.Add(Me.columnNewCODuration)
            ' Holds a category key as Int64. No relation or foreign key is declared in this file,
            ' so any Long value is accepted.
            Me.columnAssetCategoryID = New DataColumn("AssetCategoryID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryID.AllowDBNull = False
            Me.columnAssetCategoryID.Caption = "Asset Category ID"
            Me.columnAssetCategoryID.DefaultValue = Convert.DBNull

            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetCategoryID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Description", "Asset Category ID")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Length", "12")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetCategoryID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetCategoryID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnAssetCategoryID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.InternalName", "AssetCategoryID")
            MyBase.Columns.Add(Me.columnAssetCategoryID)
            ' Set after every column has been added, because PrimaryKey accepts only columns of
            ' this table. It supplies the index that FindByMobileNewAssetTypeID searches.
            Me.PrimaryKey = New DataColumn() {Me.columnMobileNewAssetTypeID}
            ' Table-level metadata strings, none of which this file reads.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "eaMobileNewAssetType")
            Me.ExtendedProperties.Add("Description", "eaMobileNewAssetType")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.DefaultSortString", "")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")

        End Sub

        ''' <summary>
        ''' Calls the base first, so untyped RowChanged handlers run before the typed event. The
        ''' hidden event field is Nothing when no handler is attached, so the argument object is
        ''' built only when needed.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaMobileNewAssetTypeRowChangedEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetTypeRowChanged(Me, New eaMobileNewAssetTypeRowChangeEvent(CType(e.Row, eaMobileNewAssetTypeRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Fires before the change takes effect. An exception from a handler propagates out of the
        ''' operation that changed the row.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaMobileNewAssetTypeRowChangingEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetTypeRowChanging(Me, New eaMobileNewAssetTypeRowChangeEvent(CType(e.Row, eaMobileNewAssetTypeRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' By this point the row is marked Deleted, so handlers can still identify it but cannot
        ''' read its current values.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaMobileNewAssetTypeRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetTypeRowDeleted(Me, New eaMobileNewAssetTypeRowChangeEvent(CType(e.Row, eaMobileNewAssetTypeRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Runs while the row is not yet marked Deleted, so its values can still be read.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaMobileNewAssetTypeRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetTypeRowDeleting(Me, New eaMobileNewAssetTypeRowChangeEvent(CType(e.Row, eaMobileNewAssetTypeRow), e.Action))
            End If
        End Sub

    End Class
    '''<summary>
    '''     Represents strongly named DataRow class.
    '''</summary>
    Public Class eaMobileNewAssetTypeRow
        Inherits DataRow

        ''' <summary>
        ''' The owning table, captured once at construction and used to reach the cached column
        ''' objects.
        ''' </summary>
        Private tableeaMobileNewAssetType As eaMobileNewAssetTypeDataTable

        ''' <summary>
        ''' Friend, so rows are created only through the table's NewRowFromBuilder; the builder has
        ''' already set MyBase.Table.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileNewAssetType = CType(MyBase.Table, eaMobileNewAssetTypeDataTable)
        End Sub

        ''' <summary>
        ''' No Try block here: the column is auto-numbered and non-null, so a row from NewRow
        ''' already holds a key.
        ''' </summary>
        Public Property MobileNewAssetTypeID() As Long
            Get
                Return CType(Me(Me.tableeaMobileNewAssetType.MobileNewAssetTypeIDColumn), Long)
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaMobileNewAssetType.MobileNewAssetTypeIDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True only while the stored key is DBNull.
        ''' </summary>
        Public Function IsMobileNewAssetTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAssetType.MobileNewAssetTypeIDColumn)
        End Function

        ''' <summary>
        ''' A DBNull value fails the cast, and the getter rethrows it as StrongTypingException
        ''' naming the column. On a freshly created row, check IsNewAssetTypeBarcodeNull before
        ''' reading.
        ''' </summary>
        Public Property NewAssetTypeBarcode() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAssetType.NewAssetTypeBarcodeColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetTypeBarcode because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' A string longer than the column's MaxLength of 50 is rejected on assignment.
                Me(Me.tableeaMobileNewAssetType.NewAssetTypeBarcodeColumn) = value
            End Set
        End Property

        Public Function IsNewAssetTypeBarcodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAssetType.NewAssetTypeBarcodeColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, the same value a new row starts with.
        ''' </summary>
        Public Sub SetNewAssetTypeBarcodeNull()
            Me(Me.tableeaMobileNewAssetType.NewAssetTypeBarcodeColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same pattern as the barcode: a DBNull value surfaces as StrongTypingException, and
        ''' MaxLength 50 applies to the setter.
        ''' </summary>
        Public Property NewAssetTypeDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAssetType.NewAssetTypeDescriptionColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetTypeDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileNewAssetType.NewAssetTypeDescriptionColumn) = value
            End Set
        End Property

        Public Function IsNewAssetTypeDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAssetType.NewAssetTypeDescriptionColumn)
        End Function

        Public Sub SetNewAssetTypeDescriptionNull()
            Me(Me.tableeaMobileNewAssetType.NewAssetTypeDescriptionColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reads the Int32 column. DBNull raises StrongTypingException, as the other getters do.
        ''' </summary>
        Public Property NewCODuration() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAssetType.NewCODurationColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewCODuration because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableeaMobileNewAssetType.NewCODurationColumn) = value
            End Set
        End Property

        Public Function IsNewCODurationNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAssetType.NewCODurationColumn)
        End Function

        Public Sub SetNewCODurationNull()
            Me(Me.tableeaMobileNewAssetType.NewCODurationColumn) = Convert.DBNull
        End Sub

        ''' <summary>
        ''' Reads the Int64 category value, with the same DBNull handling as the getters above.
        ''' </summary>
        Public Property AssetCategoryID() As Long
            Get
                Try
                    Return CType(Me(Me.tableeaMobileNewAssetType.AssetCategoryIDColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AssetCategoryID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaMobileNewAssetType.AssetCategoryIDColumn) = value
            End Set
        End Property

        Public Function IsAssetCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAssetType.AssetCategoryIDColumn)
        End Function

        Public Sub SetAssetCategoryIDNull()
            Me(Me.tableeaMobileNewAssetType.AssetCategoryIDColumn) = Convert.DBNull
        End Sub


    End Class
    '''<summary>
    '''     Row event argument class
    '''</summary>
    Public Class eaMobileNewAssetTypeRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Both fields are set once in the constructor and have no setters, so the arguments stay
        ''' fixed while handlers run.
        ''' </summary>
        Private eventRow As eaMobileNewAssetTypeRow
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Built by the table's On overrides from the base event's Row, cast to the typed row, and
        ''' its Action.
        ''' </summary>
        Public Sub New(ByVal row As eaMobileNewAssetTypeRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As eaMobileNewAssetTypeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' The DataRowAction reported by the base event, for example Add after Rows.Add, Change
        ''' after a value is edited, or Delete after Delete.
        ''' </summary>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
#End Region

End Class

''' <summary>
''' Holds location records in one typed table and keeps that table reachable through a cached field
''' as the table set changes. The outer class owns the table, rebuilds it when it is read from XML
''' or deserialized, and reports its schema to XML serializers. The nested table class defines three
''' columns: LocationName (String), SiteID (Long) and SiteName (String). It also raises typed row
''' events, and the nested row class exposes each column as a typed property with null checks. The
''' cached table and column fields are filled by InitVars, which must run again after cloning, XML
''' reads, deserialization or removal of a table, or those fields stay stale.
''' </summary>
<Serializable()>  _
Public Class vwCommsLocationDataSet
    Inherits DataSet
    
    ''' <summary>
    ''' Cached reference to the table named "eaLocation" in MyBase.Tables, refreshed by InitVars. It
    ''' becomes Nothing when no such table exists, and the cast in InitVars throws if a table of
    ''' that name is present but is not an eaLocationDataTable.
    ''' </summary>
    Private tableeaLocation As eaLocationDataTable
    
    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode, starting at IncludeSchema so that,
    ''' unless changed, serialized output carries the schema along with the data.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property eaLocation() As eaLocationDataTable
        Get
            ' Can return Nothing, for example after the table is removed or after an XML read that
            ' contained no eaLocation table.
            Return Me.tableeaLocation
        End Get
    End Property
    
    Public Sub New()
        MyBase.New
        ' BeginInit/EndInit bracket the schema setup so the table and its columns are added as one
        ' initialization.
        Me.BeginInit
        Me.InitClass
        ' One handler serves both collections; SchemaChanged reacts only to removals, so adding
        ' the typed table during InitClass above needs no refresh.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            ' Per-instance setting, read back through the getter above when this data set is
            ' serialized.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from designer serialization together with ShouldSerializeTables returning False, so a
    ''' designer does not persist the collection; callers still get the base collection unchanged.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Re-exposed only to declare True as the designer default; reads and writes go straight to the
    ''' base property.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property
    
    ''' <summary>
    ''' Rebuilds the bare schema (name, namespace, typed table) without the extended properties that
    ''' InitClass adds.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClassBase
        Me.EndInit
    End Sub
    
    Public Overrides Function Clone() As System.Data.DataSet
        ' The base copy is cast back to this type; InitVars then binds the copy's cached table and
        ' column fields to the tables that the copy itself holds.
        Dim cln As vwCommsLocationDataSet = CType(MyBase.Clone,vwCommsLocationDataSet)
        cln.InitVars
        Return cln
    End Function
    
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Follows the ShouldSerialize naming pattern for the eaLocation property, so designers skip
    ''' persisting the table's contents.
    ''' </summary>
    Private Function ShouldSerializeeaLocation() As Boolean
        Return false
    End Function
    
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' With an embedded schema the contents are rebuilt from scratch; otherwise the XML is read
        ' into the schema this instance already has.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties tables and relations first, so the typed table from the constructor is
            ' gone and only what the reader supplies remains.
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ' The XML is first loaded into a plain DataSet, which builds its own untyped tables
            ' from the inline schema.
            ds.ReadXml(reader)
            If (Not (ds.Tables("eaLocation")) Is Nothing) Then
                ' The wrapper copies only table-level settings, not columns or rows; those arrive
                ' in the Merge call below, which matches tables by name.
                MyBase.Tables.Add(New eaLocationDataTable(ds.Tables("eaLocation")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' Settings are copied before Merge so the merge runs under the incoming constraint and
            ' case rules.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add creates the columns in the empty typed table and brings in
            ' any other tables as plain tables; the False keeps changes pending rather than
            ' preserving existing values.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            ' Needed after the merge because the column fields can only be bound once Merge has
            ' created the columns.
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' The schema is written to memory and parsed back because the caller needs an XmlSchema
        ' object, not text.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds to the start; without this the reader would begin at the end of what was just
        ' written.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    Friend Overloads Sub InitVars()
        ' Default form rebinds both the data set's table field and the table's column fields.
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Pass False when the table has already bound its own column fields, as the table's
    ''' deserialization constructor does.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableeaLocation = CType(MyBase.Tables("eaLocation"),eaLocationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableeaLocation) Is Nothing) Then
                Me.tableeaLocation.InitVars
            End If
        End If
    End Sub
    
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a refresh, so the cached field becomes Nothing when the table is
        ' removed; adding a table later does not rebind it here.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Adds this data set's full schema to the given set and returns a type whose content is a
    ''' single wildcard element limited to the data set's namespace. A new instance is created on
    ''' each call just to produce that schema.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As vwCommsLocationDataSet = New vwCommsLocationDataSet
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
    ''' Signature shared by the four typed row events of the table class.
    ''' </summary>
    Public Delegate Sub eaLocationRowChangeEventHandler(ByVal sender As Object, ByVal e As eaLocationRowChangeEvent)
    
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' The False tells the base constructor not to build the schema itself; the branches below
        ' do that.
        MyBase.New(info, context, false)
        ' Binary form: the base has already restored the tables, and the typed table's own
        ' serialization constructor bound its columns, so only the data set's table field is
        ' rebound.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' XML form: the schema text stored under "XmlSchema" is read first, and the rows are then
        ' loaded from the same info by GetSerializationData.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ' Same wrap-and-merge sequence as ReadXmlSerializable, but from the schema alone, so
            ' the merge brings in structure and no rows.
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaLocation")) Is Nothing) Then
                MyBase.Tables.Add(New eaLocationDataTable(ds.Tables("eaLocation")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Loads the row data into the tables prepared above; it has to run after the schema is in
        ' place.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' Handlers are attached only at the end, so the schema rebuild above does not trigger
        ' SchemaChanged.
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Builds the schema and then attaches descriptive metadata strings; nothing in this class
    ''' reads these entries back.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase
        Me.ExtendedProperties.Add("DataAdapterName", "vwCommsLocationDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2108")
        Me.ExtendedProperties.Add("DataSetName", "vwCommsLocationDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwCommsLocationDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "vwCommsLocation")
        Me.ExtendedProperties.Add("ObjectDescription", "vwCommsLocation")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "eaLocation")
        Me.ExtendedProperties.Add("Deklarit.GroupByAttributes", "")
        Me.ExtendedProperties.Add("Deklarit.GenerateCRUDForDP", "false")
        Me.ExtendedProperties.Add("Deklarit.ExtendedView", "false")
        Me.ExtendedProperties.Add("Deklarit.ShowGroupByDP", "True")
        Me.ExtendedProperties.Add("Deklarit.UseSuggestInFK", "False")
        Me.ExtendedProperties.Add("Deklarit.BCForNewOption", "")
        Me.ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        Me.ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub
    
    Private Sub InitClassBase()
        ' The name and namespace set here are the ones written out by GetSchemaSerializable and
        ' used by GetTypedDataSetSchema.
        MyBase.DataSetName = "vwCommsLocationDataSet"
        MyBase.Namespace = "http://www.tempuri.org/vwCommsLocation"
        ' The table constructor names the table "eaLocation", which is the name InitVars and the
        ' XML paths look up.
        Me.tableeaLocation = New eaLocationDataTable
        MyBase.Tables.Add(Me.tableeaLocation)
    End Sub
    
    ''' <summary>
    ''' Typed table for location rows: it fixes the row type to eaLocationRow, keeps fields for its
    ''' three columns, and re-raises the base row events in typed form once the base handlers have
    ''' run.
    ''' </summary>
    <System.Serializable()>  _
    Public Class eaLocationDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        ''' <summary>
        ''' Column fields are set in InitClass for a new table, or in InitVars for a cloned, wrapped
        ''' or deserialized one; they stay Nothing until one of these runs.
        ''' </summary>
        Private columnLocationName As DataColumn
        Private columnSiteID As DataColumn
        Private columnSiteName As DataColumn
        Public Event eaLocationRowChanged As eaLocationRowChangeEventHandler
        Public Event eaLocationRowChanging As eaLocationRowChangeEventHandler
        Public Event eaLocationRowDeleted As eaLocationRowChangeEventHandler
        Public Event eaLocationRowDeleting As eaLocationRowChangeEventHandler
        Public Sub New()
            MyBase.New
            ' The name is set before InitClass because the data set finds this table only by that
            ' name.
            MyBase.TableName = "eaLocation"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Friend Sub New(ByVal table As System.Data.DataTable)
            ' Wrapping constructor used while reading XML or a schema; the source table must
            ' belong to a DataSet, since its settings are compared with that DataSet's.
            MyBase.New(table.TableName)
            ' Settings are copied only when the source table overrides its DataSet's value, so
            ' matching settings keep inheriting from the data set this table joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                MyBase.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their names; for example, a table set to "fr-FR" in a
            ' DataSet set to "en-US" keeps "fr-FR".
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
        ''' Hidden from property browsers; it gives the same result as Rows.Count.
        ''' </summary>
        <System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaLocationRow
            Get
                ' The cast holds because NewRowFromBuilder makes every row of this table an
                ' eaLocationRow; an out-of-range index fails in the Rows collection.
                Return CType(Me.Rows(index),eaLocationRow)
            End Get
        End Property
        
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Lets For Each iterate the table directly, yielding eaLocationRow objects typed as
            ' Object.
            Return Me.Rows.GetEnumerator
        End Function
        
        Public Overrides Function Clone() As System.Data.DataTable
            ' As with the data set's Clone, InitVars binds the copy's column fields to the copy's
            ' own columns.
            Dim cln As eaLocationDataTable = CType(MyBase.Clone,eaLocationDataTable)
            cln.InitVars
            Return cln
        End Function
        
        Public Sub AddeaLocationRow(ByVal row As eaLocationRow)
            ' The row should come from this table's NeweaLocationRow; DataRowCollection rejects
            ' rows that belong to another table.
            Me.Rows.Add(row)
        End Sub
        
        Public Function NeweaLocationRow() As eaLocationRow
            Return CType(Me.NewRow,eaLocationRow)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            ' Every row built by NewRow, Clone, Merge or a load comes through here, which is what
            ' makes the eaLocationRow casts in this file valid.
            Return New eaLocationRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As System.Type
            ' Reports the row type to the framework so that typed arrays of rows are created as
            ' eaLocationRow.
            Return GetType(eaLocationRow)
        End Function
        
        Public Sub RemoveeaLocationRow(ByVal row As eaLocationRow)
            ' Rows.Remove drops the row outright instead of marking it Deleted, so no pending
            ' delete remains for a later update.
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds a wildcard schema for the table: any number of XML Schema elements
        ''' (Decimal.MaxValue stands for unbounded), then one required diffgram element. Two fixed
        ''' attributes name the data set's namespace and this table type.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As vwCommsLocationDataSet = New vwCommsLocationDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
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
            attribute2.FixedValue = "eaLocationDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base restores the columns from the stream, and InitVars then binds the column
            ' fields to them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property LocationNameColumn() As DataColumn
            Get
                Return Me.columnLocationName
            End Get
        End Property
        
        Public ReadOnly Property SiteIDColumn() As DataColumn
            Get
                Return Me.columnSiteID
            End Get
        End Property
        
        Public ReadOnly Property SiteNameColumn() As DataColumn
            Get
                Return Me.columnSiteName
            End Get
        End Property
        
        Public Function AddeaLocationRow( _
                    ByVal locationName As String,  _
                    ByVal siteID As Long,  _
                    ByVal siteName As String) As eaLocationRow
            Dim roweaLocationRow As eaLocationRow = CType(Me.NewRow,eaLocationRow)
            ' The order must match the column order in InitClass; for example ("Hall", 7, "North")
            ' gives LocationName "Hall", SiteID 7 and SiteName "North".
            Dim columnValuesArray() As Object = New Object() {locationName, siteID, siteName}
            ' Values are set on the detached row and then added, so the add raises one set of
            ' change events carrying the full values.
            roweaLocationRow.ItemArray = columnValuesArray
            Me.Rows.Add(roweaLocationRow)
            Return roweaLocationRow
        End Function
        
        Friend Sub InitVars()
            ' Looks columns up by name, so a missing column leaves its field Nothing and the
            ' matching row property then fails.
            Me.columnLocationName = MyBase.Columns("LocationName")
            Me.columnSiteID = MyBase.Columns("SiteID")
            Me.columnSiteName = MyBase.Columns("SiteName")
        End Sub
        
        Public Sub InitClass()
            ' Columns are added in the order LocationName, SiteID, SiteName, which is the order
            ' the ItemArray in AddeaLocationRow relies on.
            Me.columnLocationName = New DataColumn( _
                        "LocationName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnLocationName.Caption = "Location Name"
            ' DataColumn enforces MaxLength, so assigning a string longer than 50 characters
            ' throws; the "Length" entry below is only metadata.
            Me.columnLocationName.MaxLength = 50
            ' A DBNull default means a new row starts with every column null until a value is set.
            Me.columnLocationName.DefaultValue = System.Convert.DBNull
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
            ' This and the other entries are metadata strings; the DataColumn's own AllowDBNull is
            ' not set here.
            Me.columnLocationName.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnLocationName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnLocationName.ExtendedProperties.Add("Deklarit.InternalName", "LocationName")
            MyBase.Columns.Add(Me.columnLocationName)
            ' SiteID holds a 64-bit integer with no length limit; the "Length" entry of 12 is
            ' descriptive only.
            Me.columnSiteID = New DataColumn("SiteID", GetType(Long), "", System.Data.MappingType.Element)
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
            Me.columnSiteID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnSiteID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnSiteID.ExtendedProperties.Add("Deklarit.InternalName", "SiteID")
            MyBase.Columns.Add(Me.columnSiteID)
            Me.columnSiteName = New DataColumn("SiteName", GetType(String), "", System.Data.MappingType.Element)
            Me.columnSiteName.Caption = "Name"
            Me.columnSiteName.MaxLength = 50
            Me.columnSiteName.DefaultValue = System.Convert.DBNull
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
            ' Table-level metadata strings, like the column entries, are not read by this class.
            MyBase.ExtendedProperties.Add("ParentLvl", "")
            MyBase.ExtendedProperties.Add("LevelName", "vwCommsLocation")
            MyBase.ExtendedProperties.Add("Description", "eaLocation")
            MyBase.ExtendedProperties.Add("HasOrder", "false")
            MyBase.ExtendedProperties.Add("OrderAttributes", "")
            MyBase.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub
        
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            ' The base call runs first, so standard RowChanged handlers see the change before
            ' eaLocationRowChanged subscribers do.
            MyBase.OnRowChanged(e)
            RaiseEvent eaLocationRowChanged(Me, New eaLocationRowChangeEvent(CType(e.Row,eaLocationRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Same ordering as OnRowChanged; an exception from a base RowChanging handler stops
            ' the typed event from being raised.
            MyBase.OnRowChanging(e)
            RaiseEvent eaLocationRowChanging(Me, New eaLocationRowChangeEvent(CType(e.Row,eaLocationRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent eaLocationRowDeleted(Me, New eaLocationRowChangeEvent(CType(e.Row,eaLocationRow), e.Action))
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent eaLocationRowDeleting(Me, New eaLocationRowChangeEvent(CType(e.Row,eaLocationRow), e.Action))
        End Sub
        
    End Class
    
    ''' <summary>
    ''' Typed row that reads and writes columns through the owning table's cached column fields.
    ''' </summary>
    Public Class eaLocationRow
        Inherits DataRow
        Private tableeaLocation As eaLocationDataTable
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table at construction; the row builder only exists while the table
            ' creates the row, so the row stays tied to that table.
            Me.tableeaLocation = CType(Me.Table,eaLocationDataTable)
        End Sub
        
        Public Property LocationName() As String
            Get
                Try 
                    ' A DBNull value fails the cast, and the failure is rethrown as
                    ' StrongTypingException; call IsLocationNameNull first to avoid that.
                    Return CType(Me(Me.tableeaLocation.LocationNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value LocationName because it is DBNull.", e)
                End Try
            End Get
            Set
                ' Writes through the column, so MaxLength and the row change events apply.
                Me(Me.tableeaLocation.LocationNameColumn) = value
            End Set
        End Property
        
        Public Function IsLocationNameNull() As Boolean
            ' Tests for DBNull directly, without the cast that makes the getter throw.
            Return Me.IsNull(Me.tableeaLocation.LocationNameColumn)
        End Function
        
        Public Sub SetLocationNameNull()
            Me(Me.tableeaLocation.LocationNameColumn) = System.Convert.DBNull
        End Sub
        
        Public Property SiteID() As Long
            Get
                Try 
                    ' A null SiteID throws the same way, since DBNull cannot be converted to Long;
                    ' check IsSiteIDNull first.
                    Return CType(Me(Me.tableeaLocation.SiteIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SiteID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaLocation.SiteIDColumn) = value
            End Set
        End Property
        
        Public Function IsSiteIDNull() As Boolean
            Return Me.IsNull(Me.tableeaLocation.SiteIDColumn)
        End Function
        
        Public Sub SetSiteIDNull()
            ' Stores DBNull explicitly, which is also the column's default for new rows.
            Me(Me.tableeaLocation.SiteIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property SiteName() As String
            Get
                Try 
                    ' SiteName follows the same rule: a DBNull value throws StrongTypingException.
                    Return CType(Me(Me.tableeaLocation.SiteNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value SiteName because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaLocation.SiteNameColumn) = value
            End Set
        End Property
        
        Public Function IsSiteNameNull() As Boolean
            Return Me.IsNull(Me.tableeaLocation.SiteNameColumn)
        End Function
        
        Public Sub SetSiteNameNull()
            Me(Me.tableeaLocation.SiteNameColumn) = System.Convert.DBNull
        End Sub
        
    End Class
    
    ''' <summary>
    ''' Carries the affected row and the action for the four typed table events; both are fixed at
    ''' construction.
    ''' </summary>
    Public Class eaLocationRowChangeEvent
        Inherits EventArgs
        Private eventRow As eaLocationRow
        Private eventAction As DataRowAction
        Public Sub New(ByVal row As eaLocationRow, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As eaLocationRow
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

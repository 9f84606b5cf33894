' Holds disposal records in a typed ADO.NET DataSet with a single table. Each record has an
' auto-numbered Int64 key, a required asset-number string of at most 50 characters, and a required
' Int64 reason id. The outer class builds that table while it is constructed and keeps a reference
' to it in a field. InitVars must refresh that field, and the table's column fields, whenever the
' table collection is rebuilt: by cloning, by deserializing, by reading XML or by removing a
' table. Typed rows read their values through the owning table's cached column fields. The nested
' event-args class carries the affected row and its action to subscribers of the table's four
' typed events.
Option Strict Off
Option Explicit On

<System.Serializable()> _
Public Class eaMobileDisposeDataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Only valid while it matches the table named "eaMobileDispose" in Tables. InitClassBase sets
    ''' it directly, and InitVars looks it up again by name, so any code that replaces tables must
    ''' end with InitVars or this field goes stale.
    ''' </summary>
    Private tableeaMobileDispose As eaMobileDisposeDataTable

    ''' <summary>
    ''' Starts as IncludeSchema, so a serialized instance carries its schema by default. The
    ''' deserializing paths below branch on the mode found in the incoming data, not on this field.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaMobileDispose() As eaMobileDisposeDataTable
        Get
            ' Returns Nothing after the table has been removed from Tables, because SchemaChanged
            ' then reruns InitVars and the lookup by name finds nothing.
            Return Me.tableeaMobileDispose
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        ' Construction runs between BeginInit and EndInit, so the base DataSet treats the schema
        ' built by InitClass as one initialization.
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both the table and relation collections. It only acts on removals,
        ' which it answers by rebinding the cached table field.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Stores the mode in a field so callers can choose IncludeSchema or ExcludeSchema before
    ''' serializing. The base class reads this property when it writes serialized data.
    ''' </summary>
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Get
            Return Me._schemaSerializationMode
        End Get
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            ' Shadowed only to hide the collection from designer serialization; it returns the
            ' same base collection.
            Return MyBase.Tables
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            ' Shadowed to declare a designer default of True; reads and writes pass straight
            ' through to the base property.
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Base-class hook that rebuilds the schema through InitClassBase alone, so the instance
        ' gets the table and names but not the ExtendedProperties that InitClass adds.
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As System.Data.DataSet
        ' The cast holds because the base Clone produces an instance of this class. InitVars then
        ' points the clone's cached table and column fields at the clone's own table.
        Dim cln As eaMobileDisposeDataSet = CType(MyBase.Clone, eaMobileDisposeDataSet)
        cln.InitVars()
        Return cln
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False here, and in the two hooks below, keeps the collections and the typed
        ' table property out of designer-generated code, since the constructor rebuilds them
        ' anyway.
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeeaMobileDispose() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' When the XML carries its own schema, the data is first read into a plain DataSet. The
        ' typed table is then built from the schema found there and filled by Merge. Otherwise the
        ' XML is read straight into the schema this instance already has.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears all tables, relations and rows, so the cached table field is stale
            ' until InitVars runs at the end of this branch.
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXml(reader)
            ' Only a table named exactly "eaMobileDispose" gets the typed wrapper. Any other table
            ' in the XML arrives as a plain DataTable through the Merge below.
            If (Not (ds.Tables("eaMobileDispose")) Is Nothing) Then
                ' The copy constructor copies table-level settings but no columns. The columns
                ' arrive during Merge, and only then can InitVars bind the column fields.
                MyBase.Tables.Add(New eaMobileDisposeDataTable(ds.Tables("eaMobileDispose")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets incoming values overwrite existing ones.
            ' MissingSchemaAction.Add creates any columns or tables this set lacks, which is how
            ' the empty typed table gets its columns.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' Writes this instance's schema into memory as XSD text, then parses it back into an
        ' XmlSchema object.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream before reading; without this the reader would start at the end of
        ' what was just written and find no schema.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        ' Convenience overload that also makes the table rebind its own column fields.
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Tables returns Nothing when no table has this name, which leaves the field Nothing. A
        ' table of that name that is a plain DataTable makes this cast throw InvalidCastException.
        Me.tableeaMobileDispose = CType(MyBase.Tables("eaMobileDispose"), eaMobileDisposeDataTable)
        ' The binary deserializing constructor passes False, because the table's own deserializing
        ' constructor has already run its InitVars.
        If (initTable = True) Then
            If (Not (Me.tableeaMobileDispose) Is Nothing) Then
                Me.tableeaMobileDispose.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Additions are ignored. A table added later under the name "eaMobileDispose" is therefore
        ' not picked up until something calls InitVars again.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' Builds a throwaway instance only to obtain its schema, and adds that whole schema to the
        ' caller's set. The returned type's content is a single wildcard limited to this data
        ' set's namespace.
        Dim ds As eaMobileDisposeDataSet = New eaMobileDisposeDataSet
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
    ''' Shared signature for all four typed row events raised by the nested table.
    ''' </summary>
    Public Delegate Sub eaMobileDisposeRowChangeEventHandler(ByVal sender As Object, ByVal e As eaMobileDisposeRowChangeEvent)

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' False tells the base constructor not to build the schema, because this constructor does
        ' that itself in each branch below.
        MyBase.New(info, context, False)
        ' For binary data the base constructor has already restored tables and rows. Only the
        ' cached fields and the change handlers need restoring, so the method returns early.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML form the schema arrives as a string stored under "XmlSchema";
        ' GetSerializationData loads the rows afterwards.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        ' Same steps as the IncludeSchema branch of ReadXmlSerializable, except that only a schema
        ' is read here, so Merge adds structure and no rows.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaMobileDispose")) Is Nothing) Then
                MyBase.Tables.Add(New eaMobileDisposeDataTable(ds.Tables("eaMobileDispose")))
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
            ' ExcludeSchema: the stored schema is read straight into this instance's existing
            ' schema.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Rows are loaded only after the schema is in place, so every value has a matching column.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' Handlers are attached last, so only changes made after deserialization reach
        ' SchemaChanged.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        ' Builds the table first, then attaches string name/value pairs to ExtendedProperties.
        ' These pairs are written into the XML schema along with the data set; nothing in this
        ' file reads them back.
        Me.InitClassBase()

        Me.ExtendedProperties.Add("DataAdapterName", "eaMobileDisposeDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2129")
        Me.ExtendedProperties.Add("DataSetName", "eaMobileDisposeDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IeaMobileDisposeDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "eaMobileDispose")
        Me.ExtendedProperties.Add("ObjectDescription", "eaMobileDispose")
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

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClassBase()
        ' These become the root element name and the XML namespace used when this data set writes
        ' XML or schema. GetTypedDataSetSchema and GetTypedTableSchema copy this namespace into
        ' the types they return.
        Me.DataSetName = "eaMobileDisposeDataSet"
        Me.Namespace = "http://www.tempuri.org/eaMobileDispose"
        '
        'tableeaMobileDispose
        '
        Me.tableeaMobileDispose = New eaMobileDisposeDataTable
        ' The new table goes both into the field and into the collection, so the field is valid at
        ' once without an InitVars call.
        MyBase.Tables.Add(Me.tableeaMobileDispose)
    End Sub

    ''' <summary>
    ''' Typed table for disposal records. Its column fields are set either by InitClass, for a fresh
    ''' table, or by InitVars, which looks the columns up by name after a clone, a deserialization
    ''' or a merge. Every typed row property reads through these fields.
    ''' </summary>
    <System.Serializable()> _
    Public Class eaMobileDisposeDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields stay Nothing until InitClass or InitVars runs. InitVars sets them to
        ''' Nothing for any column name it cannot find.
        ''' </summary>
        Private columnMobileDisposeID As System.Data.DataColumn

        Private columnMobileDisposeAssetNo As System.Data.DataColumn

        Private columnReasonID As System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' The name is set before the columns are built. The data set's InitVars finds this
            ' table only by this exact name.
            Me.TableName = "eaMobileDispose"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As System.Data.DataTable)
            MyBase.New(table.TableName)
            ' Dereferences table.DataSet, so the source table must belong to a DataSet.
            ' CaseSensitive, Locale and Namespace are copied only where the source overrides its
            ' DataSet's value; otherwise the new table inherits them from the DataSet it joins.
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name. For example, "fr-FR" against a DataSet's
            ' "en-US" differs and is copied, while equal names leave this table inheriting.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, including rows marked Deleted that have not yet been
                ' accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As eaMobileDisposeRow
            Get
                ' The cast holds for rows this table creates, because NewRowFromBuilder always
                ' builds the typed class. An index outside 0 to Count-1 makes Rows throw.
                Return CType(Me.Rows(index), eaMobileDisposeRow)
            End Get
        End Property

        Public Event eaMobileDisposeRowChanged As eaMobileDisposeRowChangeEventHandler

        Public Event eaMobileDisposeRowChanging As eaMobileDisposeRowChangeEventHandler

        Public Event eaMobileDisposeRowDeleted As eaMobileDisposeRowChangeEventHandler

        Public Event eaMobileDisposeRowDeleting As eaMobileDisposeRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub RemoveeaMobileDisposeRow(ByVal row As eaMobileDisposeRow)
            ' Rows.Remove acts like Delete followed by AcceptChanges. The row vanishes without
            ' leaving a Deleted row behind for a later update to find.
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields the rows as DataRow objects, including rows marked Deleted, which throw if
            ' their values are read.
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As System.Data.DataTable
            ' The base Clone copies columns and the key but not rows. InitVars binds the clone's
            ' column fields to its own columns instead of this table's.
            Dim cln As eaMobileDisposeDataTable = CType(MyBase.Clone, eaMobileDisposeDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub AddeaMobileDisposeRow(ByVal row As eaMobileDisposeRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NeweaMobileDisposeRow() As eaMobileDisposeRow
            ' The cast holds because NewRow goes through NewRowFromBuilder. The row stays detached
            ' until AddeaMobileDisposeRow or Rows.Add attaches it.
            Return CType(Me.NewRow, eaMobileDisposeRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            ' Makes every row created by this table an eaMobileDisposeRow, which is what all the
            ' typed casts in this file rely on.
            Return New eaMobileDisposeRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileDisposeRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            ' Adds the full data-set schema to the caller's set. It returns a type whose sequence
            ' is zero or more XML Schema elements, then one required diffgram element, with fixed
            ' attributes naming the namespace and the table type.
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As eaMobileDisposeDataSet = New eaMobileDisposeDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue as MaxOccurs is how the schema object model spells "unbounded".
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
            attribute2.FixedValue = "eaMobileDisposeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base restores columns and rows; InitVars then binds the column fields to them by
            ' name.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property MobileDisposeIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnMobileDisposeID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property MobileDisposeAssetNoColumn() As System.Data.DataColumn
            Get
                Return Me.columnMobileDisposeAssetNo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ReasonIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnReasonID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function AddeaMobileDisposeRow(ByVal mobileDisposeAssetNo As String, ByVal reasonID As Long) As eaMobileDisposeRow
            ' MobileDisposeID is left unset so auto-increment fills it. In a fresh table the first
            ' three rows get -1, -2 and -3.
            Dim rowTodeaMobileDisposeRow As eaMobileDisposeRow = CType(Me.NewRow, eaMobileDisposeRow)
            ' An asset number longer than 50 characters makes this assignment throw, because of
            ' the column's MaxLength.
            rowTodeaMobileDisposeRow("MobileDisposeAssetNo") = mobileDisposeAssetNo
            rowTodeaMobileDisposeRow("ReasonID") = reasonID
            Me.Rows.Add(rowTodeaMobileDisposeRow)
            Return rowTodeaMobileDisposeRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByMobileDisposeID(ByVal mobileDisposeID As Long) As eaMobileDisposeRow
            ' Searches on the primary key set in InitClass and returns Nothing when no row
            ' matches. For example, right after the first AddeaMobileDisposeRow,
            ' FindByMobileDisposeID(-1) returns that row.
            Return CType(Me.Rows.Find(New Object(0) {mobileDisposeID}), eaMobileDisposeRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            ' Looks the columns up by name. A missing name leaves its field Nothing, and the
            ' matching typed row property then fails.
            Me.columnMobileDisposeID = MyBase.Columns("MobileDisposeID")
            Me.columnMobileDisposeAssetNo = MyBase.Columns("MobileDisposeAssetNo")
            Me.columnReasonID = MyBase.Columns("ReasonID")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub InitClass()
            ' Int64 key column: non-null, unique and auto-incremented. InitClass later makes it
            ' the primary key that Find uses.
            Me.columnMobileDisposeID = New System.Data.DataColumn("MobileDisposeID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnMobileDisposeID.AllowDBNull = False
            Me.columnMobileDisposeID.Caption = "Mobile Dispose ID"
            Me.columnMobileDisposeID.Unique = True
            Me.columnMobileDisposeID.AutoIncrement = True
            ' Seed -1 with step -1 gives new rows negative temporary keys, -1, -2, -3 and so on,
            ' counting away from zero.
            Me.columnMobileDisposeID.AutoIncrementSeed = -1
            Me.columnMobileDisposeID.AutoIncrementStep = -1
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileDisposeID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnMobileDisposeID.ExtendedProperties.Add("IsKey", "true")
            Me.columnMobileDisposeID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileDisposeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Description", "Mobile Dispose ID")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Length", "12")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileDisposeID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMobileDisposeID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMobileDisposeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileDisposeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileDisposeID.ExtendedProperties.Add("Deklarit.InternalName", "MobileDisposeID")
            MyBase.Columns.Add(Me.columnMobileDisposeID)
            Me.columnMobileDisposeAssetNo = New System.Data.DataColumn("MobileDisposeAssetNo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnMobileDisposeAssetNo.AllowDBNull = False
            Me.columnMobileDisposeAssetNo.Caption = "Mobile Dispose Asset No"
            ' Assigning a value longer than 50 characters throws.
            Me.columnMobileDisposeAssetNo.MaxLength = 50
            ' A new row holds DBNull here until a value is assigned. Because AllowDBNull is False,
            ' adding such a row to the table throws NoNullAllowedException.
            Me.columnMobileDisposeAssetNo.DefaultValue = Convert.DBNull
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Description", "Mobile Dispose Asset No")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Length", "50")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileDisposeAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "MobileDisposeAssetNo")
            MyBase.Columns.Add(Me.columnMobileDisposeAssetNo)
            Me.columnReasonID = New System.Data.DataColumn("ReasonID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnReasonID.AllowDBNull = False
            Me.columnReasonID.Caption = "Reason ID"
            ' Same rule as the asset number: ReasonID must be assigned before the row can be
            ' added.
            Me.columnReasonID.DefaultValue = Convert.DBNull
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnReasonID.ExtendedProperties.Add("IsKey", "false")
            Me.columnReasonID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnReasonID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnReasonID.ExtendedProperties.Add("Description", "Reason ID")
            Me.columnReasonID.ExtendedProperties.Add("Length", "12")
            Me.columnReasonID.ExtendedProperties.Add("Decimals", "0")
            Me.columnReasonID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnReasonID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnReasonID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnReasonID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnReasonID.ExtendedProperties.Add("Deklarit.InternalName", "ReasonID")
            MyBase.Columns.Add(Me.columnReasonID)
            ' The single-column key is required for Rows.Find in FindByMobileDisposeID; it also
            ' enforces uniqueness alongside Unique.
            Me.PrimaryKey = New System.Data.DataColumn() {Me.columnMobileDisposeID}
            ' Table-level string pairs written into the schema with the table; this file never
            ' reads them.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "eaMobileDispose")
            Me.ExtendedProperties.Add("Description", "eaMobileDispose")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.DefaultSortString", "")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so plain RowChanged subscribers hear of a change before
            ' typed ones. The null check skips building event args when nobody subscribed to the
            ' typed event.
            MyBase.OnRowChanged(e)
            If (Not (Me.eaMobileDisposeRowChangedEvent) Is Nothing) Then
                RaiseEvent eaMobileDisposeRowChanged(Me, New eaMobileDisposeRowChangeEvent(CType(e.Row, eaMobileDisposeRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Same order and guard as OnRowChanged. Exceptions thrown by a subscriber here
            ' propagate out of the change that triggered the event.
            MyBase.OnRowChanging(e)
            If (Not (Me.eaMobileDisposeRowChangingEvent) Is Nothing) Then
                RaiseEvent eaMobileDisposeRowChanging(Me, New eaMobileDisposeRowChangeEvent(CType(e.Row, eaMobileDisposeRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Same pattern for deletions. The row passed along is already marked Deleted, so
            ' reading its current values throws.
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaMobileDisposeRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaMobileDisposeRowDeleted(Me, New eaMobileDisposeRowChangeEvent(CType(e.Row, eaMobileDisposeRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Raised before the delete takes effect, so subscribers can still read the row's
            ' current values.
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaMobileDisposeRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaMobileDisposeRowDeleting(Me, New eaMobileDisposeRowChangeEvent(CType(e.Row, eaMobileDisposeRow), e.Action))
            End If
        End Sub


    End Class


    ''' <summary>
    ''' Typed row whose properties read and write through the owning table's cached column fields.
    ''' Reading a row marked Deleted throws, as with any DataRow.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class eaMobileDisposeRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Cached once, at construction; a row stays with the table that built it, so this
        ''' reference does not change.
        ''' </summary>
        Private tableeaMobileDispose As eaMobileDisposeDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because only NewRowFromBuilder of the typed table constructs these
            ' rows.
            Me.tableeaMobileDispose = CType(Me.Table, eaMobileDisposeDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MobileDisposeID() As Long
            Get
                ' Unlike the other two getters there is no Try here, so a DBNull value surfaces as
                ' a plain InvalidCastException from the conversion.
                Return CType(Me(Me.tableeaMobileDispose.MobileDisposeIDColumn), Long)
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaMobileDispose.MobileDisposeIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMobileDisposeIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileDispose.MobileDisposeIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MobileDisposeAssetNo() As String
            Get
                Try
                    ' Converting DBNull to String throws InvalidCastException, which is rethrown
                    ' as StrongTypingException. Call IsMobileDisposeAssetNoNull first to avoid it.
                    Return CType(Me(Me.tableeaMobileDispose.MobileDisposeAssetNoColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value MobileDisposeAssetNo because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaMobileDispose.MobileDisposeAssetNoColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMobileDisposeAssetNoNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileDispose.MobileDisposeAssetNoColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMobileDisposeAssetNoNull()
            ' Because the column disallows nulls, this null is rejected once the row is in the
            ' table or is added to it.
            Me(Me.tableeaMobileDispose.MobileDisposeAssetNoColumn) = Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ReasonID() As Long
            Get
                Try
                    ' Same DBNull translation as MobileDisposeAssetNo: check IsReasonIDNull first
                    ' to avoid the StrongTypingException.
                    Return CType(Me(Me.tableeaMobileDispose.ReasonIDColumn), Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value ReasonID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaMobileDispose.ReasonIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsReasonIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileDispose.ReasonIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetReasonIDNull()
            ' Subject to the same non-null rule as SetMobileDisposeAssetNoNull.
            Me(Me.tableeaMobileDispose.ReasonIDColumn) = Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Immutable carrier built by the table's On* overrides. It captures the row and the
    ''' DataRowAction at the moment the event is raised.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class eaMobileDisposeRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As eaMobileDisposeRow

        Private eventAction As System.Data.DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As eaMobileDisposeRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As eaMobileDisposeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

End Class

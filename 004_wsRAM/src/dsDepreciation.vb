' Defines a typed DataSet that holds one table of asset depreciation rows, each with fourteen
' columns that refuse nulls and together form the table's primary key. The outer dataset builds or
' restores its single table and caches it in a field. It rebinds that field, and the table's
' column fields, when tables are removed, when the dataset is cloned, and when it is read back
' from XML or a serialization stream. The nested table class creates the columns and key, offers
' typed add, find and remove methods, and re-raises the base row events with typed arguments. Rows
' read and write through the column objects cached on the owning table, so InitClass or InitVars
' must have bound those fields before any row property is used. The two schema provider methods
' add the dataset's XML schema to a schema set unless a byte-identical schema for the same
' namespace is already there.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsDepreciation"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsDepreciation
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the single table. InitClass sets it on construction and InitVars
    ''' refreshes it; it becomes Nothing once no table named dtDepreciation remains in Tables.
    ''' </summary>
    Private tabledtDepreciation As dtDepreciationDataTable
    
    ''' <summary>
    ''' Backs the SchemaSerializationMode override and starts as IncludeSchema, so the schema
    ''' travels with serialized data unless a caller changes it.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit, then subscribes SchemaChanged to both the
    ''' table and relation collections so the cached table field is refreshed after any later
    ''' removal.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has added the table, and SchemaChanged
        ' reacts only to removals, so the initial Add causes no rebinding.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Restores the dataset from serialization info by one of two paths, chosen by whether the
    ''' stream was written in binary form.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing False keeps the base constructor from building the schema, since the code below
        ' does that itself on the XML path.
        MyBase.New(info, context, false)
        ' In the binary case InitVars(False) refreshes only the cached table field and leaves the
        ' column fields to the table's own serialization constructor, which calls InitVars itself.
        ' The handlers are attached before the early return, so the XML steps below are skipped.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The XML path needs the schema text stored under the XmlSchema key, and GetValue throws
        ' if that entry is absent.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first parsed into a scratch DataSet so that the typed
        ' table class, rather than a plain DataTable, is what this dataset holds before the merge.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("dtDepreciation")) Is Nothing) Then
                ' This constructor copies only table-level settings and creates no columns; the
                ' columns arrive through the Merge below.
                MyBase.Tables.Add(New dtDepreciationDataTable(ds.Tables("dtDepreciation")))
            End If
            ' Dataset-level settings are taken from the parsed schema so the restored instance
            ' matches what was written rather than the base class defaults.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings the parsed table's columns into the typed
            ' table added above, and InitVars then binds the column fields to those merged
            ' columns.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Otherwise the schema text is read straight into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, because the data must fit the
        ' columns just created.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the single table; it returns Nothing after that table has been removed from
    ''' Tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtDepreciation() As dtDepreciationDataTable
        Get
            Return Me.tabledtDepreciation
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden to store the mode in the field above; Clone copies it so a copy serializes the
    ''' same way.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Redeclared with Hidden designer visibility so designers skip the collection; it still
    ''' returns the same base collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Called by the base DataSet when the derived schema must be rebuilt. It runs the same setup
    ''' as the public constructor but does not attach the removal handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Produces a typed copy whose cached fields refer to its own objects.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone yields a dsDepreciation; InitVars rebinds its cached table field and that
        ' table's column fields so they reference the clone's own table and columns.
        Dim cln As dsDepreciation = CType(MyBase.Clone,dsDepreciation)
        cln.InitVars
        ' The mode lives in a private field, so it is copied explicitly.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False for tables and relations keeps designers from writing them out, since
    ''' InitClass already defines the schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads XML written through the XmlSerializer path, using the same two branches as the
    ''' serialization constructor.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties this instance so the typed table added next does not collide with an
            ' existing table of the same name. Removing that table also fires SchemaChanged, which
            ' leaves the cached field Nothing until InitVars runs at the end.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("dtDepreciation")) Is Nothing) Then
                MyBase.Tables.Add(New dtDepreciationDataTable(ds.Tables("dtDepreciation")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an inline schema the reader is consumed directly, and InitVars is still
            ' needed to bind the fields to whatever tables ReadXml produced.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Round-trips the dataset's schema through an in-memory stream to obtain an XmlSchema object;
    ''' both schema provider methods rely on this.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required, because otherwise the reader would start at the end of the
        ' written schema and find nothing.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Shorthand that rebinds both the cached table field and the table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks the table up by name. A missing name yields Nothing, so the field becomes Nothing, and
    ''' the null check then skips the column rebinding. Passing False skips the column rebinding for
    ''' callers where the table has already bound its own columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tabledtDepreciation = CType(MyBase.Tables("dtDepreciation"),dtDepreciationDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtDepreciation) Is Nothing) Then
                Me.tabledtDepreciation.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets dataset-wide properties and creates the one typed table. With EnforceConstraints set to
    ''' True, the table's fourteen-column key is checked whenever rows are added or changed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsDepreciation"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsDepreciation.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledtDepreciation = New dtDepreciationDataTable()
        MyBase.Tables.Add(Me.tabledtDepreciation)
    End Sub
    
    ''' <summary>
    ''' Returns False, which keeps the dtDepreciation property out of designer serialization under
    ''' the ShouldSerialize naming pattern.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtDepreciation() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Acts only on removals. After a table or relation is removed, InitVars looks the table up by
    ''' name again so the cached field never keeps pointing at a table that has left the dataset;
    ''' adds and refreshes are ignored.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Supplies the XmlSerializer schema for this type. The returned complex type is a sequence
    ''' holding one wildcard element in the dataset's namespace, and as a side effect the dataset's
    ''' full schema is added to the schema set.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is created only to read its namespace and schema.
        Dim ds As dsDepreciation = New dsDepreciation()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' When the set already holds schemas for the same target namespace, each is compared byte
        ' for byte with this one. A match means the schema was added earlier, so the type is
        ' returned without adding a duplicate.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) discards the previous candidate, so leftover bytes from a
                    ' longer schema cannot pad a shorter one written next.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Equal length is a cheap precheck: two 1200-byte schemas pass it and are then
                    ' read in step, while lengths of 1200 and 1180 skip the byte comparison
                    ' entirely.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop body is empty because the condition itself advances both
                        ' streams by one byte per test; it ends either at the end of s1 or at the
                        ' first mismatch.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 means every byte matched. After a mismatch at
                        ' zero-based byte 500 of 1200, Position is 501, so the loop moves on to
                        ' the next candidate.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Both streams are closed on every exit, including the early Return from inside
                ' the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no identical schema was found, including when the namespace was not in the
        ' set at all.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events that the table raises.
    ''' </summary>
    Public Delegate Sub dtDepreciationRowChangeEventHandler(ByVal sender As Object, ByVal e As dtDepreciationRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class dtDepreciationDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtDepreciationRow)
        
        ''' <summary>
        ''' Column fields are set by InitClass for a new table and by InitVars after cloning,
        ''' deserialization or a merge. Row properties read through them, so they must point at
        ''' columns in this table's own Columns collection.
        ''' </summary>
        Private columnAssetID As Global.System.Data.DataColumn
        
        Private columnAssetNo As Global.System.Data.DataColumn
        
        Private columnAssetTypeDescription As Global.System.Data.DataColumn
        
        Private columnAssetCategoryDescription As Global.System.Data.DataColumn
        
        Private columnGLCode As Global.System.Data.DataColumn
        
        Private columnDepreciationBeginDate As Global.System.Data.DataColumn
        
        Private columnDepreciationPurchaseDate As Global.System.Data.DataColumn
        
        Private columnDepreciationLastDepreciationDate As Global.System.Data.DataColumn
        
        Private columnDepreciationPurchaseCost As Global.System.Data.DataColumn
        
        Private columnDepreciationSalvageValue As Global.System.Data.DataColumn
        
        Private columnDepreciationPeriod As Global.System.Data.DataColumn
        
        Private columnDepreciationCurrentValue As Global.System.Data.DataColumn
        
        Private columnDepreciationDateByMonth As Global.System.Data.DataColumn
        
        Private columnDepreciationValueByMonth As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates an empty table named dtDepreciation with all fourteen columns and the composite
        ''' key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtDepreciation"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings, but no columns or rows, from a table parsed from XML. The
        ''' source table must belong to a DataSet, because its settings are compared against that
        ''' dataset's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the source
            ' dataset's values, so a table that inherited them keeps inheriting from whichever
            ' dataset it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names through ToString.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the columns from the stream, and InitVars then binds the
        ''' fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Each column property returns the cached column object. After the copy constructor they
        ''' stay Nothing until InitVars runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetTypeDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetTypeDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AssetCategoryDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAssetCategoryDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GLCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGLCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationBeginDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationBeginDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationPurchaseDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationPurchaseDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationLastDepreciationDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationLastDepreciationDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationPurchaseCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationPurchaseCost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationSalvageValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationSalvageValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationPeriodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationPeriod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationCurrentValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationCurrentValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationDateByMonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationDateByMonth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepreciationValueByMonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepreciationValueByMonth
            End Get
        End Property
        
        ''' <summary>
        ''' Same as Rows.Count, so rows marked Deleted but not yet accepted are still counted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the base row at the given position; an index outside 0 to Count - 1 throws from
        ''' the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtDepreciationRow
            Get
                Return CType(Me.Rows(index),dtDepreciationRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Each of the four typed events is raised by the matching On override below, after the
        ''' base class has raised its untyped event.
        ''' </summary>
        Public Event dtDepreciationRowChanging As dtDepreciationRowChangeEventHandler
        
        Public Event dtDepreciationRowChanged As dtDepreciationRowChangeEventHandler
        
        Public Event dtDepreciationRowDeleting As dtDepreciationRowChangeEventHandler
        
        Public Event dtDepreciationRowDeleted As dtDepreciationRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row built by NewdtDepreciationRow. It throws if any column is still null, because
        ''' no column allows nulls, or if all fourteen values equal those of an existing row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtDepreciationRow(ByVal row As dtDepreciationRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one call, and returns the new row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtDepreciationRow( _
                    ByVal AssetID As Long,  _
                    ByVal AssetNo As String,  _
                    ByVal AssetTypeDescription As String,  _
                    ByVal AssetCategoryDescription As String,  _
                    ByVal GLCode As String,  _
                    ByVal DepreciationBeginDate As Date,  _
                    ByVal DepreciationPurchaseDate As Date,  _
                    ByVal DepreciationLastDepreciationDate As Date,  _
                    ByVal DepreciationPurchaseCost As Double,  _
                    ByVal DepreciationSalvageValue As Double,  _
                    ByVal DepreciationPeriod As Integer,  _
                    ByVal DepreciationCurrentValue As Double,  _
                    ByVal DepreciationDateByMonth As Date,  _
                    ByVal DepreciationValueByMonth As Double) As dtDepreciationRow
            Dim rowdtDepreciationRow As dtDepreciationRow = CType(Me.NewRow,dtDepreciationRow)
            ' ItemArray assigns by position, so the array order must match the column order
            ' created in InitClass. Swapping, for example, the two Double values for purchase cost
            ' and salvage value would store each in the other's column without any error.
            Dim columnValuesArray() As Object = New Object() {AssetID, AssetNo, AssetTypeDescription, AssetCategoryDescription, GLCode, DepreciationBeginDate, DepreciationPurchaseDate, DepreciationLastDepreciationDate, DepreciationPurchaseCost, DepreciationSalvageValue, DepreciationPeriod, DepreciationCurrentValue, DepreciationDateByMonth, DepreciationValueByMonth}
            rowdtDepreciationRow.ItemArray = columnValuesArray
            ' Rows.Add enforces the composite key and the non-null rule, so an exact duplicate of
            ' an existing row throws here and is not added.
            Me.Rows.Add(rowdtDepreciationRow)
            Return rowdtDepreciationRow
        End Function
        
        ''' <summary>
        ''' Looks up a row by the primary key, which spans all fourteen columns, so every value must
        ''' match exactly and in key order. A row stored with DepreciationValueByMonth 100.5 is not
        ''' found by a call passing 100.0, and the call then returns Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByAssetIDAssetNoAssetTypeDescriptionAssetCategoryDescriptionGLCodeDepreciationBeginDateDepreciationPurchaseDateDepreciationLastDepreciationDateDepreciationPurchaseCostDepreciationSalvageValueDepreciationPeriodDepreciationCurrentValueDepreciationDateByMonthDepreciationValueByMonth( _
                    ByVal AssetID As Long,  _
                    ByVal AssetNo As String,  _
                    ByVal AssetTypeDescription As String,  _
                    ByVal AssetCategoryDescription As String,  _
                    ByVal GLCode As String,  _
                    ByVal DepreciationBeginDate As Date,  _
                    ByVal DepreciationPurchaseDate As Date,  _
                    ByVal DepreciationLastDepreciationDate As Date,  _
                    ByVal DepreciationPurchaseCost As Double,  _
                    ByVal DepreciationSalvageValue As Double,  _
                    ByVal DepreciationPeriod As Integer,  _
                    ByVal DepreciationCurrentValue As Double,  _
                    ByVal DepreciationDateByMonth As Date,  _
                    ByVal DepreciationValueByMonth As Double) As dtDepreciationRow
            Return CType(Me.Rows.Find(New Object() {AssetID, AssetNo, AssetTypeDescription, AssetCategoryDescription, GLCode, DepreciationBeginDate, DepreciationPurchaseDate, DepreciationLastDepreciationDate, DepreciationPurchaseCost, DepreciationSalvageValue, DepreciationPeriod, DepreciationCurrentValue, DepreciationDateByMonth, DepreciationValueByMonth}),dtDepreciationRow)
        End Function
        
        ''' <summary>
        ''' The base clone copies the schema into a new instance from CreateInstance, and InitVars
        ''' then points the clone's column fields at the clone's own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtDepreciationDataTable = CType(MyBase.Clone,dtDepreciationDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets base methods such as Clone produce this typed table instead of a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtDepreciationDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds each column field by name. A name missing from Columns leaves that field
        ''' Nothing, and the row property for that column then has no column to read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnAssetID = MyBase.Columns("AssetID")
            Me.columnAssetNo = MyBase.Columns("AssetNo")
            Me.columnAssetTypeDescription = MyBase.Columns("AssetTypeDescription")
            Me.columnAssetCategoryDescription = MyBase.Columns("AssetCategoryDescription")
            Me.columnGLCode = MyBase.Columns("GLCode")
            Me.columnDepreciationBeginDate = MyBase.Columns("DepreciationBeginDate")
            Me.columnDepreciationPurchaseDate = MyBase.Columns("DepreciationPurchaseDate")
            Me.columnDepreciationLastDepreciationDate = MyBase.Columns("DepreciationLastDepreciationDate")
            Me.columnDepreciationPurchaseCost = MyBase.Columns("DepreciationPurchaseCost")
            Me.columnDepreciationSalvageValue = MyBase.Columns("DepreciationSalvageValue")
            Me.columnDepreciationPeriod = MyBase.Columns("DepreciationPeriod")
            Me.columnDepreciationCurrentValue = MyBase.Columns("DepreciationCurrentValue")
            Me.columnDepreciationDateByMonth = MyBase.Columns("DepreciationDateByMonth")
            Me.columnDepreciationValueByMonth = MyBase.Columns("DepreciationValueByMonth")
        End Sub
        
        ''' <summary>
        ''' Creates the fourteen columns as XML elements, in the order that the add and find methods
        ''' rely on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnAssetID = New Global.System.Data.DataColumn("AssetID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetID)
            Me.columnAssetNo = New Global.System.Data.DataColumn("AssetNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetNo)
            Me.columnAssetTypeDescription = New Global.System.Data.DataColumn("AssetTypeDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetTypeDescription)
            Me.columnAssetCategoryDescription = New Global.System.Data.DataColumn("AssetCategoryDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAssetCategoryDescription)
            Me.columnGLCode = New Global.System.Data.DataColumn("GLCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGLCode)
            Me.columnDepreciationBeginDate = New Global.System.Data.DataColumn("DepreciationBeginDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationBeginDate)
            Me.columnDepreciationPurchaseDate = New Global.System.Data.DataColumn("DepreciationPurchaseDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationPurchaseDate)
            Me.columnDepreciationLastDepreciationDate = New Global.System.Data.DataColumn("DepreciationLastDepreciationDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationLastDepreciationDate)
            Me.columnDepreciationPurchaseCost = New Global.System.Data.DataColumn("DepreciationPurchaseCost", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationPurchaseCost)
            Me.columnDepreciationSalvageValue = New Global.System.Data.DataColumn("DepreciationSalvageValue", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationSalvageValue)
            Me.columnDepreciationPeriod = New Global.System.Data.DataColumn("DepreciationPeriod", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationPeriod)
            Me.columnDepreciationCurrentValue = New Global.System.Data.DataColumn("DepreciationCurrentValue", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationCurrentValue)
            Me.columnDepreciationDateByMonth = New Global.System.Data.DataColumn("DepreciationDateByMonth", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationDateByMonth)
            Me.columnDepreciationValueByMonth = New Global.System.Data.DataColumn("DepreciationValueByMonth", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepreciationValueByMonth)
            ' The True argument also makes this all-column unique constraint the primary key,
            ' which Rows.Find searches and which rejects a row identical in all fourteen values to
            ' another. Two rows that differ only in DepreciationDateByMonth are both allowed.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnAssetID, Me.columnAssetNo, Me.columnAssetTypeDescription, Me.columnAssetCategoryDescription, Me.columnGLCode, Me.columnDepreciationBeginDate, Me.columnDepreciationPurchaseDate, Me.columnDepreciationLastDepreciationDate, Me.columnDepreciationPurchaseCost, Me.columnDepreciationSalvageValue, Me.columnDepreciationPeriod, Me.columnDepreciationCurrentValue, Me.columnDepreciationDateByMonth, Me.columnDepreciationValueByMonth}, true))
            ' Nulls are refused in every column, so a new row must have every value set before it
            ' is added.
            Me.columnAssetID.AllowDBNull = false
            Me.columnAssetNo.AllowDBNull = false
            Me.columnAssetTypeDescription.AllowDBNull = false
            Me.columnAssetCategoryDescription.AllowDBNull = false
            Me.columnGLCode.AllowDBNull = false
            Me.columnDepreciationBeginDate.AllowDBNull = false
            Me.columnDepreciationPurchaseDate.AllowDBNull = false
            Me.columnDepreciationLastDepreciationDate.AllowDBNull = false
            Me.columnDepreciationPurchaseCost.AllowDBNull = false
            Me.columnDepreciationSalvageValue.AllowDBNull = false
            Me.columnDepreciationPeriod.AllowDBNull = false
            Me.columnDepreciationCurrentValue.AllowDBNull = false
            Me.columnDepreciationDateByMonth.AllowDBNull = false
            Me.columnDepreciationValueByMonth.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row whose columns start out null; it joins the table only when
        ''' passed to AdddtDepreciationRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtDepreciationRow() As dtDepreciationRow
            Return CType(Me.NewRow,dtDepreciationRow)
        End Function
        
        ''' <summary>
        ''' The base table calls this whenever it creates a row, so every row in Rows is a
        ''' dtDepreciationRow and the casts elsewhere hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtDepreciationRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports the typed row class to the base table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtDepreciationRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, and then the typed event receives the same row and action
        ''' wrapped in a dtDepreciationRowChangeEvent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent dtDepreciationRowChanged(Me, New dtDepreciationRowChangeEvent(CType(e.Row,dtDepreciationRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Follows the same order for the notification raised before a change is committed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent dtDepreciationRowChanging(Me, New dtDepreciationRowChangeEvent(CType(e.Row,dtDepreciationRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent dtDepreciationRowDeleted(Me, New dtDepreciationRowChangeEvent(CType(e.Row,dtDepreciationRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Deleting fires before the row is marked deleted and Deleted fires after; both keep the
        ''' base-then-typed order used above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent dtDepreciationRowDeleting(Me, New dtDepreciationRowChangeEvent(CType(e.Row,dtDepreciationRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely instead of marking it Deleted,
        ''' so the row's change state records no deletion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtDepreciationRow(ByVal row As dtDepreciationRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XmlSerializer schema for the table serialized on its own. It allows an
        ''' optional, repeatable element from the XML Schema namespace, then one required element
        ''' from the diffgram namespace, plus fixed attributes naming the dataset namespace and the
        ''' table type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsDepreciation = New dsDepreciation()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue as MaxOccurs lets the first wildcard repeat without limit, and
            ' MinOccurs 0 makes it optional.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one element from the
            ' diffgram namespace.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixed values tie the type to this dataset's namespace and to the typed table name.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "dtDepreciationDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' Repeats the dataset-level check: adding the schema is skipped when a byte-identical
            ' schema for the same target namespace is already in the set.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Added only when no identical schema was found.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dtDepreciationRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cached once in the constructor so the property accessors need no
        ''' cast on each call.
        ''' </summary>
        Private tabledtDepreciation As dtDepreciationDataTable
        
        ''' <summary>
        ''' Rows are created through the table's NewRowFromBuilder, which passes the builder in.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtDepreciation = CType(Me.Table,dtDepreciationDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetID() As Long
            Get
                ' Each getter casts the stored value to its column type. Reading a column that
                ' still holds DBNull, as on a fresh row from NewdtDepreciationRow, throws
                ' InvalidCastException.
                Return CType(Me(Me.tabledtDepreciation.AssetIDColumn),Long)
            End Get
            Set
                ' Setters go through the indexer, so the value is converted to the column type. In
                ' a row already in the table, the key and null rules are checked at once and the
                ' table's row events fire.
                Me(Me.tabledtDepreciation.AssetIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetNo() As String
            Get
                Return CType(Me(Me.tabledtDepreciation.AssetNoColumn),String)
            End Get
            Set
                Me(Me.tabledtDepreciation.AssetNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetTypeDescription() As String
            Get
                Return CType(Me(Me.tabledtDepreciation.AssetTypeDescriptionColumn),String)
            End Get
            Set
                Me(Me.tabledtDepreciation.AssetTypeDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AssetCategoryDescription() As String
            Get
                Return CType(Me(Me.tabledtDepreciation.AssetCategoryDescriptionColumn),String)
            End Get
            Set
                Me(Me.tabledtDepreciation.AssetCategoryDescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GLCode() As String
            Get
                Return CType(Me(Me.tabledtDepreciation.GLCodeColumn),String)
            End Get
            Set
                Me(Me.tabledtDepreciation.GLCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationBeginDate() As Date
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationBeginDateColumn),Date)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationBeginDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationPurchaseDate() As Date
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationPurchaseDateColumn),Date)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationPurchaseDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationLastDepreciationDate() As Date
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationLastDepreciationDateColumn),Date)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationLastDepreciationDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationPurchaseCost() As Double
            Get
                ' Double columns take part in the exact-match key, so a cost computed by
                ' arithmetic may not equal a literal passed to the find method.
                Return CType(Me(Me.tabledtDepreciation.DepreciationPurchaseCostColumn),Double)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationPurchaseCostColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationSalvageValue() As Double
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationSalvageValueColumn),Double)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationSalvageValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationPeriod() As Integer
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationPeriodColumn),Integer)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationPeriodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationCurrentValue() As Double
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationCurrentValueColumn),Double)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationCurrentValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationDateByMonth() As Date
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationDateByMonthColumn),Date)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationDateByMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepreciationValueByMonth() As Double
            Get
                Return CType(Me(Me.tabledtDepreciation.DepreciationValueByMonthColumn),Double)
            End Get
            Set
                Me(Me.tabledtDepreciation.DepreciationValueByMonthColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtDepreciationRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Holds the row and action passed in by the table's On overrides; only getters are
        ''' exposed, so neither can change after construction.
        ''' </summary>
        Private eventRow As dtDepreciationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Wraps the typed row and the base action for the typed events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtDepreciationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtDepreciationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction from the base event, such as Add, Change or Delete.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class

' A typed DataSet that holds one table, xCompanies, with a single Long column, CompanyID, and that
' supplies typed row and event-argument classes for it. Construction, Clone, XML reading and both
' deserialization paths first build or rebuild the schema. They then call InitVars, which rebinds
' the cached table field here and the cached column field in the table to the objects the base
' collections actually hold. Typed rows read their column through the owning table's
' CompanyIDColumn, so that column field must be bound before rows are read. The table re-raises
' base row events as typed events carrying xCompaniesRowChangeEvent.
Option Strict Off
Option Explicit On

<System.Serializable()> _
Public Class sCompaniesDataSet
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the xCompanies table in MyBase.Tables, set by InitClassBase and re-read
    ''' by InitVars; it is Nothing when no table of that name is present.
    ''' </summary>
    Private tablexCompanies As xCompaniesDataTable
    ''' <summary>
    ''' Backing field for the overridden SchemaSerializationMode property, starting as
    ''' IncludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xCompanies() As xCompaniesDataTable
        Get
            ' Returns the cached field rather than looking the table up, so it reflects the last
            ' InitClassBase or InitVars call.
            Return Me.tablexCompanies
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        ' InitClass runs between BeginInit and EndInit, and the handlers are attached only
        ' afterwards, so adding the table in InitClassBase raises no SchemaChanged call.
        Me.BeginInit()
        Me.InitClass()
        ' One handler instance serves both collections; SchemaChanged acts only on Remove actions.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal Value As SchemaSerializationMode)
            Me._schemaSerializationMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to hide the collection from designer serialization; it returns the same base
    ''' collection, as Relations below does.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Shadowed to declare a designer default of True; get and set pass straight through to the
    ''' base property.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal Value As Boolean)
            MyBase.EnforceConstraints = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds only the base schema (name, namespace and table), so the extended properties that
    ''' InitClass adds are not created on this path.
    ''' </summary>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As DataSet
        ' InitVars rebinds the copy's cached table and column fields to the objects in the clone's
        ' own collections.
        Dim cln As sCompaniesDataSet = CType(MyBase.Clone, sCompaniesDataSet)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here, in ShouldSerializeRelations and in ShouldSerializexCompanies keeps the
    ''' designer from writing out collections that the constructor recreates.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializexCompanies() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' With an included schema, the XML is first read into a plain DataSet. A typed table copying
    ''' the source table's settings is added, the set-level settings are copied, and Merge brings in
    ''' the rows plus any extra tables or columns.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema Then
            ' Reset empties this set, so adding the new xCompanies table cannot clash with an
            ' existing one of the same name; the cached field stays stale until InitVars at the
            ' end.
            Me.Reset()
            Dim ds As New DataSet()
            ds.ReadXml(reader)
            If Not ds.Tables("xCompanies") Is Nothing Then
                MyBase.Tables.Add(New xCompaniesDataTable(ds.Tables("xCompanies")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge matches tables by name, so rows from the plain xCompanies table land in the
            ' typed table added above; for example, an extra table "Other" in the XML is created
            ' here as a plain DataTable because of MissingSchemaAction.Add.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Reads into this instance directly, keeping the extended properties that InitClass
            ' added.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Writes the schema into memory, rewinds to position 0 so the reader starts at the first byte
    ''' rather than at the end, and parses it back into an XmlSchema object.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Same as InitVars(True): rebinds the set's table field and also the table's column field.
    ''' </summary>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' When no xCompanies table exists, the field becomes Nothing and table-level rebinding is
    ''' skipped; a table of that name that is not an xCompaniesDataTable makes the cast throw
    ''' InvalidCastException.
    ''' </summary>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablexCompanies = CType(MyBase.Tables("xCompanies"), xCompaniesDataTable)
        If initTable Then
            If Not Me.tablexCompanies Is Nothing Then
                Me.tablexCompanies.InitVars()
            End If
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Add and Refresh actions are ignored, so only removals refresh the cached fields.
        If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Builds a throwaway instance to obtain the schema, adds that schema to xs, and returns a
    ''' complex type whose sequence holds one wildcard element in this set's namespace.
    ''' </summary>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As New sCompaniesDataSet()
        Dim type As New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any As New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Delegate shared by the four typed row events of xCompaniesDataTable.
    ''' </summary>
    Public Delegate Sub xCompaniesRowChangeEventHandler(ByVal sender As Object, ByVal e As xCompaniesRowChangeEvent)

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Passing False tells the base DataSet not to build the schema, so this constructor builds
        ' it.
        MyBase.New(info, context, False)
        ' In binary form the base has already restored the tables, so only the set's table field
        ' is bound; InitVars(False) leaves the table's column field untouched.
        If (MyBase.IsBinarySerialized(info, context) = True) Then
            InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as XML text under the "XmlSchema" key; the IncludeSchema branch
        ' mirrors ReadXmlSerializable but reads schema only, with no rows.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If (MyBase.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not (ds.Tables("xCompanies") Is Nothing) Then
                MyBase.Tables.Add(New xCompaniesDataTable(ds.Tables("xCompanies")))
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
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, so incoming values have columns to
        ' go into.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last so the schema building above does not trigger SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' InitClassBase plus set-level extended properties; ExtendedProperties rejects duplicate keys,
    ''' so running this twice on one instance throws.
    ''' </summary>
    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "sCompaniesDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2035")
        Me.ExtendedProperties.Add("DataSetName", "sCompaniesDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IsCompaniesDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "sCompanies")
        Me.ExtendedProperties.Add("ObjectDescription", "sCompanies")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "xCompanies")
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
    ''' The only place where a new typed table is created for the set; name and namespace are set
    ''' before the table is added.
    ''' </summary>
    Private Sub InitClassBase()
        Me.DataSetName = "sCompaniesDataSet"
        Me.Namespace = "http://www.tempuri.org/sCompanies"
        Me.tablexCompanies = New xCompaniesDataTable()
        MyBase.Tables.Add(Me.tablexCompanies)
    End Sub

    <System.Serializable()> _
    Public Class xCompaniesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Set by InitClass when the table builds its own schema, and by InitVars when the schema
        ''' comes from cloning or deserialization.
        ''' </summary>
        Private columnCompanyID As DataColumn

        ''' <summary>
        ''' TableName is assigned before InitClass, so the table is named when the column is added.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "xCompanies"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies settings from an untyped table read from XML; table.DataSet must not be Nothing.
        ''' CaseSensitive, Locale and Namespace are copied only where they differ from the source's
        ''' DataSet, so inherited values stay inherited. Columns are not copied here; they arrive
        ''' through Merge.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names.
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

        <System.ComponentModel.Browsable(False)> _
             Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' An index outside the rows throws from the Rows collection; the cast holds because
        ''' NewRowFromBuilder creates typed rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As xCompaniesRow
            Get
                Return CType(Me.Rows(index), xCompaniesRow)
            End Get
        End Property

        ''' <summary>
        ''' Enumerates the DataRow objects in Rows; they come out as xCompaniesRow only when cast.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As DataTable
            ' InitVars rebinds the clone's column field to the clone's own CompanyID column.
            Dim cln As xCompaniesDataTable = CType(MyBase.Clone, xCompaniesDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The row should come from NewxCompaniesRow on this table, since Rows.Add rejects a row
        ''' that belongs to another table.
        ''' </summary>
        Public Overloads Sub AddxCompaniesRow(ByVal row As xCompaniesRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewxCompaniesRow() As xCompaniesRow
            Return CType(Me.NewRow, xCompaniesRow)
        End Function

        ''' <summary>
        ''' This override makes every NewRow call on this table return an xCompaniesRow, which is
        ''' why the casts in Item and NewxCompaniesRow succeed.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As DataRow
            Return New xCompaniesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xCompaniesRow)
        End Function

        Public Sub RemovexCompaniesRow(ByVal row As xCompaniesRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' The sequence allows zero to unbounded elements from the XML Schema namespace
        ''' (Decimal.MaxValue stands for unbounded), then at least one diffgram element, both
        ''' processed laxly. Fixed attributes record the set's namespace and the table type name.
        ''' </summary>
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As New sCompaniesDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "xCompaniesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        ''' <summary>
        ''' The base restores the table, then InitVars binds the column field to the restored
        ''' CompanyID column.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property CompanyIDColumn() As DataColumn
            Get
                Return Me.columnCompanyID
            End Get
        End Property

        ''' <summary>
        ''' Raised from the On... overrides below only when at least one handler is attached.
        ''' </summary>
        Public Event xCompaniesRowChanged As xCompaniesRowChangeEventHandler
        Public Event xCompaniesRowChanging As xCompaniesRowChangeEventHandler
        Public Event xCompaniesRowDeleted As xCompaniesRowChangeEventHandler
        Public Event xCompaniesRowDeleting As xCompaniesRowChangeEventHandler

        ''' <summary>
        ''' Fills the new row through ItemArray with one value and adds it, which fires the changing
        ''' and changed events; AddxCompaniesRow(42) returns an attached row whose CompanyID is 42.
        ''' </summary>
        Public Overloads Function AddxCompaniesRow(ByVal companyID As Long) As xCompaniesRow
            Dim rowxCompaniesRow As xCompaniesRow = CType(Me.NewRow, xCompaniesRow)
            rowxCompaniesRow.ItemArray = New Object() {companyID}
            Me.Rows.Add(rowxCompaniesRow)
            Return rowxCompaniesRow
        End Function

        ''' <summary>
        ''' Binds by column name; the field becomes Nothing if the table has no CompanyID column.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnCompanyID = MyBase.Columns("CompanyID")
        End Sub

        Public Sub InitClass()
            ' A Long column with no expression, mapped as an XML element; calling InitClass again
            ' on the same table throws, because the column name would be duplicated.
            Me.columnCompanyID = New DataColumn("CompanyID", GetType(Long), "", System.Data.MappingType.Element)
            Me.columnCompanyID.Caption = "Company ID"
            ' A DBNull default means rows from NewxCompaniesRow start with a null CompanyID, and
            ' reading the CompanyID property then throws until a value is set.
            Me.columnCompanyID.DefaultValue = System.Convert.DBNull
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnCompanyID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnCompanyID.ExtendedProperties.Add("IsKey", "false")
            Me.columnCompanyID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnCompanyID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnCompanyID.ExtendedProperties.Add("Description", "Company ID")
            Me.columnCompanyID.ExtendedProperties.Add("Length", "12")
            Me.columnCompanyID.ExtendedProperties.Add("Decimals", "0")
            Me.columnCompanyID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnCompanyID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnCompanyID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnCompanyID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.InternalName", "CompanyID")
            MyBase.Columns.Add(Me.columnCompanyID)
            ' Table-level extended properties are added after the column, on the table rather than
            ' on the column.
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "sCompanies")
            Me.ExtendedProperties.Add("Description", "xCompanies")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub


        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handlers run first; the typed event follows, and its argument object is
            ' built only when a subscriber exists. The same pattern applies to the three overrides
            ' below.
            MyBase.OnRowChanged(e)
            If (Not Me.xCompaniesRowChangedEvent Is Nothing) Then
                RaiseEvent xCompaniesRowChanged(Me, New xCompaniesRowChangeEvent(CType(e.Row, xCompaniesRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not Me.xCompaniesRowChangingEvent Is Nothing) Then
                RaiseEvent xCompaniesRowChanging(Me, New xCompaniesRowChangeEvent(CType(e.Row, xCompaniesRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not Me.xCompaniesRowDeletedEvent Is Nothing) Then
                RaiseEvent xCompaniesRowDeleted(Me, New xCompaniesRowChangeEvent(CType(e.Row, xCompaniesRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not Me.xCompaniesRowDeletingEvent Is Nothing) Then
                RaiseEvent xCompaniesRowDeleting(Me, New xCompaniesRowChangeEvent(CType(e.Row, xCompaniesRow), e.Action))
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Typed row created only through NewRowFromBuilder, so its Table is an xCompaniesDataTable.
    ''' </summary>
    Public Class xCompaniesRow
        Inherits DataRow

        Private tablexCompanies As xCompaniesDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table once, so each property access goes through that table's
            ' column field.
            Me.tablexCompanies = CType(Me.Table, xCompaniesDataTable)
        End Sub

        Public Property CompanyID() As Long
            Get
                Try
                    ' Casting DBNull to Long throws InvalidCastException, which is rewrapped as
                    ' StrongTypingException; call IsCompanyIDNull first to avoid it.
                    Return CType(Me(Me.tablexCompanies.CompanyIDColumn), Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value CompanyID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tablexCompanies.CompanyIDColumn) = value
            End Set
        End Property

        Public Function IsCompanyIDNull() As Boolean
            Return Me.IsNull(Me.tablexCompanies.CompanyIDColumn)
        End Function

        Public Sub SetCompanyIDNull()
            ' The typed setter accepts only Long, so this is the typed way to store a null.
            Me(Me.tablexCompanies.CompanyIDColumn) = System.Convert.DBNull
        End Sub

    End Class

    ''' <summary>
    ''' Event arguments pairing the affected row with its DataRowAction; both values are fixed at
    ''' construction.
    ''' </summary>
    Public Class xCompaniesRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As xCompaniesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As xCompaniesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As xCompaniesRow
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

Option Strict Off
Option Explicit On

<Serializable()> _
Public Class xAddressTypesDataSet
    Inherits DataSet

    Private tablexAddressTypes As xAddressTypesDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xAddressTypes() As xAddressTypesDataTable
        Get
            Return Me.tablexAddressTypes
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        BeginInit()
        InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        EndInit()
    End Sub

    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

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

    <System.ComponentModel.DefaultValue(True)> _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        BeginInit()
        InitClassBase()
        EndInit()
    End Sub

    Public Overrides Function Clone() As Data.DataSet
        Dim cln As xAddressTypesDataSet = CType(MyBase.Clone, xAddressTypesDataSet)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializexAddressTypes() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema Then
            Me.Reset()
            Dim ds As New DataSet
            ds.ReadXml(reader)
            If ds.Tables("xAddressTypes") Is Nothing = False Then
                Tables.Add(New xAddressTypesDataTable(ds.Tables("xAddressTypes")))
            End If
            DataSetName = ds.DataSetName
            Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Locale = ds.Locale
            CaseSensitive = ds.CaseSensitive
            EnforceConstraints = ds.EnforceConstraints
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            InitVars()
        Else
            ReadXml(reader)
            InitVars()
        End If
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As New System.IO.MemoryStream
        WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        InitVars(True)
    End Sub

    Friend Sub InitVars(ByVal initTable As Boolean)
        Me.tablexAddressTypes = CType(Tables("xAddressTypes"), xAddressTypesDataTable)
        If initTable = True Then
            If Me.tablexAddressTypes Is Nothing = False Then
                Me.tablexAddressTypes.InitVars()
            End If
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If e.Action = ComponentModel.CollectionChangeAction.Remove Then
            InitVars()
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As New xAddressTypesDataSet
        Dim type As New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As New System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As New System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If IsBinarySerialized(info, context) = True Then
            InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
            AddHandler Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If ds.Tables("xAddressTypes") Is Nothing = False Then
                Tables.Add(New xAddressTypesDataTable(ds.Tables("xAddressTypes")))
            End If
            DataSetName = ds.DataSetName
            Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Locale = ds.Locale
            CaseSensitive = ds.CaseSensitive
            EnforceConstraints = ds.EnforceConstraints
            Merge(ds, False, System.Data.MissingSchemaAction.Add)
            InitVars()
        Else
            ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    Private Sub InitClass()
        InitClassBase()
        ExtendedProperties.Add("DataAdapterName", "xAddressTypesDataAdapter")
        ExtendedProperties.Add("BigImage", " ")
        ExtendedProperties.Add("SmallImage", " ")
        ExtendedProperties.Add("Image", " ")
        ExtendedProperties.Add("Deklarit.PermissionBaseId", "2014")
        ExtendedProperties.Add("DataSetName", "xAddressTypesDataSet")
        ExtendedProperties.Add("DataAdapterInterfaceName", "IxAddressTypesDataAdapter")
        ExtendedProperties.Add("ObjectName", "xAddressTypes")
        ExtendedProperties.Add("ObjectDescription", "xAddressTypes")
        ExtendedProperties.Add("ObjectType", "BusinessComponent")
        ExtendedProperties.Add("ObjectPath", "\BusinessComponents")
        ExtendedProperties.Add("NameSpace", "ZenlaRix")
        ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        ExtendedProperties.Add("CachePriority", "Medium")
        ExtendedProperties.Add("Deklarit.ShowGroupBy", "False")
        ExtendedProperties.Add("Deklarit.AddNewOptionToLowCardinality", "True")
        ExtendedProperties.Add("Deklarit.DescriptionAttribute", "")
        ExtendedProperties.Add("Deklarit.LowCardinality", "False")
    End Sub

    Private Sub InitClassBase()
        Me.DataSetName = "xAddressTypesDataSet"
        Me.Namespace = "http://www.tempuri.org/xAddressTypes"
        Me.tablexAddressTypes = New xAddressTypesDataTable()
        Me.Tables.Add(Me.tablexAddressTypes)
    End Sub

    <Serializable()> Public Class xAddressTypesDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Private columnAddressTypeID As DataColumn
        Private columnAddressTypeName As DataColumn
        Private columnAddressTypeShow As DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "xAddressTypes"
            BeginInit()
            InitClass()
            EndInit()
        End Sub

        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As xAddressTypesRow
            Get
                Return CType(Me.Rows(index), xAddressTypesRow)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As Data.DataTable
            Dim cln As xAddressTypesDataTable = CType(MyBase.Clone, xAddressTypesDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddxAddressTypesRow(ByVal row As xAddressTypesRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewxAddressTypesRow() As xAddressTypesRow
            Return CType(Me.NewRow, xAddressTypesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New xAddressTypesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(xAddressTypesRow)
        End Function

        Public Sub RemovexAddressTypesRow(ByVal row As xAddressTypesRow)
            Me.Rows.Remove(row)
        End Sub

        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As New System.Xml.Schema.XmlSchemaSequence
            Dim ds As New xAddressTypesDataSet
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "xAddressTypesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property AddressTypeIDColumn() As DataColumn
            Get
                Return Me.columnAddressTypeID
            End Get
        End Property

        Public ReadOnly Property AddressTypeNameColumn() As DataColumn
            Get
                Return Me.columnAddressTypeName
            End Get
        End Property

        Public ReadOnly Property AddressTypeShowColumn() As DataColumn
            Get
                Return Me.columnAddressTypeShow
            End Get
        End Property

        Public Event xAddressTypesRowChanged As xAddressTypesRowChangeEventHandler

        Public Event xAddressTypesRowChanging As xAddressTypesRowChangeEventHandler

        Public Event xAddressTypesRowDeleted As xAddressTypesRowChangeEventHandler

        Public Event xAddressTypesRowDeleting As xAddressTypesRowChangeEventHandler

        Public Function AddxAddressTypesRow(ByVal addressTypeName As String, ByVal addressTypeShow As Boolean) As xAddressTypesRow
            Dim r As xAddressTypesRow
            r = CType(Me.NewRow, xAddressTypesRow)
            r.Item("AddressTypeName") = addressTypeName
            r.Item("AddressTypeShow") = addressTypeShow

            Me.Rows.Add(r)
            Return r
        End Function

        Public Function FindByAddressTypeID(ByVal addressTypeID As Long) As xAddressTypesRow
            Return CType(Me.Rows.Find(New Object() {addressTypeID}), xAddressTypesRow)
        End Function

        Friend Sub InitVars()
            Me.columnAddressTypeID = MyBase.Columns("AddressTypeID")
            Me.columnAddressTypeName = MyBase.Columns("AddressTypeName")
            Me.columnAddressTypeShow = MyBase.Columns("AddressTypeShow")
        End Sub

        Public Sub InitClass()
            Me.columnAddressTypeID = New DataColumn("AddressTypeID", GetType(Long), "", System.Data.MappingType.Element)
            Me.columnAddressTypeID.AllowDBNull = False
            Me.columnAddressTypeID.Caption = "Address Type ID"
            Me.columnAddressTypeID.Unique = True
            Me.columnAddressTypeID.AutoIncrement = True
            Me.columnAddressTypeID.AutoIncrementSeed = -1
            Me.columnAddressTypeID.AutoIncrementStep = -1

            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAddressTypeID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnAddressTypeID.ExtendedProperties.Add("IsKey", "true")
            Me.columnAddressTypeID.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnAddressTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAddressTypeID.ExtendedProperties.Add("Description", "Address Type ID")
            Me.columnAddressTypeID.ExtendedProperties.Add("Length", "12")
            Me.columnAddressTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAddressTypeID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAddressTypeID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnAddressTypeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAddressTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressTypeID.ExtendedProperties.Add("Deklarit.InternalName", "AddressTypeID")
            Me.Columns.Add(Me.columnAddressTypeID)
            Me.columnAddressTypeName = New DataColumn("AddressTypeName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAddressTypeName.AllowDBNull = False
            Me.columnAddressTypeName.Caption = "Address Type Name"
            Me.columnAddressTypeName.MaxLength = 50
            Me.columnAddressTypeName.DefaultValue = Convert.DBNull

            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAddressTypeName.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressTypeName.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnAddressTypeName.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAddressTypeName.ExtendedProperties.Add("Description", "Address Type Name")
            Me.columnAddressTypeName.ExtendedProperties.Add("Length", "50")
            Me.columnAddressTypeName.ExtendedProperties.Add("Decimals", "0")

            Me.columnAddressTypeName.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAddressTypeName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressTypeName.ExtendedProperties.Add("Deklarit.InternalName", "AddressTypeName")
            Me.Columns.Add(Me.columnAddressTypeName)
            Me.columnAddressTypeShow = New DataColumn("AddressTypeShow", GetType(Boolean), "", System.Data.MappingType.Element)
            Me.columnAddressTypeShow.AllowDBNull = False
            Me.columnAddressTypeShow.Caption = "Address Type Show"
            Me.columnAddressTypeShow.DefaultValue = Convert.DBNull

            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAddressTypeShow.ExtendedProperties.Add("IsKey", "false")
            Me.columnAddressTypeShow.ExtendedProperties.Add("ReadOnly", "false")
            Me.columnAddressTypeShow.ExtendedProperties.Add("DeklaritType", "boolean")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Description", "Address Type Show")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Length", "1")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Decimals", "0")

            Me.columnAddressTypeShow.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAddressTypeShow.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAddressTypeShow.ExtendedProperties.Add("Deklarit.InternalName", "AddressTypeShow")
            Me.Columns.Add(Me.columnAddressTypeShow)

            Me.PrimaryKey = New DataColumn() {Me.columnAddressTypeID}

            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "xAddressTypes")
            Me.ExtendedProperties.Add("Description", "xAddressTypes")
            Me.ExtendedProperties.Add("msprop:AllowInsert", "true")
            Me.ExtendedProperties.Add("msprop:AllowUpdate", "true")
            Me.ExtendedProperties.Add("msprop:AllowDelete", "true")
            Me.ExtendedProperties.Add("Deklarit.DefaultSortString", "")
            Me.ExtendedProperties.Add("Deklarit.EditInDataGrid", "True")
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If Not (Me.xAddressTypesRowChangedEvent Is Nothing) Then
                RaiseEvent xAddressTypesRowChanged(Me, New xAddressTypesRowChangeEvent(CType(e.Row, xAddressTypesRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If Not (Me.xAddressTypesRowChangingEvent Is Nothing) Then
                RaiseEvent xAddressTypesRowChanging(Me, New xAddressTypesRowChangeEvent(CType(e.Row, xAddressTypesRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If Not (Me.xAddressTypesRowDeletedEvent Is Nothing) Then
                RaiseEvent xAddressTypesRowDeleted(Me, New xAddressTypesRowChangeEvent(CType(e.Row, xAddressTypesRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Not (Me.xAddressTypesRowDeletingEvent Is Nothing) Then
                RaiseEvent xAddressTypesRowDeleting(Me, New xAddressTypesRowChangeEvent(CType(e.Row, xAddressTypesRow), e.Action))
            End If
        End Sub

    End Class

    Public Class xAddressTypesRow
        Inherits DataRow

        Private tablexAddressTypes As xAddressTypesDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablexAddressTypes = CType(Me.Table, xAddressTypesDataTable)
        End Sub

        Public Property AddressTypeID() As Long
            Get
                Return CType(Me(Me.tablexAddressTypes.AddressTypeIDColumn), Long)
            End Get
            Set(ByVal value As Long)
                Me(Me.tablexAddressTypes.AddressTypeIDColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeIDNull() As Boolean
            Return Me.IsNull(Me.tablexAddressTypes.AddressTypeIDColumn)
        End Function

        Public Property AddressTypeName() As String
            Get
                Try
                    Return CType(Me(Me.tablexAddressTypes.AddressTypeNameColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressTypeName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablexAddressTypes.AddressTypeNameColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeNameNull() As Boolean
            Return Me.IsNull(Me.tablexAddressTypes.AddressTypeNameColumn)
        End Function

        Public Sub SetAddressTypeNameNull()
            Me(Me.tablexAddressTypes.AddressTypeNameColumn) = Convert.DBNull
        End Sub

        Public Property AddressTypeShow() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablexAddressTypes.AddressTypeShowColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value AddressTypeShow because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablexAddressTypes.AddressTypeShowColumn) = value
            End Set
        End Property

        Public Function IsAddressTypeShowNull() As Boolean
            Return Me.IsNull(Me.tablexAddressTypes.AddressTypeShowColumn)
        End Function

        Public Sub SetAddressTypeShowNull()
            Me(Me.tablexAddressTypes.AddressTypeShowColumn) = Convert.DBNull
        End Sub

    End Class

    Public Class xAddressTypesRowChangeEvent
        Inherits EventArgs

        Private eventRow As xAddressTypesRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As xAddressTypesRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As xAddressTypesRow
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

    Public Delegate Sub xAddressTypesRowChangeEventHandler(ByVal sender As Object, ByVal e As xAddressTypesRowChangeEvent)

End Class

Option Strict Off
Option Explicit On


<System.Serializable()> _
Public Class sAssetTypeDataSet
    Inherits System.Data.DataSet

    Private tableeaAssetType As eaAssetTypeDataTable

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property eaAssetType() As eaAssetTypeDataTable
        Get
            Return Me.tableeaAssetType
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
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

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.ComponentModel.DefaultValueAttribute(True)> _
   Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set(ByVal value As Boolean)
            MyBase.EnforceConstraints = value
        End Set
    End Property

    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClassBase()
        Me.EndInit()
    End Sub

    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As sAssetTypeDataSet = CType(MyBase.Clone, sAssetTypeDataSet)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeeaAssetType() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("eaAssetType")) Is Nothing) Then
                Me.Tables.Add(New eaAssetTypeDataTable(ds.Tables("eaAssetType")))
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
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        Me.InitVars(True)
    End Sub

    Friend Sub InitVars(ByVal initTable As Boolean)
        Me.tableeaAssetType = CType(Me.Tables("eaAssetType"), eaAssetTypeDataTable)
        If initTable Then
            If (Not (Me.tableeaAssetType) Is Nothing) Then
                Me.tableeaAssetType.InitVars()
            End If
        End If
    End Sub

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As sAssetTypeDataSet = New sAssetTypeDataSet()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("eaAssetType")) Is Nothing) Then
                Me.Tables.Add(New eaAssetTypeDataTable(ds.Tables("eaAssetType")))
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
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    Private Sub InitClass()
        Me.InitClassBase()
        Me.ExtendedProperties.Add("DataAdapterName", "sAssetTypeDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2071")
        Me.ExtendedProperties.Add("DataSetName", "sAssetTypeDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IsAssetTypeDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "sAssetType")
        Me.ExtendedProperties.Add("ObjectDescription", "")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "eaAssetType")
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
        Me.DataSetName = "sAssetTypeDataSet"
        Me.Namespace = "http://www.tempuri.org/sAssetType"

        Me.tableeaAssetType = New eaAssetTypeDataTable()
        Me.Tables.Add(Me.tableeaAssetType)
    End Sub

    <System.Serializable()> _
    Public Class eaAssetTypeDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private columnAssetTypeID As System.Data.DataColumn

        Private columnAssetTypeName As System.Data.DataColumn

        Private columnAssetTypeDescription As System.Data.DataColumn

        Private columnAssetTypeModel As System.Data.DataColumn

        Private columnAssetTypeLength As System.Data.DataColumn

        Private columnAssetTypeWidth As System.Data.DataColumn

        Private columnAssetTypeHeight As System.Data.DataColumn

        Private columnAssetTypeWeight As System.Data.DataColumn

        Private columnAssetTypeCheckoutLength As System.Data.DataColumn

        Private columnAssetCategoryID As System.Data.DataColumn

        Private columnAssetManufacturerID As System.Data.DataColumn

        Private columnCompanyID As System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "eaAssetType"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Friend Sub New(ByVal table As System.Data.DataTable)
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

        Public Default ReadOnly Property Item(ByVal index As Integer) As eaAssetTypeRow
            Get
                Return CType(Me.Rows(index), eaAssetTypeRow)
            End Get
        End Property

        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As eaAssetTypeDataTable = CType(MyBase.Clone, eaAssetTypeDataTable)
            cln.InitVars()
            Return cln
        End Function

        Public Sub AddeaAssetTypeRow(ByVal row As eaAssetTypeRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NeweaAssetTypeRow() As eaAssetTypeRow
            Return CType(Me.NewRow, eaAssetTypeRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New eaAssetTypeRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaAssetTypeRow)
        End Function

        Public Sub RemoveeaAssetTypeRow(ByVal row As eaAssetTypeRow)
            Me.Rows.Remove(row)
        End Sub

        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As sAssetTypeDataSet = New sAssetTypeDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaAssetTypeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property AssetTypeIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeID
            End Get
        End Property

        Public ReadOnly Property AssetTypeNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeName
            End Get
        End Property

        Public ReadOnly Property AssetTypeDescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeDescription
            End Get
        End Property

        Public ReadOnly Property AssetTypeModelColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeModel
            End Get
        End Property

        Public ReadOnly Property AssetTypeLengthColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeLength
            End Get
        End Property

        Public ReadOnly Property AssetTypeWidthColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeWidth
            End Get
        End Property

        Public ReadOnly Property AssetTypeHeightColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeHeight
            End Get
        End Property

        Public ReadOnly Property AssetTypeWeightColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeWeight
            End Get
        End Property

        Public ReadOnly Property AssetTypeCheckoutLengthColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetTypeCheckoutLength
            End Get
        End Property

        Public ReadOnly Property AssetCategoryIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetCategoryID
            End Get
        End Property

        Public ReadOnly Property AssetManufacturerIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnAssetManufacturerID
            End Get
        End Property

        Public ReadOnly Property CompanyIDColumn() As System.Data.DataColumn
            Get
                Return Me.columnCompanyID
            End Get
        End Property

        Public Event eaAssetTypeRowChanged As eaAssetTypeRowChangeEventHandler

        Public Event eaAssetTypeRowChanging As eaAssetTypeRowChangeEventHandler

        Public Event eaAssetTypeRowDeleted As eaAssetTypeRowChangeEventHandler

        Public Event eaAssetTypeRowDeleting As eaAssetTypeRowChangeEventHandler

        Public Function AddeaAssetTypeRow(ByVal assetTypeID As Long, ByVal assetTypeName As String, ByVal assetTypeDescription As String, ByVal assetTypeModel As String, ByVal assetTypeLength As Integer, ByVal assetTypeWidth As Integer, ByVal assetTypeHeight As Integer, ByVal assetTypeWeight As Integer, ByVal assetTypeCheckoutLength As Integer, ByVal assetCategoryID As Long, ByVal assetManufacturerID As Integer, ByVal companyID As Long) As eaAssetTypeRow
            Dim rowbeaAssetTypeRow As eaAssetTypeRow = CType(Me.NewRow, eaAssetTypeRow)
            rowbeaAssetTypeRow.ItemArray = New Object() {assetTypeID, assetTypeName, assetTypeDescription, assetTypeModel, assetTypeLength, assetTypeWidth, assetTypeHeight, assetTypeWeight, assetTypeCheckoutLength, assetCategoryID, assetManufacturerID, companyID}
            Me.Rows.Add(rowbeaAssetTypeRow)
            Return rowbeaAssetTypeRow
        End Function

        Friend Sub InitVars()
            Me.columnAssetTypeID = Me.Columns("AssetTypeID")
            Me.columnAssetTypeName = Me.Columns("AssetTypeName")
            Me.columnAssetTypeDescription = Me.Columns("AssetTypeDescription")
            Me.columnAssetTypeModel = Me.Columns("AssetTypeModel")
            Me.columnAssetTypeLength = Me.Columns("AssetTypeLength")
            Me.columnAssetTypeWidth = Me.Columns("AssetTypeWidth")
            Me.columnAssetTypeHeight = Me.Columns("AssetTypeHeight")
            Me.columnAssetTypeWeight = Me.Columns("AssetTypeWeight")
            Me.columnAssetTypeCheckoutLength = Me.Columns("AssetTypeCheckoutLength")
            Me.columnAssetCategoryID = Me.Columns("AssetCategoryID")
            Me.columnAssetManufacturerID = Me.Columns("AssetManufacturerID")
            Me.columnCompanyID = Me.Columns("CompanyID")
        End Sub

        Public Sub InitClass()
            Me.columnAssetTypeID = New System.Data.DataColumn("AssetTypeID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnAssetTypeID.Caption = "Asset Type ID"
            Me.columnAssetTypeID.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetTypeID.ExtendedProperties.Add("Description", "Asset Type ID")
            Me.columnAssetTypeID.ExtendedProperties.Add("Length", "12")
            Me.columnAssetTypeID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnAssetTypeID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeID.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeID")
            Me.Columns.Add(Me.columnAssetTypeID)
            Me.columnAssetTypeName = New System.Data.DataColumn("AssetTypeName", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeName.Caption = "Asset Type Name"
            Me.columnAssetTypeName.MaxLength = 50
            Me.columnAssetTypeName.DefaultValue = System.Convert.DBNull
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
            Me.columnAssetTypeName.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeName.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeName.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeName")
            Me.Columns.Add(Me.columnAssetTypeName)
            Me.columnAssetTypeDescription = New System.Data.DataColumn("AssetTypeDescription", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeDescription.Caption = "Asset Type Description"
            Me.columnAssetTypeDescription.MaxLength = 50
            Me.columnAssetTypeDescription.DefaultValue = System.Convert.DBNull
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
            Me.columnAssetTypeDescription.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeDescription.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeDescription")
            Me.Columns.Add(Me.columnAssetTypeDescription)
            Me.columnAssetTypeModel = New System.Data.DataColumn("AssetTypeModel", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnAssetTypeModel.Caption = "Asset Type Model"
            Me.columnAssetTypeModel.MaxLength = 50
            Me.columnAssetTypeModel.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeModel.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeModel.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeModel.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Description", "Asset Type Model")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Length", "50")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeModel.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeModel.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeModel.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeModel")
            Me.Columns.Add(Me.columnAssetTypeModel)
            Me.columnAssetTypeLength = New System.Data.DataColumn("AssetTypeLength", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeLength.Caption = "Asset Type Length"
            Me.columnAssetTypeLength.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeLength.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeLength.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeLength.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Description", "Asset Type Length")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Length", "5")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeLength.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeLength.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeLength.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeLength")
            Me.Columns.Add(Me.columnAssetTypeLength)
            Me.columnAssetTypeWidth = New System.Data.DataColumn("AssetTypeWidth", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeWidth.Caption = "Asset Type Width"
            Me.columnAssetTypeWidth.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Description", "Asset Type Width")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Length", "5")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeWidth.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeWidth")
            Me.Columns.Add(Me.columnAssetTypeWidth)
            Me.columnAssetTypeHeight = New System.Data.DataColumn("AssetTypeHeight", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeHeight.Caption = "Asset Type Height"
            Me.columnAssetTypeHeight.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Description", "Asset Type Height")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Length", "5")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeHeight.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeHeight")
            Me.Columns.Add(Me.columnAssetTypeHeight)
            Me.columnAssetTypeWeight = New System.Data.DataColumn("AssetTypeWeight", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeWeight.Caption = "Asset Type Weight"
            Me.columnAssetTypeWeight.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Description", "Asset Type Weight")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Length", "5")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeWeight.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeWeight")
            Me.Columns.Add(Me.columnAssetTypeWeight)
            Me.columnAssetTypeCheckoutLength = New System.Data.DataColumn("AssetTypeCheckoutLength", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetTypeCheckoutLength.Caption = "Asset Type Checkout Length"
            Me.columnAssetTypeCheckoutLength.DefaultValue = System.Convert.DBNull
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Description", "Asset Type Checkout Length")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Length", "5")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetTypeCheckoutLength.ExtendedProperties.Add("Deklarit.InternalName", "AssetTypeCheckoutLength")
            Me.Columns.Add(Me.columnAssetTypeCheckoutLength)
            Me.columnAssetCategoryID = New System.Data.DataColumn("AssetCategoryID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnAssetCategoryID.Caption = "Asset Category ID"
            Me.columnAssetCategoryID.DefaultValue = System.Convert.DBNull
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetCategoryID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetCategoryID.ExtendedProperties.Add("ReadOnly", "true")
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
            Me.Columns.Add(Me.columnAssetCategoryID)
            Me.columnAssetManufacturerID = New System.Data.DataColumn("AssetManufacturerID", GetType(System.Int32), "", System.Data.MappingType.Element)
            Me.columnAssetManufacturerID.Caption = "Asset Manufacturer ID"
            Me.columnAssetManufacturerID.DefaultValue = System.Convert.DBNull
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("IsKey", "false")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Description", "Asset Manufacturer ID")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Length", "5")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Decimals", "0")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnAssetManufacturerID.ExtendedProperties.Add("Deklarit.InternalName", "AssetManufacturerID")
            Me.Columns.Add(Me.columnAssetManufacturerID)
            Me.columnCompanyID = New System.Data.DataColumn("CompanyID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnCompanyID.Caption = "Company ID"
            Me.columnCompanyID.DefaultValue = System.Convert.DBNull
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnCompanyID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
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
            Me.Columns.Add(Me.columnCompanyID)
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "sAssetType")
            Me.ExtendedProperties.Add("Description", "eaAssetType")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub

        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaAssetTypeRowChangedEvent) Is Nothing) Then
                RaiseEvent eaAssetTypeRowChanged(Me, New eaAssetTypeRowChangeEvent(CType(e.Row, eaAssetTypeRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaAssetTypeRowChangingEvent) Is Nothing) Then
                RaiseEvent eaAssetTypeRowChanging(Me, New eaAssetTypeRowChangeEvent(CType(e.Row, eaAssetTypeRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaAssetTypeRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaAssetTypeRowDeleted(Me, New eaAssetTypeRowChangeEvent(CType(e.Row, eaAssetTypeRow), e.Action))
            End If
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaAssetTypeRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaAssetTypeRowDeleting(Me, New eaAssetTypeRowChangeEvent(CType(e.Row, eaAssetTypeRow), e.Action))
            End If
        End Sub

    End Class

    Public Class eaAssetTypeRow
        Inherits System.Data.DataRow

        Private tableeaAssetType As eaAssetTypeDataTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaAssetType = CType(Me.Table, eaAssetTypeDataTable)
        End Sub

        Public Property AssetTypeID() As System.Int64
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeIDColumn), Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaAssetType.AssetTypeIDColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeIDColumn)
        End Function

        Public Sub SetAssetTypeIDNull()
            Me(Me.tableeaAssetType.AssetTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeName() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeNameColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeName because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAssetType.AssetTypeNameColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeNameNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeNameColumn)
        End Function

        Public Sub SetAssetTypeNameNull()
            Me(Me.tableeaAssetType.AssetTypeNameColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeDescription() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeDescriptionColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeDescription because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAssetType.AssetTypeDescriptionColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeDescriptionColumn)
        End Function

        Public Sub SetAssetTypeDescriptionNull()
            Me(Me.tableeaAssetType.AssetTypeDescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeModel() As String
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeModelColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeModel because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableeaAssetType.AssetTypeModelColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeModelNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeModelColumn)
        End Function

        Public Sub SetAssetTypeModelNull()
            Me(Me.tableeaAssetType.AssetTypeModelColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeLength() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeLengthColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeLength because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableeaAssetType.AssetTypeLengthColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeLengthNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeLengthColumn)
        End Function

        Public Sub SetAssetTypeLengthNull()
            Me(Me.tableeaAssetType.AssetTypeLengthColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeWidth() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeWidthColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeWidth because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableeaAssetType.AssetTypeWidthColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeWidthNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeWidthColumn)
        End Function

        Public Sub SetAssetTypeWidthNull()
            Me(Me.tableeaAssetType.AssetTypeWidthColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeHeight() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeHeightColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeHeight because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableeaAssetType.AssetTypeHeightColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeHeightNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeHeightColumn)
        End Function

        Public Sub SetAssetTypeHeightNull()
            Me(Me.tableeaAssetType.AssetTypeHeightColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeWeight() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeWeightColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeWeight because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableeaAssetType.AssetTypeWeightColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeWeightNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeWeightColumn)
        End Function

        Public Sub SetAssetTypeWeightNull()
            Me(Me.tableeaAssetType.AssetTypeWeightColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetTypeCheckoutLength() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetTypeCheckoutLengthColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetTypeCheckoutLength because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableeaAssetType.AssetTypeCheckoutLengthColumn) = value
            End Set
        End Property

        Public Function IsAssetTypeCheckoutLengthNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetTypeCheckoutLengthColumn)
        End Function

        Public Sub SetAssetTypeCheckoutLengthNull()
            Me(Me.tableeaAssetType.AssetTypeCheckoutLengthColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetCategoryID() As System.Int64
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetCategoryIDColumn), Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetCategoryID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaAssetType.AssetCategoryIDColumn) = value
            End Set
        End Property

        Public Function IsAssetCategoryIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetCategoryIDColumn)
        End Function

        Public Sub SetAssetCategoryIDNull()
            Me(Me.tableeaAssetType.AssetCategoryIDColumn) = System.Convert.DBNull
        End Sub

        Public Property AssetManufacturerID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.AssetManufacturerIDColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value AssetManufacturerID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableeaAssetType.AssetManufacturerIDColumn) = value
            End Set
        End Property

        Public Function IsAssetManufacturerIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.AssetManufacturerIDColumn)
        End Function

        Public Sub SetAssetManufacturerIDNull()
            Me(Me.tableeaAssetType.AssetManufacturerIDColumn) = System.Convert.DBNull
        End Sub

        Public Property CompanyID() As System.Int64
            Get
                Try
                    Return CType(Me(Me.tableeaAssetType.CompanyIDColumn), Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Cannot get value CompanyID because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableeaAssetType.CompanyIDColumn) = value
            End Set
        End Property

         Public Function IsCompanyIDNull() As Boolean
            Return Me.IsNull(Me.tableeaAssetType.CompanyIDColumn)
        End Function

        Public Sub SetCompanyIDNull()
            Me(Me.tableeaAssetType.CompanyIDColumn) = System.Convert.DBNull
        End Sub

    End Class

    Public Class eaAssetTypeRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As eaAssetTypeRow

        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As eaAssetTypeRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As eaAssetTypeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub eaAssetTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As eaAssetTypeRowChangeEvent)
End Class

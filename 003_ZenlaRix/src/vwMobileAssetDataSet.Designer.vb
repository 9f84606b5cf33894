Imports System
Imports System.Data
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Collections
Imports System.ComponentModel
Imports System.Xml.Schema


''' <summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable()>  _
Public Class vwMobileAssetDataSet
    Inherits DataSet
    
    Private tableeaMobileNewAsset As eaMobileNewAssetDataTable
    
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property eaMobileNewAsset() As eaMobileNewAssetDataTable
        Get
            Return Me.tableeaMobileNewAsset
        End Get
    End Property
    
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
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
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.ComponentModel.DefaultValueAttribute(true)>  _
    Public Shadows Property EnforceConstraints() As Boolean
        Get
            Return MyBase.EnforceConstraints
        End Get
        Set
            MyBase.EnforceConstraints = value
        End Set
    End Property
    
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClassBase
        Me.EndInit
    End Sub
    
    Public Overrides Function Clone() As DataSet
        Dim cln As vwMobileAssetDataSet = CType(MyBase.Clone,vwMobileAssetDataSet)
        cln.InitVars
        Return cln
    End Function
    
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    Private Function ShouldSerializeeaMobileNewAsset() As Boolean
        Return false
    End Function
    
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("eaMobileNewAsset")) Is Nothing) Then
                MyBase.Tables.Add(New eaMobileNewAssetDataTable(ds.Tables("eaMobileNewAsset")))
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
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    Protected Overrides Function GetSchemaSerializable() As XmlSchema
        Dim stream As MemoryStream = New MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function
    
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableeaMobileNewAsset = CType(MyBase.Tables("eaMobileNewAsset"),eaMobileNewAssetDataTable)
        If (initTable = true) Then
            If (Not (Me.tableeaMobileNewAsset) Is Nothing) Then
                Me.tableeaMobileNewAsset.InitVars
            End If
        End If
    End Sub
    
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
        Dim ds As vwMobileAssetDataSet = New vwMobileAssetDataSet()
        Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
        Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As XmlSchemaAny = New XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, false)
        Dim strSchema As String
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        strSchema = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
            If (Not (ds.Tables("eaMobileNewAsset")) Is Nothing) Then
                Me.Tables.Add(New eaMobileNewAssetDataTable(ds.Tables("eaMobileNewAsset")))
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
            Me.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        schemaChangedHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    Private Sub InitClass()
        Me.InitClassBase
        Me.ExtendedProperties.Add("DataAdapterName", "vwMobileAssetDataAdapter")
        Me.ExtendedProperties.Add("BigImage", " ")
        Me.ExtendedProperties.Add("SmallImage", " ")
        Me.ExtendedProperties.Add("Image", " ")
        Me.ExtendedProperties.Add("Deklarit.PermissionBaseId", "2137")
        Me.ExtendedProperties.Add("DataSetName", "vwMobileAssetDataSet")
        Me.ExtendedProperties.Add("DataAdapterInterfaceName", "IvwMobileAssetDataAdapter")
        Me.ExtendedProperties.Add("ObjectName", "vwMobileAsset")
        Me.ExtendedProperties.Add("ObjectDescription", "vwMobileAsset")
        Me.ExtendedProperties.Add("ObjectType", "DataProvider")
        Me.ExtendedProperties.Add("ObjectPath", "\DataProviders")
        Me.ExtendedProperties.Add("NameSpace", "ZenlaRix")
        Me.ExtendedProperties.Add("DataChangeFrequency", "PrettyOften")
        Me.ExtendedProperties.Add("CachePriority", "Medium")
        Me.ExtendedProperties.Add("DefaultBusinessComponent", "eaMobileNewAsset")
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
        Me.DataSetName = "vwMobileAssetDataSet"
        Me.Namespace = "http://www.tempuri.org/vwMobileAsset"
        Me.tableeaMobileNewAsset = New eaMobileNewAssetDataTable()
        MyBase.Tables.Add(Me.tableeaMobileNewAsset)
    End Sub
    
    Public Delegate Sub eaMobileNewAssetRowChangeEventHandler(ByVal sender As Object, ByVal e As eaMobileNewAssetRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable()>  _
    Public Class eaMobileNewAssetDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable
        
        Private columnMobileNewAssetID As DataColumn
        
        Private columnNewAssetNo As DataColumn
        
        Private columnNewAssetTypeCode As DataColumn
        
        Private columnNewAssetSiteBarcode As DataColumn
        
        Private columnNewAssetLocationCode As DataColumn
        
        Private columnNewAssetDescription As DataColumn
        
        Private columnNewAssetSerialNo As DataColumn
        
        Private columnNewAssetDepartmentCode As DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "eaMobileNewAsset"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)
            If (Not (table.CaseSensitive = table.DataSet.CaseSensitive)) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (Not (table.Locale.ToString = table.DataSet.Locale.ToString)) Then
                Me.Locale = table.Locale
            End If
            If (Not (table.Namespace = table.DataSet.Namespace)) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub
        
        <System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        Public Default ReadOnly Property Item(ByVal index As Integer) As eaMobileNewAssetRow
            Get
                Return CType(Me.Rows(index),eaMobileNewAssetRow)
            End Get
        End Property
        
        Public Event eaMobileNewAssetRowChanged As eaMobileNewAssetRowChangeEventHandler
        
        Public Event eaMobileNewAssetRowChanging As eaMobileNewAssetRowChangeEventHandler
        
        Public Event eaMobileNewAssetRowDeleted As eaMobileNewAssetRowChangeEventHandler
        
        Public Event eaMobileNewAssetRowDeleting As eaMobileNewAssetRowChangeEventHandler
        
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        Public Overrides Function Clone() As DataTable
            Dim cln As eaMobileNewAssetDataTable = CType(MyBase.Clone,eaMobileNewAssetDataTable)
            cln.InitVars
            Return cln
        End Function
        
        Public Overloads Sub AddeaMobileNewAssetRow(ByVal row As eaMobileNewAssetRow)
            Me.Rows.Add(row)
        End Sub
        
        Public Overloads Function NeweaMobileNewAssetRow() As eaMobileNewAssetRow
            Return CType(Me.NewRow,eaMobileNewAssetRow)
        End Function
        
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New eaMobileNewAssetRow(builder)
        End Function
        
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(eaMobileNewAssetRow)
        End Function
        
        Public Sub RemoveeaMobileNewAssetRow(ByVal row As eaMobileNewAssetRow)
            Me.Rows.Remove(row)
        End Sub
        
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
            Dim ds As vwMobileAssetDataSet = New vwMobileAssetDataSet()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As XmlSchemaAny = New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "eaMobileNewAssetDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        Public ReadOnly Property MobileNewAssetIDColumn() As DataColumn
            Get
                Return Me.columnMobileNewAssetID
            End Get
        End Property
        
        Public ReadOnly Property NewAssetNoColumn() As DataColumn
            Get
                Return Me.columnNewAssetNo
            End Get
        End Property
        
        Public ReadOnly Property NewAssetTypeCodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetTypeCode
            End Get
        End Property
        
        Public ReadOnly Property NewAssetSiteBarcodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetSiteBarcode
            End Get
        End Property
        
        Public ReadOnly Property NewAssetLocationCodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetLocationCode
            End Get
        End Property
        
        Public ReadOnly Property NewAssetDescriptionColumn() As DataColumn
            Get
                Return Me.columnNewAssetDescription
            End Get
        End Property
        
        Public ReadOnly Property NewAssetSerialNoColumn() As DataColumn
            Get
                Return Me.columnNewAssetSerialNo
            End Get
        End Property
        
        Public ReadOnly Property NewAssetDepartmentCodeColumn() As DataColumn
            Get
                Return Me.columnNewAssetDepartmentCode
            End Get
        End Property
        
        Public Overloads Function AddeaMobileNewAssetRow(ByVal mobileNewAssetID As Long, ByVal newAssetNo As String, ByVal newAssetTypeCode As String, ByVal newAssetSiteBarcode As String, ByVal newAssetLocationCode As String, ByVal newAssetDescription As String, ByVal newAssetSerialNo As String, ByVal newAssetDepartmentCode As String) As eaMobileNewAssetRow
            Dim roweaMobileNewAssetRow As eaMobileNewAssetRow = CType(Me.NewRow,eaMobileNewAssetRow)
            roweaMobileNewAssetRow.ItemArray = New Object() {mobileNewAssetID, newAssetNo, newAssetTypeCode, newAssetSiteBarcode, newAssetLocationCode, newAssetDescription, newAssetSerialNo, newAssetDepartmentCode}
            Me.Rows.Add(roweaMobileNewAssetRow)
            Return roweaMobileNewAssetRow
        End Function
        
        Friend Sub InitVars()
            Me.columnMobileNewAssetID = MyBase.Columns("MobileNewAssetID")
            Me.columnNewAssetNo = MyBase.Columns("NewAssetNo")
            Me.columnNewAssetTypeCode = MyBase.Columns("NewAssetTypeCode")
            Me.columnNewAssetSiteBarcode = MyBase.Columns("NewAssetSiteBarcode")
            Me.columnNewAssetLocationCode = MyBase.Columns("NewAssetLocationCode")
            Me.columnNewAssetDescription = MyBase.Columns("NewAssetDescription")
            Me.columnNewAssetSerialNo = MyBase.Columns("NewAssetSerialNo")
            Me.columnNewAssetDepartmentCode = MyBase.Columns("NewAssetDepartmentCode")
        End Sub
        
        Public Sub InitClass()
            Me.columnMobileNewAssetID = New DataColumn("MobileNewAssetID", GetType(System.Int64), "", System.Data.MappingType.Element)
            Me.columnMobileNewAssetID.Caption = "Mobile New Asset ID"
            Me.columnMobileNewAssetID.DefaultValue = System.Convert.DBNull
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("AutoNumber", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("IsKey", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("DeklaritType", "int")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Description", "Mobile New Asset ID")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Length", "12")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Decimals", "0")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("IsDomainAttribute", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("DomainType", "AutoNumberType")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("IsInReader", "true")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnMobileNewAssetID.ExtendedProperties.Add("Deklarit.InternalName", "MobileNewAssetID")
            MyBase.Columns.Add(Me.columnMobileNewAssetID)
            Me.columnNewAssetNo = New DataColumn("NewAssetNo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetNo.Caption = "New Asset No"
            Me.columnNewAssetNo.MaxLength = 50
            Me.columnNewAssetNo.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnNewAssetNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetNo.ExtendedProperties.Add("Description", "New Asset No")
            Me.columnNewAssetNo.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetNo.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetNo")
            MyBase.Columns.Add(Me.columnNewAssetNo)
            Me.columnNewAssetTypeCode = New DataColumn("NewAssetTypeCode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetTypeCode.Caption = "New Asset Type Code"
            Me.columnNewAssetTypeCode.MaxLength = 50
            Me.columnNewAssetTypeCode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Description", "New Asset Type Code")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetTypeCode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetTypeCode")
            MyBase.Columns.Add(Me.columnNewAssetTypeCode)
            Me.columnNewAssetSiteBarcode = New DataColumn("NewAssetSiteBarcode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetSiteBarcode.Caption = "New Asset Site Barcode"
            Me.columnNewAssetSiteBarcode.MaxLength = 50
            Me.columnNewAssetSiteBarcode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Description", "New Asset Site Barcode")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetSiteBarcode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetSiteBarcode")
            MyBase.Columns.Add(Me.columnNewAssetSiteBarcode)
            Me.columnNewAssetLocationCode = New DataColumn("NewAssetLocationCode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetLocationCode.Caption = "New Asset Location Code"
            Me.columnNewAssetLocationCode.MaxLength = 50
            Me.columnNewAssetLocationCode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Description", "New Asset Location Code")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetLocationCode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetLocationCode")
            MyBase.Columns.Add(Me.columnNewAssetLocationCode)
            Me.columnNewAssetDescription = New DataColumn("NewAssetDescription", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetDescription.Caption = "New Asset Description"
            Me.columnNewAssetDescription.MaxLength = 50
            Me.columnNewAssetDescription.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnNewAssetDescription.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Description", "New Asset Description")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetDescription.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetDescription.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetDescription")
            MyBase.Columns.Add(Me.columnNewAssetDescription)
            Me.columnNewAssetSerialNo = New DataColumn("NewAssetSerialNo", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetSerialNo.Caption = "New Asset Serial No"
            Me.columnNewAssetSerialNo.MaxLength = 50
            Me.columnNewAssetSerialNo.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Description", "New Asset Serial No")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetSerialNo.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetSerialNo")
            MyBase.Columns.Add(Me.columnNewAssetSerialNo)
            Me.columnNewAssetDepartmentCode = New DataColumn("NewAssetDepartmentCode", GetType(System.String), "", System.Data.MappingType.Element)
            Me.columnNewAssetDepartmentCode.Caption = "New Asset Department Code"
            Me.columnNewAssetDepartmentCode.MaxLength = 50
            Me.columnNewAssetDepartmentCode.DefaultValue = System.Convert.DBNull
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsDescription", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsVisibleOnForm", "true")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsVisibleOnWorkWith", "true")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.WinGridFormat", "")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.WinInputMask", "")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.RelevantData", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("IsKey", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("ReadOnly", "true")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("DeklaritType", "svchar")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Description", "New Asset Department Code")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Length", "50")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Decimals", "0")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("AllowDBNulls", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("IsInReader", "true")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.Casing", "default")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.IsPassword", "false")
            Me.columnNewAssetDepartmentCode.ExtendedProperties.Add("Deklarit.InternalName", "NewAssetDepartmentCode")
            MyBase.Columns.Add(Me.columnNewAssetDepartmentCode)
            Me.ExtendedProperties.Add("ParentLvl", "")
            Me.ExtendedProperties.Add("LevelName", "vwMobileAsset")
            Me.ExtendedProperties.Add("Description", "eaMobileNewAsset")
            Me.ExtendedProperties.Add("HasOrder", "false")
            Me.ExtendedProperties.Add("OrderAttributes", "")
            Me.ExtendedProperties.Add("Deklarit.NumberOfRows", "0")
        End Sub
        
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.eaMobileNewAssetRowChangedEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowChanged(Me, New eaMobileNewAssetRowChangeEvent(CType(e.Row,eaMobileNewAssetRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.eaMobileNewAssetRowChangingEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowChanging(Me, New eaMobileNewAssetRowChangeEvent(CType(e.Row,eaMobileNewAssetRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.eaMobileNewAssetRowDeletedEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowDeleted(Me, New eaMobileNewAssetRowChangeEvent(CType(e.Row,eaMobileNewAssetRow), e.Action))
            End If
        End Sub
        
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.eaMobileNewAssetRowDeletingEvent) Is Nothing) Then
                RaiseEvent eaMobileNewAssetRowDeleting(Me, New eaMobileNewAssetRowChangeEvent(CType(e.Row,eaMobileNewAssetRow), e.Action))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class eaMobileNewAssetRow
        Inherits DataRow
        
        Private tableeaMobileNewAsset As eaMobileNewAssetDataTable
        
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableeaMobileNewAsset = CType(Me.Table,eaMobileNewAssetDataTable)
        End Sub
        
        Public Property MobileNewAssetID() As Long
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.MobileNewAssetIDColumn),Long)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value MobileNewAssetID because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.MobileNewAssetIDColumn) = value
            End Set
        End Property
        
        Public Function IsMobileNewAssetIDNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.MobileNewAssetIDColumn)
        End Function
        
        Public Sub SetMobileNewAssetIDNull()
            Me(Me.tableeaMobileNewAsset.MobileNewAssetIDColumn) = System.Convert.DBNull
        End Sub
        
        Public Property NewAssetNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetNoColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetNo because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.NewAssetNoColumn) = value
            End Set
        End Property
        
        Public Function IsNewAssetNoNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetNoColumn)
        End Function
        
        Public Sub SetNewAssetNoNull()
            Me(Me.tableeaMobileNewAsset.NewAssetNoColumn) = System.Convert.DBNull
        End Sub
        
        Public Property NewAssetTypeCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetTypeCode because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn) = value
            End Set
        End Property
        
        Public Function IsNewAssetTypeCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn)
        End Function
        
        Public Sub SetNewAssetTypeCodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetTypeCodeColumn) = System.Convert.DBNull
        End Sub
        
        Public Property NewAssetSiteBarcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetSiteBarcode because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn) = value
            End Set
        End Property
        
        Public Function IsNewAssetSiteBarcodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn)
        End Function
        
        Public Sub SetNewAssetSiteBarcodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetSiteBarcodeColumn) = System.Convert.DBNull
        End Sub
        
        Public Property NewAssetLocationCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetLocationCode because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn) = value
            End Set
        End Property
        
        Public Function IsNewAssetLocationCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn)
        End Function
        
        Public Sub SetNewAssetLocationCodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetLocationCodeColumn) = System.Convert.DBNull
        End Sub
        
        Public Property NewAssetDescription() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetDescription because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn) = value
            End Set
        End Property
        
        Public Function IsNewAssetDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn)
        End Function
        
        Public Sub SetNewAssetDescriptionNull()
            Me(Me.tableeaMobileNewAsset.NewAssetDescriptionColumn) = System.Convert.DBNull
        End Sub
        
        Public Property NewAssetSerialNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetSerialNo because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn) = value
            End Set
        End Property
        
        Public Function IsNewAssetSerialNoNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn)
        End Function
        
        Public Sub SetNewAssetSerialNoNull()
            Me(Me.tableeaMobileNewAsset.NewAssetSerialNoColumn) = System.Convert.DBNull
        End Sub
        
        Public Property NewAssetDepartmentCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value NewAssetDepartmentCode because it is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn) = value
            End Set
        End Property
        
        Public Function IsNewAssetDepartmentCodeNull() As Boolean
            Return Me.IsNull(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn)
        End Function
        
        Public Sub SetNewAssetDepartmentCodeNull()
            Me(Me.tableeaMobileNewAsset.NewAssetDepartmentCodeColumn) = System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class eaMobileNewAssetRowChangeEvent
        Inherits EventArgs
        
        Private eventRow As eaMobileNewAssetRow
        
        Private eventAction As DataRowAction
        
        Public Sub New(ByVal row As eaMobileNewAssetRow, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As eaMobileNewAssetRow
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

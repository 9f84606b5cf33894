' Holds a typed DataSet with one table named "xForms", of type clsxForms.clsDtxForms, and keeps
' the cached field dtxForms pointing at that table. Normal construction, serialization-constructor
' loading and XmlSerializer reading all rebuild or re-read the table and then call InitVars, which
' finds the table again by name and rebinds its column fields. A handler on the Tables and
' Relations CollectionChanged events calls InitVars after any removal, so the cached field is
' refreshed. GetTypedDataSetSchema lets schema-building code register this set's XSD once per
' target namespace.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema

Friend Class clsDsxForms
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the "xForms" table. InitClass sets it, and InitVars refreshes it. It
    ''' becomes Nothing when loading produced no table of that name.
    ''' </summary>
    Private dtxForms As clsxForms.clsDtxForms

    ''' <summary>
    ''' Backing field for SchemaSerializationMode. It starts as IncludeSchema, and InitClass sets it
    ''' to that value again.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' BeginInit and EndInit bracket InitClass so the table is created during initialization. The
    ''' schema handlers are attached only afterwards, so they react to later changes to the
    ''' collections.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Serialization constructor. When the data is binary, the base constructor has already
    ''' restored the tables, so only the cached table field is rebound; InitVars(False) skips
    ''' rebinding the table's column fields.
    ''' </summary>
    <DebuggerStepThrough()> _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        If Me.IsBinarySerialized(info, context) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' Otherwise the schema arrives as a string stored under the "XmlSchema" entry.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' In IncludeSchema mode the schema is loaded into a plain DataSet first. Its "xForms"
        ' table is wrapped in the typed table class, and the set-level settings are copied. Merge
        ' with MissingSchemaAction.Add then brings in anything else the schema defined.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
            If Not (ds.Tables("xForms") Is Nothing) Then
                MyBase.Tables.Add(New clsxForms.clsDtxForms(ds.Tables("xForms")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, so it lands in the typed table.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property xForms() As clsxForms.clsDtxForms
        Get
            Return Me.dtxForms
        End Get
    End Property

    <Browsable(True), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <DebuggerStepThrough()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Rebinds the copy's cached field to the copy's own table and carries the schema mode over
    ''' explicitly.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Overrides Function Clone() As DataSet
        Dim cln As clsDsxForms = CType(MyBase.Clone, clsDsxForms)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False tells the base DataSet not to serialize the Tables collection itself; the
    ''' table is recreated by InitClass.
    ''' </summary>
    <DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <DebuggerStepThrough()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <DebuggerStepThrough()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If Not (ds.Tables("xForms") Is Nothing) Then
                MyBase.Tables.Add(New clsxForms.clsDtxForms(ds.Tables("xForms")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <DebuggerStepThrough()> _
    Protected Overrides Function GetSchemaSerializable() As XmlSchema
        ' The schema is written to memory and the stream is rewound to position 0, so
        ' XmlSchema.Read parses it from the start.
        Dim stream As MemoryStream = New MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <DebuggerStepThrough()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <DebuggerStepThrough()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.dtxForms = CType(MyBase.Tables("xForms"), clsxForms.clsDtxForms)
        If initTable AndAlso Not (Me.dtxForms Is Nothing) Then
            Me.dtxForms.InitVars()
        End If
    End Sub

    <DebuggerStepThrough()> _
    Private Sub InitClass()
        ' Fixes the set name, prefix and namespace that the XML schema and data use, then creates
        ' and adds the single typed table.
        Me.DataSetName = "xForms"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/xForms.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.dtxForms = New clsxForms.clsDtxForms()
        MyBase.Tables.Add(Me.dtxForms)
    End Sub

    <DebuggerStepThrough()> _
    Private Function ShouldSerializexForms() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only removals trigger a rebind, because removing the table would leave dtxForms pointing at
    ''' a detached object.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        If (e.Action = CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Returns a complex type whose sequence holds an xs:any in this set's namespace. The set's own
    ''' schema is added to xs unless xs already holds a byte-identical schema for the same target
    ''' namespace.
    ''' </summary>
    <DebuggerStepThrough()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
        Dim ds As clsDsxForms = New clsDsxForms()
        Dim schemaType As XmlSchemaComplexType = New XmlSchemaComplexType()
        Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
        Dim anyElement As XmlSchemaAny = New XmlSchemaAny()
        anyElement.Namespace = ds.Namespace
        sequence.Items.Add(anyElement)
        schemaType.Particle = sequence
        Dim dsSchema As XmlSchema = ds.GetSchemaSerializable()
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As MemoryStream = New MemoryStream()
            Dim s2 As MemoryStream = New MemoryStream()
            Try
                dsSchema.Write(s1)
                Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
                Do While schemas.MoveNext()
                    Dim schema As XmlSchema = CType(schemas.Current, XmlSchema)
                    ' s2 is emptied and reused for each candidate schema with the same target
                    ' namespace.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first. Then the byte loop stops at the first mismatch,
                    ' and only reaching the end of s1 counts as a match. Two equal-length schemas
                    ' differing only in their last byte leave s1.Position at the end of s1 but one
                    ' byte short of a match.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        Do While (s1.Position <> s1.Length) AndAlso (s1.ReadByte() = s2.ReadByte())
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return schemaType
                        End If
                    End If
                Loop
            Finally
                If Not (s1 Is Nothing) Then
                    s1.Close()
                End If
                If Not (s2 Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' No identical schema was found, so this one is registered.
        xs.Add(dsSchema)
        Return schemaType
    End Function

    Public Delegate Sub xFormsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsxForms.clsDtxFormsRowChangeEventArgs)

End Class

' A typed DataSet that holds eight job-setup tables (Job, ListInclude, LibraryInclude,
' EmailAddOns, ListSuppress, LibrarySuppress, Campaign and FaxDocs), each reached through a
' read-only property backed by a private field. The public constructor builds the tables in
' InitClass. The serialization constructor and ReadXmlSerializable rebuild them from XML or binary
' data, and then InitVars points the fields back at whatever tables now sit in Tables under those
' names. A shared SchemaChanged handler on the Tables and Relations collections re-runs InitVars
' whenever something is removed, so the fields never keep pointing at a detached table.
' GetTypedDataSetSchema gives XmlSerializer the schema and avoids adding an equal schema to a
' schema set twice. The nested JobDataTable keeps one DataColumn field per job setting and exposes
' each one through a matching Column property.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("JobSetup"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Partial Public Class JobSetup
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached typed reference to the table named "Job" in Tables. InitClass sets it, and InitVars
    ''' sets it again after deserialization, cloning or removal; it is Nothing whenever no table of
    ''' that name is present. The seven fields below follow the same rule for their own table names.
    ''' </summary>
    Private tableJob As JobDataTable

    Private tableListInclude As ListIncludeDataTable

    Private tableLibraryInclude As LibraryIncludeDataTable

    Private tableEmailAddOns As EmailAddOnsDataTable

    Private tableListSuppress As ListSuppressDataTable

    Private tableLibrarySuppress As LibrarySuppressDataTable

    Private tableCampaign As CampaignDataTable

    Private tableFaxDocs As FaxDocsDataTable

    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode property. It starts as
    ''' IncludeSchema, and Clone copies it explicitly to the new instance.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' BeginInit and EndInit bracket InitClass, so the eight tables are added as one initialization
    ''' step. The change handlers are attached only after InitClass, so building the tables never
    ''' reaches SchemaChanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' A single delegate instance serves both collections, so a removed relation also makes the
        ' table fields refresh.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' False tells the base constructor not to build the schema itself; this constructor does that
    ''' work instead, depending on the serialization format and the schema mode.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)

        ' In the binary format the base has already restored the tables, so InitVars(False) only
        ' rebinds the eight fields and skips each table's own InitVars.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The serialized entry "XmlSchema" holds the schema as text. Both branches below read from
        ' it.
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
        ' With IncludeSchema, the schema is read into a scratch DataSet first. Each table found
        ' there by name is wrapped in its typed class, and names that are absent are skipped,
        ' which leaves the matching field Nothing after InitVars.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' The typed table constructor copies only table-level settings such as name, locale
            ' and prefix. Columns and constraints arrive later through Merge.
            If (Not (ds.Tables("Job")) Is Nothing) Then
                MyBase.Tables.Add(New JobDataTable(ds.Tables("Job")))
            End If
            If (Not (ds.Tables("ListInclude")) Is Nothing) Then
                MyBase.Tables.Add(New ListIncludeDataTable(ds.Tables("ListInclude")))
            End If
            If (Not (ds.Tables("LibraryInclude")) Is Nothing) Then
                MyBase.Tables.Add(New LibraryIncludeDataTable(ds.Tables("LibraryInclude")))
            End If
            If (Not (ds.Tables("EmailAddOns")) Is Nothing) Then
                MyBase.Tables.Add(New EmailAddOnsDataTable(ds.Tables("EmailAddOns")))
            End If
            If (Not (ds.Tables("ListSuppress")) Is Nothing) Then
                MyBase.Tables.Add(New ListSuppressDataTable(ds.Tables("ListSuppress")))
            End If
            If (Not (ds.Tables("LibrarySuppress")) Is Nothing) Then
                MyBase.Tables.Add(New LibrarySuppressDataTable(ds.Tables("LibrarySuppress")))
            End If
            If (Not (ds.Tables("Campaign")) Is Nothing) Then
                MyBase.Tables.Add(New CampaignDataTable(ds.Tables("Campaign")))
            End If
            If (Not (ds.Tables("FaxDocs")) Is Nothing) Then
                MyBase.Tables.Add(New FaxDocsDataTable(ds.Tables("FaxDocs")))
            End If
            ' DataSet-level settings are copied before Merge, so the merged schema is applied
            ' under the same name, namespace, locale and case rules the scratch set used.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add copies the columns, constraints and relations
            ' from the scratch set into the typed tables added above. preserveChanges is False.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            ' The parameterless InitVars passes True, so each typed table also binds its column
            ' fields once Merge has created the columns.
            Me.InitVars()
        Else
            ' In any other schema mode the schema text is read directly into this instance,
            ' without the scratch DataSet and without wrapping tables by name.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema steps, because the rows need their tables and
        ' columns to exist first.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last. Removals done while the schema was being rebuilt
        ' therefore never triggered InitVars partway through.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Each typed table property returns its cached field instead of searching Tables by name. A
    ''' table added later under the same name is therefore not seen until InitVars runs again.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Job() As JobDataTable
        Get
            Return Me.tableJob
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ListInclude() As ListIncludeDataTable
        Get
            Return Me.tableListInclude
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property LibraryInclude() As LibraryIncludeDataTable
        Get
            Return Me.tableLibraryInclude
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property EmailAddOns() As EmailAddOnsDataTable
        Get
            Return Me.tableEmailAddOns
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ListSuppress() As ListSuppressDataTable
        Get
            Return Me.tableListSuppress
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property LibrarySuppress() As LibrarySuppressDataTable
        Get
            Return Me.tableLibrarySuppress
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Campaign() As CampaignDataTable
        Get
            Return Me.tableCampaign
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FaxDocs() As FaxDocsDataTable
        Get
            Return Me.tableFaxDocs
        End Get
    End Property

    ''' <summary>
    ''' Overridden so that the mode lives in _schemaSerializationMode, which InitClass sets and
    ''' Clone copies.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.BrowsableAttribute(True), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadowed only to attach the Hidden designer attribute; it returns the base collection
    ''' unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the default eight-table schema through InitClass, inside the same BeginInit/EndInit
    ''' bracket the public constructor uses.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As JobSetup = CType(MyBase.Clone, JobSetup)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False here and in ShouldSerializeRelations keeps the designer from writing out the
    ''' collections. The table content is reached through the typed properties instead.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reached through IXmlSerializable when this instance is read from XML. The reader's schema
    ''' mode decides between rebuilding the tables from the document and reading directly into the
    ''' existing tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the current tables and relations. Each removal fires SchemaChanged, so
            ' the fields are briefly Nothing until the InitVars call at the end.
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml on the scratch set takes in both the inline schema and the data. The typed
            ' tables below are then filled through Merge, as in the serialization constructor.
            ds.ReadXml(reader)
            If (Not (ds.Tables("Job")) Is Nothing) Then
                MyBase.Tables.Add(New JobDataTable(ds.Tables("Job")))
            End If
            If (Not (ds.Tables("ListInclude")) Is Nothing) Then
                MyBase.Tables.Add(New ListIncludeDataTable(ds.Tables("ListInclude")))
            End If
            If (Not (ds.Tables("LibraryInclude")) Is Nothing) Then
                MyBase.Tables.Add(New LibraryIncludeDataTable(ds.Tables("LibraryInclude")))
            End If
            If (Not (ds.Tables("EmailAddOns")) Is Nothing) Then
                MyBase.Tables.Add(New EmailAddOnsDataTable(ds.Tables("EmailAddOns")))
            End If
            If (Not (ds.Tables("ListSuppress")) Is Nothing) Then
                MyBase.Tables.Add(New ListSuppressDataTable(ds.Tables("ListSuppress")))
            End If
            If (Not (ds.Tables("LibrarySuppress")) Is Nothing) Then
                MyBase.Tables.Add(New LibrarySuppressDataTable(ds.Tables("LibrarySuppress")))
            End If
            If (Not (ds.Tables("Campaign")) Is Nothing) Then
                MyBase.Tables.Add(New CampaignDataTable(ds.Tables("Campaign")))
            End If
            If (Not (ds.Tables("FaxDocs")) Is Nothing) Then
                MyBase.Tables.Add(New FaxDocsDataTable(ds.Tables("FaxDocs")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' The data is read straight into the existing typed tables. InitVars then refreshes
            ' the fields in case reading changed the table set.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Serializes this instance's schema to memory and parses it back as an XmlSchema object for
    ''' GetTypedDataSetSchema and the XML serializer.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound, because after writing its position sits at the end and the reader
        ' would find nothing to parse.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableJob = CType(MyBase.Tables("Job"), JobDataTable)
        If (initTable = True) Then
            If (Not (Me.tableJob) Is Nothing) Then
                Me.tableJob.InitVars()
            End If
        End If
        Me.tableListInclude = CType(MyBase.Tables("ListInclude"), ListIncludeDataTable)
        If (initTable = True) Then
            If (Not (Me.tableListInclude) Is Nothing) Then
                Me.tableListInclude.InitVars()
            End If
        End If
        Me.tableLibraryInclude = CType(MyBase.Tables("LibraryInclude"), LibraryIncludeDataTable)
        If (initTable = True) Then
            If (Not (Me.tableLibraryInclude) Is Nothing) Then
                Me.tableLibraryInclude.InitVars()
            End If
        End If
        Me.tableEmailAddOns = CType(MyBase.Tables("EmailAddOns"), EmailAddOnsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableEmailAddOns) Is Nothing) Then
                Me.tableEmailAddOns.InitVars()
            End If
        End If
        Me.tableListSuppress = CType(MyBase.Tables("ListSuppress"), ListSuppressDataTable)
        If (initTable = True) Then
            If (Not (Me.tableListSuppress) Is Nothing) Then
                Me.tableListSuppress.InitVars()
            End If
        End If
        Me.tableLibrarySuppress = CType(MyBase.Tables("LibrarySuppress"), LibrarySuppressDataTable)
        If (initTable = True) Then
            If (Not (Me.tableLibrarySuppress) Is Nothing) Then
                Me.tableLibrarySuppress.InitVars()
            End If
        End If
        Me.tableCampaign = CType(MyBase.Tables("Campaign"), CampaignDataTable)
        If (initTable = True) Then
            If (Not (Me.tableCampaign) Is Nothing) Then
                Me.tableCampaign.InitVars()
            End If
        End If
        Me.tableFaxDocs = CType(MyBase.Tables("FaxDocs"), FaxDocsDataTable)
        If (initTable = True) Then
            If (Not (Me.tableFaxDocs) Is Nothing) Then
                Me.tableFaxDocs.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the DataSet identity and creates the eight typed tables. The order of the Add calls
    ''' fixes their index in Tables: Job is 0, ListInclude 1 and so on, up to FaxDocs at 7.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "JobSetup"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/JobSetup.xsd"
        Me.EnforceConstraints = True
        ' Set through the overridden property, so the value lands in _schemaSerializationMode.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableJob = New JobDataTable()
        MyBase.Tables.Add(Me.tableJob)
        Me.tableListInclude = New ListIncludeDataTable()
        MyBase.Tables.Add(Me.tableListInclude)
        Me.tableLibraryInclude = New LibraryIncludeDataTable()
        MyBase.Tables.Add(Me.tableLibraryInclude)
        Me.tableEmailAddOns = New EmailAddOnsDataTable()
        MyBase.Tables.Add(Me.tableEmailAddOns)
        Me.tableListSuppress = New ListSuppressDataTable()
        MyBase.Tables.Add(Me.tableListSuppress)
        Me.tableLibrarySuppress = New LibrarySuppressDataTable()
        MyBase.Tables.Add(Me.tableLibrarySuppress)
        Me.tableCampaign = New CampaignDataTable()
        MyBase.Tables.Add(Me.tableCampaign)
        Me.tableFaxDocs = New FaxDocsDataTable()
        MyBase.Tables.Add(Me.tableFaxDocs)
    End Sub

    ''' <summary>
    ''' Each ShouldSerialize method returns False, so the designer never writes out the
    ''' corresponding table property on its own. The one for FaxDocs is the last of these.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeJob() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeListInclude() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeLibraryInclude() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeEmailAddOns() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeListSuppress() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeLibrarySuppress() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeCampaign() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeFaxDocs() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only Remove actions rebind the fields; Add and Refresh actions are ignored. For example,
    ''' removing "Campaign" from Tables runs InitVars, after which tableCampaign is Nothing and the
    ''' Campaign property returns Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Called by XmlSerializer through the XmlSchemaProvider attribute on the class. It returns a
    ''' complex type whose only particle is an xs:any in this DataSet's namespace, and it adds the
    ''' full schema to xs unless a matching one is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A new JobSetup is built only to produce a schema. The result therefore reflects the
        ' InitClass defaults, not any instance already in use.
        Dim ds As JobSetup = New JobSetup
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas already in xs under the same target namespace are compared; when there is
        ' none, the code skips straight to adding dsSchema.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    ' s2 is reused for each candidate, so it is truncated before the next schema
                    ' is written into it.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are checked first as a cheap filter. A 4000-byte candidate against a
                    ' 4010-byte dsSchema is rejected without reading any bytes.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        ' Both streams advance one byte per test, and the loop stops at the end of
                        ' s1 or at the first test where the bytes differ.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' When s1 has been read to its end, the candidate counts as a match and
                        ' the type is returned without adding dsSchema again.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' The Finally block closes both streams on every exit, including the early Return
                ' inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is absent from xs or no candidate matched, so dsSchema is
        ' added before the type is returned.
        xs.Add(dsSchema)
        Return type
    End Function

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class JobDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' One DataColumn field per job setting. Each stays Nothing until it is assigned, and the
        ''' matching Column property returns it unchanged, without looking it up by name.
        ''' </summary>
        Private columnJobType As Global.System.Data.DataColumn

        Private columnJobClass As Global.System.Data.DataColumn

        Private columnDatashare As Global.System.Data.DataColumn

        Private columnStartDateTime As Global.System.Data.DataColumn

        Private columnOverwriteStartDate As Global.System.Data.DataColumn

        Private columnOverwriteStartTime As Global.System.Data.DataColumn

        Private columnSenderName As Global.System.Data.DataColumn

        Private columnSenderTitle As Global.System.Data.DataColumn

        Private columnSenderCompany As Global.System.Data.DataColumn

        Private columnSenderPhone As Global.System.Data.DataColumn

        Private columnSenderFax As Global.System.Data.DataColumn

        Private columnPromotionCode As Global.System.Data.DataColumn

        Private columnCustomerJobNumber As Global.System.Data.DataColumn

        Private columnPONumber As Global.System.Data.DataColumn

        Private columnEmailTextDoc As Global.System.Data.DataColumn

        Private columnEmailHTMLDoc As Global.System.Data.DataColumn

        Private columnEmailAOLDoc As Global.System.Data.DataColumn

        Private columnEmailAttachDoc As Global.System.Data.DataColumn

        Private columnSubject As Global.System.Data.DataColumn

        Private columnSenderEmail As Global.System.Data.DataColumn

        Private columnReplyToEmail As Global.System.Data.DataColumn

        Private columnDedup As Global.System.Data.DataColumn

        Private columnConfirmEmail As Global.System.Data.DataColumn

        Private columnProofEmail As Global.System.Data.DataColumn

        Private columnReportsEmail As Global.System.Data.DataColumn

        Private columnConfirmationRequired As Global.System.Data.DataColumn

        Private columnCombineJobs As Global.System.Data.DataColumn

        Private columnUseLinkTracking As Global.System.Data.DataColumn

        Private columnUseUnsubscribeLink As Global.System.Data.DataColumn

        Private columnUnsubscribeHtmlVerbiage As Global.System.Data.DataColumn

        Private columnUnsubscribeTextVerbiage As Global.System.Data.DataColumn

        Private columnUseForwardToFriendLink As Global.System.Data.DataColumn

        Private columnForwardToFriendHtmlVerbiage As Global.System.Data.DataColumn

        Private columnForwardToFriendTextVerbiage As Global.System.Data.DataColumn

        Private columnUseOpenTracking As Global.System.Data.DataColumn

        Private columnUseViewEmailLink As Global.System.Data.DataColumn

        Private columnViewEmailHtmlVerbiage As Global.System.Data.DataColumn

        Private columnViewEmailTextVerbiage As Global.System.Data.DataColumn

        Private columnUseGoogleAnalytics As Global.System.Data.DataColumn

        Private columnGoogleAnalyticsDomains As Global.System.Data.DataColumn

        Private columnFaxCover As Global.System.Data.DataColumn

        Private columnFaxDoc As Global.System.Data.DataColumn

        Private columnProofFax As Global.System.Data.DataColumn

        Private columnStatusCGI As Global.System.Data.DataColumn

        Private columnFaxHeader As Global.System.Data.DataColumn

        Private columnJobExpirationDateTime As Global.System.Data.DataColumn

        Private columnProduct As Global.System.Data.DataColumn

        Private columnOffer As Global.System.Data.DataColumn

        Private columnCategory As Global.System.Data.DataColumn

        Private columnAudience As Global.System.Data.DataColumn

        Private columnSenderPostalAddress As Global.System.Data.DataColumn

        Private columnSenderPostalAddressAlreadyExists As Global.System.Data.DataColumn

        Private columnTestJob As Global.System.Data.DataColumn

        Private columnPrintDocument As Global.System.Data.DataColumn

        Private columnPrintDestination As Global.System.Data.DataColumn

        Private columnServicePartner As Global.System.Data.DataColumn

        Private columnTxActivateNow As Global.System.Data.DataColumn

        Private columnPrintInk As Global.System.Data.DataColumn

        Private columnPrintFormat As Global.System.Data.DataColumn

        Private columnPrintPaperStock As Global.System.Data.DataColumn

        Private columnPrintSides As Global.System.Data.DataColumn

        Private columnPrintPostage As Global.System.Data.DataColumn

        Private columnPrintReturnAddress As Global.System.Data.DataColumn

        Private columnPrintReturnAddressExists As Global.System.Data.DataColumn

        Private columnDCIssueRO As Global.System.Data.DataColumn

        Private columnDelayedRetryEnabled As Global.System.Data.DataColumn

        ''' <summary>
        ''' TableName is set before InitClass, so the table already carries the name "Job" when its
        ''' columns are built.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "Job"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Wraps a table taken from a scratch DataSet during deserialization. The table must belong
        ''' to a DataSet, because table.DataSet is read without a null check.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source table differs
            ' from its own DataSet. Otherwise they stay unset here and follow the JobSetup the
            ' table is added to.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name. A source table using fr-FR inside a set using
            ' en-US keeps fr-FR, while matching names leave Locale untouched.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally. No columns are copied here;
            ' they come from the later Merge.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' The base constructor restores the table from serialized data, and InitVars then binds
        ''' the column fields to the restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Like every Column property here, it returns the cached field, which is Nothing until the
        ''' column fields have been bound.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property JobTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobType
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property JobClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobClass
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DatashareColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatashare
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property StartDateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStartDateTime
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OverwriteStartDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOverwriteStartDate
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OverwriteStartTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOverwriteStartTime
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SenderNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderName
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SenderTitleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderTitle
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SenderCompanyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderCompany
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SenderPhoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderPhone
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SenderFaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderFax
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PromotionCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPromotionCode
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CustomerJobNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustomerJobNumber
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PONumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPONumber
            End Get
        End Property

        ''' <summary>
        ''' The four email document columns (text, HTML, AOL and attachment) are exposed separately;
        ''' each property returns only its own cached field.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EmailTextDocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailTextDoc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EmailHTMLDocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailHTMLDoc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EmailAOLDocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailAOLDoc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EmailAttachDocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmailAttachDoc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SubjectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubject
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SenderEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderEmail
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ReplyToEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReplyToEmail
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DedupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDedup
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ConfirmEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConfirmEmail
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ProofEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProofEmail
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ReportsEmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReportsEmail
            End Get
        End Property

        ''' <summary>
        ''' The confirmation, combine and tracking flag columns follow the same cached-field pattern
        ''' as the sender and document columns above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ConfirmationRequiredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConfirmationRequired
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CombineJobsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCombineJobs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UseLinkTrackingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseLinkTracking
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UseUnsubscribeLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseUnsubscribeLink
            End Get
        End Property

        ''' <summary>
        ''' The unsubscribe HTML and text verbiage columns are separate fields, so each one resolves
        ''' independently and either can be Nothing on its own.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UnsubscribeHtmlVerbiageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnsubscribeHtmlVerbiage
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UnsubscribeTextVerbiageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUnsubscribeTextVerbiage
            End Get
        End Property

    End Class

End Class

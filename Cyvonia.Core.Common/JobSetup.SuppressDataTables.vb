' Defines typed tables nested in the JobSetup DataSet: LibrarySuppressDataTable holds one String
' column, library_suppress, and CampaignDataTable holds one Long column, campaign. Each table has
' a cached column field, which InitClass fills when a new table is built and InitVars fills again
' after deserialization or cloning. Each table also overrides NewRowFromBuilder, so NewRow hands
' back its typed row class, and the casts in the indexer, the Add methods and the event overrides
' depend on that. Row changes are passed to the base DataTable first and then raised again as
' typed events. GetTypedTableSchema describes a table to XML serialization and adds the dataset
' schema to the caller's schema set, unless the set already holds a byte-for-byte copy of it.
Imports System.Runtime.Serialization
Imports System.Xml.Schema
Imports System.Xml.Serialization

Partial Public Class JobSetup
    Inherits DataSet

    Partial Public Class ListSuppressDataTable
        Inherits DataTable

        ''' <summary>
        ''' Builds a complex type whose content is any number of XML Schema elements followed by a
        ''' diffgram element, with fixed attributes naming the dataset namespace and this table
        ''' type; as a side effect it makes sure xs holds the JobSetup schema.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence
            ' A throwaway JobSetup instance supplies both the namespace for the fixed attribute
            ' and the schema that gets compared and added below.
            Dim ds As JobSetup = New JobSetup
            Dim any1 As XmlSchemaAny = New XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue lets the inline schema part appear any
            ' number of times, including not at all.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates these elements only where the schema set has a declaration
            ' for them and skips them otherwise.
            any1.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MaxOccurs keeps its default of 1, so exactly one diffgram element is required here.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ListSuppressDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As XmlSchema = ds.GetSchemaSerializable
            ' The byte comparison runs only if xs already has a schema for this target namespace;
            ' otherwise the code drops straight through to xs.Add.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                Try
                    Dim schema As XmlSchema = Nothing
                    ' The dataset schema is written to s1 once, and each candidate is compared
                    ' against those same bytes.
                    dsSchema.Write(s1)
                    Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, XmlSchema)
                        ' s2 is truncated before each candidate so bytes from the previous schema
                        ' cannot pad out or corrupt the comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Candidates with a different serialized length are rejected without
                        ' reading any bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Both streams advance one byte per step, and the loop stops when s1
                            ' runs out or a pair of bytes differs; for example, with 3-byte
                            ' streams that differ at the first byte, s1.Position ends at 1, so the
                            ' candidate is rejected.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                ' A match returns the type without adding the schema, so the set
                                ' does not get a second copy for the same namespace.
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' The Finally block closes both buffers on every path, including the early
                    ' Return on a match.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or no candidate matched; in both cases the
            ' type is still returned, so callers always get the same complex type.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class LibrarySuppressDataTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Holds the library_suppress column so typed access does not need a lookup by name;
        ''' InitClass or InitVars must set it before use.
        ''' </summary>
        Private columnlibrary_suppress As DataColumn

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' The table name is set before InitClass, so the column is created on a table that is
            ' already named LibrarySuppress.
            Me.TableName = "LibrarySuppress"
            ' BeginInit and EndInit wrap column creation so the table's schema is set up as one
            ' initialization.
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an untyped table but no columns or rows; table must
        ''' belong to a DataSet, because table.DataSet is read with no null check.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the owning
            ' dataset's values, so in every other case this table keeps inheriting the dataset's
            ' setting.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string names, not as objects.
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
        ''' The base constructor restores the columns from the serialized data, so this path skips
        ''' InitClass and only rebinds the cached field.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property library_suppressColumn() As DataColumn
            Get
                Return Me.columnlibrary_suppress
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Count is the number of entries in Rows, which includes rows that are marked
                ' deleted but whose changes are not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As LibrarySuppressRow
            Get
                ' Row type is guaranteed by NewRowFromBuilder; an index outside 0 to Count-1
                ' throws from the Rows collection.
                Return CType(Me.Rows(index), LibrarySuppressRow)
            End Get
        End Property

        ''' <summary>
        ''' These four typed events mirror the DataTable row events and are raised only from the
        ''' overrides further down.
        ''' </summary>
        Public Event LibrarySuppressRowChanging As LibrarySuppressRowChangeEventHandler

        Public Event LibrarySuppressRowChanged As LibrarySuppressRowChangeEventHandler

        Public Event LibrarySuppressRowDeleting As LibrarySuppressRowChangeEventHandler

        Public Event LibrarySuppressRowDeleted As LibrarySuppressRowChangeEventHandler

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddLibrarySuppressRow(ByVal row As LibrarySuppressRow)
            ' The row must come from NewLibrarySuppressRow on this table; Rows.Add rejects a row
            ' that belongs to another table.
            Me.Rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddLibrarySuppressRow(ByVal library_suppress As String) As LibrarySuppressRow
            Dim rowLibrarySuppressRow As LibrarySuppressRow = CType(Me.NewRow, LibrarySuppressRow)
            Dim columnValuesArray() As Object = New Object() {library_suppress}
            ' ItemArray assigns values by column position, so this depends on library_suppress
            ' being the first and only column.
            rowLibrarySuppressRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLibrarySuppressRow)
            Return rowLibrarySuppressRow
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' Enumerates the raw DataRowCollection, so items come back as Object and include rows
            ' in the Deleted state.
            Return Me.Rows.GetEnumerator
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As DataTable
            ' The base Clone builds the copy through CreateInstance, which is why the cast to this
            ' type succeeds.
            Dim cln As LibrarySuppressDataTable = CType(MyBase.Clone, LibrarySuppressDataTable)
            ' Points the clone's cached field at the clone's own library_suppress column.
            cln.InitVars()
            Return cln
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As DataTable
            Return New LibrarySuppressDataTable
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            ' Looks the column up by name, so the field is Nothing if no column with that name
            ' exists.
            Me.columnlibrary_suppress = Me.Columns("library_suppress")
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            ' A String column with no expression, written as a child element rather than an
            ' attribute in XML.
            Me.columnlibrary_suppress = New DataColumn("library_suppress", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnlibrary_suppress)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewLibrarySuppressRow() As LibrarySuppressRow
            Return CType(Me.NewRow, LibrarySuppressRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row created through NewRow on this table is a LibrarySuppressRow, and the
            ' typed casts elsewhere rely on this.
            Return New LibrarySuppressRow(builder)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            ' Tells the base table which row type this table holds.
            Return GetType(LibrarySuppressRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Base handlers run first; the typed event is raised only when something has
            ' subscribed, which avoids building the wrapper argument for nothing.
            MyBase.OnRowChanged(e)
            If (Not (Me.LibrarySuppressRowChangedEvent) Is Nothing) Then
                RaiseEvent LibrarySuppressRowChanged(Me, New LibrarySuppressRowChangeEvent(CType(e.Row, LibrarySuppressRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Same ordering as OnRowChanged; a handler that throws here can veto the pending
            ' change, because the base raises changing events before the change is committed.
            MyBase.OnRowChanging(e)
            If (Not (Me.LibrarySuppressRowChangingEvent) Is Nothing) Then
                RaiseEvent LibrarySuppressRowChanging(Me, New LibrarySuppressRowChangeEvent(CType(e.Row, LibrarySuppressRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' By this point the row is marked deleted, so handlers should not read its current
            ' values.
            MyBase.OnRowDeleted(e)
            If (Not (Me.LibrarySuppressRowDeletedEvent) Is Nothing) Then
                RaiseEvent LibrarySuppressRowDeleted(Me, New LibrarySuppressRowChangeEvent(CType(e.Row, LibrarySuppressRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Raised before the delete is applied, so handlers still see the row's current values.
            MyBase.OnRowDeleting(e)
            If (Not (Me.LibrarySuppressRowDeletingEvent) Is Nothing) Then
                RaiseEvent LibrarySuppressRowDeleting(Me, New LibrarySuppressRowChangeEvent(CType(e.Row, LibrarySuppressRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveLibrarySuppressRow(ByVal row As LibrarySuppressRow)
            ' Rows.Remove takes the row out of the table entirely, so unlike Delete no deleted row
            ' is left for change tracking.
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Same schema construction and de-duplication as the ListSuppressDataTable version; the
        ''' only difference is the fixed tableTypeName value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence
            Dim ds As JobSetup = New JobSetup
            Dim any1 As XmlSchemaAny = New XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "LibrarySuppressDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As XmlSchema = ds.GetSchemaSerializable
            ' Compares the serialized dataset schema with each schema already held for its
            ' namespace before adding it.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                Try
                    Dim schema As XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Stops at the first differing byte or at the end of s1; a result of
                            ' s1.Position = s1.Length is treated as a match.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' Both buffers are released even when a match leaves the method early.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Added only when no matching schema was found, so repeated calls on the same set do
            ' not stack copies.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(), _
     XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class CampaignDataTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' Holds the campaign column; InitClass sets it for new tables and InitVars sets it after
        ''' clone or deserialization.
        ''' </summary>
        Private columncampaign As DataColumn

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' Same construction order as LibrarySuppressDataTable: name first, then the column
            ' inside BeginInit and EndInit.
            Me.TableName = "Campaign"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies only table settings, never columns or rows; table.DataSet must not be Nothing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' A namespace that matches the dataset's is left unset, so it keeps following the
            ' dataset.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' The columns come from the serialized stream, and InitVars rebinds the cached field
            ' to them.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property campaignColumn() As DataColumn
            Get
                Return Me.columncampaign
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CampaignRow
            Get
                ' The cast holds because NewRowFromBuilder always builds CampaignRow instances.
                Return CType(Me.Rows(index), CampaignRow)
            End Get
        End Property

        ''' <summary>
        ''' Typed versions of the four row events, carrying a CampaignRow instead of a plain
        ''' DataRow.
        ''' </summary>
        Public Event CampaignRowChanging As CampaignRowChangeEventHandler

        Public Event CampaignRowChanged As CampaignRowChangeEventHandler

        Public Event CampaignRowDeleting As CampaignRowChangeEventHandler

        Public Event CampaignRowDeleted As CampaignRowChangeEventHandler

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddCampaignRow(ByVal row As CampaignRow)
            Me.Rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddCampaignRow(ByVal campaign As Long) As CampaignRow
            Dim rowCampaignRow As CampaignRow = CType(Me.NewRow, CampaignRow)
            Dim columnValuesArray() As Object = New Object() {campaign}
            rowCampaignRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCampaignRow)
            Return rowCampaignRow
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' Yields every entry in Rows, deleted rows included, as untyped objects.
            Return Me.Rows.GetEnumerator
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As DataTable
            ' The base Clone builds the copy through CreateInstance, so the result is a
            ' CampaignDataTable.
            Dim cln As CampaignDataTable = CType(MyBase.Clone, CampaignDataTable)
            ' InitVars must run on the clone so its field refers to its own column and not to this
            ' table's.
            cln.InitVars()
            Return cln
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As DataTable
            Return New CampaignDataTable
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            ' Looks up the column by name and yields Nothing if campaign is missing.
            Me.columncampaign = Me.Columns("campaign")
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            ' campaign is a Long column with no expression, mapped to an XML element.
            Me.columncampaign = New DataColumn("campaign", GetType(Long), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columncampaign)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewCampaignRow() As CampaignRow
            Return CType(Me.NewRow, CampaignRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Makes NewRow, NewCampaignRow and AddCampaignRow all produce CampaignRow instances.
            Return New CampaignRow(builder)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(CampaignRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base event fires before the typed one, and the typed one only when there are
            ' listeners.
            MyBase.OnRowChanged(e)
            If (Not (Me.CampaignRowChangedEvent) Is Nothing) Then
                RaiseEvent CampaignRowChanged(Me, New CampaignRowChangeEvent(CType(e.Row, CampaignRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CampaignRowChangingEvent) Is Nothing) Then
                ' Raised before the change is committed, so a handler that throws can block it.
                RaiseEvent CampaignRowChanging(Me, New CampaignRowChangeEvent(CType(e.Row, CampaignRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CampaignRowDeletedEvent) Is Nothing) Then
                ' The row is already in the deleted state when this typed event is raised.
                RaiseEvent CampaignRowDeleted(Me, New CampaignRowChangeEvent(CType(e.Row, CampaignRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CampaignRowDeletingEvent) Is Nothing) Then
                ' Handlers still see the row's values, because the delete has not yet been
                ' applied.
                RaiseEvent CampaignRowDeleting(Me, New CampaignRowChangeEvent(CType(e.Row, CampaignRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveCampaignRow(ByVal row As CampaignRow)
            ' The row is removed outright instead of being marked deleted, so it leaves no pending
            ' change.
            Me.Rows.Remove(row)
        End Sub
    End Class
End Class

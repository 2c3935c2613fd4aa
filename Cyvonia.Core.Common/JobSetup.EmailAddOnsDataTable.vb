Option Strict Off
Option Explicit On

Partial Public Class JobSetup
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LibraryIncludeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Builds the XML schema type for LibraryIncludeDataTable. Its content is a run of XML
        ''' Schema elements followed by one diffgram element, and two fixed attributes name the
        ''' dataset namespace and the table type. It then makes sure the JobSetup schema is in xs:
        ''' the schema is added unless a schema already registered under the same target namespace
        ''' serializes to matching bytes.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' A throwaway JobSetup instance, used only to read its Namespace and its serializable
            ' schema.
            Dim ds As JobSetup = New JobSetup
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' A MaxOccurs of Decimal.MaxValue makes this wildcard unbounded, so any number of
            ' schema elements, including none, may come first.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 means exactly one diffgram element must
            ' follow the schema elements.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' The fixed value pins the namespace attribute to whatever JobSetup.Namespace holds
            ' when this runs.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "LibraryIncludeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' If no schema with this target namespace is registered, the comparison is skipped and
            ' the schema is added directly below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is serialized once into s1 and reused as the reference
                    ' for every candidate.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write lets one stream serve every candidate
                        ' without bytes from an earlier, longer schema remaining.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Lengths are compared first as a cheap filter, and equal lengths also
                        ' mean s2 cannot run out before s1 in the byte loop.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Both streams advance one byte per test. For example, with two
                            ' 10-byte streams that first differ at index 3, the loop reads indexes
                            ' 0 to 3 and stops with s1.Position at 4.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match, so the method returns
                            ' without adding, and xs gains no second copy of the schema.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both streams on every exit, including the early
                    ' Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or no candidate matched, so the dataset schema
            ' is registered here.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class EmailAddOnsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached reference to the single column. InitClass sets it on normal construction, and
        ''' InitVars resets it after cloning or deserialization.
        ''' </summary>
        Private columnemail_add_on As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            ' Every instance created this way gets the table name EmailAddOns, whatever DataSet it
            ' later joins.
            MyBase.New
            Me.TableName = "EmailAddOns"
            ' BeginInit and EndInit bracket InitClass so that the column is added as one
            ' initialization step.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from an existing table but creates no column, so
        ''' columnemail_add_on stays Nothing until InitVars runs. The source table must belong to a
        ''' DataSet, because its DataSet properties are read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the owning
            ' DataSet, so values the table merely inherits are not fixed on this table.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString text, which is the culture name.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied without comparison.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Deserialization constructor. The base constructor restores columns and rows from info,
        ''' and InitVars then rebinds the cached column field by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property email_add_onColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail_add_on
            End Get
        End Property
        
        ''' <summary>
        ''' Same value as Rows.Count. Browsable(false) keeps it out of designer property grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at index to EmailAddOnsRow. An out-of-range index fails inside Rows, not
        ''' here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As EmailAddOnsRow
            Get
                Return CType(Me.Rows(index),EmailAddOnsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised by the On* overrides below, after the base event, and
        ''' they carry the row already cast to EmailAddOnsRow.
        ''' </summary>
        Public Event EmailAddOnsRowChanging As EmailAddOnsRowChangeEventHandler
        
        Public Event EmailAddOnsRowChanged As EmailAddOnsRowChangeEventHandler
        
        Public Event EmailAddOnsRowDeleting As EmailAddOnsRowChangeEventHandler
        
        Public Event EmailAddOnsRowDeleted As EmailAddOnsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddEmailAddOnsRow(ByVal row As EmailAddOnsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddEmailAddOnsRow(ByVal email_add_on As String) As EmailAddOnsRow
            ' NewRow goes through NewRowFromBuilder, so the cast to EmailAddOnsRow holds.
            Dim rowEmailAddOnsRow As EmailAddOnsRow = CType(Me.NewRow,EmailAddOnsRow)
            ' Values are positional in ItemArray. With email_add_on as the only column, this array
            ' has exactly one entry.
            Dim columnValuesArray() As Object = New Object() {email_add_on}
            rowEmailAddOnsRow.ItemArray = columnValuesArray
            ' Adding the row raises RowChanging and RowChanged, and so the typed events, with
            ' action Add.
            Me.Rows.Add(rowEmailAddOnsRow)
            Return rowEmailAddOnsRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows, so each item is a DataRow whose runtime type is EmailAddOnsRow. A
        ''' caller must cast each item to reach the typed properties.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone builds the new table through CreateInstance and copies the schema
            ' without rows. InitVars then binds the clone's field to the clone's own column, so
            ' email_add_onColumn on the copy does not return this table's column.
            Dim cln As EmailAddOnsDataTable = CType(MyBase.Clone,EmailAddOnsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base DataTable calls this whenever it needs an empty table of the same type, for
        ''' example in Clone, so the copy stays an EmailAddOnsDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New EmailAddOnsDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Looks the column up by the name email_add_on. If no column has that name, the field
            ' becomes Nothing.
            Me.columnemail_add_on = MyBase.Columns("email_add_on")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The column is a String with no expression. MappingType.Element makes each value
            ' serialize as a child element in the table's XML.
            Me.columnemail_add_on = New Global.System.Data.DataColumn("email_add_on", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail_add_on)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewEmailAddOnsRow() As EmailAddOnsRow
            Return CType(Me.NewRow,EmailAddOnsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EmailAddOnsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EmailAddOnsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so generic RowChanged subscribers see the change before
            ' typed subscribers do.
            MyBase.OnRowChanged(e)
            ' The typed event arguments are built only when a handler is attached, so a table
            ' without subscribers allocates nothing extra.
            If (Not (Me.EmailAddOnsRowChangedEvent) Is Nothing) Then
                RaiseEvent EmailAddOnsRowChanged(Me, New EmailAddOnsRowChangeEvent(CType(e.Row,EmailAddOnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same order as OnRowChanged: the base RowChanging handlers run before the typed
            ' EmailAddOnsRowChanging handlers.
            MyBase.OnRowChanging(e)
            If (Not (Me.EmailAddOnsRowChangingEvent) Is Nothing) Then
                RaiseEvent EmailAddOnsRowChanging(Me, New EmailAddOnsRowChangeEvent(CType(e.Row,EmailAddOnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after a row has been deleted. The row is passed on as it stands, so its
            ' current values may no longer be readable.
            MyBase.OnRowDeleted(e)
            If (Not (Me.EmailAddOnsRowDeletedEvent) Is Nothing) Then
                RaiseEvent EmailAddOnsRowDeleted(Me, New EmailAddOnsRowChangeEvent(CType(e.Row,EmailAddOnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before the delete takes effect, when the row's values can still be read.
            MyBase.OnRowDeleting(e)
            If (Not (Me.EmailAddOnsRowDeletingEvent) Is Nothing) Then
                RaiseEvent EmailAddOnsRowDeleting(Me, New EmailAddOnsRowChangeEvent(CType(e.Row,EmailAddOnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveEmailAddOnsRow(ByVal row As EmailAddOnsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As JobSetup = New JobSetup
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            ' Only this fixed value differs from the LibraryIncludeDataTable version. It lets a
            ' reader of the schema tell which typed table the type describes.
            attribute2.FixedValue = "EmailAddOnsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' If this target namespace is not registered yet, the method goes straight to xs.Add.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' Serialized once and compared against every schema registered under the same
                    ' namespace.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        ' Cleared before each write so that each comparison sees only the current
                        ' candidate's bytes.
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Advances both streams together until s1 is used up or a pair of
                            ' bytes differs. Each test consumes one byte from each stream.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                ' A candidate counted as a match stops the search, and xs is left
                                ' unchanged.
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on both the early-return path and the normal path, so neither memory
                    ' stream is left open.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Registers the dataset schema when nothing registered under its namespace matched.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class ListSuppressDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached reference to the list_suppress column. It is used by list_suppressColumn and must
        ''' be rebound by InitVars whenever columns are rebuilt outside InitClass.
        ''' </summary>
        Private columnlist_suppress As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The default name is ListSuppress. The copying constructor instead takes its name
            ' from the source table.
            Me.TableName = "ListSuppress"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor rebuilds the columns from serialized data, and InitVars is
            ' required so that list_suppressColumn does not return Nothing.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property list_suppressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlist_suppress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ListSuppressRow
            Get
                ' A typed view of Rows(index). Rows of another type would fail this cast, but
                ' NewRowFromBuilder makes every row in this table a ListSuppressRow.
                Return CType(Me.Rows(index),ListSuppressRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the DataTable row events, raised from the On* overrides further
        ''' down.
        ''' </summary>
        Public Event ListSuppressRowChanging As ListSuppressRowChangeEventHandler
        
        Public Event ListSuppressRowChanged As ListSuppressRowChangeEventHandler
        
        Public Event ListSuppressRowDeleting As ListSuppressRowChangeEventHandler
        
        Public Event ListSuppressRowDeleted As ListSuppressRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddListSuppressRow(ByVal row As ListSuppressRow)
            ' Adds a row that the caller has filled in. It must be a detached row from
            ' NewListSuppressRow on this same table.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddListSuppressRow(ByVal list_suppress As String) As ListSuppressRow
            ' Creates the row, fills its one column from list_suppress through ItemArray, then
            ' adds it and returns it, so the caller receives a row that is already attached.
            Dim rowListSuppressRow As ListSuppressRow = CType(Me.NewRow,ListSuppressRow)
            Dim columnValuesArray() As Object = New Object() {list_suppress}
            rowListSuppressRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowListSuppressRow)
            Return rowListSuppressRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' After the base copy, InitVars points the clone's cached field at the clone's column,
            ' found by name.
            Dim cln As ListSuppressDataTable = CType(MyBase.Clone,ListSuppressDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class uses this to create typed copies, so Clone can cast its result to
            ' ListSuppressDataTable.
            Return New ListSuppressDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' A name lookup against whatever columns exist now. It yields Nothing if list_suppress
            ' is absent.
            Me.columnlist_suppress = MyBase.Columns("list_suppress")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' A single String column stored as an XML element, with no default expression.
            Me.columnlist_suppress = New Global.System.Data.DataColumn("list_suppress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlist_suppress)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewListSuppressRow() As ListSuppressRow
            ' Gives a detached typed row, which can be filled before AddListSuppressRow attaches
            ' it.
            Return CType(Me.NewRow,ListSuppressRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row the base class creates for this table passes through here, which keeps the
            ' typed casts elsewhere in the class valid.
            Return New ListSuppressRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports the typed row class to the base DataTable so that it matches the rows
            ' created in NewRowFromBuilder.
            Return GetType(ListSuppressRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Generic RowChanged handlers run first, then ListSuppressRowChanged if anyone
            ' subscribed, with the action taken from e.
            MyBase.OnRowChanged(e)
            If (Not (Me.ListSuppressRowChangedEvent) Is Nothing) Then
                RaiseEvent ListSuppressRowChanged(Me, New ListSuppressRowChangeEvent(CType(e.Row,ListSuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Typed subscribers are notified after the base RowChanging handlers and before the
            ' change is committed.
            MyBase.OnRowChanging(e)
            If (Not (Me.ListSuppressRowChangingEvent) Is Nothing) Then
                RaiseEvent ListSuppressRowChanging(Me, New ListSuppressRowChangeEvent(CType(e.Row,ListSuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Runs after deletion. Code reading the row in a handler must expect a deleted row.
            MyBase.OnRowDeleted(e)
            If (Not (Me.ListSuppressRowDeletedEvent) Is Nothing) Then
                RaiseEvent ListSuppressRowDeleted(Me, New ListSuppressRowChangeEvent(CType(e.Row,ListSuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The last point at which handlers see the row before it is marked deleted.
            MyBase.OnRowDeleting(e)
            If (Not (Me.ListSuppressRowDeletingEvent) Is Nothing) Then
                RaiseEvent ListSuppressRowDeleting(Me, New ListSuppressRowChangeEvent(CType(e.Row,ListSuppressRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveListSuppressRow(ByVal row As ListSuppressRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

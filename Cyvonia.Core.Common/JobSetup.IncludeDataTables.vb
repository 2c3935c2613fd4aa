Partial Public Class JobSetup
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JobDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Tells the base DataTable which row class this table holds, matching the JobRow instances
        ''' that the table's row factory produces.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(JobRow)
        End Function
        
        ''' <summary>
        ''' Lets the base table raise its untyped RowChanged first, then repeats the notification as
        ''' the typed JobRowChanged event with the row already cast to JobRow. The Nothing test on
        ''' the event's implicit backing field skips building event arguments when nobody listens.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.JobRowChangedEvent) Is Nothing) Then
                RaiseEvent JobRowChanged(Me, New JobRowChangeEvent(CType(e.Row,JobRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for the notification sent before a row change is applied. The cast to
        ''' JobRow assumes every row in this table is a JobRow, which holds when rows come from this
        ''' table's own factory.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.JobRowChangingEvent) Is Nothing) Then
                RaiseEvent JobRowChanging(Me, New JobRowChangeEvent(CType(e.Row,JobRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs after a row is deleted. Base handling comes first, so untyped RowDeleted listeners
        ''' see the deletion before typed JobRowDeleted listeners do.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.JobRowDeletedEvent) Is Nothing) Then
                RaiseEvent JobRowDeleted(Me, New JobRowChangeEvent(CType(e.Row,JobRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs before a row is deleted, while its values can still be read, then forwards to typed
        ''' JobRowDeleting subscribers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.JobRowDeletingEvent) Is Nothing) Then
                RaiseEvent JobRowDeleting(Me, New JobRowChangeEvent(CType(e.Row,JobRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright rather than marking it Deleted, so no
        ''' pending deletion is left for AcceptChanges or a data adapter to act on. A row that is
        ''' not in this table is rejected by Rows.Remove.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveJobRow(ByVal row As JobRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Supplies the XML schema type used when this table is serialized on its own. The result
        ''' describes a wrapper that holds any inline XML Schema elements followed by a diffgram,
        ''' tagged with the owning data set's namespace and this table's type name. As a side
        ''' effect, it ensures the data set's schema is present in xs, without adding a
        ''' byte-identical copy twice.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A throwaway data set instance, used only to read its namespace and to produce its
            ' serializable schema.
            Dim ds As JobSetup = New JobSetup()
            ' First wildcard: zero or more elements from the XML Schema namespace, so an inline
            ' schema may precede the data. Lax processing validates them only where a matching
            ' declaration is known.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' Second wildcard: the diffgram element that carries the rows and their change state.
            ' MinOccurs 1 makes it required, and MaxOccurs keeps its default of one.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' These fixed attributes let a reader tell which data set namespace and which table
            ' type the payload belongs to.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "JobDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' Only the data set schema is registered in xs. The complex type built above is
            ' returned to the caller to place.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' When xs already holds schemas under the same target namespace, each is compared with
            ' the data set schema by its serialized bytes, so an identical schema is not added a
            ' second time.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The data set schema is written once into s1 and reused as the reference for
                    ' every candidate.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is truncated before each candidate, so leftover bytes from a longer
                        ' earlier schema cannot pad the comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Unequal lengths prove a difference without reading any bytes. For
                        ' example, a 1200-byte reference against a 1150-byte candidate moves
                        ' straight on to the next candidate.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Advances both streams in step while their bytes agree. The loop body
                            ' is empty because ReadByte does the advancing inside the condition.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 is treated as a match, and the method returns
                            ' early without changing xs.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block runs on every path, including the early Return inside the
                    ' loop, so both memory streams are closed.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when xs has no schema for that namespace, or when no candidate matched the
            ' reference.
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
    Public Class ListIncludeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached reference to the table's single list_include column. InitClass sets it for new
        ''' tables and InitVars sets it when the columns already exist, so it must be refreshed
        ''' whenever the column collection is rebuilt.
        ''' </summary>
        Private columnlist_include As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds an empty table named ListInclude. BeginInit and EndInit bracket InitClass, so the
        ''' column is added during initialization.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ListInclude"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from an existing table, which must belong to a data set
        ''' because table.DataSet is read. Case sensitivity, locale and namespace are set only when
        ''' they differ from the data set's values, so a table that matches its data set keeps
        ''' following it. Columns are not copied here.
        ''' </summary>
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
        
        ''' <summary>
        ''' Used when the table is restored from a serialization stream. The base constructor
        ''' rebuilds the columns, and InitVars then finds list_include by name instead of creating a
        ''' second column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns Nothing if InitVars ran against a table that has no column named list_include.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property list_includeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlist_include
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every row in the collection, including rows marked Deleted that have not yet been
        ''' accepted. Browsable(false) hides it from property grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Positional access with the cast to ListIncludeRow already applied. An index outside 0 to
        ''' Count minus 1 throws from the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As ListIncludeRow
            Get
                Return CType(Me.Rows(index),ListIncludeRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the base row events. The On... overrides below raise them with the
        ''' row already cast.
        ''' </summary>
        Public Event ListIncludeRowChanging As ListIncludeRowChangeEventHandler
        
        Public Event ListIncludeRowChanged As ListIncludeRowChangeEventHandler
        
        Public Event ListIncludeRowDeleting As ListIncludeRowChangeEventHandler
        
        Public Event ListIncludeRowDeleted As ListIncludeRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row previously created by NewListIncludeRow. Rows.Add rejects a row that belongs
        ''' to another table or has already been added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddListIncludeRow(ByVal row As ListIncludeRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one call. The one-element value array maps onto the
        ''' table's only column, so AddListIncludeRow("x") returns an attached row whose
        ''' list_include is "x".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddListIncludeRow(ByVal list_include As String) As ListIncludeRow
            Dim rowListIncludeRow As ListIncludeRow = CType(Me.NewRow,ListIncludeRow)
            Dim columnValuesArray() As Object = New Object() {list_include}
            rowListIncludeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowListIncludeRow)
            Return rowListIncludeRow
        End Function
        
        ''' <summary>
        ''' Enumerates the underlying DataRow objects, each of which can be cast to ListIncludeRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base clone copies the structure into an instance obtained from CreateInstance.
        ''' InitVars then rebinds the cached column field by name to the column the clone ends up
        ''' holding.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ListIncludeDataTable = CType(MyBase.Clone,ListIncludeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Factory the base class calls when it needs a fresh instance of this table type, such as
        ''' during Clone, so copies keep the typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ListIncludeDataTable()
        End Function
        
        ''' <summary>
        ''' Looks the column up by name. A table without list_include leaves the field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnlist_include = MyBase.Columns("list_include")
        End Sub
        
        ''' <summary>
        ''' Defines the whole schema: one String column, list_include, written to XML as a child
        ''' element rather than as an attribute.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnlist_include = New Global.System.Data.DataColumn("list_include", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlist_include)
        End Sub
        
        ''' <summary>
        ''' Returns a detached ListIncludeRow, because the base NewRow calls NewRowFromBuilder
        ''' below. The row still has to be added with AddListIncludeRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewListIncludeRow() As ListIncludeRow
            Return CType(Me.NewRow,ListIncludeRow)
        End Function
        
        ''' <summary>
        ''' Hook the base table uses to create each row, which is why the casts to ListIncludeRow
        ''' elsewhere in this class hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ListIncludeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ListIncludeRow)
        End Function
        
        ''' <summary>
        ''' Raises the base RowChanged first, then the typed event only when it has subscribers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ListIncludeRowChangedEvent) Is Nothing) Then
                RaiseEvent ListIncludeRowChanged(Me, New ListIncludeRowChangeEvent(CType(e.Row,ListIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs before a change is applied to a row, forwarding to typed ListIncludeRowChanging
        ''' subscribers after the base notification.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ListIncludeRowChangingEvent) Is Nothing) Then
                RaiseEvent ListIncludeRowChanging(Me, New ListIncludeRowChangeEvent(CType(e.Row,ListIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs after deletion, with base listeners notified before typed ones.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ListIncludeRowDeletedEvent) Is Nothing) Then
                RaiseEvent ListIncludeRowDeleted(Me, New ListIncludeRowChangeEvent(CType(e.Row,ListIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs before deletion, while the row's values are still readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ListIncludeRowDeletingEvent) Is Nothing) Then
                RaiseEvent ListIncludeRowDeleting(Me, New ListIncludeRowChangeEvent(CType(e.Row,ListIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright instead of marking it Deleted, so no
        ''' deletion is left pending.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveListIncludeRow(ByVal row As ListIncludeRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema routine as JobDataTable's, differing only in the tableTypeName it reports.
        ''' Both check the same data set schema against xs, so whichever table runs first adds it,
        ''' and later calls find the identical copy and leave xs unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As JobSetup = New JobSetup()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ListIncludeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only schemas sharing the data set's target namespace are candidates; if none exist,
            ' comparison is skipped and the schema is added directly.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Resets the candidate buffer so each comparison starts from an empty
                        ' stream.
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Stops at the first differing byte or at the end of the reference
                            ' stream.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Closes both streams on every exit path, including the early Return.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Adds the data set schema when no candidate matched, so later tables in the same set
            ' can reuse it.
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
    Partial Public Class LibraryIncludeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached reference to the single library_include column, kept in step with the column
        ''' collection by InitClass and InitVars.
        ''' </summary>
        Private columnlibrary_include As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds an empty table named LibraryInclude, defining its column inside a BeginInit and
        ''' EndInit pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LibraryInclude"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from a table that belongs to a data set, overriding case
        ''' sensitivity, locale and namespace only where they differ from the data set's values.
        ''' Columns are not copied.
        ''' </summary>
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
        
        ''' <summary>
        ''' Restores the table from serialized data. The base constructor brings back the columns,
        ''' and InitVars locates library_include by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns Nothing if InitVars found no column named library_include.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property library_includeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlibrary_include
            End Get
        End Property
        
        ''' <summary>
        ''' Includes rows marked Deleted until their changes are accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given position. Out-of-range indexes throw from Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As LibraryIncludeRow
            Get
                Return CType(Me.Rows(index),LibraryIncludeRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed events raised by the On... overrides after the matching base events.
        ''' </summary>
        Public Event LibraryIncludeRowChanging As LibraryIncludeRowChangeEventHandler
        
        Public Event LibraryIncludeRowChanged As LibraryIncludeRowChangeEventHandler
        
        Public Event LibraryIncludeRowDeleting As LibraryIncludeRowChangeEventHandler
        
        Public Event LibraryIncludeRowDeleted As LibraryIncludeRowChangeEventHandler
        
        ''' <summary>
        ''' Attaches a row made by NewLibraryIncludeRow. Rows.Add rejects a row from another table
        ''' or one already attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddLibraryIncludeRow(ByVal row As LibraryIncludeRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and attaches a row in one step. For example, AddLibraryIncludeRow("core") fills
        ''' the only column with "core" and returns the attached row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddLibraryIncludeRow(ByVal library_include As String) As LibraryIncludeRow
            Dim rowLibraryIncludeRow As LibraryIncludeRow = CType(Me.NewRow,LibraryIncludeRow)
            Dim columnValuesArray() As Object = New Object() {library_include}
            rowLibraryIncludeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLibraryIncludeRow)
            Return rowLibraryIncludeRow
        End Function
        
        ''' <summary>
        ''' Yields the rows as DataRow objects, each castable to LibraryIncludeRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' InitVars rebinds the cached column field on the copy, so it refers to the clone's own
        ''' column and not to this table's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LibraryIncludeDataTable = CType(MyBase.Clone,LibraryIncludeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets the base class create copies of this typed table rather than plain DataTable
        ''' instances.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LibraryIncludeDataTable()
        End Function
        
        ''' <summary>
        ''' Resolves the column by name after the columns have been created elsewhere, for example
        ''' by deserialization or cloning.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnlibrary_include = MyBase.Columns("library_include")
        End Sub
        
        ''' <summary>
        ''' The single String column library_include, mapped to an XML element.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnlibrary_include = New Global.System.Data.DataColumn("library_include", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlibrary_include)
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row that must still be added to the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewLibraryIncludeRow() As LibraryIncludeRow
            Return CType(Me.NewRow,LibraryIncludeRow)
        End Function
        
        ''' <summary>
        ''' Row factory behind NewRow, which guarantees that rows in this table are
        ''' LibraryIncludeRow instances.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LibraryIncludeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LibraryIncludeRow)
        End Function
        
        ''' <summary>
        ''' Forwards the committed change to typed subscribers after the base event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.LibraryIncludeRowChangedEvent) Is Nothing) Then
                RaiseEvent LibraryIncludeRowChanged(Me, New LibraryIncludeRowChangeEvent(CType(e.Row,LibraryIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards the pending change to typed subscribers after the base event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.LibraryIncludeRowChangingEvent) Is Nothing) Then
                RaiseEvent LibraryIncludeRowChanging(Me, New LibraryIncludeRowChangeEvent(CType(e.Row,LibraryIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Notifies typed subscribers after the base deletion event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.LibraryIncludeRowDeletedEvent) Is Nothing) Then
                RaiseEvent LibraryIncludeRowDeleted(Me, New LibraryIncludeRowChangeEvent(CType(e.Row,LibraryIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Notifies typed subscribers before the row is deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.LibraryIncludeRowDeletingEvent) Is Nothing) Then
                RaiseEvent LibraryIncludeRowDeleting(Me, New LibraryIncludeRowChangeEvent(CType(e.Row,LibraryIncludeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright, leaving no pending deletion to accept or
        ''' send to a data source.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveLibraryIncludeRow(ByVal row As LibraryIncludeRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class

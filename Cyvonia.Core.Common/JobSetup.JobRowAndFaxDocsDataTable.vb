Option Strict Off
Option Explicit On

Partial Public Class JobSetup
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class JobRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed reference to the owning table, taken once in the constructor so that every
        ''' property below can index the row by the table's DataColumn objects instead of looking
        ''' columns up by name.
        ''' </summary>
        Private tableJob As JobDataTable
        
        ''' <summary>
        ''' Rows are built by the table's row factory, which supplies the DataRowBuilder; the cast
        ''' below needs that owning table to be a JobDataTable, or construction fails with
        ''' InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor attaches the row to its table, so Me.Table is already set when
            ' the next line reads it.
            MyBase.New(rb)
            Me.tableJob = CType(Me.Table,JobDataTable)
        End Sub
        
        ''' <summary>
        ''' Reads the cell through the cached column; a DBNull cell cannot be converted to Integer,
        ''' so the InvalidCastException is wrapped in a StrongTypingException that names the column
        ''' and keeps the original as its inner exception. Example: a cell holding 3 returns 3,
        ''' while an empty cell throws instead of returning 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobType() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.JobTypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobType' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing through the row indexer sends the value through DataRow, which checks it
                ' against the column and raises the owning table's column and row change events.
                Me(Me.tableJob.JobTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' JobClass is read the same way as JobType: no default is substituted, so callers must
        ''' know the cell is filled before they read it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobClass() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.JobClassColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobClass' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter does no checking of its own; any Integer is stored as given.
                Me(Me.tableJob.JobClassColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Datashare follows the same read rule; the only outcomes are the converted value or a
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Datashare() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableJob.DatashareColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datashare' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.DatashareColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' StartDateTime either returns the stored Date or throws, so an empty cell never shows up
        ''' as a default Date such as Date.MinValue.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StartDateTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJob.StartDateTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StartDateTime' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' The value is boxed into the cell exactly as given; this property applies no
                ' range check.
                Me(Me.tableJob.StartDateTimeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text properties behave like the numeric ones: under Visual Basic conversion rules CType
        ''' of DBNull to String throws InvalidCastException rather than giving Nothing or an empty
        ''' string, so an unset OverwriteStartDate surfaces as a StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OverwriteStartDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.OverwriteStartDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OverwriteStartDate' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' OverwriteStartDate is stored as text in its own cell; nothing in this class
                ' converts it to or from StartDateTime.
                Me(Me.tableJob.OverwriteStartDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like OverwriteStartDate, this is kept as a string and is not derived from StartDateTime
        ''' by any code in this row class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OverwriteStartTime() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.OverwriteStartTimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OverwriteStartTime' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.OverwriteStartTimeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each sender field is an independent string cell; an empty string stored in the cell is
        ''' returned as is and differs from DBNull, which throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderName() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SenderNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderName' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SenderNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SenderTitle is not tied to SenderName; either can be filled while the other stays
        ''' DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SenderTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderTitle' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SenderTitleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SenderCompany reads and writes the same way, with no trimming or case change applied to
        ''' the text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderCompany() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SenderCompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderCompany' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SenderCompanyColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SenderPhone is plain text, so any formatting in the stored value is returned unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderPhone() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SenderPhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderPhone' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SenderPhoneColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SenderFax is read like SenderPhone; the two cells are separate and neither stands in for
        ''' the other when empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SenderFaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderFax' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SenderFaxColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' PromotionCode is stored without any check by this property; whatever string is assigned
        ''' is what later reads return.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PromotionCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PromotionCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PromotionCode' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PromotionCodeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CustomerJobNumber is a string, so leading zeros and letters are kept exactly as
        ''' assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CustomerJobNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.CustomerJobNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustomerJobNumber' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.CustomerJobNumberColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' PONumber is typed as String for the same reason as CustomerJobNumber: the value is not
        ''' parsed as a number.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PONumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PONumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PONumber' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PONumberColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each of the four Email*Doc properties holds its own string cell; reading one never falls
        ''' back to another when it is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmailTextDoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailTextDocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailTextDoc' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailTextDocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmailHTMLDoc is returned as stored; this property does no encoding or escaping of the
        ''' text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmailHTMLDoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailHTMLDocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailHTMLDoc' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailHTMLDocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmailAOLDoc follows the same get and set pattern as the other Email*Doc cells.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmailAOLDoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailAOLDocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailAOLDoc' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailAOLDocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' EmailAttachDoc is only a string cell here; this row does not open or check anything it
        ''' names.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmailAttachDoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.EmailAttachDocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EmailAttachDoc' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.EmailAttachDocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Subject ends the pattern; every getter in this row class throws StrongTypingException
        ''' for DBNull, so a cell's null state has to be checked before the property is read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Subject() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SubjectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Subject' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SubjectColumn) = value
            End Set
        End Property
        
    End Class
    
    Partial Public Class CampaignDataTable
        Inherits Global.System.Data.DataTable
        
        ''' <summary>
        ''' Supplies the XML schema type for this table to XmlSerializer: it builds a complex type
        ''' of two lax wildcards plus two fixed attributes, then makes sure the JobSetup dataset
        ''' schema is in the caller's schema set. If a schema with the same target namespace already
        ''' serializes to the same bytes, the type is returned without adding anything; otherwise
        ''' the dataset schema is added before returning.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' A throwaway JobSetup instance is created only to read the dataset namespace and its
            ' serializable schema.
            Dim ds As JobSetup = New JobSetup()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' First wildcard: any number of elements from the XML Schema namespace, zero up to
            ' unbounded, since a MaxOccurs of Decimal.MaxValue means unbounded.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' Second wildcard: at least one element from the diffgram namespace; MaxOccurs is left
            ' at its default of one.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' The fixed namespace attribute ties the type to the dataset's namespace, so the table
            ' is read back into a matching JobSetup.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            ' The fixed tableTypeName lets a reader tell which typed table this complex type
            ' stands for.
            attribute2.FixedValue = "CampaignDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The byte comparison only runs when the set already holds a schema with this target
            ' namespace; otherwise the schema is added directly.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is serialized once into s1 and compared against every
                    ' candidate.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write keeps a longer earlier candidate from
                        ' leaving bytes behind.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Streams of different length are skipped without reading, so only
                        ' same-sized candidates are compared byte by byte.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' ReadByte advances both streams before the comparison; example: with
                            ' 500-byte streams that first differ at byte 10, the loop stops with
                            ' s1.Position at 11, which is not the end, so the next candidate is
                            ' tried.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 means the loop did not stop early, and the
                            ' schema is treated as already present.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block also runs on the early Return above, so both streams are
                    ' closed on every path out of the Try.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no candidate matched or the namespace was absent; XmlSchemaSet.Add may
            ' raise an exception if the schema conflicts with others in the set.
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
    Public Class FaxDocsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are filled by InitClass for a new table or by InitVars after
        ''' deserialization or cloning; the typed accessors below return whatever these fields hold.
        ''' </summary>
        Private columnfax_doc As Global.System.Data.DataColumn
        
        Private columnfax_doc_ext As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The public constructor names the table and builds its columns between BeginInit and
        ''' EndInit, so the table is only complete once EndInit has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FaxDocs"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from an untyped table; CaseSensitive, Locale and Namespace
        ''' are copied only when they differ from the dataset's, so otherwise the table keeps
        ''' inheriting them. table.DataSet is dereferenced, so the source table must belong to a
        ''' dataset. No columns or rows are copied, and the column fields stay Nothing here.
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
        ''' The base serialization constructor restores the columns; InitVars then binds the fields
        ''' to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fax_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax_doc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property fax_doc_extColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax_doc_ext
            End Get
        End Property
        
        ''' <summary>
        ''' Count mirrors Rows.Count and is hidden from property browsers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The cast succeeds because NewRowFromBuilder makes every row a FaxDocsRow; an index
        ''' outside the row range throws from the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As FaxDocsRow
            Get
                Return CType(Me.Rows(index),FaxDocsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised from the On* overrides below, after the base class has
        ''' handled the change.
        ''' </summary>
        Public Event FaxDocsRowChanging As FaxDocsRowChangeEventHandler
        
        Public Event FaxDocsRowChanged As FaxDocsRowChangeEventHandler
        
        Public Event FaxDocsRowDeleting As FaxDocsRowChangeEventHandler
        
        Public Event FaxDocsRowDeleted As FaxDocsRowChangeEventHandler
        
        ''' <summary>
        ''' The row must come from NewFaxDocsRow on this table; Rows.Add rejects a row that belongs
        ''' to another table or is already in this one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFaxDocsRow(ByVal row As FaxDocsRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Values are placed in column order, fax_doc then fax_doc_ext, which must match the order
        ''' InitClass adds them; example: AddFaxDocsRow("a", "b") yields a row whose fax_doc is "a"
        ''' and fax_doc_ext is "b".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFaxDocsRow(ByVal fax_doc As String, ByVal fax_doc_ext As String) As FaxDocsRow
            Dim rowFaxDocsRow As FaxDocsRow = CType(Me.NewRow,FaxDocsRow)
            Dim columnValuesArray() As Object = New Object() {fax_doc, fax_doc_ext}
            rowFaxDocsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFaxDocsRow)
            Return rowFaxDocsRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows in their current order; items come back as Object, so a For Each over
        ''' FaxDocsRow casts each one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the schema into an instance from CreateInstance; InitVars then
        ''' points the column fields at the clone's own columns rather than this table's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FaxDocsDataTable = CType(MyBase.Clone,FaxDocsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class calls this when it needs a new table of the same type, for example during
        ''' Clone, so copies stay typed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FaxDocsDataTable
        End Function
        
        ''' <summary>
        ''' Columns are found by name; the string indexer of the column collection returns Nothing
        ''' for a missing name, which leaves the matching field Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnfax_doc = MyBase.Columns("fax_doc")
            Me.columnfax_doc_ext = MyBase.Columns("fax_doc_ext")
        End Sub
        
        ''' <summary>
        ''' Both columns are String with no expression and map to XML elements; their names must
        ''' stay in step with the lookups in InitVars.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnfax_doc = New Global.System.Data.DataColumn("fax_doc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax_doc)
            Me.columnfax_doc_ext = New Global.System.Data.DataColumn("fax_doc_ext", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax_doc_ext)
        End Sub
        
        ''' <summary>
        ''' The new row carries this table's schema but stays detached until it is passed to
        ''' AddFaxDocsRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFaxDocsRow() As FaxDocsRow
            Return CType(Me.NewRow,FaxDocsRow)
        End Function
        
        ''' <summary>
        ''' NewRow calls this factory, which is why every row in the table can be cast to
        ''' FaxDocsRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FaxDocsRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type to use when it builds row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FaxDocsRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first; the typed event is raised only when a handler is attached,
        ''' checked through the event's backing delegate field.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FaxDocsRowChangedEvent) Is Nothing) Then
                RaiseEvent FaxDocsRowChanged(Me, New FaxDocsRowChangeEvent(CType(e.Row,FaxDocsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Changing is raised before the change is committed, with the same typed row and action as
        ''' the base event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FaxDocsRowChangingEvent) Is Nothing) Then
                RaiseEvent FaxDocsRowChanging(Me, New FaxDocsRowChangeEvent(CType(e.Row,FaxDocsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Deleted is raised after the base class has processed the deletion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FaxDocsRowDeletedEvent) Is Nothing) Then
                RaiseEvent FaxDocsRowDeleted(Me, New FaxDocsRowChangeEvent(CType(e.Row,FaxDocsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Deleting is raised before the row is deleted, carrying the row and action from the base
        ''' arguments.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FaxDocsRowDeletingEvent) Is Nothing) Then
                RaiseEvent FaxDocsRowDeleting(Me, New FaxDocsRowChangeEvent(CType(e.Row,FaxDocsRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out at once instead of marking it Deleted, so no pending
        ''' deletion is left to roll back.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFaxDocsRow(ByVal row As FaxDocsRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema provider logic as in CampaignDataTable, differing only in the fixed
        ''' tableTypeName; the dataset schema is added to the set unless an existing schema with the
        ''' same target namespace compares equal byte by byte.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' A new JobSetup is built on each call only to read its namespace and schema.
            Dim ds As JobSetup = New JobSetup()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' The diffgram wildcard requires at least one element, while the XML Schema wildcard
            ' above may be absent.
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
            ' This fixed value is the only place where this method differs from the
            ' CampaignDataTable version.
            attribute2.FixedValue = "FaxDocsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' With no schema for this target namespace in the set, the comparison is skipped and
            ' the schema is added below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is emptied before each candidate so lengths and bytes come only from
                        ' the current schema.
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Both streams advance together while their bytes agree; the loop
                            ' stops at the end of s1 or just after the first byte that differs.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' s1 at its end counts as a match, and the method returns without
                            ' adding a second copy of the schema.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Closing happens in Finally so the early Return inside the loop still
                    ' releases both streams.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Adds the dataset schema so the returned type's namespace can be resolved by the
            ' serializer.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class

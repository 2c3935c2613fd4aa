' Strongly typed row classes over DataRow give each column a typed property, an Is...Null test and
' a Set...Null writer. Each one finds its column through the owning typed table, which the row
' caches when it is built. Getters cast the stored cell and turn the InvalidCastException that a
' DBNull cell causes into a StrongTypingException naming the column and table, so callers test the
' Is...Null method first when a column may be empty. Row change argument classes carry one typed
' row and the DataRowAction applied to it, both fixed at construction, and the delegates at the
' end give the matching handler signatures.
Partial Public Class JobSetup

    Inherits DataSet

    Partial Public Class ListIncludeRow
        Inherits DataRow

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islist_includeNull() As Boolean
            ' IsNull finds the cell by the DataColumn object held by the owning table rather than
            ' by name, so the check still works if the column is renamed.
            Return Me.IsNull(Me.tableListInclude.list_includeColumn)
        End Function

        ''' <summary>
        ''' Counterpart of Islist_includeNull: after this call that function returns True.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlist_includeNull()
            ' The DataRow indexer enforces the column's AllowDBNull setting, so on a column that
            ' disallows nulls this assignment throws NoNullAllowedException instead of clearing
            ' the cell.
            Me(Me.tableListInclude.list_includeColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class LibraryIncludeRow
        Inherits DataRow

        ''' <summary>
        ''' Typed table that owns this row, cached once so every accessor reaches
        ''' library_includeColumn without casting Me.Table again.
        ''' </summary>
        Private tableLibraryInclude As LibraryIncludeDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            ' The base constructor ties the row to the table carried by the builder, which is what
            ' makes Me.Table valid on the next line.
            MyBase.New(rb)
            ' CType throws InvalidCastException if the builder belongs to a table of any other
            ' type, so a LibraryIncludeRow can only be built for a LibraryIncludeDataTable.
            Me.tableLibraryInclude = CType(Me.Table, LibraryIncludeDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property library_include() As String
            Get
                ' Read path: a cell holding "x" returns "x", while a DBNull cell makes the String
                ' cast fail and the catch below reports it.
                Try
                    Return CType(Me(Me.tableLibraryInclude.library_includeColumn), String)
                Catch e As InvalidCastException
                    ' The cast failure is kept as InnerException, and callers only have to catch
                    ' one typed exception for an unset cell.
                    Throw New StrongTypingException("The value for column 'library_include' in table 'LibraryInclude' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Writes go through the DataRow indexer, so column constraints such as MaxLength
                ' or uniqueness are checked here and can throw, and an attached row in the
                ' Unchanged state becomes Modified.
                Me(Me.tableLibraryInclude.library_includeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islibrary_includeNull() As Boolean
            ' Call this before reading library_include to avoid the StrongTypingException on an
            ' empty cell.
            Return Me.IsNull(Me.tableLibraryInclude.library_includeColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlibrary_includeNull()
            ' Afterwards Islibrary_includeNull returns True and the library_include getter throws
            ' until a string is assigned again.
            Me(Me.tableLibraryInclude.library_includeColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class EmailAddOnsRow
        Inherits DataRow

        ''' <summary>
        ''' Owning table reference, set once in the constructor and dereferenced by every accessor
        ''' below, so it must be set before any of them run.
        ''' </summary>
        Private tableEmailAddOns As EmailAddOnsDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The cast ties this row to EmailAddOnsDataTable; a row attached to a table of another
            ' type fails here instead of at the first column access.
            Me.tableEmailAddOns = CType(Me.Table, EmailAddOnsDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property email_add_on() As String
            Get
                Try
                    ' A non-null cell is returned as it is stored; only the DBNull case reaches
                    ' the catch.
                    Return CType(Me(Me.tableEmailAddOns.email_add_onColumn), String)
                Catch e As InvalidCastException
                    ' Turns the low-level cast failure into a message that names both the column
                    ' and the table.
                    Throw New StrongTypingException("The value for column 'email_add_on' in table 'EmailAddOns' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The value stored here is what the getter later casts back to String.
                Me(Me.tableEmailAddOns.email_add_onColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isemail_add_onNull() As Boolean
            ' Lets callers branch on an empty email_add_on cell without using exceptions for
            ' control flow.
            Return Me.IsNull(Me.tableEmailAddOns.email_add_onColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setemail_add_onNull()
            Me(Me.tableEmailAddOns.email_add_onColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class ListSuppressRow
        Inherits DataRow

        ''' <summary>
        ''' Set by the constructor from Me.Table and used to reach list_suppressColumn.
        ''' </summary>
        Private tableListSuppress As ListSuppressDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row cannot work without this field, since each accessor reads its column through
            ' it.
            Me.tableListSuppress = CType(Me.Table, ListSuppressDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property list_suppress() As String
            Get
                Try
                    ' Example: a cell holding "abc" returns "abc"; DBNull raises
                    ' InvalidCastException, which the catch turns into a StrongTypingException.
                    Return CType(Me(Me.tableListSuppress.list_suppressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'list_suppress' in table 'ListSuppress' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' Assigning Nothing is not the documented way to clear the cell;
                ' Setlist_suppressNull writes DBNull explicitly.
                Me(Me.tableListSuppress.list_suppressColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islist_suppressNull() As Boolean
            ' True for DBNull, in which case the list_suppress getter would throw.
            Return Me.IsNull(Me.tableListSuppress.list_suppressColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlist_suppressNull()
            ' Clears list_suppress so that Islist_suppressNull reports True.
            Me(Me.tableListSuppress.list_suppressColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class LibrarySuppressRow
        Inherits DataRow

        ''' <summary>
        ''' Cached LibrarySuppressDataTable, the source of library_suppressColumn for all accessors.
        ''' </summary>
        Private tableLibrarySuppress As LibrarySuppressDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableLibrarySuppress = CType(Me.Table, LibrarySuppressDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property library_suppress() As String
            Get
                Try
                    ' The cast goes through the column object, so the cell is found by reference
                    ' and not by name.
                    Return CType(Me(Me.tableLibrarySuppress.library_suppressColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'library_suppress' in table 'LibrarySuppress' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                ' The column's constraints apply to this write, so it can throw before the cell
                ' changes.
                Me(Me.tableLibrarySuppress.library_suppressColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islibrary_suppressNull() As Boolean
            Return Me.IsNull(Me.tableLibrarySuppress.library_suppressColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlibrary_suppressNull()
            ' Stores DBNull so that the library_suppress getter throws until a new value is set.
            Me(Me.tableLibrarySuppress.library_suppressColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class CampaignRow
        Inherits DataRow

        ''' <summary>
        ''' Owning CampaignDataTable, cached so campaignColumn can be reached directly.
        ''' </summary>
        Private tableCampaign As CampaignDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Fails with InvalidCastException for a row built on any table type other than
            ' CampaignDataTable.
            Me.tableCampaign = CType(Me.Table, CampaignDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property campaign() As Long
            Get
                Try
                    ' CType from Object to Long follows VB conversion rules, so a cell holding 42
                    ' returns 42L, while DBNull cannot convert and raises InvalidCastException,
                    ' caught below.
                    Return CType(Me(Me.tableCampaign.campaignColumn), Long)
                Catch e As InvalidCastException
                    ' Callers of the Long property receive this StrongTypingException rather than
                    ' a raw cast error when campaign is unset.
                    Throw New StrongTypingException("The value for column 'campaign' in table 'Campaign' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                ' The Long is boxed into the cell, and the column's DataType decides how it is
                ' stored.
                Me(Me.tableCampaign.campaignColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscampaignNull() As Boolean
            ' Long has no null value of its own, so this test is the only way to tell an unset
            ' campaign from a stored 0.
            Return Me.IsNull(Me.tableCampaign.campaignColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcampaignNull()
            ' After this, reading campaign throws until a Long is assigned again.
            Me(Me.tableCampaign.campaignColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class FaxDocsRow
        Inherits DataRow

        ''' <summary>
        ''' Owning FaxDocsDataTable, used by both column accessors of this row.
        ''' </summary>
        Private tableFaxDocs As FaxDocsDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableFaxDocs = CType(Me.Table, FaxDocsDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property fax_doc() As String
            Get
                Try
                    ' Reads only fax_doc, so a DBNull in fax_doc_ext does not affect this getter.
                    Return CType(Me(Me.tableFaxDocs.fax_docColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'fax_doc' in table 'FaxDocs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableFaxDocs.fax_docColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Each column keeps its own null state: with fax_doc set and fax_doc_ext DBNull, reading
        ''' fax_doc succeeds while reading fax_doc_ext throws.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property fax_doc_ext() As String
            Get
                Try
                    ' Same cast-then-translate pattern as fax_doc, but the message names
                    ' fax_doc_ext.
                    Return CType(Me(Me.tableFaxDocs.fax_doc_extColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'fax_doc_ext' in table 'FaxDocs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableFaxDocs.fax_doc_extColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Checks fax_doc only, so callers reading both columns must test Isfax_doc_extNull as
        ''' well.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfax_docNull() As Boolean
            Return Me.IsNull(Me.tableFaxDocs.fax_docColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfax_docNull()
            Me(Me.tableFaxDocs.fax_docColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True when the extension cell holds DBNull, whatever fax_doc contains.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfax_doc_extNull() As Boolean
            Return Me.IsNull(Me.tableFaxDocs.fax_doc_extColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfax_doc_extNull()
            ' Clears only the extension cell, and fax_doc keeps its value.
            Me(Me.tableFaxDocs.fax_doc_extColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class JobRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Row the change applies to, set once in the constructor and exposed read-only through
        ''' Row.
        ''' </summary>
        Private eventRow As JobRow

        ''' <summary>
        ''' What happened to the row, a DataRowAction value such as Add, Change or Delete.
        ''' </summary>
        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As JobRow, ByVal action As DataRowAction)
            MyBase.New()
            ' Stores the row reference, so handlers reading Row see that row object and its
            ' current column values.
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As JobRow
            Get
                ' Returns the same row object that was passed to the constructor.
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                ' There is no setter, so the action is fixed once the argument object is built.
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class ListIncludeRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Typed ListIncludeRow, so handlers use its column methods without casting.
        ''' </summary>
        Private eventRow As ListIncludeRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As ListIncludeRow, ByVal action As DataRowAction)
            MyBase.New()
            ' The row and action are captured together, and neither can change afterwards.
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As ListIncludeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                ' Reports the DataRowAction that was passed to the constructor.
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class LibraryIncludeRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' Typed LibraryIncludeRow carried to handlers.
        ''' </summary>
        Private eventRow As LibraryIncludeRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As LibraryIncludeRow, ByVal action As DataRowAction)
            MyBase.New()
            ' Same capture-once pattern as the other change argument classes; only the row type
            ' differs.
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As LibraryIncludeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class EmailAddOnsRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' EmailAddOnsRow reference exposed through Row.
        ''' </summary>
        Private eventRow As EmailAddOnsRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As EmailAddOnsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As EmailAddOnsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class ListSuppressRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' ListSuppressRow reference, fixed at construction.
        ''' </summary>
        Private eventRow As ListSuppressRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As ListSuppressRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As ListSuppressRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class LibrarySuppressRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' LibrarySuppressRow reference, fixed at construction.
        ''' </summary>
        Private eventRow As LibrarySuppressRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As LibrarySuppressRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As LibrarySuppressRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class CampaignRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' CampaignRow whose campaign value handlers can read, after checking IscampaignNull.
        ''' </summary>
        Private eventRow As CampaignRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As CampaignRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As CampaignRow
            Get
                ' Handlers should test IscampaignNull before reading campaign from this row, or
                ' the getter may throw.
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class FaxDocsRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' FaxDocsRow reference, giving handlers both fax columns.
        ''' </summary>
        Private eventRow As FaxDocsRow

        Private eventAction As DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As FaxDocsRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As FaxDocsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                ' The action stays unchanged for the lifetime of this argument object.
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for CampaignRow changes; sender is typed Object, so a handler that needs
    ''' the raising object must cast it.
    ''' </summary>
    Public Delegate Sub CampaignRowChangeEventHandler(ByVal sender As Object, ByVal e As CampaignRowChangeEvent)

    ''' <summary>
    ''' Handlers receive EmailAddOnsRowChangeEvent, whose Row is already typed, so e.Row needs no
    ''' cast.
    ''' </summary>
    Public Delegate Sub EmailAddOnsRowChangeEventHandler(ByVal sender As Object, ByVal e As EmailAddOnsRowChangeEvent)

    ''' <summary>
    ''' Signature for handlers of FaxDocsRow changes, paired with FaxDocsRowChangeEvent.
    ''' </summary>
    Public Delegate Sub FaxDocsRowChangeEventHandler(ByVal sender As Object, ByVal e As FaxDocsRowChangeEvent)

    ''' <summary>
    ''' Signature for handlers of JobRow changes, paired with JobRowChangeEvent.
    ''' </summary>
    Public Delegate Sub JobRowChangeEventHandler(ByVal sender As Object, ByVal e As JobRowChangeEvent)

    ''' <summary>
    ''' Signature for handlers of LibraryIncludeRow changes.
    ''' </summary>
    Public Delegate Sub LibraryIncludeRowChangeEventHandler(ByVal sender As Object, ByVal e As LibraryIncludeRowChangeEvent)

    ''' <summary>
    ''' Signature for handlers of LibrarySuppressRow changes.
    ''' </summary>
    Public Delegate Sub LibrarySuppressRowChangeEventHandler(ByVal sender As Object, ByVal e As LibrarySuppressRowChangeEvent)

    ''' <summary>
    ''' Signature for handlers of ListIncludeRow changes.
    ''' </summary>
    Public Delegate Sub ListIncludeRowChangeEventHandler(ByVal sender As Object, ByVal e As ListIncludeRowChangeEvent)

    ''' <summary>
    ''' Signature for handlers of ListSuppressRow changes.
    ''' </summary>
    Public Delegate Sub ListSuppressRowChangeEventHandler(ByVal sender As Object, ByVal e As ListSuppressRowChangeEvent)
End Class

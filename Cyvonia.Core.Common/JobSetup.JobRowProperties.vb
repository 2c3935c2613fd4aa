' Gives each row of the Job table typed access to its job settings, with one property per column,
' and every property is built the same way. A getter reads the row's cell through the DataRow
' indexer, using the column object that tableJob exposes. It casts the value with CType to the
' property's type. If the cast raises InvalidCastException, which is what a DBNull cell produces,
' the getter rethrows it as a StrongTypingException that names the column. A setter writes the
' value back through the same indexer and does no checks of its own. The properties share no state
' except the row's cells, so they can be read or written in any order.
Option Strict Off
Option Explicit On

Partial Public Class JobSetup
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JobRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Returns the cell as a String. A cell holding an empty string comes back as "", but a
        ''' DBNull cell makes the getter throw instead of returning Nothing. Callers reading a
        ''' column that may be unset should test it with DataRow.IsNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderEmail() As String
            Get
                ' The Try covers only the cast. A failing indexer lookup, such as reading a
                ' deleted row, raises its own exception, which passes through uncaught.
                Try 
                    ' The indexer returns the row's default version of the cell. While an edit
                    ' started with BeginEdit is open, that is the proposed value, not the
                    ' committed one.
                    Return CType(Me(Me.tableJob.SenderEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Passing e as the inner exception keeps the original cast failure available
                    ' to handlers. The message text only adds the column and table names.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderEmail' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning through the indexer raises the table's ColumnChanging and
                ' ColumnChanged events and can change the row's RowState. If the column cannot
                ' hold the value, the DataRow rejects it with an exception; this property does
                ' not.
                Me(Me.tableJob.SenderEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Follows the same read and write path as SenderEmail. The two columns are separate cells,
        ''' so setting one leaves the other untouched, including any DBNull in it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReplyToEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ReplyToEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReplyToEmail' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ReplyToEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Boolean column has no empty value to fall back on. If the Dedup cell was never filled,
        ''' reading it throws rather than yielding False. For example, a cell holding a boxed True
        ''' is unboxed by CType and returned as True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Dedup() As Boolean
            Get
                Try 
                    ' CType goes through the Visual Basic runtime conversion. It raises
                    ' InvalidCastException for a DBNull cell, and the Catch below depends on that.
                    Return CType(Me(Me.tableJob.DedupColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dedup' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' The Boolean is boxed to Object for the indexer. This property can store only
                ' True or False, never DBNull.
                Me(Me.tableJob.DedupColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written like the other String columns. No format check happens here, so any
        ''' String is stored exactly as given.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConfirmEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ConfirmEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConfirmEmail' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ConfirmEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only cell-level failure on read is a DBNull cell, which is reported as a
        ''' StrongTypingException for column 'ProofEmail'. Row-state failures from the indexer pass
        ''' through unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProofEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ProofEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProofEmail' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ProofEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Behaves like the other String columns. Setting Nothing is handed to the DataRow as is,
        ''' and whatever the cell then holds decides whether a later read returns a value or throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ReportsEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ReportsEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportsEmail' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ReportsEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' NewRow fills each cell with the column's DefaultValue. If this column has no default, a
        ''' fresh row holds DBNull here, and reading the property before a value is set throws
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ConfirmationRequired() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.ConfirmationRequiredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConfirmationRequired' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ConfirmationRequiredColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property has no third state for "not set". To clear the cell back to DBNull, assign
        ''' DBNull.Value through the DataRow indexer directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CombineJobs() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.CombineJobsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CombineJobs' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' Only this column is written. The row's other Boolean and String cells are not
                ' read or adjusted when it changes.
                Me(Me.tableJob.CombineJobsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The getter and setter touch only this column. Nothing in this property consults any
        ''' other column before returning or storing the flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UseLinkTracking() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseLinkTrackingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseLinkTracking' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseLinkTrackingColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of UnsubscribeHtmlVerbiage and UnsubscribeTextVerbiage. Setting this flag to
        ''' True does not fill or require either text column, and either may still hold DBNull and
        ''' throw when read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UseUnsubscribeLink() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseUnsubscribeLinkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseUnsubscribeLink' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseUnsubscribeLinkColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The String is stored and returned verbatim. No HTML encoding, trimming or validation is
        ''' applied on get or set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UnsubscribeHtmlVerbiage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.UnsubscribeHtmlVerbiageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UnsubscribeHtmlVerbiage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UnsubscribeHtmlVerbiageColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same shape as the HTML variant, but a separate cell. A row may hold text in one and
        ''' DBNull in the other, and only reading the DBNull one throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UnsubscribeTextVerbiage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.UnsubscribeTextVerbiageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UnsubscribeTextVerbiage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UnsubscribeTextVerbiageColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Worked case: after row.UseForwardToFriendLink = False, the cell holds a boxed False and
        ''' the getter returns False. Only a DBNull cell leads to the exception; a False cell does
        ''' not.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UseForwardToFriendLink() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseForwardToFriendLinkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseForwardToFriendLink' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseForwardToFriendLinkColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the stored String unchanged. It is not tied to UseForwardToFriendLink, so it can
        ''' be read or set whatever that flag holds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForwardToFriendHtmlVerbiage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ForwardToFriendHtmlVerbiageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForwardToFriendHtmlVerbiage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ForwardToFriendHtmlVerbiageColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Separate from the HTML variant above. Writing one text column does not copy or derive a
        ''' value into the other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForwardToFriendTextVerbiage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ForwardToFriendTextVerbiageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForwardToFriendTextVerbiage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ForwardToFriendTextVerbiageColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Boolean read by unboxing. An unset cell throws StrongTypingException naming
        ''' 'UseOpenTracking' rather than reading as False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UseOpenTracking() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseOpenTrackingColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseOpenTracking' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseOpenTrackingColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of ViewEmailHtmlVerbiage and ViewEmailTextVerbiage. Neither text column is
        ''' checked or filled when this flag is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UseViewEmailLink() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseViewEmailLinkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseViewEmailLink' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseViewEmailLinkColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored verbatim. As with the other verbiage columns, no markup handling happens in the
        ''' row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ViewEmailHtmlVerbiage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ViewEmailHtmlVerbiageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ViewEmailHtmlVerbiage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ViewEmailHtmlVerbiageColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Its own cell, read through the same cast and DBNull-to-StrongTypingException path as the
        ''' HTML variant.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ViewEmailTextVerbiage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ViewEmailTextVerbiageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ViewEmailTextVerbiage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ViewEmailTextVerbiageColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stores only True or False. Like every Boolean here, an unset cell throws on read instead
        ''' of defaulting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UseGoogleAnalytics() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.UseGoogleAnalyticsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseGoogleAnalytics' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.UseGoogleAnalyticsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returned as a single String. Any list of values it holds is not split, trimmed or
        ''' checked by this property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GoogleAnalyticsDomains() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.GoogleAnalyticsDomainsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GoogleAnalyticsDomains' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.GoogleAnalyticsDomainsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds whatever String is set. The getter casts it back without change, and a DBNull cell
        ''' throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FaxCover() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.FaxCoverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FaxCover' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.FaxCoverColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same String pattern. The property does not look at the value's contents, so FaxDoc and
        ''' FaxCover can be set in either order.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FaxDoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.FaxDocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FaxDoc' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.FaxDocColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Another String column, read and written without validation. A DBNull cell is the only
        ''' cell value that makes the getter fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProofFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ProofFaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProofFax' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ProofFaxColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written like the other String columns. The value is passed through as is on
        ''' both get and set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StatusCGI() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.StatusCGIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StatusCGI' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.StatusCGIColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column with the shared pattern. Assigning a new value overwrites the cell and
        ''' raises the table's column-change events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FaxHeader() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.FaxHeaderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FaxHeader' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.FaxHeaderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CType unboxes the stored DateTime without any time-zone or Kind conversion in this
        ''' property. A DBNull cell throws instead of returning Date.MinValue, so an absent
        ''' expiration must be tested with IsNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JobExpirationDateTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableJob.JobExpirationDateTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    ' This is also the only path out for an unset date. Callers comparing
                    ' expirations should guard the read rather than catch this exception on every
                    ' row.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'JobExpirationDateTime' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' The Date is boxed and handed to the DataRow as is. Any DateTimeMode handling on
                ' the column happens there, not here.
                Me(Me.tableJob.JobExpirationDateTimeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column using the shared pattern. Empty and DBNull differ: "" is returned, while
        ''' DBNull throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Product() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ProductColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Product' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ProductColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written unchanged. No lookup or validation of the value is done here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Offer() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.OfferColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Offer' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.OfferColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same String pattern. Setting the value affects only the Category cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Category() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.CategoryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Category' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.CategoryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same String pattern. A read on a row whose Audience cell is DBNull throws
        ''' StrongTypingException naming 'Audience'.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Audience() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.AudienceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Audience' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.AudienceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The address is kept as one String. No parsing into parts or format checks happen on get
        ''' or set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderPostalAddress() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.SenderPostalAddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderPostalAddress' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SenderPostalAddressColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A separate Boolean cell, not computed from SenderPostalAddress. The two can disagree
        ''' unless the code that sets them keeps them in step.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SenderPostalAddressAlreadyExists() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.SenderPostalAddressAlreadyExistsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SenderPostalAddressAlreadyExists' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.SenderPostalAddressAlreadyExistsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stores only True or False. An unset cell throws on read, so even a row that is not a
        ''' test job needs an explicit False here to be readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TestJob() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.TestJobColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TestJob' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.TestJobColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column. The value is stored and returned exactly as given.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintDocument() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintDocumentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintDocument' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintDocumentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column with the shared cast and DBNull handling. It is independent of
        ''' PrintDocument.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintDestination() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintDestinationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintDestination' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintDestinationColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written unchanged. Reading it on a DBNull cell throws StrongTypingException
        ''' naming 'ServicePartner'.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ServicePartner() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.ServicePartnerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ServicePartner' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.ServicePartnerColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean column using the same unbox-or-throw getter. Writing it changes only this cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TxActivateNow() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.TxActivateNowColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TxActivateNow' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.TxActivateNowColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column. Whatever text is set is returned as is, with no check against the other
        ''' print columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintInk() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintInkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintInk' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintInkColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column with the shared pattern. It is not validated against PrintPaperStock or
        ''' PrintSides.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintFormat() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintFormatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintFormat' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintFormatColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored verbatim. Like the other print settings, it is independent of every other column
        ''' here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintPaperStock() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintPaperStockColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintPaperStock' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintPaperStockColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String, not a number. A value such as "2" is returned as the text "2" with no
        ''' parsing here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintSides() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintSidesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintSides' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintSidesColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as a String, so any amount or code it holds is not parsed or range-checked by
        ''' this property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintPostage() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintPostageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintPostage' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintPostageColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String column. The address text is stored verbatim and not compared with
        ''' SenderPostalAddress.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintReturnAddress() As String
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintReturnAddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintReturnAddress' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableJob.PrintReturnAddressColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A separate Boolean cell, not derived from PrintReturnAddress. The flag and the address
        ''' text are set independently.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrintReturnAddressExists() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableJob.PrintReturnAddressExistsColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrintReturnAddressExists' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' Like every setter here, this writes one cell. A row that is Deleted or Detached
                ' in a way the DataRow disallows raises that exception from the indexer, not from
                ' this property.
                Me(Me.tableJob.PrintReturnAddressExistsColumn) = value
            End Set
        End Property
        
    End Class
    
End Class

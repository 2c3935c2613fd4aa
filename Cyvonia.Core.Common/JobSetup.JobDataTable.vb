Option Strict Off
Option Explicit On

Partial Public Class JobSetup
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JobDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each ...Column property returns a DataColumn field that InitClass fills when the table's
        ''' columns are built and InitVars rebinds after Clone. The field is read directly, so the
        ''' property returns whatever that field holds at the time of the call. DebuggerNonUserCode
        ''' makes the debugger step over these accessors. UseForwardToFriendLink is a Boolean column
        ''' and the 32nd one InitClass adds, so its value sits at index 31 of the array AddJobRow
        ''' builds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UseForwardToFriendLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseForwardToFriendLink
            End Get
        End Property
        
        ''' <summary>
        ''' String column for the HTML verbiage that goes with UseForwardToFriendLink; it is the
        ''' 33rd column, index 32. Like the other columns here it has no expression, and InitClass
        ''' sets no default, so a row that never received a value stores DBNull rather than an empty
        ''' string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForwardToFriendHtmlVerbiageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnForwardToFriendHtmlVerbiage
            End Get
        End Property
        
        ''' <summary>
        ''' Plain-text counterpart of ForwardToFriendHtmlVerbiage, at index 33. The HTML and text
        ''' variants are separate columns, so setting one leaves the other unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ForwardToFriendTextVerbiageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnForwardToFriendTextVerbiage
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean column at index 34. On the AddJobRow path its parameter is a non-nullable
        ''' Boolean, so rows added that way always hold True or False here, never DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UseOpenTrackingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseOpenTracking
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean at index 35. It is added just before its two verbiage columns, the same grouping
        ''' used for the unsubscribe and forward-to-friend settings.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UseViewEmailLinkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseViewEmailLink
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 36, the HTML verbiage paired with UseViewEmailLink.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ViewEmailHtmlVerbiageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnViewEmailHtmlVerbiage
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 37, the plain-text counterpart of ViewEmailHtmlVerbiage.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ViewEmailTextVerbiageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnViewEmailTextVerbiage
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean at index 38. It is followed directly by the String column that holds its
        ''' domains.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UseGoogleAnalyticsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUseGoogleAnalytics
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 39. The domains are stored as a single string, and nothing in this table
        ''' splits or checks its contents.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GoogleAnalyticsDomainsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGoogleAnalyticsDomains
            End Get
        End Property
        
        ''' <summary>
        ''' FaxCover is the first of five consecutive String columns at indices 40 to 44: FaxCover,
        ''' FaxDoc, ProofFax, StatusCGI and FaxHeader.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FaxCoverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaxCover
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 41, inside the fax group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FaxDocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaxDoc
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 42, inside the fax group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProofFaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProofFax
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 43. Despite its position among the fax columns, it is typed and stored
        ''' like the others, as an unparsed String.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatusCGIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatusCGI
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 44, the last column of the fax group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FaxHeaderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaxHeader
            End Get
        End Property
        
        ''' <summary>
        ''' Date column at index 45; StartDateTime at index 3 is the only other Date column.
        ''' AddJobRow takes a non-nullable Date, so a caller with no expiration that passes Nothing
        ''' stores Date.MinValue, not DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JobExpirationDateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJobExpirationDateTime
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 46, the first of four descriptive String columns: Product, Offer,
        ''' Category and Audience.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProductColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProduct
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 47.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OfferColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOffer
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 48.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategory
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 49, the last of the Product, Offer, Category and Audience group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AudienceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAudience
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 50. It is paired with the Boolean at index 51 that follows it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SenderPostalAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderPostalAddress
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean at index 51. On the AddJobRow path it is always set explicitly, independently of
        ''' whether SenderPostalAddress holds any text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SenderPostalAddressAlreadyExistsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSenderPostalAddressAlreadyExists
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean at index 52.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TestJobColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTestJob
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 53. It opens the print-related columns, which, apart from ServicePartner
        ''' and TxActivateNow, run up to index 63.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintDocumentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintDocument
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 54.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintDestinationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintDestination
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 55.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ServicePartnerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServicePartner
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean at index 56. It sits between the print destination and print ink columns in the
        ''' column order, and AddJobRow must pass its value at that same position.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TxActivateNowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTxActivateNow
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 57.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintInkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintInk
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 58.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintFormatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintFormat
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 59.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintPaperStockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintPaperStock
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 60. The number of sides is kept as text, not as an Integer column, so
        ''' numeric comparisons on it need an explicit conversion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintSidesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintSides
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 61.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintPostageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintPostage
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 62. It is followed by its Boolean companion at index 63.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintReturnAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintReturnAddress
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean at index 63.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrintReturnAddressExistsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrintReturnAddressExists
            End Get
        End Property
        
        ''' <summary>
        ''' Integer column at index 64. Of the 66 columns, only this one and JobType, JobClass and
        ''' Datashare at indices 0 to 2 are Integer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DCIssueROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDCIssueRO
            End Get
        End Property
        
        ''' <summary>
        ''' String at index 65, the last column. Its values are stored as text, and AddJobRow
        ''' accepts a String for it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DelayedRetryEnabledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDelayedRetryEnabled
            End Get
        End Property
        
        ''' <summary>
        ''' Browsable(false) hides this from designers and property grids. The value is the size of
        ''' Rows, which still includes rows marked Deleted until AcceptChanges removes them, so it
        ''' can exceed the number of live jobs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The index is a position in Rows, so it counts Deleted rows too, and an index outside 0
        ''' to Count-1 throws from the underlying row collection. The cast to JobRow works because
        ''' NewRowFromBuilder makes every row this table creates a JobRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As JobRow
            Get
                Return CType(Me.Rows(index),JobRow)
            End Get
        End Property
        
        ''' <summary>
        ''' All four events use the JobRowChangeEventHandler delegate, so one handler method can be
        ''' attached to any of them with AddHandler.
        ''' </summary>
        Public Event JobRowChanging As JobRowChangeEventHandler
        
        Public Event JobRowChanged As JobRowChangeEventHandler
        
        Public Event JobRowDeleting As JobRowChangeEventHandler
        
        Public Event JobRowDeleted As JobRowChangeEventHandler
        
        ''' <summary>
        ''' The row must be detached and created by this table, through NewJobRow or NewRow; passing
        ''' Nothing, a row that is already in Rows, or a row from another table makes Rows.Add
        ''' throw. Any constraint failure also surfaces here as an exception, and in that case the
        ''' row is not added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddJobRow(ByVal row As JobRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds, fills and appends a row in one call, taking one parameter per column in exactly
        ''' the order InitClass adds them. Because Integer, Date and Boolean parameters cannot be
        ''' Nothing, those columns always receive a concrete value on this path. Only String
        ''' parameters can leave a column without a value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddJobRow( _
                    ByVal JobType As Integer,  _
                    ByVal JobClass As Integer,  _
                    ByVal Datashare As Integer,  _
                    ByVal StartDateTime As Date,  _
                    ByVal OverwriteStartDate As String,  _
                    ByVal OverwriteStartTime As String,  _
                    ByVal SenderName As String,  _
                    ByVal SenderTitle As String,  _
                    ByVal SenderCompany As String,  _
                    ByVal SenderPhone As String,  _
                    ByVal SenderFax As String,  _
                    ByVal PromotionCode As String,  _
                    ByVal CustomerJobNumber As String,  _
                    ByVal PONumber As String,  _
                    ByVal EmailTextDoc As String,  _
                    ByVal EmailHTMLDoc As String,  _
                    ByVal EmailAOLDoc As String,  _
                    ByVal EmailAttachDoc As String,  _
                    ByVal Subject As String,  _
                    ByVal SenderEmail As String,  _
                    ByVal ReplyToEmail As String,  _
                    ByVal Dedup As Boolean,  _
                    ByVal ConfirmEmail As String,  _
                    ByVal ProofEmail As String,  _
                    ByVal ReportsEmail As String,  _
                    ByVal ConfirmationRequired As Boolean,  _
                    ByVal CombineJobs As Boolean,  _
                    ByVal UseLinkTracking As Boolean,  _
                    ByVal UseUnsubscribeLink As Boolean,  _
                    ByVal UnsubscribeHtmlVerbiage As String,  _
                    ByVal UnsubscribeTextVerbiage As String,  _
                    ByVal UseForwardToFriendLink As Boolean,  _
                    ByVal ForwardToFriendHtmlVerbiage As String,  _
                    ByVal ForwardToFriendTextVerbiage As String,  _
                    ByVal UseOpenTracking As Boolean,  _
                    ByVal UseViewEmailLink As Boolean,  _
                    ByVal ViewEmailHtmlVerbiage As String,  _
                    ByVal ViewEmailTextVerbiage As String,  _
                    ByVal UseGoogleAnalytics As Boolean,  _
                    ByVal GoogleAnalyticsDomains As String,  _
                    ByVal FaxCover As String,  _
                    ByVal FaxDoc As String,  _
                    ByVal ProofFax As String,  _
                    ByVal StatusCGI As String,  _
                    ByVal FaxHeader As String,  _
                    ByVal JobExpirationDateTime As Date,  _
                    ByVal Product As String,  _
                    ByVal Offer As String,  _
                    ByVal Category As String,  _
                    ByVal Audience As String,  _
                    ByVal SenderPostalAddress As String,  _
                    ByVal SenderPostalAddressAlreadyExists As Boolean,  _
                    ByVal TestJob As Boolean,  _
                    ByVal PrintDocument As String,  _
                    ByVal PrintDestination As String,  _
                    ByVal ServicePartner As String,  _
                    ByVal TxActivateNow As Boolean,  _
                    ByVal PrintInk As String,  _
                    ByVal PrintFormat As String,  _
                    ByVal PrintPaperStock As String,  _
                    ByVal PrintSides As String,  _
                    ByVal PrintPostage As String,  _
                    ByVal PrintReturnAddress As String,  _
                    ByVal PrintReturnAddressExists As Boolean,  _
                    ByVal DCIssueRO As Integer,  _
                    ByVal DelayedRetryEnabled As String) As JobRow
            ' NewRow creates a detached row with this table's schema, and NewRowFromBuilder makes
            ' it a JobRow, so the cast succeeds.
            Dim rowJobRow As JobRow = CType(Me.NewRow,JobRow)
            ' ItemArray matches by position, not by name, so this array must list the 66 values in
            ' InitClass column order. For example, Dedup is the 22nd column added, and it is the
            ' 22nd element here (index 21). Swapping two same-typed parameters, such as FaxDoc and
            ' ProofFax, would silently store each value in the other's column.
            Dim columnValuesArray() As Object = New Object() {JobType, JobClass, Datashare, StartDateTime, OverwriteStartDate, OverwriteStartTime, SenderName, SenderTitle, SenderCompany, SenderPhone, SenderFax, PromotionCode, CustomerJobNumber, PONumber, EmailTextDoc, EmailHTMLDoc, EmailAOLDoc, EmailAttachDoc, Subject, SenderEmail, ReplyToEmail, Dedup, ConfirmEmail, ProofEmail, ReportsEmail, ConfirmationRequired, CombineJobs, UseLinkTracking, UseUnsubscribeLink, UnsubscribeHtmlVerbiage, UnsubscribeTextVerbiage, UseForwardToFriendLink, ForwardToFriendHtmlVerbiage, ForwardToFriendTextVerbiage, UseOpenTracking, UseViewEmailLink, ViewEmailHtmlVerbiage, ViewEmailTextVerbiage, UseGoogleAnalytics, GoogleAnalyticsDomains, FaxCover, FaxDoc, ProofFax, StatusCGI, FaxHeader, JobExpirationDateTime, Product, Offer, Category, Audience, SenderPostalAddress, SenderPostalAddressAlreadyExists, TestJob, PrintDocument, PrintDestination, ServicePartner, TxActivateNow, PrintInk, PrintFormat, PrintPaperStock, PrintSides, PrintPostage, PrintReturnAddress, PrintReturnAddressExists, DCIssueRO, DelayedRetryEnabled}
            ' The values are assigned while the row is still detached, so the row is fully
            ' populated before it joins the table. A String argument of Nothing is treated as no
            ' value supplied, so that column keeps its default, which is DBNull here.
            rowJobRow.ItemArray = columnValuesArray
            ' Only here does the row enter Rows. If Add throws, the filled row stays detached and
            ' the exception reaches the caller.
            Me.Rows.Add(rowJobRow)
            ' Returns the same instance that is now in Rows, so changes the caller makes through
            ' it are changes to the table's row.
            Return rowJobRow
        End Function
        
        ''' <summary>
        ''' Returning the Rows enumerator lets For Each iterate the table directly. Each element is
        ''' typed Object, holds a JobRow, and Deleted rows are included in the iteration.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' MyBase.Clone copies the schema but not the rows, and it gets the new instance from
        ''' CreateInstance, so the result is a JobDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The cast holds only because CreateInstance below returns a JobDataTable. If
            ' CreateInstance returned a plain DataTable, this line would throw.
            Dim cln As JobDataTable = CType(MyBase.Clone,JobDataTable)
            ' The clone's column fields must point at its own DataColumn objects. InitVars looks
            ' them up by name in the clone, so the ...Column properties on the clone return the
            ' clone's columns, not this table's.
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Base DataTable copying code calls this to get an empty instance of the right type. It
        ''' must return a JobDataTable for the cast in Clone to succeed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New JobDataTable
        End Function
        
        ''' <summary>
        ''' Rebinds every column field by name to a column that already exists in Columns. It
        ''' creates nothing, so a name not found leaves its field Nothing, and the matching
        ''' ...Column property then returns Nothing. Friend lets code in the same assembly call it
        ''' after column collections are built outside InitClass, as Clone does.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' The names must stay identical to the ones InitClass passes to each DataColumn
            ' constructor, because this lookup is the only link between a field and its column.
            Me.columnJobType = MyBase.Columns("JobType")
            Me.columnJobClass = MyBase.Columns("JobClass")
            Me.columnDatashare = MyBase.Columns("Datashare")
            Me.columnStartDateTime = MyBase.Columns("StartDateTime")
            Me.columnOverwriteStartDate = MyBase.Columns("OverwriteStartDate")
            Me.columnOverwriteStartTime = MyBase.Columns("OverwriteStartTime")
            Me.columnSenderName = MyBase.Columns("SenderName")
            Me.columnSenderTitle = MyBase.Columns("SenderTitle")
            Me.columnSenderCompany = MyBase.Columns("SenderCompany")
            Me.columnSenderPhone = MyBase.Columns("SenderPhone")
            Me.columnSenderFax = MyBase.Columns("SenderFax")
            Me.columnPromotionCode = MyBase.Columns("PromotionCode")
            Me.columnCustomerJobNumber = MyBase.Columns("CustomerJobNumber")
            Me.columnPONumber = MyBase.Columns("PONumber")
            Me.columnEmailTextDoc = MyBase.Columns("EmailTextDoc")
            Me.columnEmailHTMLDoc = MyBase.Columns("EmailHTMLDoc")
            Me.columnEmailAOLDoc = MyBase.Columns("EmailAOLDoc")
            Me.columnEmailAttachDoc = MyBase.Columns("EmailAttachDoc")
            Me.columnSubject = MyBase.Columns("Subject")
            Me.columnSenderEmail = MyBase.Columns("SenderEmail")
            Me.columnReplyToEmail = MyBase.Columns("ReplyToEmail")
            Me.columnDedup = MyBase.Columns("Dedup")
            Me.columnConfirmEmail = MyBase.Columns("ConfirmEmail")
            Me.columnProofEmail = MyBase.Columns("ProofEmail")
            Me.columnReportsEmail = MyBase.Columns("ReportsEmail")
            Me.columnConfirmationRequired = MyBase.Columns("ConfirmationRequired")
            Me.columnCombineJobs = MyBase.Columns("CombineJobs")
            Me.columnUseLinkTracking = MyBase.Columns("UseLinkTracking")
            Me.columnUseUnsubscribeLink = MyBase.Columns("UseUnsubscribeLink")
            Me.columnUnsubscribeHtmlVerbiage = MyBase.Columns("UnsubscribeHtmlVerbiage")
            Me.columnUnsubscribeTextVerbiage = MyBase.Columns("UnsubscribeTextVerbiage")
            Me.columnUseForwardToFriendLink = MyBase.Columns("UseForwardToFriendLink")
            Me.columnForwardToFriendHtmlVerbiage = MyBase.Columns("ForwardToFriendHtmlVerbiage")
            Me.columnForwardToFriendTextVerbiage = MyBase.Columns("ForwardToFriendTextVerbiage")
            Me.columnUseOpenTracking = MyBase.Columns("UseOpenTracking")
            Me.columnUseViewEmailLink = MyBase.Columns("UseViewEmailLink")
            Me.columnViewEmailHtmlVerbiage = MyBase.Columns("ViewEmailHtmlVerbiage")
            Me.columnViewEmailTextVerbiage = MyBase.Columns("ViewEmailTextVerbiage")
            Me.columnUseGoogleAnalytics = MyBase.Columns("UseGoogleAnalytics")
            Me.columnGoogleAnalyticsDomains = MyBase.Columns("GoogleAnalyticsDomains")
            Me.columnFaxCover = MyBase.Columns("FaxCover")
            Me.columnFaxDoc = MyBase.Columns("FaxDoc")
            Me.columnProofFax = MyBase.Columns("ProofFax")
            Me.columnStatusCGI = MyBase.Columns("StatusCGI")
            Me.columnFaxHeader = MyBase.Columns("FaxHeader")
            Me.columnJobExpirationDateTime = MyBase.Columns("JobExpirationDateTime")
            Me.columnProduct = MyBase.Columns("Product")
            Me.columnOffer = MyBase.Columns("Offer")
            Me.columnCategory = MyBase.Columns("Category")
            Me.columnAudience = MyBase.Columns("Audience")
            Me.columnSenderPostalAddress = MyBase.Columns("SenderPostalAddress")
            Me.columnSenderPostalAddressAlreadyExists = MyBase.Columns("SenderPostalAddressAlreadyExists")
            Me.columnTestJob = MyBase.Columns("TestJob")
            Me.columnPrintDocument = MyBase.Columns("PrintDocument")
            Me.columnPrintDestination = MyBase.Columns("PrintDestination")
            Me.columnServicePartner = MyBase.Columns("ServicePartner")
            Me.columnTxActivateNow = MyBase.Columns("TxActivateNow")
            Me.columnPrintInk = MyBase.Columns("PrintInk")
            Me.columnPrintFormat = MyBase.Columns("PrintFormat")
            Me.columnPrintPaperStock = MyBase.Columns("PrintPaperStock")
            Me.columnPrintSides = MyBase.Columns("PrintSides")
            Me.columnPrintPostage = MyBase.Columns("PrintPostage")
            Me.columnPrintReturnAddress = MyBase.Columns("PrintReturnAddress")
            Me.columnPrintReturnAddressExists = MyBase.Columns("PrintReturnAddressExists")
            Me.columnDCIssueRO = MyBase.Columns("DCIssueRO")
            ' This is the last of the 66 lookups. Adding a column means adding its field, its
            ' property, a line here, a line in InitClass, and an AddJobRow parameter with an array
            ' entry at the matching position.
            Me.columnDelayedRetryEnabled = MyBase.Columns("DelayedRetryEnabled")
        End Sub
        
        ''' <summary>
        ''' Creates all 66 columns and adds them in a fixed order. That order defines each column's
        ''' ordinal, which the ItemArray assignment in AddJobRow depends on. Each column has no
        ''' expression (Nothing) and uses MappingType.Element, so it is written as a child element
        ''' when the data is serialized to XML.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' JobType is added first and so has ordinal 0, matching the first element of
            ' AddJobRow's value array.
            Me.columnJobType = New Global.System.Data.DataColumn("JobType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobType)
            Me.columnJobClass = New Global.System.Data.DataColumn("JobClass", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobClass)
            Me.columnDatashare = New Global.System.Data.DataColumn("Datashare", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatashare)
            ' StartDateTime is at ordinal 3 and is Date-typed. The two overwrite columns that
            ' follow are separate String columns, not parts of this Date.
            Me.columnStartDateTime = New Global.System.Data.DataColumn("StartDateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartDateTime)
            Me.columnOverwriteStartDate = New Global.System.Data.DataColumn("OverwriteStartDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOverwriteStartDate)
            Me.columnOverwriteStartTime = New Global.System.Data.DataColumn("OverwriteStartTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOverwriteStartTime)
            Me.columnSenderName = New Global.System.Data.DataColumn("SenderName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderName)
            Me.columnSenderTitle = New Global.System.Data.DataColumn("SenderTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderTitle)
            Me.columnSenderCompany = New Global.System.Data.DataColumn("SenderCompany", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderCompany)
            Me.columnSenderPhone = New Global.System.Data.DataColumn("SenderPhone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderPhone)
            Me.columnSenderFax = New Global.System.Data.DataColumn("SenderFax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderFax)
            Me.columnPromotionCode = New Global.System.Data.DataColumn("PromotionCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPromotionCode)
            Me.columnCustomerJobNumber = New Global.System.Data.DataColumn("CustomerJobNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomerJobNumber)
            Me.columnPONumber = New Global.System.Data.DataColumn("PONumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPONumber)
            Me.columnEmailTextDoc = New Global.System.Data.DataColumn("EmailTextDoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailTextDoc)
            Me.columnEmailHTMLDoc = New Global.System.Data.DataColumn("EmailHTMLDoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailHTMLDoc)
            Me.columnEmailAOLDoc = New Global.System.Data.DataColumn("EmailAOLDoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailAOLDoc)
            Me.columnEmailAttachDoc = New Global.System.Data.DataColumn("EmailAttachDoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmailAttachDoc)
            Me.columnSubject = New Global.System.Data.DataColumn("Subject", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubject)
            Me.columnSenderEmail = New Global.System.Data.DataColumn("SenderEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderEmail)
            Me.columnReplyToEmail = New Global.System.Data.DataColumn("ReplyToEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReplyToEmail)
            ' Dedup is the first Boolean column, at ordinal 21. Every other column from ordinal 4
            ' up to this one is a String.
            Me.columnDedup = New Global.System.Data.DataColumn("Dedup", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDedup)
            Me.columnConfirmEmail = New Global.System.Data.DataColumn("ConfirmEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfirmEmail)
            Me.columnProofEmail = New Global.System.Data.DataColumn("ProofEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProofEmail)
            Me.columnReportsEmail = New Global.System.Data.DataColumn("ReportsEmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReportsEmail)
            Me.columnConfirmationRequired = New Global.System.Data.DataColumn("ConfirmationRequired", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfirmationRequired)
            Me.columnCombineJobs = New Global.System.Data.DataColumn("CombineJobs", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCombineJobs)
            Me.columnUseLinkTracking = New Global.System.Data.DataColumn("UseLinkTracking", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseLinkTracking)
            Me.columnUseUnsubscribeLink = New Global.System.Data.DataColumn("UseUnsubscribeLink", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseUnsubscribeLink)
            Me.columnUnsubscribeHtmlVerbiage = New Global.System.Data.DataColumn("UnsubscribeHtmlVerbiage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnsubscribeHtmlVerbiage)
            Me.columnUnsubscribeTextVerbiage = New Global.System.Data.DataColumn("UnsubscribeTextVerbiage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnsubscribeTextVerbiage)
            Me.columnUseForwardToFriendLink = New Global.System.Data.DataColumn("UseForwardToFriendLink", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseForwardToFriendLink)
            Me.columnForwardToFriendHtmlVerbiage = New Global.System.Data.DataColumn("ForwardToFriendHtmlVerbiage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForwardToFriendHtmlVerbiage)
            Me.columnForwardToFriendTextVerbiage = New Global.System.Data.DataColumn("ForwardToFriendTextVerbiage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnForwardToFriendTextVerbiage)
            Me.columnUseOpenTracking = New Global.System.Data.DataColumn("UseOpenTracking", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseOpenTracking)
            Me.columnUseViewEmailLink = New Global.System.Data.DataColumn("UseViewEmailLink", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseViewEmailLink)
            Me.columnViewEmailHtmlVerbiage = New Global.System.Data.DataColumn("ViewEmailHtmlVerbiage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnViewEmailHtmlVerbiage)
            Me.columnViewEmailTextVerbiage = New Global.System.Data.DataColumn("ViewEmailTextVerbiage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnViewEmailTextVerbiage)
            Me.columnUseGoogleAnalytics = New Global.System.Data.DataColumn("UseGoogleAnalytics", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUseGoogleAnalytics)
            Me.columnGoogleAnalyticsDomains = New Global.System.Data.DataColumn("GoogleAnalyticsDomains", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGoogleAnalyticsDomains)
            Me.columnFaxCover = New Global.System.Data.DataColumn("FaxCover", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaxCover)
            Me.columnFaxDoc = New Global.System.Data.DataColumn("FaxDoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaxDoc)
            Me.columnProofFax = New Global.System.Data.DataColumn("ProofFax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProofFax)
            Me.columnStatusCGI = New Global.System.Data.DataColumn("StatusCGI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatusCGI)
            Me.columnFaxHeader = New Global.System.Data.DataColumn("FaxHeader", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaxHeader)
            ' JobExpirationDateTime is at ordinal 45 and is the second and last Date column.
            Me.columnJobExpirationDateTime = New Global.System.Data.DataColumn("JobExpirationDateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJobExpirationDateTime)
            Me.columnProduct = New Global.System.Data.DataColumn("Product", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProduct)
            Me.columnOffer = New Global.System.Data.DataColumn("Offer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOffer)
            Me.columnCategory = New Global.System.Data.DataColumn("Category", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategory)
            Me.columnAudience = New Global.System.Data.DataColumn("Audience", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAudience)
            Me.columnSenderPostalAddress = New Global.System.Data.DataColumn("SenderPostalAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderPostalAddress)
            Me.columnSenderPostalAddressAlreadyExists = New Global.System.Data.DataColumn("SenderPostalAddressAlreadyExists", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSenderPostalAddressAlreadyExists)
            Me.columnTestJob = New Global.System.Data.DataColumn("TestJob", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTestJob)
            Me.columnPrintDocument = New Global.System.Data.DataColumn("PrintDocument", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintDocument)
            Me.columnPrintDestination = New Global.System.Data.DataColumn("PrintDestination", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintDestination)
            Me.columnServicePartner = New Global.System.Data.DataColumn("ServicePartner", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServicePartner)
            Me.columnTxActivateNow = New Global.System.Data.DataColumn("TxActivateNow", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTxActivateNow)
            Me.columnPrintInk = New Global.System.Data.DataColumn("PrintInk", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintInk)
            Me.columnPrintFormat = New Global.System.Data.DataColumn("PrintFormat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintFormat)
            Me.columnPrintPaperStock = New Global.System.Data.DataColumn("PrintPaperStock", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintPaperStock)
            Me.columnPrintSides = New Global.System.Data.DataColumn("PrintSides", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintSides)
            Me.columnPrintPostage = New Global.System.Data.DataColumn("PrintPostage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintPostage)
            Me.columnPrintReturnAddress = New Global.System.Data.DataColumn("PrintReturnAddress", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintReturnAddress)
            Me.columnPrintReturnAddressExists = New Global.System.Data.DataColumn("PrintReturnAddressExists", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrintReturnAddressExists)
            ' DCIssueRO is at ordinal 64 and is the fourth and last Integer column.
            Me.columnDCIssueRO = New Global.System.Data.DataColumn("DCIssueRO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDCIssueRO)
            ' DelayedRetryEnabled is at ordinal 65. Being added last makes it the final element
            ' AddJobRow must supply.
            Me.columnDelayedRetryEnabled = New Global.System.Data.DataColumn("DelayedRetryEnabled", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDelayedRetryEnabled)
        End Sub
        
        ''' <summary>
        ''' Returns a detached JobRow with this schema and every column at its default, DBNull here.
        ''' The row is not in Rows until it is passed to AddJobRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewJobRow() As JobRow
            Return CType(Me.NewRow,JobRow)
        End Function
        
        ''' <summary>
        ''' The base table calls this whenever it creates a row. Returning a JobRow here is what
        ''' makes the JobRow casts in Item, NewJobRow and AddJobRow succeed for every row this table
        ''' creates.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New JobRow(builder)
        End Function
        
    End Class
    
End Class

Option Strict Off
Option Explicit On

Partial Public Class JobSetup
    Inherits Global.System.Data.DataSet
    
    Partial Public Class JobRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed read and write access to the Job table's DCIssueRO cell, reached through the
        ''' column object that tableJob holds rather than by looking up a column name. If the cell
        ''' holds 3, the getter returns 3. If the cell holds DBNull, it cannot become an Integer, so
        ''' the read fails; IsDCIssueRONull further down lets a caller test for that case first. The
        ''' debugger attribute makes the debugger step over this accessor instead of into it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DCIssueRO() As Integer
            Get
                ' The Try wraps only the cast. Any InvalidCastException it raises is rethrown as
                ' StrongTypingException, with the original kept as the inner exception, so callers
                ' of the typed row see one exception type for an unreadable cell.
                Try 
                    ' The row indexer returns the default version of the value. That is the
                    ' proposed value while an edit opened by BeginEdit is pending, and the current
                    ' value otherwise.
                    Return CType(Me(Me.tableJob.DCIssueROColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    ' Every InvalidCastException from the cast above lands here and gets this
                    ' DBNull message. Code that wants to recover should test IsDCIssueRONull
                    ' rather than parse the message text.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DCIssueRO' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' The Integer is boxed and passed to the DataRow indexer. The indexer raises the
                ' table's column-change events and moves an Unchanged row to Modified. Writing 0
                ' stores 0, not DBNull, so IsDCIssueRONull then returns False; only
                ' SetDCIssueRONull puts the cell back to null.
                Me(Me.tableJob.DCIssueROColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is the String counterpart of DCIssueRO for the DelayedRetryEnabled cell. Stored
        ''' text comes back as it was written, and a DBNull cell makes the getter throw, so call
        ''' IsDelayedRetryEnabledNull first whenever the column may be unset.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DelayedRetryEnabled() As String
            Get
                Try 
                    ' Under Visual Basic conversion rules, CType from DBNull to String raises
                    ' InvalidCastException. A null cell therefore reaches the Catch below instead
                    ' of coming back as a string.
                    Return CType(Me(Me.tableJob.DelayedRetryEnabledColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' This uses the same wrapping as DCIssueRO. Naming both the column and the
                    ' table in the message lets a failure be traced to this one cell of a Job row.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DelayedRetryEnabled' in table 'Job' is DBNull.", e)
                End Try
            End Get
            Set
                ' The value goes to the row indexer exactly as passed. SetDelayedRetryEnabledNull
                ' is the explicit way to store DBNull in this column.
                Me(Me.tableJob.DelayedRetryEnabledColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each Is/Set pair from here down covers one Job column. The IsXNull method asks
        ''' DataRow.IsNull about that column, and the SetXNull method stores Convert.DBNull, which
        ''' is the same object as DBNull.Value. For example, IsJobTypeNull returns True right after
        ''' SetJobTypeNull and False once any non-null value has been assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJobTypeNull() As Boolean
            ' IsNull receives the DataColumn object itself, so there is no lookup by name. On a
            ' row that has been deleted, or removed from its table, it throws instead of
            ' answering, because no current value is left to inspect.
            Return Me.IsNull(Me.tableJob.JobTypeColumn)
        End Function
        
        ''' <summary>
        ''' The DBNull is written through the same indexer as an ordinary value. A JobType column
        ''' configured to disallow nulls would reject this write with an exception instead of
        ''' clearing the cell.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJobTypeNull()
            Me(Me.tableJob.JobTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Checking this before casting the JobClass cell avoids the InvalidCastException that a
        ''' DBNull value would cause.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJobClassNull() As Boolean
            Return Me.IsNull(Me.tableJob.JobClassColumn)
        End Function
        
        ''' <summary>
        ''' On an Unchanged row, clearing JobClass makes the row Modified. RejectChanges can still
        ''' bring back the earlier value until AcceptChanges commits the null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJobClassNull()
            Me(Me.tableJob.JobClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This returns True for a newly added row whose Datashare column has no default value, as
        ''' well as after SetDatashareNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDatashareNull() As Boolean
            Return Me.IsNull(Me.tableJob.DatashareColumn)
        End Function
        
        ''' <summary>
        ''' The table's ColumnChanging and ColumnChanged events fire for this write with DBNull as
        ''' the proposed value. A handler that reads the new value must allow for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDatashareNull()
            Me(Me.tableJob.DatashareColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This tests only StartDateTime. It says nothing about the two overwrite columns that
        ''' follow, which have their own checks.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStartDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableJob.StartDateTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStartDateTimeNull()
            Me(Me.tableJob.StartDateTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' OverwriteStartDate and OverwriteStartTime carry separate null flags, so one can be set
        ''' while the other is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOverwriteStartDateNull() As Boolean
            Return Me.IsNull(Me.tableJob.OverwriteStartDateColumn)
        End Function
        
        ''' <summary>
        ''' Clearing OverwriteStartDate leaves OverwriteStartTime as it was; a caller that wants
        ''' both cleared calls both Set methods.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOverwriteStartDateNull()
            Me(Me.tableJob.OverwriteStartDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOverwriteStartTimeNull() As Boolean
            Return Me.IsNull(Me.tableJob.OverwriteStartTimeColumn)
        End Function
        
        ''' <summary>
        ''' Inside a BeginEdit block, this write goes to the proposed version.
        ''' IsOverwriteStartTimeNull sees the change at once, while the current version keeps the
        ''' old value until EndEdit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOverwriteStartTimeNull()
            Me(Me.tableJob.OverwriteStartTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The sender columns, from SenderName through SenderFax, each have an independent pair. No
        ''' method in this class nulls them as a group.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderNameNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderNameNull()
            ' Only SenderName is cleared. SenderTitle, SenderCompany and the rest keep their
            ' stored values.
            Me(Me.tableJob.SenderNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderTitleNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderTitleNull()
            Me(Me.tableJob.SenderTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderCompanyNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderCompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderCompanyNull()
            Me(Me.tableJob.SenderCompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderPhoneNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderPhoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderPhoneNull()
            Me(Me.tableJob.SenderPhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderFaxNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderFaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderFaxNull()
            Me(Me.tableJob.SenderFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This tests the PromotionCode cell only, in the row's default version.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPromotionCodeNull() As Boolean
            Return Me.IsNull(Me.tableJob.PromotionCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPromotionCodeNull()
            Me(Me.tableJob.PromotionCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' CustomerJobNumber and PONumber are separate columns, each with its own flag. A null in
        ''' one says nothing about the other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCustomerJobNumberNull() As Boolean
            Return Me.IsNull(Me.tableJob.CustomerJobNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCustomerJobNumberNull()
            Me(Me.tableJob.CustomerJobNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPONumberNull() As Boolean
            Return Me.IsNull(Me.tableJob.PONumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPONumberNull()
            Me(Me.tableJob.PONumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Each of the four document columns, EmailTextDoc, EmailHTMLDoc, EmailAOLDoc and
        ''' EmailAttachDoc, is tested on its own. Any combination of nulls among them is possible at
        ''' the row level.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmailTextDocNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailTextDocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmailTextDocNull()
            ' Setting EmailTextDoc to DBNull leaves the HTML, AOL and attachment document cells as
            ' they were.
            Me(Me.tableJob.EmailTextDocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmailHTMLDocNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailHTMLDocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmailHTMLDocNull()
            Me(Me.tableJob.EmailHTMLDocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmailAOLDocNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailAOLDocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmailAOLDocNull()
            Me(Me.tableJob.EmailAOLDocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmailAttachDocNull() As Boolean
            Return Me.IsNull(Me.tableJob.EmailAttachDocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmailAttachDocNull()
            Me(Me.tableJob.EmailAttachDocColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This is a null check for the Subject cell, using the same DataRow.IsNull path as every
        ''' pair in this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSubjectNull() As Boolean
            Return Me.IsNull(Me.tableJob.SubjectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSubjectNull()
            Me(Me.tableJob.SubjectColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' SenderEmail and ReplyToEmail, below, are independent. Clearing or checking one never
        ''' reads or writes the other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderEmailNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderEmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderEmailNull()
            Me(Me.tableJob.SenderEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReplyToEmailNull() As Boolean
            Return Me.IsNull(Me.tableJob.ReplyToEmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReplyToEmailNull()
            Me(Me.tableJob.ReplyToEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Dedup, like every column checked here, is tested for DBNull only. A stored value still
        ''' counts as non-null even if the application would treat it as "off".
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDedupNull() As Boolean
            Return Me.IsNull(Me.tableJob.DedupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDedupNull()
            Me(Me.tableJob.DedupColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The three recipient columns for confirmation, proof and reports email each get their own
        ''' pair of methods here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConfirmEmailNull() As Boolean
            Return Me.IsNull(Me.tableJob.ConfirmEmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConfirmEmailNull()
            Me(Me.tableJob.ConfirmEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProofEmailNull() As Boolean
            Return Me.IsNull(Me.tableJob.ProofEmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProofEmailNull()
            Me(Me.tableJob.ProofEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReportsEmailNull() As Boolean
            Return Me.IsNull(Me.tableJob.ReportsEmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReportsEmailNull()
            Me(Me.tableJob.ReportsEmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A null ConfirmationRequired cell is distinct from any stored value. Callers decide for
        ''' themselves what a missing value means.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConfirmationRequiredNull() As Boolean
            Return Me.IsNull(Me.tableJob.ConfirmationRequiredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConfirmationRequiredNull()
            Me(Me.tableJob.ConfirmationRequiredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCombineJobsNull() As Boolean
            Return Me.IsNull(Me.tableJob.CombineJobsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCombineJobsNull()
            Me(Me.tableJob.CombineJobsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The link and tracking settings from UseLinkTracking through GoogleAnalyticsDomains are
        ''' all plain per-column null checks. None of these methods reads another column to decide
        ''' its result.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUseLinkTrackingNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseLinkTrackingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUseLinkTrackingNull()
            Me(Me.tableJob.UseLinkTrackingColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' UseUnsubscribeLink and the two unsubscribe verbiage columns below are tested separately.
        ''' A row may hold verbiage while the flag column is DBNull, or the reverse.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUseUnsubscribeLinkNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseUnsubscribeLinkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUseUnsubscribeLinkNull()
            Me(Me.tableJob.UseUnsubscribeLinkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUnsubscribeHtmlVerbiageNull() As Boolean
            Return Me.IsNull(Me.tableJob.UnsubscribeHtmlVerbiageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUnsubscribeHtmlVerbiageNull()
            ' Clearing the HTML verbiage leaves the text verbiage column as it was.
            Me(Me.tableJob.UnsubscribeHtmlVerbiageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUnsubscribeTextVerbiageNull() As Boolean
            Return Me.IsNull(Me.tableJob.UnsubscribeTextVerbiageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUnsubscribeTextVerbiageNull()
            Me(Me.tableJob.UnsubscribeTextVerbiageColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The forward-to-friend flag and its HTML and text verbiage each have separate null state,
        ''' the same as the unsubscribe group above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUseForwardToFriendLinkNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseForwardToFriendLinkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUseForwardToFriendLinkNull()
            Me(Me.tableJob.UseForwardToFriendLinkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForwardToFriendHtmlVerbiageNull() As Boolean
            Return Me.IsNull(Me.tableJob.ForwardToFriendHtmlVerbiageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForwardToFriendHtmlVerbiageNull()
            Me(Me.tableJob.ForwardToFriendHtmlVerbiageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForwardToFriendTextVerbiageNull() As Boolean
            Return Me.IsNull(Me.tableJob.ForwardToFriendTextVerbiageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForwardToFriendTextVerbiageNull()
            Me(Me.tableJob.ForwardToFriendTextVerbiageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUseOpenTrackingNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseOpenTrackingColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUseOpenTrackingNull()
            Me(Me.tableJob.UseOpenTrackingColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The view-email flag and its two verbiage columns are cleared and tested one at a time.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUseViewEmailLinkNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseViewEmailLinkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUseViewEmailLinkNull()
            Me(Me.tableJob.UseViewEmailLinkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsViewEmailHtmlVerbiageNull() As Boolean
            Return Me.IsNull(Me.tableJob.ViewEmailHtmlVerbiageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetViewEmailHtmlVerbiageNull()
            Me(Me.tableJob.ViewEmailHtmlVerbiageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsViewEmailTextVerbiageNull() As Boolean
            Return Me.IsNull(Me.tableJob.ViewEmailTextVerbiageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetViewEmailTextVerbiageNull()
            Me(Me.tableJob.ViewEmailTextVerbiageColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' UseGoogleAnalytics and GoogleAnalyticsDomains are independent cells. Nulling the flag
        ''' leaves the domains value in place.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUseGoogleAnalyticsNull() As Boolean
            Return Me.IsNull(Me.tableJob.UseGoogleAnalyticsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUseGoogleAnalyticsNull()
            Me(Me.tableJob.UseGoogleAnalyticsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGoogleAnalyticsDomainsNull() As Boolean
            Return Me.IsNull(Me.tableJob.GoogleAnalyticsDomainsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGoogleAnalyticsDomainsNull()
            Me(Me.tableJob.GoogleAnalyticsDomainsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The fax-related columns FaxCover, FaxDoc, ProofFax and FaxHeader each carry their own
        ''' null state, with StatusCGI listed between them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFaxCoverNull() As Boolean
            Return Me.IsNull(Me.tableJob.FaxCoverColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFaxCoverNull()
            Me(Me.tableJob.FaxCoverColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFaxDocNull() As Boolean
            Return Me.IsNull(Me.tableJob.FaxDocColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFaxDocNull()
            Me(Me.tableJob.FaxDocColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProofFaxNull() As Boolean
            Return Me.IsNull(Me.tableJob.ProofFaxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProofFaxNull()
            Me(Me.tableJob.ProofFaxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStatusCGINull() As Boolean
            Return Me.IsNull(Me.tableJob.StatusCGIColumn)
        End Function
        
        ''' <summary>
        ''' Like every Set method here, this raises the column-change events and can change
        ''' RowState, so a caller clearing many cells on one row can wrap them in BeginEdit and
        ''' EndEdit so they are committed as one edit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStatusCGINull()
            Me(Me.tableJob.StatusCGIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFaxHeaderNull() As Boolean
            Return Me.IsNull(Me.tableJob.FaxHeaderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFaxHeaderNull()
            Me(Me.tableJob.FaxHeaderColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This tests JobExpirationDateTime only. It has no link to StartDateTime's null state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJobExpirationDateTimeNull() As Boolean
            Return Me.IsNull(Me.tableJob.JobExpirationDateTimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJobExpirationDateTimeNull()
            Me(Me.tableJob.JobExpirationDateTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Product, Offer, Category and Audience follow as four independent pairs with identical
        ''' mechanics.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProductNull() As Boolean
            Return Me.IsNull(Me.tableJob.ProductColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProductNull()
            Me(Me.tableJob.ProductColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOfferNull() As Boolean
            Return Me.IsNull(Me.tableJob.OfferColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOfferNull()
            Me(Me.tableJob.OfferColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryNull() As Boolean
            Return Me.IsNull(Me.tableJob.CategoryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryNull()
            Me(Me.tableJob.CategoryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAudienceNull() As Boolean
            Return Me.IsNull(Me.tableJob.AudienceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAudienceNull()
            Me(Me.tableJob.AudienceColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' SenderPostalAddress and SenderPostalAddressAlreadyExists have separate flags. Clearing
        ''' one does not clear the other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderPostalAddressNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderPostalAddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderPostalAddressNull()
            Me(Me.tableJob.SenderPostalAddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSenderPostalAddressAlreadyExistsNull() As Boolean
            Return Me.IsNull(Me.tableJob.SenderPostalAddressAlreadyExistsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSenderPostalAddressAlreadyExistsNull()
            Me(Me.tableJob.SenderPostalAddressAlreadyExistsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' For TestJob, only the presence of DBNull is tested, never the stored value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTestJobNull() As Boolean
            Return Me.IsNull(Me.tableJob.TestJobColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTestJobNull()
            Me(Me.tableJob.TestJobColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The print settings, from PrintDocument through PrintReturnAddressExists, with
        ''' ServicePartner and TxActivateNow among them, are each checked on their own column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintDocumentNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintDocumentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintDocumentNull()
            Me(Me.tableJob.PrintDocumentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintDestinationNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintDestinationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintDestinationNull()
            Me(Me.tableJob.PrintDestinationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsServicePartnerNull() As Boolean
            Return Me.IsNull(Me.tableJob.ServicePartnerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetServicePartnerNull()
            Me(Me.tableJob.ServicePartnerColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' TxActivateNow is checked with the same DataRow.IsNull call used for every other column
        ''' in this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTxActivateNowNull() As Boolean
            Return Me.IsNull(Me.tableJob.TxActivateNowColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTxActivateNowNull()
            Me(Me.tableJob.TxActivateNowColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintInkNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintInkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintInkNull()
            Me(Me.tableJob.PrintInkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintFormatNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintFormatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintFormatNull()
            Me(Me.tableJob.PrintFormatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintPaperStockNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintPaperStockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintPaperStockNull()
            Me(Me.tableJob.PrintPaperStockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintSidesNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintSidesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintSidesNull()
            Me(Me.tableJob.PrintSidesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintPostageNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintPostageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintPostageNull()
            Me(Me.tableJob.PrintPostageColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' PrintReturnAddress and PrintReturnAddressExists are independent cells, in the same way
        ''' as the sender postal address pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintReturnAddressNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintReturnAddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintReturnAddressNull()
            Me(Me.tableJob.PrintReturnAddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrintReturnAddressExistsNull() As Boolean
            Return Me.IsNull(Me.tableJob.PrintReturnAddressExistsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrintReturnAddressExistsNull()
            Me(Me.tableJob.PrintReturnAddressExistsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This is the guard for the DCIssueRO property at the top of the class. When it returns
        ''' True, reading DCIssueRO throws StrongTypingException. When it returns False, the Integer
        ''' cast succeeds, provided the cell holds a value that converts to Integer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDCIssueRONull() As Boolean
            Return Me.IsNull(Me.tableJob.DCIssueROColumn)
        End Function
        
        ''' <summary>
        ''' After this call, IsDCIssueRONull returns True and the DCIssueRO getter throws until a
        ''' new Integer is assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDCIssueRONull()
            Me(Me.tableJob.DCIssueROColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This is the guard for the DelayedRetryEnabled String property. Testing it first avoids
        ''' the StrongTypingException that a DBNull cell produces.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDelayedRetryEnabledNull() As Boolean
            Return Me.IsNull(Me.tableJob.DelayedRetryEnabledColumn)
        End Function
        
        ''' <summary>
        ''' This puts DelayedRetryEnabled back to DBNull; the typed setter only ever passes along
        ''' the value it is given.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDelayedRetryEnabledNull()
            Me(Me.tableJob.DelayedRetryEnabledColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ListIncludeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' This caches the owning table with its typed class, so list_include can reach
        ''' list_includeColumn directly instead of casting Me.Table on every access.
        ''' </summary>
        Private tableListInclude As ListIncludeDataTable
        
        ''' <summary>
        ''' The DataRowBuilder comes from the owning table when it creates a row, for example
        ''' through NewRow. Friend scope keeps construction inside this assembly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor has to run first, because it attaches the row to its table.
            ' Me.Table is only available after this call.
            MyBase.New(rb)
            ' If the row's table were not a ListIncludeDataTable, this CType would throw
            ' InvalidCastException, so the cached field is never set to a table of a different
            ' type.
            Me.tableListInclude = CType(Me.Table,ListIncludeDataTable)
        End Sub
        
        ''' <summary>
        ''' This gives typed access to the single list_include cell. Stored text comes back as
        ''' written, and a DBNull cell makes the getter throw StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property list_include() As String
            Get
                Try 
                    ' Like DelayedRetryEnabled above, this casts the default-version value to
                    ' String, so a DBNull cell raises InvalidCastException.
                    Return CType(Me(Me.tableListInclude.list_includeColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The caught cast error is kept as the inner exception, and the message names
                    ' the list_include column and the ListInclude table.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'list_include' in table 'ListInclude' is DBNull.", e)
                End Try
            End Get
            Set
                ' The value is written through the cached column object. Like any indexer write,
                ' it raises the table's column-change events and can move the row's state to
                ' Modified.
                Me(Me.tableListInclude.list_includeColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
